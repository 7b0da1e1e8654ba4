' Maintains the variants (item code, specification, batch) stored in ITEMS under the single item
' name held in cmbName, and shows them in the dgitem grid. loader fills the grid from the
' database, saver checks a new variant and inserts it along with a default INVDEF row for the
' name, and cmdadd_Click runs both the add and the edit path before ReArrange clears the entry
' fields. currncy reads the FORMAT table into QtyDecimal and chkShowZeroStock, which loader and
' cmdadd_Click then use for filtering and for formatting quantities. loader and cmdadd_Click build
' grid rows with the same 25-column layout, so the fixed column indexes used here (9 for opening
' stock, 10 and 14 to 17 for prices) only stay right while both keep that order.
Imports System.Data.SqlClient
Imports DGVfooter_Basic
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class ItemsSub
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgitem with every present ITEMS row whose Name matches cmbName, then shows the
    ''' summed stock in lblQty.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String)
        Dim cn22 As New SqlConnection
        Dim cmd22 As SqlCommand
        Dim dr22 As SqlDataReader
        Dim FilterCondition As String
        Dim Qty As Double = 0
        Dim GoodType As String

        ' When the box is unchecked, rows whose two stocks add up to zero are hidden. For example,
        ' OStock 5 with Stock -5 is left out.
        If chkShowZeroStock.Checked Then
            FilterCondition = ""
        Else
            FilterCondition = " AND (OStock+Stock)<>0 "
        End If

        cn22.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        cn22.Open()
        cmd22 = cn22.CreateCommand
        ' "AllItemsList..." is the sentinel for listing every variant of the name. Any other text
        ' is a search term.
        If ItemName = "AllItemsList..." Then
            cmd22.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name" & FilterCondition & " AND Present=1 ORDER BY ItemSpec ASC"
            cmd22.Parameters.AddWithValue("@Name", cmbName.Text.Trim)
        Else
            ' The term matches a substring of ItemSpec, ItemCode or BarCode. The % wildcards are
            ' joined inside SQL, so the term itself stays a parameter.
            cmd22.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name" & FilterCondition & " AND (ItemSpec LIKE '%' + @ItemName + '%' OR ItemCode LIKE '%' + @ItemName + '%' OR BarCode LIKE '%' + @ItemName + '%') AND Present=1 ORDER BY ItemSpec ASC"
            cmd22.Parameters.AddWithValue("@Name", cmbName.Text.Trim)
            cmd22.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
        End If
        dr22 = cmd22.ExecuteReader
        ' Clearing first means the grid holds only this query's rows, with no leftovers from an
        ' earlier search.
        dgitem.Rows.Clear()
        Do While dr22.Read
            ' GoodsType 0, 1 and 2 have names. Any other stored value is shown as "Product".
            If dr22("GoodsType") = 0 Then
                GoodType = "Raw"
            ElseIf dr22("GoodsType") = 1 Then
                GoodType = "Sales"
            ElseIf dr22("GoodsType") = 2 Then
                GoodType = "General"
            Else
                GoodType = "Product"
            End If
            ' Column order: Edit, Remove, code, spec, batch, group, HSN, VAT, Cess, opening stock
            ' (9), opening rate (10), Stock+OStock (11), unit, MOQ, then the four prices (14 to
            ' 17), discount, barcode, type, note and three link cells.
            dgitem.Rows.Add("Edit", "Remove", dr22("ItemCode").ToString, dr22("ItemSpec").ToString, dr22("Batch").ToString, dr22("ItemGroup").ToString, dr22("HSN").ToString, FormatNumber(dr22("VAT"), 2), FormatNumber(dr22("Cess"), 2), FormatNumber(dr22("OStock"), QtyDecimal), FormatNumber(dr22("ORate"), 2), FormatNumber(dr22("Stock") + dr22("OStock"), QtyDecimal), dr22("Unit").ToString, FormatNumber(dr22("MOQ"), QtyDecimal), FormatNumber(dr22("PurchasePrice"), 2), FormatNumber(dr22("SalesPrice"), 2), FormatNumber(dr22("MRP"), 2), FormatNumber(dr22("WSPrice"), 2), FormatNumber(dr22("DiscountPercent"), 2), dr22("BarCode").ToString, GoodType, dr22("Note").ToString, "View", "View", "Rename")
            ' Running total over the shown rows. Rows (Stock 3, OStock 2) and (Stock 0, OStock 4)
            ' give 9.
            Qty = Qty + dr22("Stock") + dr22("OStock")
        Loop
        dr22.Close()
        cn22.Close()
        lblQty.Text = FormatNumber(Qty, QtyDecimal)
    End Sub

    ''' <summary>
    ''' Returns 1 after inserting and 0 when a check blocks the insert. There is no As clause, so
    ''' the result is an Object that cmdadd_Click compares with 0.
    ''' </summary>
    Public Function saver()
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        cn.Open()
        Try
        cmd = cn.CreateCommand
        ' A name found in INVDLT cannot be created again.
        cmd.CommandText = "SELECT Name FROM INVDLT WHERE Name LIKE @Name"
        cmd.Parameters.AddWithValue("@Name", cmbName.Text.Trim)
        dr = cmd.ExecuteReader
        cmd.Dispose()
        If dr.Read = True Then
            dr.Close()
            MsgBox("This Item Name is in the removed list. Hence cannot be created.", MsgBoxStyle.Exclamation, "Non Exisitng Name")
            Return 0
        Else
            dr.Close()
            cmd.Parameters.Clear()
            ' The same item code together with the same batch counts as a duplicate.
            cmd.CommandText = "SELECT ItemCode FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmd.Parameters.AddWithValue("@ItemCode", txtItemCode.Text.Trim)
            cmd.Parameters.AddWithValue("@Batch", txtBatch.Text.Trim)
            dr = cmd.ExecuteReader
            cmd.Dispose()
            If dr.Read = True Then
                dr.Close()
                MsgBox("This Item detail is existing.", MsgBoxStyle.Exclamation, "Existing Item")
                txtItemCode.Focus()
                Return 0
            End If
            dr.Close()
            cmd.Parameters.Clear()
            ' One code may have several batches, but only under the same name and specification.
            ' These are compared in upper case, so "Soap" and "SOAP" match.
            cmd.CommandText = "SELECT ItemCode, Name, ItemSpec FROM ITEMS WHERE ItemCode LIKE @ItemCode"
            cmd.Parameters.AddWithValue("@ItemCode", txtItemCode.Text.Trim)
            dr = cmd.ExecuteReader
            cmd.Dispose()
            If dr.Read = True Then
                If UCase(dr("Name").ToString) <> UCase(cmbName.Text.Trim) Or UCase(dr("ItemSpec").ToString) <> UCase(cmbSpec.Text.Trim) Then
                    MsgBox("Item Name, ItemCode and Specifications are not matching.", MsgBoxStyle.Exclamation, "Item Mismatch")
                    txtItemCode.Focus()
                    Return 0
                End If
                dr.Close()
            Else
                dr.Close()
            End If
            cmd.Parameters.Clear()
            ' VALUES is positional, so the parameter order must follow the ITEMS column order. The
            ' literal 1 fills the column that loader filters on as Present=1.
            cmd.CommandText = "INSERT INTO ITEMS VALUES(@ItemCode,@Name,@ItemSpec,@ItemGroup,@HSN,@Unit,@VAT,@Cess,@PurchasePrice,@SalesPrice,@MRP,@DiscountPercent,@Stock,@OStock,@ORate,@MOQ,1,@Batch,@BarCode,@WSPrice,@GoodsType,@Note)"
            cmd.Parameters.AddWithValue("@ItemCode", txtItemCode.Text.Trim)
            cmd.Parameters.AddWithValue("@Name", cmbName.Text.Trim)
            cmd.Parameters.AddWithValue("@ItemSpec", cmbSpec.Text.Trim)
            cmd.Parameters.AddWithValue("@ItemGroup", cmbGroup.Text.Trim)
            cmd.Parameters.AddWithValue("@HSN", txtHSN.Text.Trim)
            cmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
            ' Commas are removed before Val, so "1,250.75" gives 1250.75. Blank text gives 0, and
            ' Val stops at the first character it cannot read, so "12abc" gives 12.
            cmd.Parameters.AddWithValue("@VAT", Val(txtVAT.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@Cess", Val(txtCess.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@PurchasePrice", Val(txtPurchasePrice.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@SalesPrice", Val(txtSalesPrice.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@MRP", Val(txtMRP.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@DiscountPercent", Val(txtDiscPercent.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@Stock", Val(txtStock.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@OStock", Val(txtOpStock.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@ORate", Val(txtOpRate.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@MOQ", Val(txtMOQ.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@Batch", txtBatch.Text.Trim)
            cmd.Parameters.AddWithValue("@BarCode", txtBarCode.Text.Trim)
            cmd.Parameters.AddWithValue("@WSPrice", Val(txtWSPrice.Text.Trim.Replace(",", "")))
            ' The combo index is stored as GoodsType, and loader maps it back to a label.
            cmd.Parameters.AddWithValue("@GoodsType", cmbGoodsType.SelectedIndex)
            cmd.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.Parameters.Clear()
            ' INVDEF keeps one row per name. Later variants of an existing name leave that row
            ' unchanged.
            cmd.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(@Name, @HSN,@PurchasePrice,@SalesPrice,@MRP,@Unit,@VAT,@Cess,@DiscountPercent)"
            cmd.Parameters.AddWithValue("@Name", cmbName.Text.Trim)
            cmd.Parameters.AddWithValue("@HSN", txtHSN.Text.Trim)
            cmd.Parameters.AddWithValue("@PurchasePrice", Val(txtPurchasePrice.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@SalesPrice", Val(txtSalesPrice.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@MRP", Val(txtMRP.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
            cmd.Parameters.AddWithValue("@VAT", Val(txtVAT.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@Cess", Val(txtCess.Text.Trim.Replace(",", "")))
            cmd.Parameters.AddWithValue("@DiscountPercent", Val(txtDiscPercent.Text.Trim.Replace(",", "")))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return 1
        End If
        Finally
            ' Finally runs on every Return and on any exception, so the connection is closed on
            ' each path out of the Try.
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Checks the required fields, then either saves an edit through updater or inserts through
    ''' saver, and in both cases puts the row back into the grid.
    ''' </summary>
    Private Sub cmdadd_Click(sender As System.Object, e As System.EventArgs) Handles cmdadd.Click
        If txtItemCode.Text.Trim = "" Then
            MsgBox("*Don't leave the Item Code field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtItemCode.Focus()
            Exit Sub
        ElseIf cmbName.Text.Trim = "" Then
            MsgBox("*Don't leave the Name field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbName.Focus()
            Exit Sub
        ElseIf cmbSpec.Text.Trim = "" Then
            MsgBox("*Don't leave the Specification field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbSpec.Focus()
            Exit Sub
        ElseIf cmbUnit.Text.Trim = "" Then
            MsgBox("*Don't leave the Unit field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbUnit.Focus()
            Exit Sub
        End If

        ' Blank numeric fields get an explicit zero in display format, so the saved values and the
        ' new grid row show 0.00 instead of an empty cell.
        If txtVAT.Text.Trim = "" Then txtVAT.Text = "0.00"
        If txtCess.Text.Trim = "" Then txtCess.Text = "0.00"
        If txtStock.Text.Trim = "" Then txtStock.Text = FormatNumber(0, QtyDecimal)
        If txtOpStock.Text.Trim = "" Then txtOpStock.Text = FormatNumber(0, QtyDecimal)
        If txtOpRate.Text.Trim = "" Then txtOpRate.Text = "0.00"
        If txtMOQ.Text.Trim = "" Then txtMOQ.Text = FormatNumber(0, QtyDecimal)
        If txtPurchasePrice.Text.Trim = "" Then txtPurchasePrice.Text = "0.00"
        If txtSalesPrice.Text.Trim = "" Then txtSalesPrice.Text = "0.00"
        If txtMRP.Text.Trim = "" Then txtMRP.Text = "0.00"
        If txtWSPrice.Text.Trim = "" Then txtWSPrice.Text = "0.00"
        If txtDiscPercent.Text.Trim = "" Then txtDiscPercent.Text = "0.00"

        ' Example: txtStock 50, new opening stock 12 and old opening stock 10 in the row give 52.
        If cmdadd.Text = "Save Edit" Then
            ' In Stock moves by the change of opening stock (the old one is in the row's column 9).
            txtStock.Text = FormatNumber(Val(txtStock.Text.Replace(",", "")) + Val(txtOpStock.Text.Replace(",", "")) - Val(dgitem.Rows(rowindex).Cells(9).Value.ToString.Replace(",", "")), QtyDecimal)
            ' The old row is removed here, and the row added below takes its place.
            dgitem.Rows.RemoveAt(rowindex)
            updater()
        Else
            ' On 0 the entered values are kept so the user can correct them.
            If saver() = 0 Then
                Exit Sub
            End If
            ' The first successful save of a new name locks cmbName and puts the name in the
            ' header and title, so later rows stay under that name.
            If lblhead.Text = "NEW ITEM" Then
                cmbName.Enabled = False
                lblhead.Text = cmbName.Text.Trim
                Me.Text = cmbName.Text.Trim
            End If
        End If

        ' The stock column is Stock plus opening stock, the same sum loader shows: in edit mode
        ' txtStock holds it (moved above by the change of opening stock), and a new item has only
        ' its opening stock.
        Dim currentStock As String = txtStock.Text.Trim
        If cmdadd.Text = "Add Item" Then
            currentStock = txtOpStock.Text.Trim
        End If
        ' Same layout as loader's rows. The type column takes the combo's text instead of mapping
        ' the index.
        dgitem.Rows.Add("Edit", "Remove", txtItemCode.Text.Trim, cmbSpec.Text.Trim, txtBatch.Text.Trim, cmbGroup.Text.Trim, txtHSN.Text.Trim, FormatNumber(Val(txtVAT.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtCess.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtOpStock.Text.Trim.Replace(",", "")), QtyDecimal), FormatNumber(Val(txtOpRate.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(currentStock.Replace(",", "")), QtyDecimal), cmbUnit.Text.Trim, FormatNumber(Val(txtMOQ.Text.Trim.Replace(",", "")), QtyDecimal), FormatNumber(Val(txtPurchasePrice.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtSalesPrice.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtMRP.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtWSPrice.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtDiscPercent.Text.Trim.Replace(",", "")), 2), txtBarCode.Text.Trim, cmbGoodsType.Text.Trim, txtNote.Text.Trim, "View", "View", "Rename")
        ' Sorting after the add places the new or edited row in order without reloading from the
        ' database.
        dgitem.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
        ReArrange()
    End Sub

    ''' <summary>
    ''' Returns the form to add mode after a save: it clears and re-enables the fields that edit
    ''' mode uses, and optionally generates a new item code.
    ''' </summary>
    Private Sub ReArrange()
        txtItemCode.Text = ""
        cmbSpec.Text = ""
        txtBatch.Text = ""
        cmbGroup.Text = ""
        txtHSN.Text = ""
        txtVAT.Text = ""
        txtCess.Text = ""
        txtStock.Text = ""
        txtOpStock.Text = ""
        ' The opening stock, code and specification fields are enabled again here so a new entry
        ' can use them.
        txtOpStock.Enabled = True
        txtOpRate.Text = ""
        txtMOQ.Text = ""
        txtPurchasePrice.Text = ""
        txtSalesPrice.Text = ""
        txtMRP.Text = ""
        txtWSPrice.Text = ""
        txtDiscPercent.Text = ""
        txtBarCode.Text = ""
        ' Index 1 is stored as GoodsType 1, which loader shows as "Sales".
        cmbGoodsType.SelectedIndex = 1
        txtNote.Text = ""
        cmdadd.Text = "Add Item"

        txtItemCode.Enabled = True
        cmbSpec.Enabled = True

        txtItemCode.Focus()
        ' Builds a 10-character code from 16 hex characters, for example "3FA09C1B7E". saver
        ' checks it like any typed code. Focus then skips to the specification field.
        If chkItemCode.Checked = True Then
            Dim r As New Random
            Dim str = "0123456789ABCDEF".ToCharArray
            txtItemCode.Text = ""
            For i As Integer = 0 To 9 'loop for 10 time
                txtItemCode.Text = txtItemCode.Text.Trim & str(r.Next(0, str.Length))
            Next
            cmbSpec.Focus()
        Else
            txtItemCode.Text = ""
        End If
        ' CmbParticularLoad is called last, after the fields are reset.
        CmbParticularLoad()
    End Sub

    ''' <summary>
    ''' Loads display settings from the first FORMAT row: the quantity decimals shared with loader
    ''' and cmdadd_Click, the default for the zero-stock checkbox, and the currency label for the
    ''' price column headers.
    ''' </summary>
    Private Sub currncy()
        Dim cn88 As New SqlConnection
        Dim cmd88 As SqlCommand
        Dim dr88 As SqlDataReader
        Dim FormatCurrency As String

        cn88.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        cn88.Open()
        cmd88 = cn88.CreateCommand
        cmd88.CommandText = "SELECT * FROM FORMAT"
        dr88 = cmd88.ExecuteReader
        ' If FORMAT is empty, Read returns False and the field reads below throw
        ' InvalidOperationException.
        dr88.Read()
        QtyDecimal = dr88("QtyDecimal")
        chkShowZeroStock.Checked = dr88("ShowZeroStock")
        FormatCurrency = dr88("Currency")

        ' Column 10 is the opening rate and columns 14 to 17 are the four prices in the row
        ' layout, so the currency suffix goes only on those headers.
        dgitem.Columns(10).HeaderText = "Op. Stock Rate(" + FormatCurrency + ")"
        dgitem.Columns(14).HeaderText = "P.Price(" + FormatCurrency + ")"
        dgitem.Columns(15).HeaderText = "S.Price(" + FormatCurrency + ")"
        dgitem.Columns(16).HeaderText = "MRP(" + FormatCurrency + ")"
        dgitem.Columns(17).HeaderText = "WS. Price(" + FormatCurrency + ")"
        dr88.Close()
        cn88.Close()

    End Sub

    ''' <summary>
    ''' Enter moves focus to txtMRP. Digits and backspace pass through. A dot passes only if
    ''' txtSalesPrice has none yet. Any other key is swallowed with a beep.
    ''' </summary>
    Private Sub txtrate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            txtMRP.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' The check for an existing dot reads txtSalesPrice, whichever box raised the
                ' event.
                If txtSalesPrice.Text.Contains(".") = True Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
End Class
