' This form records the owner's Capital and Drawing entries in the CASH table and shows one day's
' cash book with the cash in hand at the end of that day. Changing the date, clicking Refresh and
' every successful Add run BalanceCalculator. It first sums cash in and out across sales,
' purchases, returns, receipts, payments, expenses, bank and cash rows, then lists that day's
' entries in two grids. Add checks the input and then calls saver or updater. The button's caption
' chooses between them, and the passbook grid's Edit click sets it to "Save Edit". Edit and delete
' pass the chosen row between methods through the shared fields idu and j, and every database
' method opens and closes its own connection.
Imports System.Data.SqlClient
Public Class Cash
    ''' <summary>
    ''' Currency text read by currncy from the FORMAT table and used in every amount label and
    ''' column header.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' j is the passbook row last clicked. idu is the ID of a CASH row within its date: saver sets
    ''' it to the next free ID, and the Edit and Delete clicks set it from grid cell 6 before
    ''' updater or deleter use it.
    ''' </summary>
    Dim j, idu As Integer
    ''' <summary>
    ''' WithAmount and DepAmount hold cells 3 and 4 of the passbook row being edited, which are the
    ''' Capital and Drawing columns. ReArrange sets both back to 0.
    ''' </summary>
    Dim WithAmount As Double
    Dim DepAmount As Double
    Dim Balance As Double

    Private Sub receipts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+Enter goes through the same checks as clicking Add, so it also saves or updates
            ' depending on the button's caption.
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Private Sub Cash_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window is put back to Normal state as it closes, whether it was minimized or
        ' maximized.
        Me.WindowState = FormWindowState.Normal
    End Sub


    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Cash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        ' MinimizeBox follows the shared Minimizer value instead of a fixed designer setting.
        Me.MinimizeBox = Minimizer
        cmbType.Text = "Capital"
        ' If this changes the picker's value, ValueChanged runs BalanceCalculator before currncy
        ' below has written the currency into the headers.
        dtDate.Value = Today
        currncy()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Commas are stripped because amounts shown by FormatNumber contain them, and Val stops at
        ' the first non-numeric character. For example "1,250.50" becomes 1250.5, while an empty
        ' box or "0" gives 0 and stops the save.
        If Val(txtamt.Text.Trim.Replace(",", "")) = 0 Then
            MsgBox("Don't leave the Amount field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtamt.Focus()
            Exit Sub
        ElseIf cmbType.Text.Trim = "" Then
            MsgBox("Don't leave the Type field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbType.Focus()
            Exit Sub
        ElseIf cmdAdd.Text = "Save Edit" Then
            updater()
        Else
            saver()
        End If
        ' The labels and both grids are read again, as Refresh does.
        BalanceCalculator()
        ReArrange()
    End Sub
    ''' <summary>
    ''' Clears the entry fields and returns to add mode. It leaves dtDate and idu as they are.
    ''' </summary>
    Private Sub ReArrange()
        WithAmount = 0
        DepAmount = 0
        txtamt.Text = ""
        txtNr.Text = ""
        cmdAdd.Text = "Add Entry"
        cmbType.Text = "Capital"
        cmbType.Focus()
    End Sub
    Private Sub updater()
        Dim con As New SqlConnection
        ' Every database method builds this same connection string from the shared ServerName and
        ' DBName values.
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim scm2 As SqlCommand
        scm2 = con.CreateCommand
        ' A row is found by both CashDate and ID because saver numbers IDs separately for each
        ' date. The picker must therefore still show the edited row's date when Save Edit is
        ' pressed. The amount is written straight into the text, while the type and note go in as
        ' parameters.
        scm2.CommandText = "UPDATE CASH SET TransType=@TransType, Amount=" & Val(txtamt.Text.Trim.Replace(",", "")) & ", CashNote=@CashNote WHERE CashDate='" & dtDate.Value & "' AND ID=" & idu
        scm2.Parameters.AddWithValue("@TransType", cmbType.Text.Trim)
        scm2.Parameters.AddWithValue("@CashNote", txtNr.Text.Trim)
        scm2.ExecuteNonQuery()
        scm2.Dispose()
        con.Close()
    End Sub
    Private Sub currncy()
        Dim cmd As SqlCommand
        Dim rd As SqlDataReader
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand
        ' Only the first FORMAT row is read. If there is none, cr keeps its earlier value.
        cmd.CommandText = "SELECT * FROM FORMAT"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        If rd.Read Then
            cr = rd("Currency").ToString()
        End If
        rd.Close()
        lblamt.Text = "*Amount(" + cr + ") :"
        lblBalBar.Text = "Balance(" + cr + ") :"
        lblTotBar.Text = "Total(" + cr + ") :"
        ' These column indexes must match the order in which BalanceCalculator adds cells: DgOther
        ' holds Inward at 2 and Outward at 3, and dgPassBook holds Capital at 3 and Drawing at 4.
        DgOther.Columns(2).HeaderText = "Inward(" + cr + ")"
        DgOther.Columns(3).HeaderText = "Outward(" + cr + ")"
        dgPassBook.Columns(3).HeaderText = "Capital(" + cr + ")"
        dgPassBook.Columns(4).HeaderText = "Drawing(" + cr + ")"
    End Sub
    Private Sub saver()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim scm As SqlCommand
        Dim rd As SqlDataReader
        scm = con.CreateCommand
        ' The new ID is the highest ID on the chosen date plus one, and ISNULL makes the first
        ' entry of a date get 1. For example, a date that already holds IDs 1 and 2 gives the new
        ' row 3.
        scm.CommandText = "SELECT " & _
                          "ISNULL(MAX(ID),0) AS ID " & _
                          "FROM CASH " & _
                          "WHERE CashDate='" & dtDate.Value & "'"
        rd = scm.ExecuteReader
        scm.Dispose()

        If rd.Read Then
            idu = rd("ID") + 1
        End If
        rd.Close()

        ' The insert lists no columns, so the values must follow CASH's column order: date, type,
        ' amount, ID, note.
        scm.CommandText = "INSERT INTO CASH VALUES('" & dtDate.Value & "',@TransType," & Val(txtamt.Text.Trim.Replace(",", "")) & "," & idu & ",@CashNote)"
        scm.Parameters.AddWithValue("@TransType", cmbType.Text.Trim)
        scm.Parameters.AddWithValue("@CashNote", txtNr.Text.Trim)
        scm.ExecuteNonQuery()
        scm.Dispose()
        con.Close()
    End Sub
    Private Sub dgexp_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPassBook.CellClick

    End Sub
    Private Sub deleter()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim scm As SqlCommand
        scm = con.CreateCommand
        ' Removes the single CASH row matching the picker's date and the idu set by the Delete
        ' click.
        scm.CommandText = "DELETE FROM CASH WHERE CashDate='" & dtDate.Value & "' AND ID=" & idu
        scm.ExecuteNonQuery()
        scm.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Enter moves to the note box. Only digits (codes 48–57), backspace and one decimal point (46)
    ''' get through, and anything else beeps. For example, typing "." into "12.5" is refused because
    ''' the loop finds the existing point.
    ''' </summary>
    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        Dim str As Integer
        If e.KeyChar = Chr(13) Then
            txtNr.Focus()
            e.Handled = True
        Else
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                If ((Asc(e.KeyChar) <> 46) And (e.KeyChar <> Chr(8))) Then
                    e.Handled = True
                    Beep()
                ElseIf (Asc(e.KeyChar) = 46) Then
                    For str = 1 To Len(txtamt.Text)
                        If (Mid(txtamt.Text, str, 1) = ".") Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs two queries on one connection. The first gives the running inward and outward totals
    ''' and the balance. The second lists the picker date's entries: Capital and Drawing rows go to
    ''' dgPassBook with Edit and Delete buttons, and all other rows go to DgOther, numbered from 1.
    ''' </summary>
    Private Sub BalanceCalculator()
        Dim con As New SqlConnection
        Dim RetPu As String
        Dim Purc As String
        Dim RetSal As String
        Dim sell As String
        Dim paym As String
        Dim rect As String
        Dim upaid As String
        Dim bank As String
        Dim casha As String
        Dim opening As String
        Dim total As String
        Dim totalinw As Double = 0
        Dim totaloutw As Double = 0
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        con.Open()
        Dim scm3 As SqlCommand
        scm3 = con.CreateCommand
        ' Each piece below returns one Outward/Inward pair per source row, with the other side set
        ' to 0. The pieces are joined with UNION ALL inside the derived table X, and ISNULL turns
        ' an empty result into 0.
        total = "SELECT ISNULL(SUM(Outward),0) AS OutwardTot, ISNULL(SUM(Inward),0) AS InwardTot FROM("
        ' Sales, purchase returns, Debit cash receipts, Debit cash payments, bank withdrawals and
        ' Capital count as cash in. Purchases, sales returns, Credit receipts, Credit payments,
        ' expenses, bank deposits and Drawing count as cash out.
        sell = "SELECT 0 AS Outward, AmountPaid AS Inward FROM TAXINVOICE WHERE BillTime<'" & dtDate.Value.AddDays(1) & "' AND Present=1 UNION ALL "
        Purc = "SELECT AmountPaid AS Outward, 0 AS Inward FROM PURCHASE WHERE BillTime<'" & dtDate.Value.AddDays(1) & "' AND Present=1 UNION ALL "
        RetPu = "SELECT 0 AS Outward, AmountPaid AS Inward FROM RETURNPURCHASE WHERE BillTime<'" & dtDate.Value.AddDays(1) & "' AND Present=1 UNION ALL "
        RetSal = "SELECT AmountPaid AS Outward, 0 AS Inward FROM RETURNSALES WHERE BillTime<'" & dtDate.Value.AddDays(1) & "' AND Present=1 UNION ALL "
        ' LIKE with no wildcard here works as an equality test on Mode and CrDr.
        rect = "SELECT 0 AS Outward, Amount AS Inward FROM RECEIPT WHERE ReceiptDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL " & _
               "SELECT Amount AS Outward, 0 AS Inward FROM RECEIPT WHERE ReceiptDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Credit' UNION ALL "
        paym = "SELECT Amount AS Outward, 0 AS Inward FROM PAYMENT WHERE PaymentDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Credit' UNION ALL " & _
               "SELECT 0 AS Outward, Amount AS Inward FROM PAYMENT WHERE PaymentDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL "
        upaid = "SELECT AmountPaid AS Outward, 0 AS Inward FROM EXPENSE WHERE BillTime<'" & dtDate.Value.AddDays(1) & "' AND Present=1 UNION ALL "
        bank = "SELECT Amount AS Outward, 0 AS Inward FROM BANK WHERE BankDate<'" & dtDate.Value.AddDays(1) & "' AND TransType LIKE 'Deposit' UNION ALL " & _
               "SELECT 0 AS Outward, Amount AS Inward FROM BANK WHERE BankDate<'" & dtDate.Value.AddDays(1) & "' AND TransType LIKE 'Withdrawal' UNION ALL "
        casha = "SELECT Amount AS Outward, 0 AS Inward FROM CASH WHERE CashDate<'" & dtDate.Value.AddDays(1) & "' AND TransType LIKE 'Drawing' UNION ALL "
        ' This piece has to come last: it has no trailing UNION ALL, and it closes the derived
        ' table with ")X".
        opening = "SELECT 0 AS Outward, Amount AS Inward FROM CASH WHERE CashDate<'" & dtDate.Value.AddDays(1) & "' AND (TransType LIKE 'Capital'))X"
        scm3.CommandText = total & sell & Purc & RetPu & RetSal & rect & paym & upaid & bank & casha & opening
        Dim rd3 As SqlDataReader = scm3.ExecuteReader
        scm3.Dispose()

        If rd3.Read Then
            ' The totals are assigned to Doubles by implicit conversion.
            totalinw = rd3("InwardTot")
            totaloutw = rd3("OutwardTot")
        End If
        rd3.Close()

        ' The balance is the cash in hand, InwardTot minus OutwardTot over everything dated before
        ' the day after the picker's date. It is a running figure at the end of that day, not the
        ' day's net. Example: 5,000.00 in and 3,200.00 out show 1,800.00.
        lblBalance.Text = FormatNumber((totalinw - totaloutw), 2)
        ' The grids are emptied first so that repeated calls from the date picker, Refresh and Add
        ' do not stack duplicate rows.
        DgOther.Rows.Clear()
        dgPassBook.Rows.Clear()

        Dim par As String
        Dim par1 As Integer
        Dim Tots As Double = 0
        Dim Totr As Double = 0
        par1 = 1
        par = "SELECT Particular, Outward, Inward, CashNote, ID FROM("
        ' BillTime, ReceiptDate and PaymentDate use a half-open range here, as they are saved with the
        ' time of day. The date columns further down are matched with '=' against dtDate.Value.
        sell = "SELECT 'Received from '+Name AS Particular, 0 AS Outward, AmountPaid AS Inward, '' AS CashNote, 0 AS ID FROM TAXINVOICE WHERE BillTime>='" & dtDate.Value & "' AND BillTime<'" & dtDate.Value.AddDays(1) & "' AND AmountPaid>0 AND Present=1 UNION ALL "
        Purc = "SELECT 'Paid to '+Name AS Particular, AmountPaid AS Outward, 0 AS Inward, '' AS CashNote, 0 AS ID FROM PURCHASE WHERE BillTime>='" & dtDate.Value & "' AND BillTime<'" & dtDate.Value.AddDays(1) & "' AND AmountPaid>0 AND Present=1 UNION ALL "
        RetPu = "SELECT 'Received from '+Name AS Particular, 0 AS Outward, AmountPaid AS Inward, '' AS CashNote, 0 AS ID FROM RETURNPURCHASE WHERE BillTime>='" & dtDate.Value & "' AND BillTime<'" & dtDate.Value.AddDays(1) & "' AND AmountPaid>0 AND Present=1 UNION ALL "
        RetSal = "SELECT 'Paid to '+Name AS Particular, AmountPaid AS Outward, 0 AS Inward, '' AS CashNote, 0 AS ID FROM RETURNSALES WHERE BillTime>='" & dtDate.Value & "' AND BillTime<'" & dtDate.Value.AddDays(1) & "' AND AmountPaid>0 AND Present=1 UNION ALL "
        rect = "SELECT 'Received from '+ClientName AS Particular, 0 AS Outward, Amount AS Inward, '' AS CashNote, 0 AS ID FROM RECEIPT WHERE ReceiptDate>='" & dtDate.Value & "' AND ReceiptDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL " & _
               "SELECT 'Paid to '+ClientName AS Particular, Amount AS Outward, 0 AS Outward, '' AS CashNote, 0 AS ID FROM RECEIPT WHERE ReceiptDate>='" & dtDate.Value & "' AND ReceiptDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Credit' UNION ALL "
        paym = "SELECT 'Paid to '+DistributorName AS Particular, Amount AS Outward, 0 AS Inward, '' AS CashNote, 0 AS ID FROM PAYMENT WHERE PaymentDate>='" & dtDate.Value & "' AND PaymentDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Credit' UNION ALL " & _
               "SELECT 'Paid to '+DistributorName AS Particular, 0 AS Outward, Amount AS Outward, '' AS CashNote, 0 AS ID FROM PAYMENT WHERE PaymentDate>='" & dtDate.Value & "' AND PaymentDate<'" & dtDate.Value.AddDays(1) & "' AND Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL "
        upaid = "SELECT 'Paid to '+Name AS Particular, AmountPaid AS Outward, 0 AS Inward, '' AS CashNote, 0 AS ID FROM EXPENSE WHERE BillTime>='" & dtDate.Value & "' AND BillTime<'" & dtDate.Value.AddDays(1) & "' AND AmountPaid>0 AND Present=1 UNION ALL "
        bank = "SELECT 'Deposited to Bank' AS Particular, Amount AS Outward, 0 AS Inward, BankNote AS CashNote, 0 AS ID FROM BANK WHERE BankDate='" & dtDate.Value & "' AND TransType LIKE 'Deposit' UNION ALL " & _
               "SELECT 'Withdrawn from Bank' AS Particular, 0 AS Outward, Amount AS Inward, BankNote AS CashNote, 0 AS ID FROM BANK WHERE BankDate='" & dtDate.Value & "' AND TransType LIKE 'Withdrawal' UNION ALL "
        ' Only CASH rows carry their real ID, and every other source gives 0. Edit and Delete read
        ' the ID from passbook cell 6.
        casha = "SELECT TransType AS Particular, Amount AS Outward, 0 AS Inward, CashNote, ID AS ID FROM CASH WHERE CashDate='" & dtDate.Value & "' AND TransType LIKE 'Drawing' UNION ALL "
        opening = "SELECT TransType AS Particular, 0 AS Outward, Amount AS Inward, CashNote, ID AS ID FROM CASH WHERE CashDate='" & dtDate.Value & "' AND TransType LIKE 'Capital')X"
        scm3.CommandText = par & sell & Purc & RetPu & RetSal & rect & paym & upaid & bank & casha & opening
        Dim rd4 As SqlDataReader = scm3.ExecuteReader
        scm3.Dispose()

        While rd4.Read
            ' Only CASH rows use TransType as their Particular. Every other Particular starts with
            ' text such as "Received from" or "Paid to", so it can never equal "Capital" or
            ' "Drawing".
            If rd4("Particular") = "Capital" Then
                dgPassBook.Rows.Add("Edit", "Delete", rd4("Particular"), FormatNumber(rd4("Inward"), 2), "0.00", rd4("CashNote"), rd4("ID"))
            ElseIf rd4("Particular") = "Drawing" Then
                dgPassBook.Rows.Add("Edit", "Delete", rd4("Particular"), "0.00", FormatNumber(rd4("Outward"), 2), rd4("CashNote"), rd4("ID"))
            Else
                ' Each source row has one side at 0, so the larger side is its amount. For
                ' example, Inward 0 and Outward 250 show "0.00" and "250.00". A row with both
                ' sides at 0 lands in the outward column.
                If rd4("Inward") > rd4("Outward") Then
                    DgOther.Rows.Add(par1, rd4("Particular"), FormatNumber(rd4("Inward"), 2), "0.00", rd4("CashNote"))
                Else
                    DgOther.Rows.Add(par1, rd4("Particular"), "0.00", FormatNumber(rd4("Outward"), 2), rd4("CashNote"))
                End If
                par1 = par1 + 1
            End If
            Tots += rd4("Inward")
            Totr += rd4("Outward")
        End While
        ' These labels show the cumulative totals from the first query, not the sums of the day's
        ' rows listed in the grids.
        lblInward.Text = FormatNumber(totalinw, 2)
        lblOutward.Text = FormatNumber(totaloutw, 2)
        rd4.Close()
        con.Close()
    End Sub
    
    Private Sub cmbDistributor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            dtDate.Focus()
            e.Handled = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Column 0 is Edit and column 1 is Delete. Any exception here, such as a click on a row with
    ''' empty cells, is caught and dropped without a message.
    ''' </summary>
    Private Sub dgPay_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPassBook.CellContentClick
        Try
            With dgPassBook
                ' j is kept so the delete below can remove this row.
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    cmbType.Text = .Rows(j).Cells(2).Value.ToString()
                    ' The grid cells hold FormatNumber text with commas, so the commas are removed
                    ' before Val.
                    WithAmount = Val(.Rows(j).Cells(3).Value.ToString.Replace(",", ""))
                    DepAmount = Val(.Rows(j).Cells(4).Value.ToString.Replace(",", ""))
                    ' One of the two cells is always "0.00", so the larger value is the entry's
                    ' amount. For example, a Drawing row holding 0.00 and 500.00 loads 500.00. The
                    ' type comes from cell 2, so an edit keeps it unless the user changes the
                    ' combo.
                    If DepAmount > WithAmount Then
                        txtamt.Text = FormatNumber(DepAmount, 2)
                    Else
                        txtamt.Text = FormatNumber(WithAmount, 2)
                    End If

                    txtNr.Text = .CurrentRow.Cells(5).Value.ToString()
                    ' The hidden ID cell is kept in idu so that updater can target this row when
                    ' Save Edit is pressed.
                    idu = Integer.Parse(.CurrentRow.Cells(6).Value.ToString())
                    
                    cmdAdd.Text = "Save Edit"
                    cmbType.Focus()
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        idu = Integer.Parse(.CurrentRow.Cells(6).Value.ToString())
                        deleter()
                        ' Totals are adjusted in place rather than reloaded: balance drops by cell
                        ' 3 minus cell 4, outward by cell 4 and inward by cell 3. Example:
                        ' deleting a Drawing row holding 0.00 and 500.00 raises the balance by 500.00.
                        lblBalance.Text = FormatNumber(Val(lblBalance.Text.Trim.Replace(",", "")) - (Val(.CurrentRow.Cells(3).Value.ToString.Trim.Replace(",", "")) - Val(.CurrentRow.Cells(4).Value.ToString.Trim.Replace(",", ""))), 2)
                        lblOutward.Text = FormatNumber(Val(lblOutward.Text.Trim.Replace(",", "")) - Val(.CurrentRow.Cells(4).Value.ToString.Trim.Replace(",", "")), 2)
                        lblInward.Text = FormatNumber(Val(lblInward.Text.Trim.Replace(",", "")) - Val(.CurrentRow.Cells(3).Value.ToString.Trim.Replace(",", "")), 2)
                        ' The row is removed by the index saved in j, and ReArrange then clears
                        ' any half-finished edit.
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtDate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbType.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the type box moves focus on to the amount box.
    ''' </summary>
    Private Sub cmbMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbType.KeyPress
        If e.KeyChar = Chr(13) Then
            txtamt.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Every change of date reloads both grids and all totals for the new day.
    ''' </summary>
    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        BalanceCalculator()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        BalanceCalculator()
    End Sub

    Private Sub txtamt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtamt.TextChanged

    End Sub
    ''' <summary>
    ''' Enter in the note box submits the entry just as Add does. Square brackets are refused with a
    ''' beep, and an apostrophe is swapped for a backtick, so none of them can be typed into a note.
    ''' </summary>
    Private Sub txtNr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtNr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNr.TextChanged

    End Sub
End Class
