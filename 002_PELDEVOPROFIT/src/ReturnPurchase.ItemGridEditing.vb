' Handles item entry for a purchase return form. Clicking the first column of the item grid dgItem
' copies the selected row into the bill grid dgbill and into dgAdd, adds its figures to the footer
' row and lblTotal, and then clears dgItem for the next search. Editing quantity, unit, rate,
' discount, tax percent or total in dgItem recomputes the row's discount, taxable subtotal, tax
' values and total, in the inclusive or exclusive mode chosen by cmbVATMethod. A unit edit is
' first checked by unitCalc against the database, which writes the purchase rate and the unit
' value in cell 17 that the recomputation then reads. The shared flag boolItemEdit stops the
' handler's own cell writes from starting a nested recomputation.
Imports System.Data.SqlClient

Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    '**********Varibales for item edit *********

    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        ' Any exception is caught and ignored, so the steps after a failing one are skipped
        ' without any message.
        Try
            With dgItem
                ' jItemRow keeps the clicked row index for use elsewhere in the form.
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then  'add item to bill
                    Dim gRwselected As DataGridViewRow
                    gRwselected = .CurrentRow
                    Dim strPriced As String = "Priced"
                    ' A value of 1 in cell 18 marks the item as free; the bill row carries "Free"
                    ' or "Priced" as text.
                    If gRwselected.Cells(18).Value = 1 Then strPriced = "Free"
                    ' Commas are stripped before Val, because Val stops at the first comma:
                    ' Val("1,234.50") gives 1, while "1234.50" gives 1234.5.
                    Dim rtVal As Double = Val(gRwselected.Cells(8).Value.ToString.Replace(",", "")) 'stores basic rate
                    If cmbVATMethod.Text = "Inclusive" Then rtVal = RateInclusive()

                    ' The third value is unit value (cell 17) times quantity (cell 6), the
                    ' quantity in base units; for example, a unit worth 12 with quantity 3 gives
                    ' 36.
                    dgAdd.Rows.Add(gRwselected.Cells(1).Value.ToString, gRwselected.Cells(4).Value.ToString, Val(gRwselected.Cells(17).Value.ToString.Replace(",", "")) * Val(gRwselected.Cells(6).Value.ToString.Replace(",", "")))

                    ' Cell 0 reads "Add" for a new line, which is appended with the next serial
                    ' rwCnt + 1. Otherwise cell 0 holds the line's serial number, and the row is
                    ' inserted at index serial - 1 so that an edited line returns to its place.
                    If gRwselected.Cells(0).Value.ToString = "Add" Then 'if Run in add mode
                        dgbill.Rows.Add(rwCnt + 1, gRwselected.Cells(1).Value.ToString, gRwselected.Cells(2).Value.ToString, gRwselected.Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, gRwselected.Cells(4).Value.ToString, gRwselected.Cells(5).Value.ToString, FormatNumber(Val(gRwselected.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), gRwselected.Cells(7).Value.ToString, FormatNumber(rtVal, PRD), FormatNumber(Val(gRwselected.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), Val(gRwselected.Cells(17).Value.ToString.Replace(",", "")) * Val(gRwselected.Cells(6).Value.ToString.Replace(",", "")), strPriced)
                        rwCnt += 1
                    Else 'if edit add row in same sl. entry in dgbill 
                        dgbill.Rows.Insert(Val(gRwselected.Cells(0).Value) - 1, gRwselected.Cells(0).Value.ToString, gRwselected.Cells(1).Value.ToString, gRwselected.Cells(2).Value.ToString, gRwselected.Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, gRwselected.Cells(4).Value.ToString, gRwselected.Cells(5).Value.ToString, FormatNumber(Val(gRwselected.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), gRwselected.Cells(7).Value.ToString, FormatNumber(rtVal, PRD), FormatNumber(Val(gRwselected.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(gRwselected.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), Val(gRwselected.Cells(17).Value.ToString.Replace(",", "")) * Val(gRwselected.Cells(6).Value.ToString.Replace(",", "")), strPriced)
                    End If

                    'Add to footer total
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                    ' The footer rate column accumulates quantity times the rate actually billed,
                    ' so in inclusive mode it sums RateInclusive() values rather than the basic
                    ' rate.
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(6).Value.ToString.Trim.Replace(",", "")) * rtVal, PRD)
                    footer.Rows(0).Cells(10).Value = FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(gRwselected.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD)

                    'Add to Total
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(gRwselected.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD)

                    gRwselected = Nothing

                    ' The bill mode decides where focus goes next: Normal and Fast go back to the
                    ' search box, Normal2 and Fast2 go to the description box, and any other mode
                    ' leaves dgItem filled.
                    If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                        dgItem.Rows.Clear()
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        cmbSearch.Focus()
                    ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                        dgItem.Rows.Clear()
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        txtDesc.Focus()
                    End If

                ' Clicking column 18 toggles the free flag on the item row itself; setting it to
                ' free zeroes the rate (cell 8) and cell 12.
                ElseIf .CurrentCell.ColumnIndex = 18 Then
                    If .CurrentCell.Value = 0 Then
                        .CurrentCell.Value = 1
                        .CurrentRow.Cells(8).Value = "0.00"
                        .CurrentRow.Cells(12).Value = "0.00"
                    Else
                        .CurrentCell.Value = 0
                        Dim ratePriced As Double = Val(.CurrentRow.Cells(18).Value.ToString.Trim.Replace(",", ""))
                        .CurrentRow.Cells(8).Value = FormatNumber(ratePriced, PRD)
                        .CurrentRow.Cells(12).Value = FormatNumber(ratePriced * Val(.CurrentRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.CurrentRow.Cells(19).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    End If
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling keeps the unit editor open until unitCalc accepts the unit. The current unit
    ''' value in cell 17 is passed in, and a value of 0 makes unitCalc accept without a lookup.
    ''' </summary>
    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(17).Value.ToString.Replace(",", ""))) = False Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        Dim gItmRow As DataGridViewRow = dgItem.CurrentRow
        ' Mono fills a row added with values cell by cell, raising this for each (the next cell still empty); .NET fills it first.
        If Not IsNothing(dgItem.CurrentRow) AndAlso Not IsNothing(dgItem.Rows(e.RowIndex).Cells(Math.Min(e.ColumnIndex + 1, dgItem.ColumnCount - 1)).Value) Then
            ' The cell writes below raise this event again; the flag makes those nested calls
            ' exit, and Finally clears it even after an error.
            If boolItemEdit = True Then Exit Sub
            boolItemEdit = True
            Try
            Dim colIndex As Integer = e.ColumnIndex
            Select Case colIndex
                Case 6, 7, 8, 9, 10, 12, 16
                    ' An emptied cell is reset to zero so that the ToString calls below do not
                    ' fail on Nothing.
                    If dgItem.CurrentCell.Value Is Nothing Then
                        If colIndex = 6 Then
                            dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                        Else : dgItem.CurrentCell.Value = "0.00"
                        End If
                    End If

                    ' The discount amount starts from the row's current cell 10 and is adjusted
                    ' below according to which cell was edited.
                    Dim discOnBill As Double = Val(gItmRow.Cells(10).Value.ToString.Trim.Replace(",", ""))
                    ' A unit change is handled like a rate change, because unitCalc has already
                    ' written the unit's rate into cell 8.
                    If colIndex = 7 Then colIndex = 8
                    If colIndex = 9 Then
                        gItmRow.Cells(10).Value = "0.00"
                        ' Editing the discount percent clears the amount and, in exclusive mode,
                        ' derives it as qty × rate × percent / 100; for example, 10 × 50 × 5 / 100
                        ' = 25. Editing the amount clears the percent instead.
                        If Not cmbVATMethod.Text.Trim = "Inclusive" Then discOnBill = Val(gItmRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gItmRow.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(gItmRow.Cells(9).Value.ToString.Trim.Replace(",", "")) / 100
                    ElseIf colIndex = 10 Then : gItmRow.Cells(9).Value = "0.00"
                    End If

                    Dim subTot, amt, gstval, othval, billTot As Double

                    If cmbVATMethod.Text = "Inclusive" Then
                        If colIndex = 15 And BoolQtyOnRate = True Then
                            gItmRow.Cells(6).Value = FormatNumber(Val(gItmRow.Cells(16).Value.ToString.Trim.Replace(",", "")) / Val(gItmRow.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        ElseIf colIndex = 15 And BoolQtyOnRate = False Then
                            gItmRow.Cells(8).Value = FormatNumber(Val(gItmRow.Cells(16).Value.ToString.Trim.Replace(",", "")) / Val(gItmRow.Cells(6).Value.ToString.Trim.Replace(",", "")), PRD)
                            colIndex = 8
                        End If

                        ' In inclusive mode amt is the tax-inclusive gross. A quantity edit prices
                        ' it from cell 20, a rate or discount-amount edit from cell 8, and any
                        ' other edit takes the total in cell 16 as it stands.
                        If colIndex = 6 Then '=====if qty entered==>> Rate * Qty 
                            amt = Val(gItmRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gItmRow.Cells(20).Value.ToString.Trim.Replace(",", ""))
                        ElseIf colIndex = 8 Or colIndex = 10 Then  'if rate entered==> Qty * Rate
                            amt = Val(gItmRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gItmRow.Cells(8).Value.ToString.Trim.Replace(",", ""))
                        Else 'if amt entered Amt, (if BoolQtyOnRate = True, Qty* Rate=Amt else Rate= Amt/Qty)
                            amt = Val(gItmRow.Cells(16).Value.ToString.Trim.Replace(",", ""))
                        End If

                        ' Removes the combined tax from the gross; for example, with amt 1180, GST
                        ' 18 and other tax 0, the subtotal is 118000 / 118 = 1000.
                        subTot = (100 * amt) / (100 + (Val(gItmRow.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(gItmRow.Cells(14).Value.ToString.Trim.Replace(",", ""))))
                        If colIndex = 9 Then
                            ' In inclusive mode the percent discount is taken on the tax-inclusive
                            ' gross.
                            discOnBill = amt * Val(gItmRow.Cells(9).Value.ToString.Trim.Replace(",", "")) / 100
                        End If

                        ' The discount is converted to tax-exclusive terms by the ratio subTot /
                        ' gross. With gross 1180 and discount 118, the discount becomes 118 × 1000
                        ' / 1180 = 100 and subTot becomes 900. A zero gross sets the discount to 0
                        ' instead of dividing by zero.
                        amt -= discOnBill : If (amt + discOnBill) <> 0 Then discOnBill = (discOnBill * subTot) / (amt + discOnBill) Else discOnBill = 0
                        subTot -= discOnBill
                    Else
                        If colIndex = 15 And BoolQtyOnRate = True Then
                            gItmRow.Cells(6).Value = FormatNumber(Val(gItmRow.Cells(16).Value.ToString.Trim.Replace(",", "")) / Val(gItmRow.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        End If
                        ' In exclusive mode the subtotal is qty × rate minus the discount; for
                        ' example, 10 × 50 − 25 = 475.
                        subTot = Val(gItmRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gItmRow.Cells(8).Value.ToString.Trim.Replace(",", "")) - discOnBill
                    End If

                    ' Both tax values are taken on the discounted subtotal: 475 × 18 / 100 = 85.5.
                    gstval = subTot * Val(gItmRow.Cells(12).Value.ToString.Trim.Replace(",", "")) / 100
                    othval = subTot * Val(gItmRow.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100

                    ' When chkURD is checked the total leaves out the taxes, although cells 13 and
                    ' 15 still receive the computed tax values.
                    If chkURD.Checked = True Then
                        billTot = subTot
                    Else
                        billTot = subTot + gstval + othval
                    End If

                    ' Every computed figure is written back, formatted to PRD decimals; the
                    ' discount percent always uses 2 decimals.
                    gItmRow.Cells(8).Value = FormatNumber(Val(gItmRow.Cells(8).Value.ToString.Trim.Replace(",", "")), PRD)
                    gItmRow.Cells(9).Value = FormatNumber(Val(gItmRow.Cells(9).Value.ToString.Trim.Replace(",", "")), 2)
                    gItmRow.Cells(10).Value = FormatNumber(discOnBill, PRD)
                    gItmRow.Cells(11).Value = FormatNumber(subTot, PRD)
                    gItmRow.Cells(13).Value = FormatNumber(gstval, PRD)
                    gItmRow.Cells(15).Value = FormatNumber(othval, PRD)
                    gItmRow.Cells(16).Value = FormatNumber(billTot, PRD)
            End Select
            Finally
                boolItemEdit = False
            End Try
        End If
        gItmRow = Nothing
    End Sub

    'To set total on Item validation
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        ' The function returns True unless a lookup runs and finds no match.
        unitCalc = True
        If valUnit = 0 Then
            Exit Function
        Else
            Dim ItemConn As New SqlConnection
            ' The connection is built from the ServerName and DBName globals and points at the
            ' SQLEXPRESS instance on that server.
            ItemConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            ItemConn.Open()
            Dim aCmd As SqlCommand = ItemConn.CreateCommand
            With dgItem.CurrentRow
                If Not .Cells(1).Value.ToString = "" Then
                    ' The first query looks for the unit as the item's own row in ITEMS for this
                    ' code and batch. LIKE treats any wildcard characters in the values as
                    ' patterns.
                    aCmd.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                    aCmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    aCmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    ' A Nothing unit is sent as an empty string.
                    aCmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                End If
                Dim iReader As SqlDataReader = aCmd.ExecuteReader : aCmd.Dispose()

                If iReader.Read = True Then
                    .Cells(8).Value = FormatNumber(iReader("PurchasePrice"), PRD) 'Purchase Price
                    ' A match in ITEMS means the base unit, so the unit value is 1.
                    .Cells(17).Value = "1"
                    unitCalc = True
                Else
                    ' The reader is closed before the second query, since a connection allows only
                    ' one open reader by default. The parameters are cleared so the same names can
                    ' be added again.
                    iReader.Close()
                    aCmd.Parameters.Clear()
                    ' The second query looks for an alternate unit in UNITS by item code alone.
                    ' Its UnitValue becomes cell 17, which later multiplies quantity into base
                    ' units.
                    aCmd.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                    aCmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    aCmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                    iReader = aCmd.ExecuteReader : aCmd.Dispose()
                    If iReader.Read = True Then
                        .Cells(8).Value = FormatNumber(iReader("PurchasePrice"), PRD) 'Purchase Price
                        .Cells(17).Value = iReader("UnitValue")
                        unitCalc = True
                    Else
                        ' If neither table has the unit, the user is warned and the caller cancels
                        ' the edit.
                        MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                        unitCalc = False
                    End If
                End If
                iReader.Close() : ItemConn.Close()
            End With
        End If
    End Function

    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If dgItem.CurrentCell.ColumnIndex <> 7 Then
            ' The editing TextBox is reused between cells, so the handlers are removed before
            ' being added again; this keeps each key from being handled more than once. The unit
            ' column (7) is left out of this step.
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub
End Class
