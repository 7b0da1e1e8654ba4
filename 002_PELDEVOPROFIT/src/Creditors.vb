Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Creditors Report: each distributor still owed money as on the date: purchases less what was
''' paid on them, debit notes and payments (PURCHASE, RETURNPURCHASE, PAYMENT), as the purchase
''' screen reckons the balance.
''' </summary>
Public Class Creditors
    Protected Overrides Sub Setup()
        AsOn = True
        Cols = {"Name|Distributor", "Contact|Contact Number", "Due|Due#"}
        Sql = "SELECT Name, ISNULL((SELECT MAX(D.ContactNumber) FROM DISTRIBUTOR D WHERE D.Name=X.Name),'') AS Contact, " & _
              "SUM(Debit)-SUM(Credit) AS Due FROM(SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM " & _
              "PURCHASE WHERE BillTime<@ToDate AND Present=1 UNION ALL SELECT Name AS Name, AmountPaid+BankPaid AS Debit, " & _
              "Total AS Credit FROM RETURNPURCHASE WHERE BillTime<@ToDate AND Present=1 UNION ALL SELECT DistributorName AS " & _
              "Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE PaymentDate<@ToDate AND CrDr LIKE 'Credit' UNION ALL " & _
              "SELECT DistributorName AS Name, Amount AS Debit, 0 AS Credit FROM PAYMENT WHERE PaymentDate<@ToDate AND CrDr " & _
              "LIKE 'Debit')X WHERE Name LIKE @Search GROUP BY Name HAVING SUM(Debit)-SUM(Credit)>0 ORDER BY Name"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crDebtorCreditor
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " AS ON " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("total", T(2))
    End Sub
End Class
