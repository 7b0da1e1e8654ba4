Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Payments Report: the payments entered for distributors (PAYMENT) in the period, paid (Credit)
''' or received back (Debit), by cash or bank.
''' </summary>
Public Class PaymentAcc
    ''' <summary>
    ''' Params reads T(5) and T(6), and Paid and Received are the sixth and seventh entries of Cols,
    ''' at indexes 5 and 6.
    ''' </summary>
    Protected Overrides Sub Setup()
        Cols = {"PaymentDate|Date", "EntryNo|Payment No.", "DistributorName|Distributor", "Mode|Mode", "BankNote|Narration", "Paid|Paid#", "Received|Received#"}
        ' CrDr puts Amount into only one of Paid or Received, and any other CrDr value gives 0 in
        ' both. FromDate is inclusive and ToDate exclusive. Only the last eight characters of
        ' EntryNumber are shown after the prefix. The search matches either the distributor name
        ' or the entry number.
        Sql = "SELECT PaymentDate, Prefix+Right(EntryNumber,8) AS EntryNo, DistributorName, Mode, BankNote, (CASE WHEN " & _
              "CrDr='Credit' THEN Amount ELSE 0 END) AS Paid, (CASE WHEN CrDr='Debit' THEN Amount ELSE 0 END) AS Received FROM " & _
              "PAYMENT WHERE PaymentDate>=@FromDate AND PaymentDate<@ToDate AND (DistributorName LIKE @Search OR EntryNumber " & _
              "LIKE @Search) ORDER BY PaymentDate, EntryNumber"
    End Sub

    ''' <summary>
    ''' Every parameter the shared layout declares gets a value, and those this report has no figure
    ''' for get an empty string.
    ''' </summary>
    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("total", T(5))
        rpt.SetParameterValue("totvat", "")
        rpt.SetParameterValue("DiscAmount", "")
        rpt.SetParameterValue("CashTotal", "")
        rpt.SetParameterValue("BankTotal", "")
        rpt.SetParameterValue("CreditTotal", T(6))
        rpt.SetParameterValue("Ref", "")
        rpt.SetParameterValue("ResaleTotal", "")
        rpt.SetParameterValue("ResaleReturn", "")
        rpt.SetParameterValue("ReturnResaleTotal", "")
    End Sub
End Class
