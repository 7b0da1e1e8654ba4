' The Estimate form's item search and its hand-off to a sales order. Pressing Enter in cmbSearch
' either looks up a barcode in the Fast modes or fills dgItem through loader. loader prices each
' matching item and fee from the price mode and VAT method, and UnitAdder adds each item's extra
' units. menuSalesOrder saves the estimate through saver or updater, steered by the shared updt
' flag, then copies the customer fields, bill rows and footer totals into a new OrderSales form.
' SRD and QtyDecimal set the decimal places used for every formatted value.
Imports System.Data.SqlClient
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    Private Sub menuSalesOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSalesOrder.Click
        ' A blank customer name stops everything here, so nothing is saved and no order form
        ' opens.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        Else
            ' Thousands separators are stripped before Val parses the text, then the value is
            ' reformatted to SRD decimals, so "1,234.5" becomes 1234.5 again before saving.
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)
            If chkCust.Checked = True Then patsaver()
            ' updt 0 sends the first save through saver; it is then set to 1, so any later click
            ' goes through updater instead.
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
        End If

        FrAcNum = ""
        EstLoaded = True
        Dim frmOrder As New OrderSales
        With frmOrder
            .cmbname.Text = cmbname.Text
            .txtcontact.Text = txtcontact.Text
            .txtTIN.Text = txtTIN.Text
            .cmbdc.Text = cmbdc.Text
            .txtadd.Text = txtadd.Text
            ' Rows whose first cell is Nothing, such as the grid's empty new row, are skipped.
            ' Cells 0 to 20 are copied by position, so OrderSales.dgbill must keep the same column
            ' order.
            For i As Integer = 0 To dgbill.RowCount - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    .dgbill.Rows.Add(dgbill.Rows(i).Cells(0).Value,
                                     dgbill.Rows(i).Cells(1).Value,
                                     dgbill.Rows(i).Cells(2).Value,
                                     dgbill.Rows(i).Cells(3).Value,
                                     dgbill.Rows(i).Cells(4).Value,
                                     dgbill.Rows(i).Cells(5).Value,
                                     dgbill.Rows(i).Cells(6).Value,
                                     dgbill.Rows(i).Cells(7).Value,
                                     dgbill.Rows(i).Cells(8).Value,
                                     dgbill.Rows(i).Cells(9).Value,
                                     dgbill.Rows(i).Cells(10).Value,
                                     dgbill.Rows(i).Cells(11).Value,
                                     dgbill.Rows(i).Cells(12).Value,
                                     dgbill.Rows(i).Cells(13).Value,
                                     dgbill.Rows(i).Cells(14).Value,
                                     dgbill.Rows(i).Cells(15).Value,
                                     dgbill.Rows(i).Cells(16).Value,
                                     dgbill.Rows(i).Cells(17).Value,
                                     dgbill.Rows(i).Cells(18).Value,
                                     dgbill.Rows(i).Cells(19).Value,
                                     dgbill.Rows(i).Cells(20).Value)
                End If
            Next
            .txtDiscAll.Text = txtDiscAll.Text
            .txtRoundOff.Text = txtRoundOff.Text
            ' The footer grid's single row holds the bill totals, and cells 6, 8, 11, 14, 17 and
            ' 19 must stay aligned with the labels they fill.
            .lblQty.Text = CType(footer, DataGridView).Rows(0).Cells(6).Value
            .lblTotRate.Text = CType(footer, DataGridView).Rows(0).Cells(8).Value
            .lblDiscTotal.Text = CType(footer, DataGridView).Rows(0).Cells(11).Value
            .lblVat.Text = CType(footer, DataGridView).Rows(0).Cells(14).Value
            .lblTotal.Text = CType(footer, DataGridView).Rows(0).Cells(17).Value
            .lblPAmount.Text = CType(footer, DataGridView).Rows(0).Cells(19).Value
            ' Show opens the order form without blocking, so the estimate stays open behind it.
            .Show()
        End With
    End Sub

    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        ' Clearing first means unticking the box leaves the round-off blank.
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then

            ' The round-off is the grand total rounded to a whole number minus the grand total.
            ' For example, 1234.56 gives 0.44, 1234.50 rounds away from zero to give 0.50, and
            ' 1234.40 gives -0.40.
            txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", ""))), SRD)

        End If
    End Sub

    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        ' "Search..." acts as a placeholder that is removed on focus and restored on LostFocus
        ' when the box is empty, and searches treat it as no input.
        If cmbSearch.Text.Trim = "Search..." Then cmbSearch.Text = ""
    End Sub

    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' In Fast and Fast2 modes, Enter looks the text up as a barcode. With TypeAndSearch
            ' the rows are already loaded, so Enter only moves into row 0. Otherwise the full
            ' loader runs.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loaderBarcode(cmbSearch.Text.Trim)
                End If
            ElseIf TypeAndSearch = True Then
                dgItem.Focus()
                ' BoolQtyOnRate 0 puts the cursor on the quantity cell (6); any other value puts
                ' it on the total cell (17).
                If BoolQtyOnRate = 0 Then
                    dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                Else
                    dgItem.CurrentCell = dgItem.Rows(0).Cells(17)
                End If
            Else
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loader(cmbSearch.Text.Trim)
                End If
            End If
            ' Marking the key handled keeps Enter from being passed on to the combo box.
            e.Handled = True
        ElseIf cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
            ' Fast modes accept only ASCII letters, digits and Backspace. For example, '-' (45)
            ' falls outside all three ranges, so it beeps and is dropped.
            If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                If e.KeyChar <> ChrW(Keys.Back) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        Else
            ' '[' and ']' are blocked because they open character ranges in a SQL Server LIKE
            ' pattern, and an apostrophe is swapped for a backtick.
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub

    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then cmbSearch.Text = "Search..."
    End Sub

    ''' <summary>
    ''' dgItem is filled with items, then fees, matching the search term. Typed = True leaves
    ''' keyboard focus where it is.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, Optional ByVal Typed As Boolean = False)
        'THIS SUB IS TO LOAD ITEMS TO THE dgItem

        Dim CustomerRate As Double
        Dim PlCalc As Double, StkCalc As Double
        Dim VatAmt As Double, CessAmt As Double, ItemTotal As Double
        Dim VatPercent As Double, CessPercent As Double
        Dim QueryAddition As String
        Dim conn As New SqlConnection
        Dim DiscountAmount As Double
        Dim ItemPrice As Double
        Dim Rate As Double

        If chkShowZeroStock.Checked = True Then
            QueryAddition = ""
        Else
            ' Unless zero stock is wanted, items whose Stock plus OStock is zero are filtered out
            ' in SQL.
            QueryAddition = " AND (Stock+OStock)<>0 "
        End If

        ' Under COT the tax columns become read-only and both percentages stay 0 for every row,
        ' because the per-row reads below are skipped.
        If cmbVATMethod.Text <> "COT" Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        Else
            colItemTax.ReadOnly = True
            VatPercent = 0.0
            colItemCess.ReadOnly = True
            CessPercent = 0.0
        End If



        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"


        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand

        ' SNoLoader runs before the grid is cleared, so it still sees the previous search's rows.
        SNoLoader()
        dgItem.Rows.Clear()
        ' An item matches if the term appears anywhere in name + space + spec, or if ItemCode or
        ' BarCode is LIKE the term, which is an exact match unless it holds wildcards. Names
        ' starting with the term sort first, e.g. "pen" ranks "Pen Blue" above "Red pen", then
        ' alphabetically.
        cmd.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" & _
         QueryAddition & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        cmd.Parameters.AddWithValue("@ItemName", ItemName)
        Dim reader As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()


        While reader.Read()
            ' The customer rate defaults to the sales price and is only replaced by the wholesale
            ' price when that mode is used.
            CustomerRate = reader("SalesPrice")
            If cmbPriceMode.Text.Trim = "MRP" Then
                ItemPrice = reader("MRP")
            ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                ItemPrice = reader("SalesPrice")
            Else
                ItemPrice = reader("WSPrice")
                CustomerRate = reader("WSPrice")
            End If


            If cmbVATMethod.Text <> "COT" Then
                VatPercent = reader("VAT")
                CessPercent = reader("Cess")
            End If

            ' PlCalc keeps the listed price before any VAT is removed; it fills cell 8.
            PlCalc = ItemPrice
            If cmbVATMethod.Text = "Inclusive" Then
                ' Inclusive prices have VAT taken out before the discount. For example, 118 at 18%
                ' VAT becomes 100, a 10% discount gives a rate of 90, and VAT of 16.2 gives a
                ' total of 106.2. Cess is not taken out.
                ItemPrice = 100 * ItemPrice / (100 + VatPercent)

                DiscountAmount = ItemPrice * reader("DiscountPercent") / 100

            Else
                DiscountAmount = ItemPrice * reader("DiscountPercent") / 100
            End If
            Rate = ItemPrice - DiscountAmount

            VatAmt = Rate * VatPercent / 100
            CessAmt = Rate * CessPercent / 100
            ItemTotal = Rate + VatAmt + CessAmt

            ' optInputVat 0 adds VAT to the purchase price, e.g. 50 at 12% gives 56; otherwise the
            ' raw purchase price is used.
            If optInputVat = 0 Then
                StkCalc = (reader("PurchasePrice") * (100 + VatPercent)) / 100
            Else
                StkCalc = reader("PurchasePrice")
            End If
            ' Columns are: action, code, name, spec, batch, HSN, quantity 1, unit, price, MRP,
            ' discount %, discount amount, rate, VAT %, VAT amount, cess %, cess amount, total,
            ' "1", stock cost, 0, raw discount %, raw purchase price and customer rate.
            dgItem.Rows.Add("Add",
                            reader("ItemCode").ToString,
                            reader("Name").ToString,
                            reader("ItemSpec").ToString,
                            reader("Batch").ToString,
                            reader("HSN").ToString,
                            FormatNumber(1, QtyDecimal),
                            "",
                            FormatNumber(PlCalc, SRD),
                            FormatNumber(reader("MRP"), SRD),
                            FormatNumber(reader("DiscountPercent"), 2),
                            FormatNumber(DiscountAmount, SRD),
                            FormatNumber(Rate, SRD),
                            FormatNumber(VatPercent, SRD),
                            FormatNumber(VatAmt, SRD),
                            FormatNumber(CessPercent, SRD),
                            FormatNumber(CessAmt, SRD),
                            FormatNumber(ItemTotal, SRD),
                            "1",
                            FormatNumber(StkCalc, SRD),
                            0,
                            reader("DiscountPercent"),
                            reader("PurchasePrice"),
                            CustomerRate)

            Dim ucell As New DataGridViewComboBoxCell
            ' Cell 7 must be a combo-box column; the item's own unit is added and selected here.
            ucell = DirectCast(dgItem.Rows(dgItem.Rows.Count - 1).Cells(7), DataGridViewComboBoxCell)

            ucell.Items.Add(reader("Unit"))
            ucell.Value = reader("Unit")

        End While
        reader.Close()

        ' Each item row then gets the extra units for the code in its cell 1. Fee rows are added
        ' after this loop, so they keep only their own unit.
        For r As Integer = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(r).Cells(1).Value.ToString, r)
        Next

        ' Fees are matched by name only, with no stock, Present or INVDLT filter. They reuse the
        ' same command and @ItemName parameter.
        cmd.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @ItemName + '%' ORDER BY Name ASC"
        reader = cmd.ExecuteReader()
        cmd.Dispose()

        'FEE
        While reader.Read()
            ItemPrice = reader("Rate")
            PlCalc = ItemPrice
            ' Under COT VatPercent is still 0 from above. Fees never carry cess.
            If cmbVATMethod.Text <> "COT" Then VatPercent = reader("VAT")
            Rate = ItemPrice
            ' For example, an inclusive fee of 236 at 18% gives a rate of 200, VAT of 36 and a
            ' total of 236.
            If cmbVATMethod.Text = "Inclusive" Then Rate = 100 * Rate / (100 + VatPercent)

            VatAmt = Rate * VatPercent / 100
            ItemTotal = Rate + VatAmt
            StkCalc = 0.0

            dgItem.Rows.Add("Add",
                            "",
                            reader("Name").ToString,
                            "",
                            "",
                            reader("HSN").ToString,
                            FormatNumber(1, QtyDecimal),
                            reader("Unit"),
                            FormatNumber(PlCalc, SRD),
                            "0.00",
                            "0.00",
                            "0.00",
                            FormatNumber(Rate, SRD),
                            FormatNumber(VatPercent, SRD),
                            FormatNumber(VatAmt, SRD),
                            "0.00",
                            "0.00",
                            FormatNumber(ItemTotal, SRD),
                            "0",
                            "0.00",
                            0,
                            "0.00",
                            "0.00",
                            reader("Rate"))

            Dim ucell As New DataGridViewComboBoxCell
            ucell = DirectCast(dgItem.Rows(dgItem.Rows.Count - 1).Cells(7), DataGridViewComboBoxCell)

            ucell.Items.Add(reader("Unit"))
            ucell.Value = reader("Unit")
            With dgItem.Rows(dgItem.RowCount - 1)
                ' Cells 0 to 19 of fee rows are tinted sky blue to set them apart from items.
                For i As Integer = 0 To 19
                    .Cells(i).Style.BackColor = Color.LightSkyBlue
                Next
            End With

        End While
        reader.Close()
        conn.Close()
        ' With no match, a green placeholder row shows the term between dashes, so row 0 always
        ' exists for the focus step below.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" & ItemName & "-",
                                   "", "", "", FormatNumber(1, QtyDecimal),
                                   "-", "0.00", "0.00", "0.00", "0.00", "0.00",
                                   "0.00", "0.00", "0.00", "0.00", "0.00", "0",
                                   "0.00", 0, "0.00", "0.00", "0.00")

            Dim ucell As New DataGridViewComboBoxCell
            ucell = DirectCast(dgItem.Rows(dgItem.Rows.Count - 1).Cells(7), DataGridViewComboBoxCell)
            ucell.Items.Add("-")
            ucell.Value = "-"

            With dgItem.Rows(dgItem.RowCount - 1)
                For i As Integer = 0 To 19
                    .Cells(i).Style.BackColor = Color.LightGreen
                Next
            End With
        End If
        ' Typed = False moves focus to row 0, on the quantity or total cell as BoolQtyOnRate
        ' selects.
        If Typed = False Then
            dgItem.Focus()
            If BoolQtyOnRate = 0 Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                dgItem.CurrentCell = dgItem.Rows(0).Cells(17)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Units are added to the combo box in cell 7 of row id. The code is matched with LIKE on its
    ''' own connection and sorted alphabetically.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim conn As New SqlClient.SqlConnection
        Dim ucell As New DataGridViewComboBoxCell
        Dim reader As SqlDataReader

        ucell = DirectCast(dgItem.Rows(id).Cells(7), DataGridViewComboBoxCell)

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"

        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand

        cmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        cmd.Parameters.AddWithValue("@ItemCode", iCode)
        reader = cmd.ExecuteReader()
        cmd.Dispose()

        While reader.Read()
            ucell.Items.Add(reader("Unit"))
        End While
        reader.Close()

        conn.Close()
    End Sub

    Private Sub SNoLoader()
        'SERIAL NO LOADER
        If dgItem.Rows.Count = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                For r1 As Integer = 0 To dgbill.Rows.Count - 1
                    If Not IsNothing(dgbill.Rows(r1).Cells(0).Value) Then
                        dgbill.Rows(r1).Cells(0).Value = r1 + 1
                        rwCnt = r1 + 1
                    End If
                Next
            End If
        End If
    End Sub

End Class
