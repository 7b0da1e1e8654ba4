' Prepares the estimate form on load: it joins the main MDI window, limits the date picker, then
' reads format settings and lookup lists from the SQL Server database into the form's controls.
' currncy must run before Beginer, because it sets chkShowZeroStock from the FORMAT row and
' Beginer reads that box to decide whether zero-stock items enter the search list. The grid footer
' is created inside currncy only when a FORMAT row exists, and the footer field also marks that
' setup has already run, so a repeated Load exits early. Focus finally goes to a control picked by
' the loaded bill mode.
Imports PELDEVO_PROFIT.PublicModule
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting MdiParent first matters because the early exit below depends on footer, which is
    ''' only assigned later by currncy.
    ''' </summary>
    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        ' Mono raises Load again inside the line above (the handle is recreated); that Load has done the rest.
        If footer IsNot Nothing Then Exit Sub
        Me.MinimizeBox = Minimizer
        ' Midnight of tomorrow minus one second is the last second of today, so any time today can
        ' be picked but no later day.
        Me.dtDate.MaxDate = Today().AddDays(1).AddSeconds(-1)
        ' Value is set before MinDate; the current time already lies inside the range, so neither
        ' assignment throws.
        Me.dtDate.Value = System.DateTime.Now
        Me.dtDate.MinDate = #1/1/2000#
        Me.dtDate.Enabled = changeDate
        Me.dtDate.Checked = False
        ' Default heading only; currncy replaces it with EstHead when a FORMAT row is found.
        cmbHeader.Text = "QUOTATION"
        ' Order matters: currncy loads the show-zero-stock option and the bill mode, and Beginer
        ' and the focus choice below both read them.
        currncy()
        Beginer()
        ' The mode text comes from the BillMode setting. "Fast" starts in the search box, "Fast2"
        ' in the description box, and any other value starts in the customer name box.
        If cmbBillMode.Text = "Fast" Then
            Me.cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            Me.txtDesc.Focus()
        Else
            Me.cmbname.Focus()
        End If
        ' Runs only when FrAcNum holds a non-empty value.
        If FrAcNum <> "" Then FrAcNumDisplayer()
    End Sub
    
    ''' <summary>
    ''' Fills the reference, customer, area and search combos over one connection. Each reader is
    ''' closed before the next ExecuteReader, because one connection cannot serve a second reader
    ''' while the first is open.
    ''' </summary>
    Private Sub Beginer()
        Dim cn As New SqlClient.SqlConnection
        Dim myComm As SqlCommand
        Dim mRead As SqlDataReader
        Dim strSel As String = ""

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        cn.Open()
        myComm = cn.CreateCommand
        myComm.CommandText = "SELECT * FROM REFERENCE"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        ' Each list is cleared before filling, so calling this again does not duplicate entries.
        cmbdc.Items.Clear()
        Do While mRead.Read
            cmbdc.Items.Add(mRead.Item("Name"))
        Loop
        mRead.Close()
        myComm.CommandText = "SELECT Name FROM CLIENTS"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        cmbname.Items.Clear()
        Do While mRead.Read
            cmbname.Items.Add(mRead.Item("Name").ToString())
        Loop
        mRead.Close()
        ' DISTINCT keeps each area once even when many clients share it.
        myComm.CommandText = "SELECT DISTINCT(Area) FROM CLIENTS"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        cmbArea.Items.Clear()
        Do While mRead.Read
            cmbArea.Items.Add(mRead.Item("Area").ToString())
        Loop
        mRead.Close()
        ' When the box is unchecked, the extra condition drops items whose stock is exactly zero.
        ' Negative stock still passes.
        If chkShowZeroStock.Checked = False Then strSel = " AND Stock<>0"
        cmbSearch.Items.Clear()
        ' An item is listed only if Present is 1 and its name does not appear in INVDLT, sorted by
        ' name.
        myComm.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & strSel & " ORDER BY Name"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        Do While mRead.Read
            cmbSearch.Items.Add(mRead.Item("Name"))
        Loop
        mRead.Close()
        ' Fee names are added after all item names, so the search list holds the sorted items and
        ' then the sorted fees, not one merged order.
        myComm.CommandText = "SELECT * FROM FEES ORDER BY Name"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        Do While mRead.Read
            cmbSearch.Items.Add(mRead.Item("Name"))
        Loop
        mRead.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Builds the single summary row under dgbill. Its cells are addressed by column position, so
    ''' they must match the grid's column order.
    ''' </summary>
    Private Sub InitializeFooter()
        'Initializes Footer
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            ' AutoCalc is off, so the footer totals stay as set here until other code writes them.
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = ""
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            ' Numeric total columns (8, 11, 12, 14, 16, 19) start at "0.00" and are right-aligned.
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(13).Value = ""
            .Rows(0).Cells(14).Value = "0.00"
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(15).Value = ""
            .Rows(0).Cells(16).Value = "0.00"
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Column 17 copies lblTotal's trimmed caption instead of a number.
            .Rows(0).Cells(17).Value = lblTotal.Text.Trim
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(18).Value = ""
            .Columns(18).Visible = False
            .Rows(0).Cells(19).Value = "0.00"
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(20).Value = ""
            .Height = 25
        End With
    End Sub

    ''' <summary>
    ''' Reads FORMATPREFIX, FORMAT and FORMATPRINT, and uses only the first row of each. When a
    ''' table is empty, its settings keep their previous values.
    ''' </summary>
    Private Sub currncy()
        Dim cn As New SqlClient.SqlConnection
        ' Stays "Yes" when no FORMAT row exists. The purchase-amount columns are then hidden only
        ' if TransPerm is non-zero.
        Dim strInclu As String = "Yes"
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        Dim myComm As SqlCommand
        Dim mRead As SqlDataReader
        cn.Open()
        myComm = cn.CreateCommand
        myComm.CommandText = "SELECT * FROM FORMATPREFIX"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        If mRead.Read Then
            strPrefix = mRead.Item("EstPreFix")
        End If
        mRead.Close()
        myComm.CommandText = "SELECT * FROM FORMAT"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        If mRead.Read Then
            cur = mRead.Item("Currency")
            SRD = mRead.Item("SRateDecimal")
            InitializeFooter()
            cmbPOS.Text = mRead.Item("SalesPOS")
            colItemRate.HeaderText = "Rate(" & cur & ")"
            colItemMRP.HeaderText = "MRP(" & cur & ")"
            colItemDiscount.HeaderText = "Disc.(" & cur & ")"
            colItemGross.HeaderText = "Gross(" & cur & ")"
            colItemTaxAmount.HeaderText = "GST(" & cur & ")"
            colItemCessAmount.HeaderText = "Cess(" & cur & ")"
            ColItemAmount.HeaderText = "Amount(" & cur & ")"
            colItemPAmount.HeaderText = "P.Amount(" & cur & ")"

            colBillRate.HeaderText = "Rate(" & cur & ")"
            colBillMRP.HeaderText = "MRP(" & cur & ")"
            colBillDiscount.HeaderText = "Disc.(" & cur & ")"
            colBillGross.HeaderText = "Gross(" & cur & ")"
            colBillTaxAmount.HeaderText = "GST(" & cur & ")"
            colBillCessAmount.HeaderText = "Cess(" & cur & ")"
            colBillAmount.HeaderText = "Amount(" & cur & ")"
            colBillPAmount.HeaderText = "P.Amount(" & cur & ")"

            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            chkRoundOff.Text = "Round Off(" & cur & ") :"
            lblGrdBar.Text = "Grand Total(" & cur & ") :"
            QtyDecimal = mRead.Item("QtyDecimal")
            cmbVATMethod.Text = mRead.Item("OutputVATMethod")

            ' "Exclusive" maps to 0, "Inclusive" to 1, and every other text to 2.
            If mRead.Item("InputVATMethod") = "Exclusive" Then optInputVat = 0 _
        Else If mRead.Item("InputVATMethod") = "Inclusive" Then optInputVat = 1 _
        Else optInputVat = 2
            chkShowZeroStock.Checked = mRead.Item("ShowZeroStock")
            cmbBillMode.Text = mRead.Item("BillMode")
            chkCust.Checked = mRead.Item("AutoSaveCustomer")
            TypeAndSearch = mRead.Item("TypeAndSearch")
            DefCust = mRead.Item("DefaultCustomer").ToString
            cmbname.Text = DefCust
            strInclu = mRead.Item("DisplayPRateColumn")
            cmbPriceMode.Text = mRead.Item("PricingMode")
            ' The pricing mode shown after assignment is kept as the default.
            DefPriceMode = cmbPriceMode.Text
            ' With cess turned off, the cess rate and amount columns are hidden in both grids,
            ' along with footer columns 15 and 16 that hold their totals.
            If mRead.Item("CessOption") = False Then
                colBillCess.Visible = False
                colBillCessAmount.Visible = False
                footer.Columns(15).Visible = False
                footer.Columns(16).Visible = False
                colItemCess.Visible = False
                colItemCessAmount.Visible = False
            End If
            cmbHeader.Text = mRead.Item("EstHead").ToString
            chkShowZeroStock.Checked = mRead.Item("ShowZeroStock")
            chkRoundOff.Checked = mRead.Item("AutoRoundOff")
            VATBifur = mRead.Item("VATBifur")
            BoolQtyOnRate = mRead.Item("QtyOnRate")
            If BoolQtyOnRate = True Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False
                ColItemAmount.ReadOnly = False
            End If
        End If
        mRead.Close()

        myComm.CommandText = "SELECT * FROM FORMATPRINT"
        mRead = myComm.ExecuteReader
        myComm.Dispose()
        If mRead.Read Then
            ' The stored item description also becomes the starting text of txtDesc.
            ItemDesc = mRead.Item("ItemDescription").ToString
            txtDesc.Text = ItemDesc
        End If
        mRead.Close()
        cn.Close()
        ' Purchase amounts and the profit button are hidden when TransPerm is non-zero or the
        ' DisplayPRateColumn setting is "No".
        If TransPerm <> 0 Or strInclu = "No" Then
            colBillPAmount.Visible = False
            If footer IsNot Nothing Then footer.Columns(19).Visible = False
            cmdProfit.Visible = False
            colItemPAmount.Visible = False
        End If
        ' NullValue is what an empty cell displays. With QtyDecimal 3 the quantity shows "0.000",
        ' while the money columns always show "0.00" whatever SRD holds.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = "0.00"
        colItemMRP.DefaultCellStyle.NullValue = "0.00"
        colItemDiscount.DefaultCellStyle.NullValue = "0.00"
        colItemGross.DefaultCellStyle.NullValue = "0.00"
        colItemTax.DefaultCellStyle.NullValue = "0.00"
        colItemTaxAmount.DefaultCellStyle.NullValue = "0.00"
        colItemCess.DefaultCellStyle.NullValue = "0.00"
        colItemCessAmount.DefaultCellStyle.NullValue = "0.00"
        ColItemAmount.DefaultCellStyle.NullValue = "0.00"
        colItemPAmount.DefaultCellStyle.NullValue = "0.00"
    End Sub
End Class
