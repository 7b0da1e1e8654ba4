Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase Report: the medicine purchases entered through Purchase Entry (PURCHASE) in a date range,
''' with discount, tax and total. View opens the purchase.
''' </summary>
Public Class PurchaseAcc
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "PURCHASE REPORT"
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Distributor", "Discount|Discount#", "Tax|Tax#", "Total|Total#"}
        Sql = "SELECT BillTime AS BillTime, PurchaseNumber AS PurNo, BillNumber AS BillNo, Name AS Name, Discount AS Discount, " & _
              "Tax AS Tax, Total AS Total FROM PURCHASE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND (Name LIKE @Search " & _
              "OR BillNumber LIKE @Search) ORDER BY BillTime"
        KeyCol = "PurNo"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrPurchaseAcc
    End Function

    ''' <summary>Purchase opens a saved purchase from subPurchaseNumber (Purchase.vb).</summary>
    Protected Overrides Sub OpenRow(ByVal key As String, ByVal pid As String)
        subPurchaseNumber = key
        Dim frm As New Purchase
        frm.Show()
    End Sub
End Class
