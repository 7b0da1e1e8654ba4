Imports System.Data.SqlClient
''' <summary>
''' Payments Entry (F7), the counterpart of Receipts Entry for distributors: a payment made to a
''' distributor (Credit) or money received back from one (Debit), by cash or bank, against the
''' distributor's purchases. It is saved in PAYMENT, which the Bank Statement, the Cash Book, the Day
''' Book and the purchase screens' balance read.
''' </summary>
Public Class Payments
    ''' <summary>
    ''' The currency text from the first FORMAT row. It goes into the amount and balance labels and
    ''' into the voucher's cur parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' PaymentPrefix from the first FORMATPREFIX row. It stays Nothing when that table has no row,
    ''' and saver then stores an empty prefix.
    ''' </summary>
    Dim strPrefix As String
    ''' <summary>
    ''' Runs parallel to cmbBill.Items: index i holds the bill number in cmbBill and the purchase
    ''' number here. Index 0 is blank in both and means no bill.
    ''' </summary>
    Dim purNums As New List(Of String)

    ''' <summary>
    ''' Ctrl+Enter saves through the same checks as the Add button.
    ''' </summary>
    Private Sub Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Private Sub Payments_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Starts as a cash Credit payment dated today, with every distributor listed and none
    ''' selected.
    ''' </summary>
    Private Sub Payments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        dtDate.Value = Today
        cmbMode.Text = "Cash"
        cmbCrDr.Text = "Credit"
        currncy()
        NameLoader()
    End Sub

    ''' <summary>
    ''' Each call opens a new connection, and the caller closes it when done.
    ''' </summary>
    Private Function Conn() As SqlConnection
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Return con
    End Function

    Private Sub currncy()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If rd.Read Then cr = rd("Currency").ToString
        rd.Close()
        cmd.CommandText = "SELECT * FROM FORMATPREFIX"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        ' Both lookups read only the first row of their table.
        If rd.Read Then strPrefix = rd("PaymentPrefix").ToString
        rd.Close()
        con.Close()
        lblamt.Text = "*Amount(" & cr & ") :"
        lblDueBar.Text = "Balance Due(" & cr & ") :"
    End Sub

    ''' <summary>Lists the distributors whose name holds the search text.</summary>
    Private Sub NameLoader()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT Name FROM DISTRIBUTOR WHERE Name LIKE @Name ORDER BY Name ASC"
        ' The "Search..." placeholder counts as empty, so "%%" lists every distributor. Otherwise
        ' the text matches anywhere in the name.
        cmd.Parameters.AddWithValue("@Name", "%" & If(txtSearch.Text.Trim = "Search...", "", txtSearch.Text.Trim) & "%")
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        dgNameList.Rows.Clear()
        While rd.Read
            dgNameList.Rows.Add(rd("Name").ToString)
        End While
        rd.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' The distributor's balance (purchases less what was paid on them, debit notes and payments, as
    ''' the purchase screen reckons it), the purchases a payment can be set against, and the payments
    ''' entered so far.
    ''' </summary>
    Private Sub Loader()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' Debit is what the distributor is owed and Credit what has been settled. A purchase adds
        ' Total as debit and the amount paid at purchase as credit, a return purchase swaps the
        ' two, a Credit payment adds credit and a Debit payment adds debit. For example, purchases
        ' of 10,000 with 2,000 paid at purchase plus a 1,500 Credit payment give 10,000 - 3,500 =
        ' 6,500 due.
        cmd.CommandText = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM(" & _
                          "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM PURCHASE WHERE Name LIKE @Name AND Present=1 UNION ALL " & _
                          "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM RETURNPURCHASE WHERE Name LIKE @Name AND Present=1 UNION ALL " & _
                          "SELECT DistributorName AS Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE DistributorName LIKE @Name AND CrDr LIKE 'Credit' UNION ALL " & _
                          "SELECT DistributorName AS Name, Amount AS Debit, 0 AS Credit FROM PAYMENT WHERE DistributorName LIKE @Name AND CrDr LIKE 'Debit')X GROUP BY Name"
        ' Without wildcards LIKE matches the name as given. The parameter stays on cmd for the two
        ' queries after this one.
        cmd.Parameters.AddWithValue("@Name", lblDistName.Text.Trim)
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        Dim due As Double = 0
        ' A distributor with no purchases, returns or payments returns no row, so the balance
        ' shows 0.00.
        If rd.Read Then due = rd("DebitTotal") - rd("CreditTotal")
        rd.Close()
        lblDue.Text = FormatNumber(due, 2)

        ' Newest bills are listed first, and only purchases with Present=1 are offered.
        cmd.CommandText = "SELECT PurchaseNumber, BillNumber FROM PURCHASE WHERE Name LIKE @Name AND Present=1 ORDER BY BillTime DESC"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        cmbBill.Items.Clear()
        purNums.Clear()
        ' The blank first entry lets saver treat SelectedIndex 0 or -1 as no bill.
        cmbBill.Items.Add("")
        purNums.Add("")
        While rd.Read
            cmbBill.Items.Add(rd("BillNumber").ToString)
            purNums.Add(rd("PurchaseNumber").ToString)
        End While
        rd.Close()

        cmd.CommandText = "SELECT * FROM PAYMENT WHERE DistributorName LIKE @Name ORDER BY PaymentDate ASC, EntryNumber ASC"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        dgPay.Rows.Clear()
        While rd.Read
            Dim amt As String = FormatNumber(rd("Amount"), 2)
            ' Cells are: 0 the displayed number, 1 the date, 2 the mode, 3 Paid, 4 Received, 5 the
            ' narration, 6 the full EntryNumber, then the Print and Delete links. Printer and the
            ' delete handler read these positions, so the column order must be kept.
            dgPay.Rows.Add(rd("Prefix").ToString & Strings.Right(rd("EntryNumber").ToString, 8), CDate(rd("PaymentDate")).ToString("dd-MMM-yyyy"), rd("Mode").ToString,
                           If(rd("CrDr").ToString = "Credit", amt, "0.00"), If(rd("CrDr").ToString = "Credit", "0.00", amt), rd("BankNote").ToString, rd("EntryNumber").ToString, "Print", "Delete")
        End While
        rd.Close()
        con.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Checks stop at the first failure. Val of an empty field, "0" or "." is 0, so all of
        ' these are rejected. cmbCrDr is not checked.
        If lblDistName.Text.Trim = "" Then
            MsgBox("Select a distributor from the list.", MsgBoxStyle.Exclamation, "Validation")
            txtSearch.Focus()
            Exit Sub
        ElseIf Val(txtamt.Text.Trim.Replace(",", "")) = 0 Then
            MsgBox("Don't leave the Amount field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtamt.Focus()
            Exit Sub
        ElseIf cmbMode.Text.Trim = "" Then
            MsgBox("Don't leave the Mode field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbMode.Focus()
            Exit Sub
        End If
        ' Loader runs after the insert so the balance and list include the new payment. Date, mode
        ' and Credit/Debit are kept for the next entry.
        saver()
        Loader()
        txtamt.Text = ""
        txtNr.Text = ""
        cmbBill.SelectedIndex = -1
        txtamt.Focus()
    End Sub

    ''' <summary>
    ''' Saves the payment under the next entry number of its financial year (April to March), the
    ''' four-digit year followed by a six-digit counter, as receipts are numbered.
    ''' </summary>
    Private Sub saver()
        Dim Bdate As Date = dtDate.Value
        ' The financial year runs April to March, so a January to March date counts with the year
        ' before. A February date in year Y is numbered under Y-1, and a May date under Y.
        If Month(Bdate) < 4 Then Bdate = Bdate.AddYears(-1)
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' Text MAX gives the highest counter because every number of a year shares its four-digit
        ' start and has a zero-padded six-digit counter.
        cmd.CommandText = "SELECT MAX(EntryNumber) AS EntryNumber FROM PAYMENT WHERE EntryNumber LIKE @Year"
        cmd.Parameters.AddWithValue("@Year", Year(Bdate).ToString & "%")
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        Dim EntNum As Long = 1
        ' For example, a highest entry ending 000041 gives 41 + 1 = 42, saved as the year followed
        ' by 000042. A year with no entries starts at 000001.
        If rd.Read AndAlso Not IsDBNull(rd("EntryNumber")) Then EntNum = Long.Parse(Strings.Right(rd("EntryNumber").ToString, 6)) + 1
        rd.Close()

        ' The command is reused, so @Year is removed before the insert's parameters are added.
        cmd.Parameters.Clear()
        cmd.CommandText = "INSERT INTO PAYMENT(DistributorName,PaymentDate,Amount,Mode,BankNote,CrDr,EntryNumber,Prefix,BillNumber) VALUES(@DistributorName,@PaymentDate,@Amount,@Mode,@BankNote,@CrDr,@EntryNumber,@Prefix,@BillNumber)"
        cmd.Parameters.AddWithValue("@DistributorName", lblDistName.Text.Trim)
        cmd.Parameters.AddWithValue("@PaymentDate", dtDate.Value.Date)
        ' This is the same comma-free Val that cmdAdd_Click has already checked is non-zero.
        cmd.Parameters.AddWithValue("@Amount", Val(txtamt.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Mode", cmbMode.Text.Trim)
        cmd.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        cmd.Parameters.AddWithValue("@CrDr", cmbCrDr.Text.Trim)
        cmd.Parameters.AddWithValue("@EntryNumber", Year(Bdate).ToString & EntNum.ToString("000000"))
        cmd.Parameters.AddWithValue("@Prefix", If(strPrefix, ""))
        ' The purchase number from purNums is stored, not the bill number shown in cmbBill.
        cmd.Parameters.AddWithValue("@BillNumber", If(cmbBill.SelectedIndex > 0, purNums(cmbBill.SelectedIndex), ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub

    Private Sub dgPay_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPay.CellContentClick
        ' Header clicks have RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim row As DataGridViewRow = dgPay.Rows(e.RowIndex)
        If e.ColumnIndex = ColumnDelete.Index Then
            If MsgBox("Delete the payment " & row.Cells(0).Value.ToString & "?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                Dim con As SqlConnection = Conn()
                Dim cmd As SqlCommand = con.CreateCommand
                cmd.CommandText = "DELETE FROM PAYMENT WHERE EntryNumber LIKE @EntryNumber"
                ' The row is found by the full number kept in the hidden column, not the prefixed
                ' one in cell 0. Loader then refreshes the balance and the list.
                cmd.Parameters.AddWithValue("@EntryNumber", row.Cells(ColumnEntryFull.Index).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                con.Close()
                Loader()
            End If
        ElseIf e.ColumnIndex = ColumnPrint.Index Then
            printer(row)
        End If
    End Sub

    ''' <summary>Prints the payment voucher on the receipt layout (crReceiptPayment).</summary>
    Private Sub printer(ByVal row As DataGridViewRow)
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        rd.Read()
        Dim lines(4) As String
        For i As Integer = 0 To 4
            ' Header lines H1 to H5 are printed only when HeaderReport is 1. Otherwise all five
            ' are blank.
            If rd("HeaderReport") = 1 Then lines(i) = rd("H" & (i + 1)).ToString Else lines(i) = ""
        Next
        Dim billsize As String = rd("BillSize").ToString
        Dim strSign As String = rd("Signature").ToString
        rd.Close()
        con.Close()

        ' Credit rows hold the amount in cell 3 and "0.00" in cell 4. A non-zero cell 3 therefore
        ' prints "Paid to" with that amount, and any other row prints "Received from" with cell 4.
        Dim paid As Boolean = Val(row.Cells(3).Value.ToString.Replace(",", "")) <> 0
        Dim amount As String = If(paid, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString)
        Dim report As New crReceiptPayment
        ' The layout is filled only from parameters, so an empty table serves as its data source.
        report.SetDataSource(New DataTable)
        For i As Integer = 0 To 4
            report.SetParameterValue("line" & (i + 1), lines(i))
        Next
        report.SetParameterValue("cur", cr)
        report.SetParameterValue("BillType", "PAYMENT")
        report.SetParameterValue("Billno", "Payment Number : " & row.Cells(0).Value.ToString)
        report.SetParameterValue("BillBarNo", row.Cells(0).Value.ToString)
        report.SetParameterValue("dateandtime", "Date : " & row.Cells(1).Value.ToString)
        report.SetParameterValue("ReceivedPaidFromTo", If(paid, "Paid to", "Received from"))
        report.SetParameterValue("PersonName", lblDistName.Text.Trim)
        ' Commas are removed so SpellNumber receives a plain number.
        report.SetParameterValue("inWords", SpellNumber(amount.Replace(",", "")))
        report.SetParameterValue("ModeOfPayment", row.Cells(2).Value.ToString)
        report.SetParameterValue("Amount", amount)
        report.SetParameterValue("BillNum", "")
        report.SetParameterValue("InvoiceDate", "")
        report.SetParameterValue("Narration", row.Cells(5).Value.ToString)
        ' This is the distributor's current balance from Loader, not the balance at the time of
        ' this payment.
        report.SetParameterValue("AmountDue", lblDue.Text)
        report.SetParameterValue("CurrentDate", Today.ToString("dd-MMM-yyyy"))
        report.SetParameterValue("UserName", UserName)
        report.SetParameterValue("Signature", strSign)
        ' A6 maps to the C6 envelope size. A BillSize outside these five values keeps the layout's
        ' own paper size.
        If billsize = "A4" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf billsize = "A5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf billsize = "A6" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf billsize = "B5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf billsize = "Default" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' The viewer is shown modally and disposed once it closes.
        PrintBill.crvbill.ReportSource = report
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        report.Close()
        report.Dispose()
    End Sub

    Private Sub dgNameList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgNameList.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Loader reads the distributor from lblDistName, so the label is set before it runs.
        lblDistName.Text = dgNameList.Rows(e.RowIndex).Cells(0).Value.ToString
        Loader()
        txtamt.Focus()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' With the label empty, Add is refused until another distributor is picked.
        lblDistName.Text = ""
        lblDue.Text = "0.00"
        txtamt.Text = ""
        txtNr.Text = ""
        cmbBill.Items.Clear()
        dgPay.Rows.Clear()
        dtDate.Value = Today
        txtSearch.Focus()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Only typing by the user reloads the list. Text set from code while the box is unfocused,
        ' such as the placeholder, does not.
        If txtSearch.Focused Then NameLoader()
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' Clears the placeholder so the user types into an empty box.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        ' Puts the placeholder back. NameLoader treats it as an empty search.
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub

    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        ' Digits, one decimal point and Backspace only.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or (e.KeyChar = "." And Not txtamt.Text.Contains("."))) Then e.Handled = True
    End Sub
End Class
