Imports System.Data.SqlClient
''' <summary>
''' Bank Entry, the counterpart of Cash Entry for the bank account: deposits, withdrawals and
''' interest of a day, saved in BANK (BankDate, TransType, Amount, ID, BankNote), which the Bank
''' Statement, the Cash Book, the Day Book and Cash Entry read. ID numbers the entries of one day.
''' </summary>
Public Class Bank
    ''' <summary>
    ''' cr is the currency text from FORMAT. It is used only in captions and grid headers.
    ''' </summary>
    Dim cr As String

    Private Sub Bank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdAdd_Click(sender, e)
        End If
    End Sub

    Private Sub Bank_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Bank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This sets the MDI parent unconditionally, which covers the case where New skipped it
        ' because MDIMain was not yet visible. currncy runs before Loader, so the grid headers
        ' already carry the currency when rows appear.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        cmbType.Text = "Deposit"
        currncy()
        dtDate.Value = Today
        Loader()
    End Sub

    Private Function Conn() As SqlConnection
        ' Each call opens a new connection. Every caller closes it when its work is done.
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
        ' Only the first FORMAT row is read. With no row, cr stays empty and the captions read
        ' "Amount() :".
        If rd.Read Then cr = rd("Currency").ToString
        rd.Close()
        con.Close()
        lblamt.Text = "*Amount(" & cr & ") :"
        lblTotBar.Text = "Total(" & cr & ") :"
        dgBank.Columns(1).HeaderText = "Deposit(" & cr & ")"
        dgBank.Columns(2).HeaderText = "Withdrawal(" & cr & ")"
    End Sub

    ''' <summary>Lists the entries of the chosen day and their totals.</summary>
    Private Sub Loader()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' The half-open range from the chosen date to the next midnight takes in entries at any
        ' time of that day. Sorting by ID lists them in the order they were added.
        cmd.CommandText = "SELECT * FROM BANK WHERE BankDate>=@FromDate AND BankDate<@ToDate ORDER BY ID"
        cmd.Parameters.AddWithValue("@FromDate", dtDate.Value.Date)
        cmd.Parameters.AddWithValue("@ToDate", dtDate.Value.Date.AddDays(1))
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        Dim dep As Double = 0, wd As Double = 0
        ' The grid is rebuilt from scratch on every call, so the totals always match what is
        ' shown.
        dgBank.Rows.Clear()
        While rd.Read
            ' A withdrawal takes money out of the bank; a deposit and interest put it in.
            If rd("TransType").ToString = "Withdrawal" Then
                dgBank.Rows.Add(rd("TransType").ToString, "0.00", FormatNumber(rd("Amount"), 2), rd("BankNote").ToString, rd("ID"), "Delete")
                wd += rd("Amount")
            Else
                ' Any type other than "Withdrawal" (Deposit, Interest or anything typed into the
                ' combo) is shown under Deposit and counted in dep. For example, Deposit 1000,
                ' Interest 25 and Withdrawal 400 give totals of 1,025.00 and 400.00.
                dgBank.Rows.Add(rd("TransType").ToString, FormatNumber(rd("Amount"), 2), "0.00", rd("BankNote").ToString, rd("ID"), "Delete")
                dep += rd("Amount")
            End If
        End While
        rd.Close()
        con.Close()
        lblDeposit.Text = FormatNumber(dep, 2)
        lblWithdrawal.Text = FormatNumber(wd, 2)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Commas are stripped before Val, so "1,250.50" becomes 1250.5. Val stops at the first
        ' character that is not a number, so blank or non-numeric text gives 0 and is rejected.
        If Val(txtamt.Text.Trim.Replace(",", "")) = 0 Then
            MsgBox("Don't leave the Amount field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtamt.Focus()
            Exit Sub
        ElseIf cmbType.Text.Trim = "" Then
            MsgBox("Don't leave the Type field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbType.Focus()
            Exit Sub
        End If
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' ID numbers restart each day. The next ID is the day's highest plus one, so IDs 1, 2 and
        ' 5 lead to 6. ISNULL turns an empty day into 0, giving 1. Deleting the highest entry lets
        ' its number be used again.
        cmd.CommandText = "SELECT ISNULL(MAX(ID),0) AS ID FROM BANK WHERE BankDate>=@FromDate AND BankDate<@ToDate"
        cmd.Parameters.AddWithValue("@FromDate", dtDate.Value.Date)
        cmd.Parameters.AddWithValue("@ToDate", dtDate.Value.Date.AddDays(1))
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        Dim idu As Integer = 1
        If rd.Read Then idu = rd("ID") + 1
        rd.Close()
        cmd.Parameters.Clear()
        cmd.CommandText = "INSERT INTO BANK(BankDate,TransType,Amount,ID,BankNote) VALUES(@BankDate,@TransType,@Amount,@ID,@BankNote)"
        ' Only the date part is stored, so the entry falls inside the range that Loader and the
        ' delete query use for that day.
        cmd.Parameters.AddWithValue("@BankDate", dtDate.Value.Date)
        cmd.Parameters.AddWithValue("@TransType", cmbType.Text.Trim)
        cmd.Parameters.AddWithValue("@Amount", Val(txtamt.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@ID", idu)
        cmd.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        txtamt.Text = ""
        txtNr.Text = ""
        Loader()
        cmbType.Focus()
    End Sub

    Private Sub dgBank_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBank.CellContentClick
        ' Clicks on the header row (index -1) or on any column other than Delete are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> ColumnDelete.Index Then Exit Sub
        If MsgBox("Delete this entry?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' ID is unique only within a day, so the delete is limited to the chosen date as well as
        ' the ID.
        cmd.CommandText = "DELETE FROM BANK WHERE BankDate>=@FromDate AND BankDate<@ToDate AND ID=@ID"
        cmd.Parameters.AddWithValue("@FromDate", dtDate.Value.Date)
        cmd.Parameters.AddWithValue("@ToDate", dtDate.Value.Date.AddDays(1))
        cmd.Parameters.AddWithValue("@ID", CInt(dgBank.Rows(e.RowIndex).Cells(ColumnID.Index).Value))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        Loader()
    End Sub

    Private Sub dtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' The Visible check keeps date changes made while the form is not shown from querying the
        ' database.
        If Me.Visible Then Loader()
    End Sub

    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        ' Digits, one decimal point and Backspace only.
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8) Or (e.KeyChar = "." And Not txtamt.Text.Contains("."))) Then e.Handled = True
    End Sub
End Class
