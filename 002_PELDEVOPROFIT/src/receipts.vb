' Records money received from or paid to a client and shows that client's running balance and
' receipt history. A client is picked from a searchable list, which fills the customer label and
' the one-row client grid; those two drive every later query. Add Entry inserts a RECEIPT row with
' a number built per April–March year, then recomputes the balance and reloads the history grid.
' An Edit click in that grid loads the row into the entry fields and stores its entry number, so
' that the next save deletes the old row before inserting the new one. A Print click builds a
' report from parameters only and shows it in a modal viewer.
Imports System.Data.SqlClient

Partial Public Class receipts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Currency text read once from the first FORMAT row on load; shown in the amount label and
    ''' passed to the printed report.
    ''' </summary>
    Private cr As String
    ''' <summary>
    ''' Raw entry number shared by the edit click (which sets it from hidden column 9), deleter
    ''' (which deletes by it) and saver (which overwrites it with the newly allocated number).
    ''' </summary>
    Private EntNum As String
    Private strPrefix As String 'To get prefix for save, edit
    ''' <summary>
    ''' Holds the row index of the history-grid cell last clicked, read back within the same click
    ''' handler.
    ''' </summary>
    Private j As Integer 'flag to catch index of currentcell in datagrid view
    ''' <summary>
    ''' Balance left by DebitAmountCalculator as CreditTotal minus DebitTotal; also shown in cell 3
    ''' of the client grid, which the printout reads back as the amount due.
    ''' </summary>
    Private tot As Double 'to get difference of debit and credit for cr or db
    Private EditCrAmt As Double, EditDrAmt As Double 'temporary amt for EDIT delete purpose

    ''' <summary>
    ''' History grid columns as filled by DebitAmountCalculator: 0 Edit, 1 shown receipt number, 2
    ''' receipt date, 3 mode, 4 debit, 5 credit, 6 bank note, 7 bill reference, 8 bill number, 9 raw
    ''' entry number, 10 bill date, 11 Print.
    ''' </summary>
    Friend WithEvents dgPay As System.Windows.Forms.DataGridView
    Friend WithEvents txtamt As System.Windows.Forms.TextBox
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents DgClient As System.Windows.Forms.DataGridView
    Friend WithEvents lblCustName As System.Windows.Forms.Label
    Friend WithEvents GrpDistList As System.Windows.Forms.GroupBox
    Friend WithEvents dgNameList As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents cmbCrDr As System.Windows.Forms.ComboBox
    Friend WithEvents lblDebit As System.Windows.Forms.Label
    Friend WithEvents chkDueAmount As System.Windows.Forms.CheckBox
    Friend WithEvents lblInvoice As System.Windows.Forms.Label
    Friend WithEvents lblBillNumber As System.Windows.Forms.Label
    Friend WithEvents lblDueAmount As System.Windows.Forms.Label
    Friend WithEvents lblInvoiceDate As System.Windows.Forms.Label

    ''' <summary>
    ''' Escape closes the form and Ctrl+Enter runs the same path as the Add button, validation
    ''' included.
    ''' </summary>
    Private Sub receipts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub receipts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Upper bound is the last second of today, so any time today can be picked but no later
        ' day.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        Dim sqlCon As New SqlConnection
        sqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()
        Dim command As SqlCommand = sqlCon.CreateCommand
        command.CommandText = "SELECT * FROM FORMATPREFIX"
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        ' Only the first row is read; if FORMATPREFIX is empty, strPrefix stays Nothing and saver
        ' stores an empty prefix instead.
        If reader.Read Then strPrefix = reader.Item("ReceiptPrefix").ToString
        reader.Close()
        command.CommandText = "SELECT * FROM FORMAT"
        reader = command.ExecuteReader
        command.Dispose()
        If reader.Read Then cr = reader.Item("Currency").ToString
        reader.Close()
        sqlCon.Close()
        ' An empty FORMAT table leaves cr unset, so the label shows empty parentheses.
        lblamt.Text = "Amount(" & cr & ") :"
        cmbCrDr.Text = "Debit"
        cmbMode.Text = "Cash"
        ' The client list is filled at once with every client, since the search box is empty or
        ' still shows its placeholder.
        LoaderList()
    End Sub

    Private Sub LoaderList()
        Dim sqlCon As New SqlConnection
        sqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()
        Dim command As SqlCommand = sqlCon.CreateCommand
        ' The placeholder text counts as no filter, so blurring an empty search box and pressing
        ' Enter still lists all clients.
        If txtSearch.Text.Trim = "" Or txtSearch.Text.Trim = "Search..." Then
            command.CommandText = "SELECT Name, TIN, ContactNumber, Address FROM CLIENTS ORDER BY Name ASC"
        Else
            ' The search term goes in as a parameter inside the LIKE pattern, so it matches
            ' anywhere in the name; any % or _ the user types still acts as a wildcard.
            command.CommandText = "SELECT Name, TIN, ContactNumber, Address FROM CLIENTS WHERE Name LIKE '%' + @Name + '%' ORDER BY Name ASC"
            command.Parameters.AddWithValue("@Name", txtSearch.Text.Trim)
        End If
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        dgNameList.Rows.Clear()
        While reader.Read
            ' Column 0 receives the text Select, which the name-list click handler treats as the
            ' pick button.
            dgNameList.Rows.Add("Select", reader.Item("Name").ToString, reader.Item("TIN").ToString, reader.Item("ContactNumber").ToString, reader.Item("Address").ToString)
        End While
        reader.Close()
        sqlCon.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' A customer must have been chosen first; dgNameList_CellContentClick is the shown place
        ' that fills this label.
        If lblCustName.Text.Trim = "" Then
            MsgBox("Select a customer from the list.", MsgBoxStyle.Exclamation, "Validation")
            txtSearch.Focus()
            Exit Sub
        ElseIf Val(txtamt.Text.Trim.Replace(",", "")) = 0 Then
            MsgBox("Don't leave the Amount field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtamt.Focus()
            Exit Sub
        End If
        ' An edit replaces the entry: the old one (EntNum, taken from the grid) is deleted first.
        If cmdAdd.Text = "Save Edit" Then deleter()
        saver()
        ' Recomputes the balance and reloads the history grid, so the saved or edited row shows up
        ' at once.
        DebitAmountCalculator()
        txtamt.Text = ""
        txtNr.Text = ""
        lblInvoice.Text = ""
        lblBillNumber.Text = ""
        lblInvoiceDate.Text = ""
        lblDueAmount.Text = ""
        cmdAdd.Text = "Add Entry"
        ' Undoes the one-year limit set by an Edit click, putting back the fixed lower bound and
        ' the end-of-today upper bound.
        dtDate.MinDate = #1/1/2000#
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Focus()
    End Sub

    Private Sub saver() 'to save
        Dim sqlCon As New SqlConnection
        Dim Bdate As Date = dtDate.Value
        ' Receipts dated January to March count under the previous year's April–March period, so a
        ' February receipt is numbered under last year's prefix.
        If Month(Bdate) < 4 Then Bdate = Bdate.AddYears(-1)
        sqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()
        Dim command As SqlCommand = sqlCon.CreateCommand
        ' Finds the highest existing number in this year's series; MAX returns one row, which
        ' holds NULL when the series is still empty.
        command.CommandText = "SELECT MAX(EntryNumber) AS EntryNumber FROM RECEIPT WHERE EntryNumber LIKE '" & Year(Bdate).ToString & "%' ORDER BY EntryNumber DESC"
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        Dim i As Integer
        EntNum = "000001"
        If reader.Read Then
            If Not IsDBNull(reader.Item("EntryNumber")) Then
                ' The last six digits are incremented and left-padded back to six: a previous max
                ' ending in 000041 gives 42, the loop adds four zeros, and the result is 000042. A
                ' max of 999999 gives 1000000, which the loop leaves unpadded, so the series
                ' continues with seven digits.
                EntNum = (Long.Parse(Strings.Right(reader.Item("EntryNumber").ToString, 6)) + 1).ToString
                For i = Len(EntNum) To 5
                    EntNum = "0" & EntNum
                Next
            End If
        End If
        reader.Close()
        ' Full entry number is the four-digit year followed by the sequence, and deleter and the
        ' history grid use it in this form.
        EntNum = Year(Bdate).ToString & EntNum

        ' No column list is named, so the parameters must stay in the RECEIPT table's column
        ' order.
        command.CommandText = "INSERT INTO RECEIPT VALUES(@ClientName,@ReceiptDate,@Amount,@Mode,@BankNote,@CrDr,@EntryNumber,@Prefix,@BillNumber)"
        command.Parameters.AddWithValue("@ClientName", lblCustName.Text.Trim)
        ' Date is sent as text, converted with the current culture's date format.
        command.Parameters.AddWithValue("@ReceiptDate", CType(dtDate.Value, String))
        command.Parameters.AddWithValue("@Amount", Val(txtamt.Text.Trim.Replace(",", "")))
        command.Parameters.AddWithValue("@Mode", cmbMode.Text.Trim)
        command.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        command.Parameters.AddWithValue("@CrDr", cmbCrDr.Text.Trim)
        command.Parameters.AddWithValue("@EntryNumber", EntNum)
        command.Parameters.AddWithValue("@Prefix", If(strPrefix, ""))
        ' Bill number comes from the label, which only an Edit click fills; new entries are saved
        ' with an empty bill number.
        command.Parameters.AddWithValue("@BillNumber", lblBillNumber.Text.Trim)
        command.ExecuteNonQuery()
        command.Dispose()
        sqlCon.Close()
    End Sub

    Private Sub dgexp_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub deleter()
        Dim sqlCon As New SqlConnection
        sqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()
        Dim command As SqlCommand = sqlCon.CreateCommand
        ' EntNum holds only digits, so LIKE without wildcards matches that exact entry; if nothing
        ' has set EntNum yet, the empty string is matched.
        command.CommandText = "DELETE FROM RECEIPT WHERE EntryNumber LIKE @EntryNumber"
        command.Parameters.AddWithValue("@EntryNumber", If(EntNum, ""))
        command.ExecuteNonQuery()
        command.Dispose()
        sqlCon.Close()
    End Sub

    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        ' Enter moves on to the narration box; otherwise only digits, backspace and a single
        ' decimal point get through, and any other key is swallowed with a beep.
        If e.KeyChar = Chr(13) Then
            txtNr.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Not Asc(e.KeyChar) = Asc(".") And Not e.KeyChar = Chr(8) Then  'chr(8) = backspace
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                Dim i As Integer
                ' A second point is refused if one is already anywhere in the text, which keeps
                ' the value parseable by Val in saver.
                For i = 1 To Len(txtamt.Text)
                    If (Mid(txtamt.Text, i, 1) = ".") Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub DebitAmountCalculator() 'to calculator debit amount and credit amount and differ
        Dim sqlCon As New SqlConnection
        sqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()
        Dim command As SqlCommand = sqlCon.CreateCommand
        Dim strJoin1, strJoin2, strJoin3, strJoin4 As String
        ' Sums debits and credits over a union of four sources for the selected client and groups
        ' them by name, so there is one row per matching name, or none if the client has no
        ' entries.
        strJoin1 = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        ' Invoices count their total as credit and what was paid as debit; returns in the next
        ' part reverse this, and receipts add their amount to the side named in CrDr.
        strJoin2 = "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM TAXINVOICE WHERE Name LIKE @Name AND Present=1 UNION ALL "
        strJoin3 = "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 UNION ALL "
        strJoin4 = "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND CrDr LIKE 'Debit' UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND CrDr LIKE 'Credit')X GROUP BY Name"
        command.CommandText = strJoin1 & strJoin2 & strJoin3 & strJoin4
        command.Parameters.AddWithValue("@Name", lblCustName.Text.Trim())
        Dim reader As SqlDataReader = command.ExecuteReader() 'calculation of summary amount
        command.Dispose()
        tot = 0
        If (reader.Read()) Then
            ' Example: an invoice total of 1000 with 400 paid gives credit 1000 and debit 400; a
            ' debit receipt of 300 raises debit to 700, so tot is 300. With no row, tot stays 0.
            tot = reader.Item("CreditTotal") - reader.Item("DebitTotal")
        End If
        reader.Close()
        ' Cell 3 of the client grid's first row needs that row to exist, and the name-list click
        ' adds it just before calling here.
        DgClient.Rows(0).Cells(3).Value = FormatNumber(tot, 2)

        Dim toBank As Double, toCash As Double
        toBank = 0
        toCash = 0
        ' LEFT JOIN keeps receipts that have no matching invoice; in that case the bill time is
        ' NULL and the join's prefix and reference come back as empty strings through ISNULL.
        command.CommandText = "SELECT R.Prefix AS RPrefix, R.EntryNumber AS EntryNumber, R.BillNumber AS BillNumber, B.BillTime AS BillTime, R.ReceiptDate AS ReceiptDate, R.CrDr AS CrDr, R.Mode AS Mode, R.Amount AS Amount, R.BankNote AS BankNote, ISNULL(B.RefNumber,'') AS RefNumber, ISNULL(B.Prefix,'') AS BPrefix FROM RECEIPT R LEFT JOIN TAXINVOICE B ON B.BillNumber=R.BillNumber WHERE R.ClientName LIKE @Name ORDER BY R.ReceiptDate ASC"
        reader = command.ExecuteReader
        command.Dispose()
        dgPay.Rows.Clear()
        While reader.Read
            ' Bill reference shown is the invoice prefix plus the last eight characters of the
            ' bill number, replaced by the invoice's RefNumber whenever that is not empty.
            Dim bPre As String = reader.Item("BPrefix") & Strings.Right(reader.Item("BillNumber"), 8)
            Dim bTime As String = ""
            If Not IsDBNull(reader.Item("BillTime")) Then
                Dim bTIme2 As Date = Date.Parse(reader.Item("BillTime"))
                bTime = bTIme2.ToString("dd-MMM-yyyy")
            End If
            If reader.Item("RefNumber") <> "" Then bPre = reader.Item("RefNumber")
            ' Debit receipts put their amount in column 4 and add to toBank; every other CrDr
            ' value goes to column 5 and toCash. Those two totals feed the Debit and Credit
            ' labels.
            If reader.Item("CrDr") = "Debit" Then
                ' Column 1 shows the receipt prefix plus the last eight characters of the entry
                ' number, and column 9 keeps the full number that deleter needs.
                dgPay.Rows.Add("Edit", reader.Item("RPrefix").ToString & Strings.Right(reader.Item("EntryNumber"), 8), reader.Item("ReceiptDate"), reader.Item("Mode"), FormatNumber(reader.Item("Amount"), 2), "0.00", reader.Item("BankNote"), bPre, reader.Item("BillNumber").ToString, reader.Item("EntryNumber"), bTime, "Print")
                toBank += reader.Item("Amount")
            Else
                dgPay.Rows.Add("Edit", reader.Item("RPrefix").ToString & Strings.Right(reader.Item("EntryNumber"), 8), reader.Item("ReceiptDate"), reader.Item("Mode"), "0.00", FormatNumber(reader.Item("Amount"), 2), reader.Item("BankNote"), bPre, reader.Item("BillNumber").ToString, reader.Item("EntryNumber"), bTime, "Print")
                toCash += reader.Item("Amount")
            End If
        End While
        lblCredit.Text = FormatNumber(toCash, 2)
        lblDebit.Text = FormatNumber(toBank, 2)
        reader.Close()
        sqlCon.Close()
    End Sub

    Private Sub cmbDistributor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            dtDate.Focus()
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub dgPay_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPay.CellContentClick

        Try
            With dgPay
                ' The row is taken from the current cell; header clicks throw here and are caught
                ' silently by the RowIndex test below.
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    ' The range is widened first so that assigning the row's date cannot fall
                    ' outside the previous Min/Max and throw.
                    dtDate.MinDate = DateTimePicker.MinimumDateTime
                    dtDate.MaxDate = DateTimePicker.MaximumDateTime
                    dtDate.Value = .Rows(j).Cells(2).Value.ToString
                    ' Clamps the picker to the April–March year holding the receipt: a February
                    ' receipt gets 1 April of the year before through 31 March of its own year,
                    ' and the upper end is then cut to today.
                    If dtDate.Value.Month < 4 Then
                        dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
                    Else
                        dtDate.MinDate = "01 April " & dtDate.Value.Year
                    End If
                    If dtDate.Value.Month >= 4 Then
                        dtDate.MaxDate = "31 March " & dtDate.Value.AddYears(1).Year
                    Else
                        dtDate.MaxDate = "31 March " & dtDate.Value.Year
                    End If
                    If dtDate.MaxDate > Today Then dtDate.MaxDate = Today
                    cmbMode.Text = .Rows(j).Cells(3).Value.ToString
                    EditDrAmt = Val(.Rows(j).Cells(4).Value.ToString.Replace(",", ""))
                    EditCrAmt = Val(.Rows(j).Cells(5).Value.ToString.Replace(",", ""))
                    ' The larger of the debit and credit cells decides the side; since one side is
                    ' always written as 0.00, this picks the non-zero amount, and a tie goes to
                    ' Credit.
                    If Val(.Rows(j).Cells(4).Value.ToString.Replace(",", "")) > Val(.Rows(j).Cells(5).Value.ToString.Replace(",", "")) Then
                        txtamt.Text = .Rows(j).Cells(4).Value.ToString
                        cmbCrDr.Text = "Debit"
                    Else
                        EditCrAmt = Val(.Rows(j).Cells(5).Value.ToString.Replace(",", ""))
                        txtamt.Text = .Rows(j).Cells(5).Value.ToString
                        cmbCrDr.Text = "Credit"
                    End If
                    txtNr.Text = .CurrentRow.Cells(6).Value.ToString
                    lblInvoice.Text = .CurrentRow.Cells(7).Value.ToString
                    lblBillNumber.Text = .CurrentRow.Cells(8).Value.ToString
                    ' Stored so that Save Edit can delete this exact entry before inserting its
                    ' replacement.
                    EntNum = .CurrentRow.Cells(9).Value.ToString
                    lblInvoiceDate.Text = "Date : " & .CurrentRow.Cells(10).Value.ToString
                    lblDueAmount.Text = "Not Displaying"

                    ' The button caption is the edit flag that cmdAdd_Click checks.
                    cmdAdd.Text = "Save Edit"
                    dtDate.Focus()
                ElseIf .CurrentCell.ColumnIndex = 11 Then
                    Dim amt As String, ReceivedPaidTo As String
                    ' Same side test as the edit branch, but a tie here goes to the debit side,
                    ' labelled as received from the client.
                    If Val(.CurrentRow.Cells(5).Value.ToString.Replace(",", "")) > Val(.CurrentRow.Cells(4).Value.ToString.Replace(",", "")) Then
                        amt = .CurrentRow.Cells(5).Value.ToString
                        ReceivedPaidTo = "Paid to :"
                    Else
                        amt = .CurrentRow.Cells(4).Value.ToString
                        ReceivedPaidTo = "Received from :"
                    End If
                    ' Receipt date is reformatted from the grid text to a long day–month–year
                    ' form; the bill date in column 10 is passed unchanged.
                    printer(.CurrentRow.Cells(1).Value.ToString, Date.Parse(.CurrentRow.Cells(2).Value).ToString("dd MMMM yyyy"), .CurrentRow.Cells(3).Value.ToString, amt, .CurrentRow.Cells(6).Value.ToString, ReceivedPaidTo, .CurrentRow.Cells(7).Value.ToString, .CurrentRow.Cells(10).Value.ToString)
                End If
            End With
        Catch ex As Exception
            ' Errors are only reported for data rows, so clicks on the header row are ignored
            ' quietly.
            If e.RowIndex >= 0 Then MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub printer(ByVal RNum As String, ByVal RDate As String, ByVal ModeOfPayment As String, ByVal Amount As String, ByVal Nur As String, ByVal ReceivedPaidFromTo As String, ByVal BillNum As String, ByVal BillDate As String)
        Dim dataTable As New DataTable
        Dim numLoop As Integer = 1
        Dim sqlCon As New SqlConnection
        sqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()
        Dim command As SqlCommand = sqlCon.CreateCommand
        command.CommandText = "SELECT * FROM FORMATPRINT"
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        ' Only the first FORMATPRINT row is used, and the code reads it without checking that a
        ' row exists.
        reader.Read()
        Dim S1, S2, S3, S4, S5 As String
        ' Header lines H1–H5 are printed only when HeaderReport is 1; any other value blanks all
        ' five.
        If reader.Item("HeaderReport") = 1 Then
            S1 = reader.Item("H1").ToString
            S2 = reader.Item("H2").ToString
            S3 = reader.Item("H3").ToString
            S4 = reader.Item("H4").ToString
            S5 = reader.Item("H5").ToString
        Else
            S1 = ""
            S2 = ""
            S3 = ""
            S4 = ""
            S5 = ""
        End If
        Dim billsize As String = reader.Item("BillSize")
        Dim strSign As String = reader.Item("Signature").ToString
        reader.Close()
        sqlCon.Close()

        Dim report As New crReceiptPayment
        ' The DataTable has no rows or columns, so every printed value arrives through the
        ' parameters below.
        report.SetDataSource(dataTable)
        report.SetParameterValue("line1", S1)
        report.SetParameterValue("line2", S2)
        report.SetParameterValue("line3", S3)
        report.SetParameterValue("line4", S4)
        report.SetParameterValue("line5", S5)
        report.SetParameterValue("cur", cr)
        report.SetParameterValue("BillType", "RECEIPT")
        report.SetParameterValue("Billno", "Receipt Number : " & RNum)
        report.SetParameterValue("BillBarNo", RNum)
        report.SetParameterValue("dateandtime", "Date : " & RDate)
        report.SetParameterValue("ReceivedPaidFromTo", ReceivedPaidFromTo)
        report.SetParameterValue("PersonName", lblCustName.Text.Trim)
        ' Commas are stripped before the amount is passed to SpellNumber, which produces the words
        ' parameter.
        report.SetParameterValue("inWords", SpellNumber(Amount.Replace(",", "")))
        report.SetParameterValue("ModeOfPayment", ModeOfPayment)
        report.SetParameterValue("Amount", Amount)
        report.SetParameterValue("BillNum", BillNum)
        report.SetParameterValue("InvoiceDate", BillDate)
        report.SetParameterValue("Narration", Nur)
        ' With the box checked, the printout shows the balance last written to the client grid by
        ' DebitAmountCalculator, not an amount for this receipt.
        If chkDueAmount.Checked = True Then
            report.SetParameterValue("AmountDue", DgClient.Rows(0).Cells(3).Value.ToString)
        Else
            report.SetParameterValue("AmountDue", "Not mentioned")
        End If
        report.SetParameterValue("CurrentDate", Today.ToString("dd-MMM-yyyy"))
        report.SetParameterValue("UserName", UserName)
        report.SetParameterValue("Signature", strSign)
        ' A6 maps to the C6 envelope size; any BillSize not listed keeps the report's own paper
        ' setting.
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
        PrintBill.crvbill.ReportSource = report
        PrintBill.crvbill.Zoom(75)
        ' Shown modally, so the report is closed and disposed only after the viewer is dismissed.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        report.Close()
        report.Dispose()
    End Sub

    ''' <summary>
    ''' Enter moves focus through the entry fields in this order: date, credit/debit choice, then
    ''' mode to amount, then amount to narration.
    ''' </summary>
    Private Sub dtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtDate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbCrDr.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the search. Square brackets are refused because the term sits inside a LIKE
    ''' pattern, where they would form a character set, and apostrophes are turned into backticks as
    ''' they are typed.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            LoaderList()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' This handler and the LostFocus one keep the placeholder text in the box while it is empty
    ''' and out of focus.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = "" 'to set value into blank
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..." 'get back original value while empty
    End Sub

    Private Sub dgNameList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgNameList.CellContentClick
        Try
            ' Only the Select button column acts; clicks on other columns of the name list do
            ' nothing.
            If dgNameList.CurrentCell.ColumnIndex = 0 Then
                With dgNameList
                    DgClient.Rows.Clear()
                    lblCustName.Text = .CurrentRow.Cells(1).Value.ToString
                    ' The client grid is rebuilt as a single row of TIN, contact and address, with
                    ' cell 3 left blank for the balance that DebitAmountCalculator writes next.
                    DgClient.Rows.Add(.CurrentRow.Cells(2).Value.ToString, .CurrentRow.Cells(3).Value.ToString, .CurrentRow.Cells(4).Value.ToString, "")
                End With
                DebitAmountCalculator()
                ' Hiding the list ends the pick; the chosen name in lblCustName then scopes every
                ' balance, history and save query.
                GrpDistList.Visible = False
            End If
        Catch ex As Exception
            If e.RowIndex >= 0 Then MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
    End Sub

    Private Sub cmbMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMode.KeyPress
        If e.KeyChar = Chr(13) Then
            txtamt.Focus()
            e.Handled = True
        End If
    End Sub

End Class
