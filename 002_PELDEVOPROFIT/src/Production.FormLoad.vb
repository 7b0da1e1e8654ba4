' Runs a production entry form. On load it reads format and print settings, builds a one-row total
' footer under the bill grid, and fills the category, item and status lists from the database.
' Keyboard shortcuts close the form, jump to item search, or cycle the bill mode. StockCheck
' weighs a requested quantity against stored stock, adjusted by the pending add and deduct grids,
' and lets the user override a shortfall. Saving inserts or updates according to the shared updt
' flag, then sets it to 1, so closing the form later clears the entry's OpenFlag.
Imports System
Imports System.Data.SqlClient
Partial Public Class Production
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape closes the form, Ctrl+Space moves focus to item search, and Ctrl+F steps to the next
    ''' bill mode.
    ''' </summary>
    Private Sub InvoiceTax_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            ' Index 4 is treated as the last mode, so the index wraps: 2 goes to 3, and 4 goes
            ' back to 0.
            If cmbBillMode.SelectedIndex = 4 Then cmbBillMode.SelectedIndex = 0 Else cmbBillMode.SelectedIndex += 1
        End If
    End Sub

    ''' <summary>
    ''' Runs only when updt is 1, meaning the entry has been saved or opened for update. It resets
    ''' OpenFlag to 0 on PRODUCTION rows whose ProNumber matches ProNum through LIKE.
    ''' </summary>
    Private Sub CloseFlag()
        If updt = 1 Then
            Dim cnCW As SqlConnection = New SqlConnection
            cnCW.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            cnCW.Open()
            Dim cmd2 As SqlCommand = cnCW.CreateCommand
            cmd2.CommandText = "UPDATE PRODUCTION SET OpenFlag=0 WHERE ProNumber LIKE @ProNum"
            ' A Nothing ProNum is sent as an empty string, which LIKE matches only against an
            ' empty ProNumber.
            cmd2.Parameters.AddWithValue("@ProNum", If(ProNum, ""))
            cmd2.ExecuteNonQuery()
            cmd2.Dispose()
            cnCW.Close()
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every way of closing, including Escape, clears the open flag first.
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' The order matters: InitializeFooter must create footer before currncy writes its cell 6.
    ''' currncy also sets chkShowZeroStock and cmbBillMode, which Beginer and the focus choice below
    ''' then read.
    ''' </summary>
    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub

        ' Today plus one day minus one second is 23:59:59 today, so Now always falls inside the
        ' range and no future date can be picked.
        Me.dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        Me.dtDate.Value = Now
        Me.dtDate.MinDate = #1/1/2000#
        Me.dtDate.Enabled = changeDate
        Me.dtDate.Checked = False

        InitializeFooter()
        currncy()

        Beginer()
        If Me.cmbBillMode.Text = "Fast" Then
            Me.cmbSearch.Focus()
        ElseIf Me.cmbBillMode.Text = "Fast2" Then
            Me.txtDesc.Focus()
        End If

        ' Runs only when FrAcNum holds text.
        If FrAcNum <> "" Then FrAcNumDisplayer()
    End Sub

    ''' <summary>
    ''' One connection and one command are reused for three queries. Each reader is closed before
    ''' the next ExecuteReader because the connection allows only one open reader at a time.
    ''' </summary>
    Private Sub Beginer()
        Dim cnMain As SqlConnection = New SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataReader
        Dim extraCommand As String = ""
        cnMain.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"

        cnMain.Open()
        cmd = cnMain.CreateCommand
        ' GoodsType 3 names fill cmbcat, skipping names listed in INVDLT and items whose Present
        ' is not 1.
        cmd.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE GoodsType=3 AND Name NOT IN(SELECT Name FROM INVDLT) AND Present=1"
        da = cmd.ExecuteReader()
        cmd.Dispose()
        cmbcat.Items.Clear()
        While da.Read
            cmbcat.Items.Add(da("Name").ToString)
        End While
        da.Close()

        ' When zero stock is hidden, only items with non-zero Stock reach cmbSearch. The checkbox
        ' state comes from the ShowZeroStock setting read earlier in currncy.
        If Not chkShowZeroStock.Checked Then extraCommand = " AND Stock<>0"
        cmd.CommandText = "SELECT DISTINCT(Name) FROM ITEMS  WHERE GoodsType=0 AND Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & extraCommand & " ORDER BY Name"
        da = cmd.ExecuteReader()
        cmd.Dispose()
        cmbSearch.Items.Clear()
        While da.Read
            cmbSearch.Items.Add(da("Name"))
        End While
        da.Close()

        cmd.CommandText = "SELECT Status FROM EDITPRODUCTIONSTATUS ORDER BY Status"
        da = cmd.ExecuteReader()
        cmd.Dispose()
        cmbProductionStatus.Items.Clear()
        While da.Read
            cmbProductionStatus.Items.Add(da("Status"))
        End While
        da.Close()
        cnMain.Close()

    End Sub

    ''' <summary>
    ''' AutoCalc is off, so the footer totals are written by code rather than summed by the footer.
    ''' Cell 6 takes the quantity total from lblQty with its commas removed so that currncy can
    ''' reformat it, and column 8 is hidden.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            .AutoCalc = False
            .Font = Me.lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = lblQty.Text.Trim.Replace(",", "")
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = ""
            .Columns(8).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Reads only the first row of FORMATPREFIX, FORMAT and FORMATPRINT. If a table is empty, the
    ''' matching settings keep their previous values.
    ''' </summary>
    Private Sub currncy()
        Dim cnMain As SqlConnection = New SqlConnection
        Dim DisplayPratecolumn As String = "Yes"
        Dim cmd As SqlCommand
        Dim da As SqlDataReader
        cnMain.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cnMain.Open()
        cmd = cnMain.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPREFIX"
        da = cmd.ExecuteReader()
        cmd.Dispose()
        If da.Read Then
            strPrefix = da("ProductionPreFix")
        End If
        da.Close()
        cmd.CommandText = "SELECT * FROM FORMAT"
        da = cmd.ExecuteReader()
        cmd.Dispose()
        If da.Read Then
            cur = da("Currency")
            QtyDecimal = da("QtyDecimal")
            ' The footer quantity is reformatted to QtyDecimal places: with 2, "1234.5" becomes
            ' 1,234.50 under digit grouping from the regional settings.
            footer.Rows(0).Cells(6).Value = FormatNumber(footer.Rows(0).Cells(6).Value, QtyDecimal)
            DisplayPratecolumn = da("DisplayPRateColumn")
            chkShowZeroStock.Checked = da("ShowZeroStock")
            cmbBillMode.Text = da("BillMode")
            TypeAndSearch = da("TypeAndSearch")
        End If
        da.Close()

        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        da = cmd.ExecuteReader
        cmd.Dispose()

        If da.Read Then
            ItemDesc = da("ItemDescription").ToString
            txtDesc.Text = ItemDesc
        End If
        da.Close()

        cnMain.Close()

        ' Null cells show a blank, and a null quantity shows zero at the configured precision, for
        ' example 0.00 when QtyDecimal is 2.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)

    End Sub

    ''' <summary>
    ''' Returns 1 to proceed and 0 to cancel, and returns 1 at once when StockAlert is off. Stock is
    ''' Stock+OStock for the code and batch, less qt*vl, less matching dgAdd quantities, plus
    ''' matching dgDeduct quantities. For example, with stock 10, qt 3, vl 2 and a dgAdd row of 5,
    ''' the result is -1.
    ''' </summary>
    Public Function StockCheck(ByVal cmbBox As String, ByVal ICode As String, ByVal IBatch As String, ByVal cmbunt As String, ByVal qt As Double, ByVal vl As Double) As Double
        If StockAlert = False Then Return 1 'exit function if not required
        Dim cn As SqlConnection = New SqlConnection
        Dim Curr_Stock, New_Stock As Double, i As Int32
        Curr_Stock = 0 : New_Stock = 0
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand
        Dim da As SqlDataReader
        cmd.CommandText = "SELECT (Stock+OStock)AS Stock FROM ITEMS WHERE Present=1 AND ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
        cmd.Parameters.AddWithValue("@ItemCode", If(ICode, ""))
        cmd.Parameters.AddWithValue("@Batch", If(IBatch, ""))
        da = cmd.ExecuteReader : cmd.Dispose()
        ' With no matching item row, New_Stock stays 0, so no warning is shown.
        If da.Read Then
            Curr_Stock = da("Stock")
            New_Stock = Curr_Stock - (qt * vl)
            For i = 0 To dgAdd.Rows.Count - 1
                ' Matching ignores case. Commas are stripped before Val, and Val reads text that
                ' is not a number as 0.
                If UCase(dgAdd.Rows(i).Cells(0).Value.ToString) = UCase(ICode) And UCase(dgAdd.Rows(i).Cells(1).Value.ToString) = UCase(IBatch) Then New_Stock = New_Stock - Val(dgAdd.Rows(i).Cells(2).Value.ToString.Replace(",", ""))
            Next
            For i = 0 To dgDeduct.Rows.Count - 1
                If UCase(dgDeduct.Rows(i).Cells(0).Value.ToString) = UCase(ICode) And UCase(dgDeduct.Rows(i).Cells(1).Value.ToString) = UCase(IBatch) Then New_Stock = New_Stock + Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", ""))
            Next
        End If
        da.Close()
        cn.Close()

        If New_Stock < 0 Then
            ' Adding qt*vl back and dividing by vl gives the amount available in the chosen unit:
            ' in the example above, (-1+6)/2 = 2.5.
            If MsgBox("Not enough stock available. Only " & FormatNumber((((New_Stock + qt * vl)) / vl), QtyDecimal) & " " & cmbunt & " is/are available." & vbNewLine & "Continue Anyway?", MsgBoxStyle.YesNo, "Not Enough Stock") = MsgBoxResult.No Then
                Return 0
            Else
                Return 1
            End If

        Else
            Return 1
        End If

    End Function

    Private Sub menuPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPSave.Click

        ' An empty grid still saves if the user confirms.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If

        Dim valdn As Boolean = False
        'Validation
        If valdn = True Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
        Else
            ' updt 0 inserts a new entry and updt 1 updates the existing one.
            If updt = 0 Then
                saver(0)
            ElseIf updt = 1 Then
                updater(0)
            End If
            ' From here on, further saves update this entry and closing the form clears its
            ' OpenFlag.
            updt = 1
            printer(1)
            ' Clearing both grids after printing also removes their quantities from later
            ' StockCheck adjustments.
            Me.dgAdd.Rows.Clear()
            Me.dgDeduct.Rows.Clear()
        End If
    End Sub


End Class
