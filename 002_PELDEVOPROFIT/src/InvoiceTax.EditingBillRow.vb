' Moves a bill row back into the item entry grid for editing, calculates the round-off, and runs
' the search box. Double-clicking a row in dgbill reads the row's item and batch. It looks up
' stock and the customer's most recent price for the info label, then rebuilds the row as row 0 of
' dgItem with per-unit values. It then takes that row's amounts off the footer totals and
' lblTotal, copies any deduction to dgDeduct, and deletes the row. The search box shows a
' "Search..." placeholder, filters keys by bill mode, and on Enter either loads items or moves
' focus into dgItem.
Imports System
Imports System.Math
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Windows.Forms.Form
Imports DGVfooter_Basic.DGVfooter.DGVfooter_Basic
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cell 3 holds the item name on its first line and description lines after it, separated by
    ''' CRLF. Cell 1 is the item code and cell 4 is the batch.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Dim con As SqlConnection = Nothing
        Try
            With dgbill
                Dim Ro As Integer = .CurrentCell.RowIndex
                Dim itemname As String = ""
                Dim Itemcode As String = ""
                Dim batch As String = ""
                With .CurrentRow
                    ' A row with an empty code leaves name, code and batch empty, and the lookups
                    ' below still run with empty parameters.
                    If .Cells(1).Value.ToString.Trim <> "" Then
                        Dim fullSplit() As String = Split(.Cells(3).Value.ToString, vbCrLf)
                        txtDesc.Text = ""
                        Dim Dcount As Integer
                        ' The loop starts at index 1 because index 0 is the name. For
                        ' "Pen\r\nBlue\r\nFine", itemname is "Pen" and txtDesc gets the lines
                        ' "Blue" and "Fine".
                        For Dcount = 1 To fullSplit.Length - 1
                            txtDesc.Text = txtDesc.Text.Trim & vbCrLf & fullSplit(Dcount) & vbCrLf
                        Next
                        Itemcode = .Cells(1).Value.ToString
                        batch = .Cells(4).Value.ToString
                        itemname = fullSplit(0)
                    End If
                    Dim GIFT As Integer = 0
                    con = New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'")
                    con.Open()
                    Dim cmd As SqlCommand = con.CreateCommand
                    cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit, VAT FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    cmd.Parameters.AddWithValue("@ItemCode", Itemcode)
                    cmd.Parameters.AddWithValue("@Batch", batch)
                    Dim dr As SqlDataReader = cmd.ExecuteReader
                    cmd.Dispose()
                    lblStock.Text = ""
                    Dim VAT As Double
                    If dr.Read = True Then
                        ' Only TransPerm values below 4 show the purchase price. Stock is shown as
                        ' Stock plus OStock, so 10 and 2.5 display as 12.5 at QtyDecimal places.
                        If TransPerm < 4 Then
                            lblStock.Text = "Group : " & dr("ItemGroup").ToString & " | Stock : " & FormatNumber((Val(dr("Stock")) + Val(dr("OStock"))), QtyDecimal) & " " & dr("Unit").ToString & " | P.Price : " & FormatNumber(dr("PurchasePrice"), 2)
                        Else
                            lblStock.Text = "Group : " & dr("ItemGroup").ToString & " | Stock : " & FormatNumber((Val(dr("Stock")) + Val(dr("OStock"))), QtyDecimal) & " " & dr("Unit").ToString
                        End If
                        ' VAT stays 0 when no item row matches. It becomes the last column of the
                        ' entry row.
                        VAT = dr("VAT")
                    End If
                    dr.Close()
                    ' The command still carries @ItemCode and @Batch, so only @Name is added.
                    ' Sorting by the highest bill number makes the first row read come from this
                    ' customer's latest bill.
                    cmd.CommandText = "SELECT MAX(I.BillNumber), I.Qty AS Qty, I.Rate AS Rate, I.Amount AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.ItemCode LIKE @ItemCode AND I.Batch LIKE @Batch AND T.Name LIKE @Name GROUP BY I.Qty, I.Rate, I.Amount ORDER BY MAX(I.BillNumber) DESC"
                    cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
                    dr = cmd.ExecuteReader
                    cmd.Dispose()
                    If dr.Read = True Then
                        ' With Inclusive VAT the recent price is Amount divided by Qty, so 236
                        ' over 2 shows 118.00. Otherwise the stored Rate is shown.
                        If cmbVATMethod.Text = "Inclusive" Then
                            lblStock.Text = lblStock.Text & " | Recent Price : " & FormatNumber(dr("Amount") / dr("Qty"), 2)
                        Else
                            lblStock.Text = lblStock.Text & " | Recent Price : " & dr("Rate")
                        End If

                    End If
                    dr.Close()
                    con.Close()

                    ' Clearing dgItem makes the row added below row 0, which the combo cell and
                    ' UnitAdder call rely on.
                    dgItem.Rows.Clear()
                    If .Cells(20).Value.ToString = "Free" Then
                        GIFT = 1
                    End If

                    Dim cRATE As Double
                    ' Commas are stripped before Val, because Val stops reading at a comma. With
                    ' Inclusive VAT, the rate is (cell 17 + cell 11) divided by the quantity in
                    ' cell 6, so (1180 + 20) / 10 = 120. Otherwise cell 8 is used as is.
                    If cmbVATMethod.Text = "Inclusive" Then
                        cRATE = (Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        cRATE = Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    End If
                    Dim baseAmount As Double
                    ' When optInputVat is 0, cell 19 is treated as VAT-inclusive and the VAT
                    ' percent in cell 13 is removed: 1180 × 100 / 118 = 1000, which over a
                    ' quantity of 10 is 100 per unit. Otherwise cell 19 is simply divided by the
                    ' quantity.
                    If optInputVat = 0 Then
                        baseAmount = (((Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) * 100) / (100 + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        baseAmount = (Val(.Cells(19).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    End If
                    ' Cells are copied in place, except for these: cell 3 gets the name only; cell
                    ' 7 is left blank for the unit combo; cells 8 and 23 get the computed rate;
                    ' cell 18 becomes a per-unit value; cell 20 is the gift flag; cell 21 is
                    ' "0.00"; cell 22 is the base amount; cell 24 is VAT.
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, itemname, .Cells(4).Value.ToString, .Cells(5).Value.ToString, .Cells(6).Value.ToString, "", FormatNumber(cRATE, SRD), .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, .Cells(12).Value.ToString, .Cells(13).Value.ToString, .Cells(14).Value.ToString, .Cells(15).Value.ToString, .Cells(16).Value.ToString, .Cells(17).Value.ToString, Val(.Cells(18).Value.ToString.Replace(",", "")) / Val(.Cells(6).Value.ToString.Replace(",", "")), .Cells(19).Value.ToString, GIFT, "0.00", FormatNumber(baseAmount, SRD), FormatNumber(cRATE, SRD), VAT)
                    ' The unit combo in row 0 gets the bill row's unit as its item and value,
                    ' before UnitAdder is called with the item code and row 0.
                    Dim dgvcboC As New DataGridViewComboBoxCell
                    dgvcboC = dgItem.Rows(0).Cells(7)
                    dgvcboC.Items.Add(.Cells(7).Value.ToString)
                    dgvcboC.Value = .Cells(7).Value.ToString
                    UnitAdder(.Cells(1).Value.ToString, 0)

                    ' The removed row is taken off the footer so the totals match the rows that
                    ' remain. Cells 6, 11 to 17 and 19 lose the row's own values. Cells 8 and 9
                    ' lose quantity times the per-unit value, so 10 at a rate of 100 lowers cell 8
                    ' by 1000.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(8).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.Replace(",", "")) - (Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(9).Value.ToString.Replace(",", ""))), SRD)

                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - Val(.Cells(16).Value.ToString.Replace(",", "")), SRD)

                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)
                    ' lblTotal follows footer cell 17 and loses the same amount.
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.Replace(",", "")) - Val(.Cells(19).Value.ToString.Replace(",", "")), SRD)
                    ' A non-empty cell 18 is recorded in dgDeduct with its item code and batch,
                    ' with commas removed.
                    If .Cells(18).Value.ToString.Trim <> "" Then
                        dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, .Cells(18).Value.ToString.Trim.Replace(",", ""))
                    End If

                End With
                ' Ro was captured before any edits, and the row is deleted only after every read
                ' from CurrentRow has finished.
                dgbill.Rows.RemoveAt(Ro)
            End With
        Catch ex As Exception
        Finally
            ' The connection is closed here as well, so an exception partway through still
            ' releases it.
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The round-off is the grand total rounded to a whole number, halves away from zero, minus the
    ''' total itself. 1234.50 gives 0.50 and 1234.40 gives -0.40. Unchecking the box leaves the
    ''' field empty.
    ''' </summary>
    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
        End If
    End Sub

    ''' <summary>
    ''' The placeholder text is removed on focus so typing starts in an empty box.
    ''' </summary>
    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub

    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        ' In the Fast and Fast2 modes, Enter loads by barcode. In the other modes, with
        ' TypeAndSearch set, focus moves to row 0 of dgItem: cell 6 normally, or cell 17 when
        ' BoolQtyOnRate is set. Without TypeAndSearch, the text is loaded through loader. The
        ' placeholder and empty text are never loaded.
        If e.KeyChar = Chr(13) Then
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
                        dgItem.CurrentCell = dgItem.Rows(0).Cells(17)
                    End If
                Else
                    If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                        loader(cmbSearch.Text.Trim, False)
                    End If
                End If
            End If
            ' Enter is always marked handled, so the box never receives it.
            e.Handled = True
        Else
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' The Fast modes accept only A–Z, a–z, 0–9 and Backspace (character 8). Any other
                ' key is dropped with a beep.
                If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                    If Not e.KeyChar = Chr(8) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            Else
                ' The other modes reject square brackets and turn an apostrophe into a backtick
                ' before it reaches the text.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                Else
                    If e.KeyChar = "'" Then
                        e.KeyChar = Char.Parse("`")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty box gets its placeholder back when it loses focus, which the GotFocus and Enter
    ''' checks expect.
    ''' </summary>
    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub

End Class
