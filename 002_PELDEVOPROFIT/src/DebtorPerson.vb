Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Debtors Report: each customer who still owes money as on the date: invoices less what was paid
''' on them, credit notes and receipts (TAXINVOICE, RETURNSALES, RECEIPT), as the invoice and
''' receipt screens reckon the balance. Ticked customers can be sent an SMS of their due
''' (SMSSendingDue reads dtTo and dgDue).
''' </summary>
Public Class DebtorPerson
    Public Sub New()
        InitializeComponent()
        ' This screen's own button is added after the base form was scaled to its font (larger under Mono than in
        ' the designer): it takes the same scale as Print, in the row of Print and Search.
        cmdSMS.Bounds = New Rectangle(cmdSMS.Left * cmdprint.Width \ cmdSMS.Width, cmdprint.Top, cmdprint.Width, cmdprint.Height)
    End Sub

    Protected Overrides Sub Setup()
        AsOn = True
        Cols = {"|Select?", "|S.No.", "Name|Customer", "Contact|Contact Number", "Due|Due#"}
        Sql = "SELECT Name, ISNULL((SELECT MAX(C.ContactNumber) FROM CLIENTS C WHERE C.Name=X.Name),'') AS Contact, " & _
              "SUM(Credit)-SUM(Debit) AS Due FROM(SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM " & _
              "TAXINVOICE WHERE BillTime<@ToDate AND Present=1 UNION ALL SELECT Name AS Name, Total AS Debit, " & _
              "AmountPaid+BankPaid AS Credit FROM RETURNSALES WHERE BillTime<@ToDate AND Present=1 UNION ALL SELECT ClientName " & _
              "AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ReceiptDate<@ToDate AND CrDr LIKE 'Debit' UNION ALL " & _
              "SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ReceiptDate<@ToDate AND CrDr LIKE " & _
              "'Credit')X WHERE Name LIKE @Search GROUP BY Name HAVING SUM(Credit)-SUM(Debit)>0 ORDER BY Name"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crDebtorCreditor
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " AS ON " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("total", T(4))
    End Sub

    ''' <summary>The list SMSSendingDue reads: 0 tick (1 = send), 2 name, 3 contact number, 4 due.</summary>
    Friend ReadOnly Property dgDue As DataGridView
        Get
            Return dgacc
        End Get
    End Property

    Protected Overrides Sub AddRow(ByVal vals() As Object)
        vals(1) = dgacc.Rows.Count + 1
        MyBase.AddRow(vals)
    End Sub

    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        ' The SMS add-on is asked for as the SMS menus ask for it.
        Try
            regAddon.Close() : SMSSendingDue.Close()
        Catch ex As Exception : End Try
        If AllowSMS = True Then : SMSSendingDue.Show() : Else : ForActivation = 1 : regAddon.Show() : End If
    End Sub
End Class
