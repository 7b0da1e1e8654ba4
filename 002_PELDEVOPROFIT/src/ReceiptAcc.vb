Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Receipts Report: the receipts entered for customers (RECEIPT) in the period, received (Debit)
''' or paid back (Credit), by cash or bank.
''' </summary>
Public Class ReceiptAcc
    Protected Overrides Sub Setup()
        Cols = {"ReceiptDate|Date", "EntryNo|Receipt No.", "ClientName|Customer", "Mode|Mode", "BankNote|Narration", "Received|Received#", "Paid|Paid#"}
        ' Each RECEIPT amount lands in one column by CrDr: Debit fills Received and Credit fills
        ' Paid, and any other value leaves both 0. @Search matches either the customer name or the
        ' entry number.
        Sql = "SELECT ReceiptDate, Prefix+Right(EntryNumber,8) AS EntryNo, ClientName, Mode, BankNote, (CASE WHEN CrDr='Debit' " & _
              "THEN Amount ELSE 0 END) AS Received, (CASE WHEN CrDr='Credit' THEN Amount ELSE 0 END) AS Paid FROM RECEIPT " & _
              "WHERE ReceiptDate>=@FromDate AND ReceiptDate<@ToDate AND (ClientName LIKE @Search OR EntryNumber LIKE @Search) " & _
              "ORDER BY ReceiptDate, EntryNumber"
    End Sub

    ''' <summary>
    ''' The base cracc report is used. total and CreditTotal take the Received and Paid footer sums
    ''' at indexes 5 and 6, and the other parameters get empty text so each has a value.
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
