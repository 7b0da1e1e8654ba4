' Handles the purchase form's item search and its export action. Typing in cmbSearch calls
' loaderBarcode in the Fast modes and loader otherwise. loader fills dgItem from ITEMS and then
' FEES, working out discount, tax, cess and totals for each row, and UnitAdder then adds each
' item's extra units to its unit dropdown. Export checks the distributor name and tidies the
' discount and round-off fields. It then saves or updates depending on updt and finally calls
' printer.
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
#End Region
    Private Sub menuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExport.Click
        ' An empty bill list only asks for confirmation; if the user answers Yes, export goes
        ' ahead.
        If Me.dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Val stops at the first character that is not numeric, so commas are removed first:
            ' "1,250.5" gives 1250.5, which is then shown with PRD decimals.
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)
            distSaver()
            ' DiscIndividual runs only for a nonzero overall discount, and only after distSaver.
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then DiscIndividual()
            If chkRoundOff.Checked = True Then
                txtRoundOff.Text = ""
                ' Round-off is the rounded grand total minus the grand total: 1234.56 gives 1235
                ' and 0.44, 1234.50 gives 1235 (away from zero) and 0.50, 1234.40 gives 1234 and
                ' -0.40.
                txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", ""))), PRD)
            End If
            ' updt 0 saves and 1 updates; any other value skips both. Setting updt to 1 afterwards
            ' sends a second export through updater.
            If updt = 0 Then
                saver()
                menuBarCode.Enabled = True
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            printer(2)
        End If
    End Sub

    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        ' The box is cleared first, so unchecking leaves round-off empty.
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", ""))), PRD)
    End Sub

    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        ' Clears the "Search..." placeholder; LostFocus puts it back when the box is left blank.
        If cmbSearch.Text.Trim = "Search..." Then cmbSearch.Text = ""
    End Sub
    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' Enter in the Fast modes looks up the typed text as a barcode, ignoring the
                ' placeholder and blank text.
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loaderBarcode(cmbSearch.Text.Trim)
            ElseIf TypeAndSearch = True Then
                ' With TypeAndSearch set, Enter only moves to the first grid row, at column 6, or
                ' at column 18 when BoolQtyOnRate is set. dgItem must already have at least one
                ' row.
                dgItem.Focus()
                If BoolQtyOnRate = False Then
                    dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                Else : dgItem.CurrentCell = dgItem.Rows(0).Cells(18)
                End If
            Else
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loader(cmbSearch.Text.Trim, False)
            End If
            e.Handled = True
        Else
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' In the Fast modes only ASCII letters, digits and Backspace get through; any
                ' other key is swallowed with a beep.
                If (Asc(e.KeyChar) < Asc("A") Or Asc(e.KeyChar) > Asc("Z")) And (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) And (Asc(e.KeyChar) < Asc("a") Or Asc(e.KeyChar) > Asc("z")) Then
                    If e.KeyChar <> Chr(Keys.Back) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            Else
                ' Square brackets have special meaning in SQL Server LIKE patterns, so they are
                ' refused. An apostrophe is replaced by a backtick.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                ElseIf e.KeyChar = "'" Then
                    e.KeyChar = Char.Parse("`")
                End If
            End If
        End If
    End Sub
    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then cmbSearch.Text = "Search..."
    End Sub
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)
        ' LOADER FOR SEARCH
        Dim Price, SaleRate, subQty, TotalRate, VatAmt, Vat, Cess, CessAmt, FullTot As Double
        ' Declare Variables to hold price, sale rate, subtotal,total,tax,vat,tax amount
        Dim cnPD As New SqlClient.SqlConnection
        '~~> Establish the connection
        Dim zeroStck As String
        ' Show Or Hide zerostock
        If cmbVATMethod.Text <> "COT" Then colItemTax.ReadOnly = False Else : colItemTax.ReadOnly = True : Vat = 0
        ' show calculated tax column
        cnPD.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=DbUser;Password='<password>'" '~~> Connection string
        cnPD.Open()
        '~~> Open the Connection
        Dim cmd As SqlClient.SqlCommand = cnPD.CreateCommand
        ' SNoLoader runs before dgItem is cleared, because it checks the grid's current single
        ' row.
        SNoLoader()
        dgItem.Rows.Clear()
        If chkShowZeroStock.Checked = True Then zeroStck = "" Else : zeroStck = " AND (Stock+OStock)<>0 "
        ' Rows need Present=1 and a Name that is not in INVDLT. Names starting with the search
        ' text sort first, then the rest, each group by Name+ItemSpec. ItemCode and BarCode are
        ' compared without added wildcards.
        cmd.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" + zeroStck + " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        cmd.Parameters.AddWithValue("@ItemName", ItemName)
        Dim r As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' cmd is reused below for the FEES query, which relies on the @ItemName parameter added
        ' here.
        cmd.Dispose()
        While r.Read

            SaleRate = r.Item("PurchasePrice")
            If cmbVATMethod.Text <> "COT" Then Vat = r.Item("VAT") : Cess = r.Item("Cess")
            Price = SaleRate
            ' Subtract disc
            If cmbVATMethod.Text = "Inclusive" Then
                ' Example: a purchase price of 118 with VAT 18 gives a base of 100. A 10% discount
                ' gives subQty 10 and TotalRate 90, so VatAmt is 16.2; with 1% cess, CessAmt is
                ' 0.9 and FullTot is 107.1.
                SaleRate = (100 * SaleRate) / (100 + Vat) 'To calculate inclusive rate
                subQty = (SaleRate * r.Item("DiscountPercent")) / 100
            Else : subQty = (SaleRate * r.Item("DiscountPercent")) / 100
            End If
            TotalRate = SaleRate - subQty
            VatAmt = TotalRate * Vat / 100

            CessAmt = TotalRate * Cess / 100

            FullTot = TotalRate + VatAmt + CessAmt
            'for adding code in item grid
            dgItem.Rows.Add("Add", r.Item("ItemCode").ToString, r.Item("Name").ToString, r.Item("ItemSpec").ToString, r.Item("Batch").ToString, r.Item("HSN").ToString, FormatNumber(1, QtyDecimal), "", FormatNumber(Price, PRD), FormatNumber(r.Item("SalesPrice"), PRD), FormatNumber(r.Item("MRP"), PRD), FormatNumber(r.Item("DiscountPercent"), 2), FormatNumber(subQty, PRD), FormatNumber(TotalRate, PRD), FormatNumber(Vat, 2), FormatNumber(VatAmt, PRD), FormatNumber(Cess, 2), FormatNumber(CessAmt, PRD), FormatNumber(FullTot, PRD), "1", 0, r.Item("DiscountPercent"), r.Item("PurchasePrice"))
            'adding corresponding unit of item
            Dim UnitCell As New DataGridViewComboBoxCell
            ' Column 7 is a combo cell; the item's base unit is added and selected here. Extra
            ' units come from UnitAdder once this reader is closed.
            UnitCell = dgItem.Rows(dgItem.Rows.Count() - 1).Cells(7)
            UnitCell.Items.Add(r.Item("Unit"))
            UnitCell.Value = r.Item("Unit")
        End While
        r.Close()
        For i As Integer = 0 To dgItem.Rows.Count - 1
            ' Column 1 holds the item code; UnitAdder opens its own connection for each row.
            UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next
        ' FEES LOADING
        cmd.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @ItemName + '%' ORDER BY Name ASC"
        r = cmd.ExecuteReader
        cmd.Dispose()
        While r.Read

            ' Fees have no discount or cess; in Inclusive mode only VAT is taken out of the rate.
            ' Fee rows get "0" in column 19, where item rows get "1".
            SaleRate = r.Item("Rate")
            Price = SaleRate
            If cmbVATMethod.Text <> "COT" Then Vat = r.Item("VAT")
            TotalRate = SaleRate
            ' Subtract disc
            If cmbVATMethod.Text = "Inclusive" Then TotalRate = (100 * TotalRate) / (100 + Vat)
            VatAmt = (TotalRate * Vat) / 100
            FullTot = TotalRate + VatAmt

            dgItem.Rows.Add("Add", "", r.Item("Name").ToString, "", "", r.Item("HSN").ToString, FormatNumber(1, QtyDecimal), r.Item("Unit"), FormatNumber(Price, PRD), "0.00", "0.00", "0.00", "0.00", FormatNumber(TotalRate, -1), FormatNumber(Vat, PRD), FormatNumber(VatAmt, PRD), "0.00", "0.00", FormatNumber(FullTot, PRD), "0", 0, "0.00", r.Item("Rate"), "0")

            Dim UnitCell As New DataGridViewComboBoxCell
            UnitCell = dgItem.Rows(dgItem.Rows.Count() - 1).Cells(7)
            UnitCell.Items.Add(r.Item("Unit"))
            UnitCell.Value = r.Item("Unit")
            'COLOURING CELLS
            Dim row As DataGridViewRow = dgItem.Rows(dgItem.RowCount - 1)
            ' Columns 0 to 18 are coloured to mark fee rows.
            For i As Integer = 0 To 18
                row.Cells.Item(i).Style.BackColor = Color.LightSkyBlue
            Next
            row = Nothing
            ' ROW COLOR CHANGE==========================================================

        End While

        r.Close()
        cnPD.Close()
        ' When nothing matches, one row is added with the search text between dashes, unit "-" and
        ' zero amounts, shown in green.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" + ItemName + "-", "", "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", 0, "0.00", "0.00", "0.00")
            Dim UnitCell As New DataGridViewComboBoxCell
            UnitCell = dgItem.Rows(dgItem.Rows.Count() - 1).Cells(7)
            UnitCell.Items.Add("-")
            UnitCell.Value = "-"
            ' ROW COLOR CHANGE==========================================================
            Dim row As DataGridViewRow = dgItem.Rows(dgItem.RowCount - 1)
            For i As Integer = 0 To 18
                row.Cells.Item(i).Style.BackColor = Color.LightGreen
            Next
            row = Nothing
            ' ROW COLOR CHANGE==========================================================
        End If
        ' Typed False moves focus into the grid's first row, at the same column choice as the
        ' Enter path.
        If Typed = False Then
            dgItem.Focus()
            If BoolQtyOnRate = False Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else : dgItem.CurrentCell = dgItem.Rows(0).Cells(18)
            End If
        End If
    End Sub
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim cnPD As New SqlClient.SqlConnection
        Dim UnitCell As New DataGridViewComboBoxCell
        UnitCell = dgItem.Rows(id).Cells(7)
        '~~> Establish the connection
        cnPD.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=DbUser;Password='<password>'" '~~> Connection string
        cnPD.Open()
        '~~> Open the Connection
        Dim cmd As SqlClient.SqlCommand = cnPD.CreateCommand

        ' The code is used as a LIKE pattern, so every UNITS row matching it adds its unit to the
        ' combo cell taken from row id.
        cmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        cmd.Parameters.AddWithValue("@ItemCode", iCode)
        Dim r As SqlClient.SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        While r.Read
            UnitCell.Items.Add(r.Item("Unit"))
        End While
        r.Close()
        cnPD.Close()
    End Sub
    Private Sub SNoLoader()
        ' Acts only when dgItem holds exactly one row whose column 0 is not "Add". It then numbers
        ' dgbill's column 0 from 1, skipping rows whose first cell is Nothing, and leaves rwCnt at
        ' the last number given.
        If dgItem.Rows.Count() = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                For i As Integer = 0 To dgbill.Rows.Count() - 1
                    If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                        dgbill.Rows(i).Cells(0).Value = i + 1
                        rwCnt = i + 1
                    End If
                Next
            End If
        End If
    End Sub
End Class
