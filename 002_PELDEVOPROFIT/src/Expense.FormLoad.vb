' Sets up the expense entry form when it loads and releases it when it closes. On load the form
' joins the MDI parent and limits the date picker. Next, currncy reads the first FORMAT row to set
' currency labels, column headers, quantity decimals and option flags, and builds the grid footer
' along the way. Then Beginer fills the distributor name, area and fee search lists. The footer
' field also serves as a once-only guard: it is created only in currncy, so a repeated Load exits
' early. Closing runs CloseFlag, which sets OpenFlag to 0 on the EXPENSE rows matched by ExpNum.
Imports System.Data.SqlClient

Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    'shortcut keys
    Private Sub InvoiceTax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        End If
    End Sub

#Region "FORM ITEM PROPERTY SET"

    Private Sub CloseFlag()

        Dim conCloseFlg As New SqlConnection
        'SERVER CONNECTION 
        conCloseFlg.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        Try
        conCloseFlg.Open()

        'Create the Command
        Dim CmdCloseFlg As SqlCommand = conCloseFlg.CreateCommand
        ' Because LIKE is used, an ExpNum without wildcard characters matches only equal numbers,
        ' while one containing % or _ can clear the flag on several rows.
        CmdCloseFlg.CommandText = "UPDATE EXPENSE SET OpenFlag=0 WHERE ExpNumber LIKE @ExpNum"
        ' Appending "" turns a Nothing ExpNum into an empty string, so the parameter is never
        ' null.
        CmdCloseFlg.Parameters.AddWithValue("@ExpNum", ExpNum & "")
        CmdCloseFlg.ExecuteNonQuery()
        CmdCloseFlg.Dispose()
        Catch ex As SqlException
            ' The form still closes when the flag cannot be cleared.
        Finally
            ' Close runs whether or not Open or the update succeeded, and exceptions other than
            ' SqlException still reach the caller.
            conCloseFlg.Close()
        End Try

    End Sub
