' Handles the item search on the purchase entry form. Keystrokes in the profit and search boxes
' are filtered, and Enter in the search box either looks up a barcode or runs loader. loader fills
' dgItem with matching ITEMS rows and then FEES rows, with rates, tax and selling price worked
' out. It closes its reader and then calls UnitAdder for each item row to fill the unit dropdowns.
' If nothing matches, it adds one placeholder row for the typed name.
Imports System.Data.SqlClient

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Private Sub txtProfitPercent_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtProfitPercent.KeyPress
        ' Enter clears the candidate grid and returns focus to the search box, so the next search
        ' recomputes selling prices with the new percentage.
        If e.KeyChar = Chr(13) Then
            dgItem.Rows.Clear()
            colItemItemCode.ReadOnly = True
            cmbSearch.Focus()
            e.Handled = True
        Else
            ' Only digits, backspace and a single decimal point get through. Code 46 is '.', and
            ' the loop rejects it when the text already holds one, so "12.5" can be typed but
            ' "12.5." cannot.
            If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()

                ElseIf Asc(e.KeyChar) = 46 Then
                    For i = 1 To Len(txtProfitPercent.Text)
                        If Mid(txtProfitPercent.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub chkRoundOff_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        ' The round-off is the gap between the grand total and that total rounded away from zero.
        ' For example, 1,234.56 gives 0.44, 1,234.50 gives 0.50 and 1,234.40 gives -0.40, each
        ' formatted to PRD decimals.
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        End If
    End Sub

    ''' <summary>
    ''' Together with the LostFocus handler, this treats "Search..." as placeholder text that is
    ''' cleared on entry and restored when the box is left empty.
    ''' </summary>
    Private Sub cmbSearch_GotFocus(sender As Object, e As System.EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then cmbSearch.Text = ""
    End Sub

    Private Sub cmbSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' In the Fast modes Enter goes to the barcode lookup. In other modes, TypeAndSearch
            ' means the grid is already filled, so Enter only moves into its first row, at column
            ' 6 (quantity) or column 18 (line total) depending on BoolQtyOnRate.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loaderBarcode(cmbSearch.Text.Trim)
                End If
            Else
                If TypeAndSearch = True Then
                    dgItem.Focus()
                    If BoolQtyOnRate = False Then
                        dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                    Else
                        dgItem.CurrentCell = dgItem.Rows(0).Cells(18)
                    End If
                Else
                    If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                        loader(cmbSearch.Text.Trim, False)
                    End If
                End If
            End If
            e.Handled = True
        Else
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' Fast modes accept only ASCII letters, digits and backspace, which fits barcode
                ' or code entry.
                If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And ((Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122)) Then
                    If e.KeyChar <> Chr(8) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            Else
                ' Brackets are refused because they open character classes in a SQL LIKE pattern,
                ' and an apostrophe is swapped for a backtick before it reaches the text.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                ElseIf e.KeyChar = "'" Then
                    e.KeyChar = Char.Parse("`")
                End If
            End If
        End If
    End Sub

    Private Sub cmbSearch_LostFocus(sender As Object, e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then cmbSearch.Text = "Search..."
    End Sub

    Private Sub loader(ItemName As String, Typed As Boolean)
        Dim ALTotal, VAT, Cess As Double
        ' Under COT the tax columns are locked and VAT and Cess stay 0 for every row. Otherwise
        ' each row takes its own rates.
        If cmbVATMethod.Text = "COT" Then
            colItemTax.ReadOnly = True
            colItemCess.ReadOnly = True
            VAT = 0
            Cess = 0
        Else
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        End If

        Dim cnAmma As New SqlConnection
        cnAmma.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName + ";User Id=DB_USER;Password='DB_PASSWORD'"
        cnAmma.Open()
        Try
        Dim cmAmma As SqlCommand
        cmAmma = cnAmma.CreateCommand
        SNoLoader()

        dgItem.Rows.Clear()
        colItemItemCode.ReadOnly = True

        Dim drAmma As SqlDataReader
        Dim ZeroStock As String
        ' Unless zero-stock items are to be shown, rows where Stock plus OStock is zero are
        ' filtered out.
        If chkShowZeroStock.Checked = True Then
            ZeroStock = ""
        Else
            ZeroStock = " AND (Stock+OStock)<>0 "
        End If

        cmAmma.Parameters.AddWithValue("@ItemName", ItemName)
        ' Matches the text anywhere in name plus spec, or as a LIKE pattern on ItemCode or
        ' BarCode. Names listed in INVDLT and rows with Present other than 1 are skipped. Rows
        ' whose name plus spec starts with the text sort first, then the rest alphabetically.
        cmAmma.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" & ZeroStock & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        drAmma = cmAmma.ExecuteReader()
        cmAmma.Dispose()
        While drAmma.Read
            Dim MRP, VatAmount, CessAmountField, TAL, Discount As Double
            Dim Rate As Double = drAmma.Item("PurchasePrice")
            If cmbVATMethod.Text <> "COT" Then
                VAT = drAmma.Item("VAT")
                Cess = drAmma.Item("Cess")
            End If
            MRP = Rate
            ' Worked case for Inclusive: a PurchasePrice of 118 with VAT 18 gives a net Rate of
            ' 100. A 10% discount gives 10, so ALTotal is 90, VatAmount is 16.2 and, with Cess 1,
            ' CessAmountField is 0.9. TAL is then 107.1, or 90 when chkURD is checked.
            If cmbVATMethod.Text = "Inclusive" Then
                Rate = Rate * 100 / (100 + VAT)
                Discount = Rate * drAmma.Item("DiscountPercent") / 100
            Else
                Discount = Rate * drAmma.Item("DiscountPercent") / 100
            End If
            ALTotal = Rate - Discount
            VatAmount = ALTotal * VAT / 100
            CessAmountField = ALTotal * Cess / 100

            If chkURD.Checked = True Then
                TAL = ALTotal
            Else
                TAL = ALTotal + VatAmount + CessAmountField
            End If

            Dim SP As Double
            ' A non-zero profit percent marks up the discounted net cost, so 20% on an ALTotal of
            ' 90 gives 108. Otherwise the stored SalesPrice is used.
            If Val(txtProfitPercent.Text.Trim.Replace(",", "")) <> 0 Then
                SP = ALTotal * (100 + Val(txtProfitPercent.Text.Trim.Replace(",", ""))) / 100
            Else
                SP = drAmma.Item("SalesPrice")
            End If

            ' In the row values, column 6 is the quantity (1), column 7 the unit combo, column 18
            ' TAL, and column 19 holds "1" for stock items, "0" for fees and NewItem for the
            ' placeholder row.
            dgItem.Rows.Add("Add", drAmma.Item("ItemCode").ToString, drAmma.Item("Name").ToString, drAmma.Item("ItemSpec").ToString, drAmma.Item("Batch").ToString, drAmma.Item("HSN").ToString, FormatNumber(1, QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), "", FormatNumber(MRP, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(SP, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(drAmma.Item("MRP"), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(drAmma.Item("DiscountPercent"), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(Discount, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(ALTotal, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(VAT, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(VatAmount, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(Cess, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(CessAmountField, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(TAL, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), "1", 0, drAmma.Item("DiscountPercent"), drAmma.Item("PurchasePrice"), drAmma.Item("PurchasePrice"))
            Dim dgCelle As New DataGridViewComboBoxCell
            ' The unit cell starts with the item's base unit, and UnitAdder later appends the
            ' alternate units.
            dgCelle = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            dgCelle.Items.Add(drAmma.Item("Unit"))
            dgCelle.Value = drAmma.Item("Unit")

        End While

        drAmma.Close()
        ' This runs after the reader is closed and before fees are added, so only item rows get
        ' their unit lists. Each call opens its own connection.
        For k = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(k).Cells(1).Value.ToString, k)
        Next

        ' Fees are matched by name only. They use the fee Rate with VAT but no discount or cess,
        ' and are shaded light blue so they stand out from stock items.
        cmAmma.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @ItemName + '%' ORDER BY Name ASC"
        drAmma = cmAmma.ExecuteReader()
        cmAmma.Dispose()
        While drAmma.Read
            Dim MRP, VatAmount, TAL As Double
            Dim Rate As Double = drAmma.Item("Rate")
            MRP = Rate
            If cmbVATMethod.Text <> "COT" Then VAT = drAmma.Item("VAT")
            ALTotal = Rate
            If cmbVATMethod.Text = "Inclusive" Then
                ' Under Inclusive the VAT is taken out of the fee rate, so 118 at 18% gives 100.
                ' Under COT, VAT stays 0 and the rate passes through unchanged.
                ALTotal = ALTotal * 100 / (100 + VAT)
            End If
            VatAmount = ALTotal * VAT / 100
            If chkURD.Checked = True Then
                TAL = ALTotal
            Else
                TAL = ALTotal + VatAmount
            End If
            dgItem.Rows.Add("Add", "", drAmma.Item("Name").ToString, "", "", drAmma.Item("HSN").ToString, FormatNumber(1, QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), drAmma.Item("Unit"), FormatNumber(MRP, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), "0.00", "0.00", "0.00", "0.00", FormatNumber(ALTotal, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(VAT, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), FormatNumber(VatAmount, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), "0.00", "0.00", FormatNumber(TAL, PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), "0", 0, "0.00", drAmma.Item("Rate"), "0")
            Dim dgCelle As New DataGridViewComboBoxCell
            dgCelle = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            dgCelle.Items.Add(drAmma.Item("Unit"))
            dgCelle.Value = drAmma.Item("Unit")
            With dgItem.Rows(dgItem.RowCount - 1)
                For colCtr = 0 To 20
                    .Cells(colCtr).Style.BackColor = Color.LightSkyBlue
                Next
            End With
        End While
        drAmma.Close()
        Finally
            cnAmma.Close()
        End Try

        ' When neither table matched, one green row is added carrying the typed name, unit NOS and
        ' zero amounts.
        If dgItem.RowCount = 0 Then
            Dim NewItem As Double = 0
            Dim ICode As String = ""
            ' With chkNewItem checked, the row is flagged 1 and given a code of six date digits
            ' followed by four random characters from allowChrs.
            If chkNewItem.Checked = True Then
                NewItem = 1
                ICode = Now.ToString("ddMMyy")
                For k = 0 To 3
                    ICode += allowChrs(rdm.Next(0, allowChrs.Length))
                Next
            End If
            dgItem.Rows.Add("Add", ICode, ItemName, "", "", "", FormatNumber(1, QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", NewItem, 0, "0.00", "0.00", "0.00")
            Dim dgCelle As New DataGridViewComboBoxCell
            dgCelle = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            dgCelle.Items.Add("NOS")
            dgCelle.Value = "NOS"
            With dgItem.Rows(dgItem.RowCount - 1)
                For colCtr = 0 To 20
                    .Cells(colCtr).Style.BackColor = Color.LightGreen
                Next
            End With
        End If

        ' A search started by Enter (Typed False) moves focus into the first row, to quantity or
        ' TAL depending on BoolQtyOnRate, the same choice the TypeAndSearch path makes.
        If Typed = False Then
            dgItem.Focus()
            If BoolQtyOnRate = False Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                dgItem.CurrentCell = dgItem.Rows(0).Cells(18)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends every unit listed in UNITS for the item code, in alphabetical order, to the unit
    ''' dropdown of grid row id. The code is matched with LIKE, so any pattern characters in it act
    ''' as wildcards.
    ''' </summary>
    Private Sub UnitAdder(iCode As String, id As Integer)
        Dim CnUnit As New SqlConnection
        Dim Celle As New DataGridViewComboBoxCell
        Celle = dgItem.Rows(id).Cells(7)
        CnUnit.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName + ";User Id=DB_USER;Password='DB_PASSWORD'"
        CnUnit.Open()
        Dim CmUnit As SqlCommand
        CmUnit = CnUnit.CreateCommand
        CmUnit.Parameters.AddWithValue("@ItemCode", iCode)
        CmUnit.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        Dim DrUnit As SqlDataReader
        DrUnit = CmUnit.ExecuteReader
        CmUnit.Dispose()
        While DrUnit.Read
            Celle.Items.Add(DrUnit.Item("Unit"))
        End While
        DrUnit.Close()
        CnUnit.Close()
    End Sub

    Private Sub SNoLoader()
        ' This runs only when dgItem holds exactly one row that is not an "Add" candidate. It
        ' numbers the dgbill rows that have a first-column value by their position, 1, 2, 3 and so
        ' on, and leaves rwCnt at the last number written. loader calls it before clearing dgItem,
        ' so it sees the grid as it was before the search.
        If dgItem.Rows.Count = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                For i As Integer = 0 To dgbill.Rows.Count - 1
                    If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                        dgbill.Rows(i).Cells(0).Value = i + 1
                        rwCnt = i + 1
                    End If
                Next
            End If
        End If
    End Sub

End Class