#End Region

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The open flag is cleared on every FormClosing, before the window state is reset.
        CloseFlag()
        WindowState = FormWindowState.Normal

    End Sub
    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub
        ' MaxDate is the last second of the current day, so any time today can be picked but no
        ' later day.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        dtDate.MinDate = #1/1/2000#
        ' The changeDate setting decides whether the user may edit the date at all.
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        menuPSave.Enabled = True
        menuExport.Enabled = True

        ' currncy runs first because it sets QtyDecimal and creates the footer that ends repeated
        ' loads.
        currncy()
        Beginer()

        If FrAcNum <> "" Then
            FrAcNumDisplayer()
        End If
    End Sub

    Private Sub Beginer()

        Dim connAdd As New SqlConnection
        Dim cmdOpenFlag As SqlCommand
        Dim readerStMain As SqlDataReader
        Dim strStmain As String = ""
        connAdd.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        connAdd.Open()
        'Create the Command
        cmdOpenFlag = connAdd.CreateCommand

        ' One connection serves three queries in turn, and each reader is closed before the next
        ' ExecuteReader.
        cmdOpenFlag.CommandText = "SELECT Name FROM DISTRIBUTOR"
        readerStMain = cmdOpenFlag.ExecuteReader
        cmdOpenFlag.Dispose()
        cmbname.Items.Clear()
        While readerStMain.Read()
            cmbname.Items.Add(readerStMain("Name").ToString())
        End While
        readerStMain.Close()

        ' DISTINCT lists each area once even when several distributors share it.
        cmdOpenFlag.CommandText = "SELECT DISTINCT(Area) FROM DISTRIBUTOR"
        readerStMain = cmdOpenFlag.ExecuteReader
        cmdOpenFlag.Dispose()
        cmbArea.Items.Clear()
        While readerStMain.Read()
            cmbArea.Items.Add(readerStMain("Area").ToString())
        End While
        readerStMain.Close()

        ' Fee names arrive sorted by name, so the search list is alphabetical.
        cmdOpenFlag.CommandText = "SELECT * FROM FEES ORDER BY Name"
        readerStMain = cmdOpenFlag.ExecuteReader
        cmdOpenFlag.Dispose()
        While readerStMain.Read()
            cmbSearch.Items.Add(readerStMain("Name"))
        End While
        readerStMain.Close()
        connAdd.Close()
    End Sub

    Private Sub InitializeFooter()
        ' The footer is a one-row grid attached under dgbill, and its column indexes follow
        ' dgbill's columns.
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            ' With AutoCalc off, the footer shows only the values placed in its cells.
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            ' The quantity total is formatted with QtyDecimal; for example, QtyDecimal 3 gives
            ' "0.000".
            .Rows(0).Cells(4).Value = FormatNumber(0, QtyDecimal)
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = "0.00"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = "0.00"
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Height = 25
        End With
    End Sub
    Private Sub currncy()

        Dim connCurr As New SqlConnection
        'SERVER CONNECTION 
        connCurr.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        connCurr.Open()
        Dim rstSeries As String = "Yes"
        Dim cmdCurr As SqlCommand = connCurr.CreateCommand()
        Dim readerCurr As SqlDataReader
        cmdCurr.CommandText = "SELECT * FROM FORMAT"
        readerCurr = cmdCurr.ExecuteReader()
        cmdCurr.Dispose()
        Try
        ' Only the first FORMAT row is used, and if the table is empty no setting changes and no
        ' footer is created.
        If readerCurr.Read Then
            cur = CStr(readerCurr("Currency"))
            InitializeFooter()
            cmbPOS.Text = CStr(readerCurr("SalesPOS"))
            ' Headers carry the currency text; for example, cur "Rs" gives "Rate(Rs)".
            colItemRate.HeaderText = "Rate(" & cur & ")"
            colItemDiscount.HeaderText = "Disc.(" & cur & ")"
            colItemGross.HeaderText = "Gross(" & cur & ")"
            colItemTaxAmount.HeaderText = "GST(" & cur & ")"
            ColItemAmount.HeaderText = "Amount(" & cur & ")"


            colBillRate.HeaderText = "Rate(" & cur & ")"
            colBillDiscount.HeaderText = "Disc.(" & cur & ")"
            colBillGross.HeaderText = "Gross(" & cur & ")"
            colBillTaxAmount.HeaderText = "GST(" & cur & ")"
            colBillAmount.HeaderText = "Amount(" & cur & ")"
            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            chkRoundOff.Text = "Round Off(" & cur & ") :"
            lblGrdBar.Text = "Grand Total(" & cur & ") :"
            ' QtyDecimal is read here after InitializeFooter has run, and it is used below for the
            ' quantity placeholder.
            QtyDecimal = CInt(readerCurr("QtyDecimal"))
            cmbVATMethod.Text = CStr(readerCurr("InputVATMethod"))
            chkURD.Checked = CBool(readerCurr("URDOption"))
            TypeAndSearch = CBool(readerCurr("TypeAndSearch"))
            boolAutoAmount = CBool(readerCurr("AutoAmount"))
            chkAutoAmount.Checked = boolAutoAmount
            ' AutoAmountCash is True only when PaymentMode equals "Cash".
            If readerCurr("PaymentMode") = "Cash" Then
                AutoAmountCash = True
            Else
                AutoAmountCash = False
            End If
            rstSeries = CStr(readerCurr("DisplayPRateColumn"))
            chkRoundOff.Checked = CBool(readerCurr("AutoRoundOff"))
            VATBifur = CBool(readerCurr("VATBifur"))
        End If
        Finally
            ' The reader and connection close even if a cast above fails, and the exception then
            ' continues to Load.
            readerCurr.Close()
            connCurr.Close()
        End Try


        ' NullValue sets what empty cells display. Text columns show a space and amounts show
        ' "0.00", while quantity follows QtyDecimal, so 2 gives "0.00".
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = "0.00"
        colItemDiscount.DefaultCellStyle.NullValue = "0.00"
        colItemGross.DefaultCellStyle.NullValue = "0.00"
        colItemTax.DefaultCellStyle.NullValue = "0.00"
        colItemTaxAmount.DefaultCellStyle.NullValue = "0.00"
        ColItemAmount.DefaultCellStyle.NullValue = "0.00"

    End Sub

End Class
