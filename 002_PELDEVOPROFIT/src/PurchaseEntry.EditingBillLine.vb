' Lets the user pull a line back out of the purchase bill for editing, and handles the form's VAT
' method, bill mode, search, discount reset and date events. Double-clicking a line in dgbill
' rebuilds it as a single row in dgItem, looks up the item's group and stock in the ITEMS table,
' subtracts the line from the footer totals and lblTotal, and then deletes the line. The footer
' row and lblTotal are running sums of the dgbill lines, so any handler that changes lines must
' adjust them to match. Changing the VAT method or the zero-stock filter clears dgItem. The
' discount reset folds every line's discount back into its taxable amount and recomputes tax and
' totals.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Private Sub dgbill_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            Dim X As Integer
            Dim dg As DataGridView = dgbill
            ' The row index is saved now because the row is removed by index only after every cell
            ' has been read.
            X = dg.CurrentCell.RowIndex

            Dim StrArr(), stock As String
            stock = ""

            Dim ItemCode As String = ""
            Dim Batch As String = ""

            Dim MyRow As DataGridViewRow = dg.CurrentRow

            ' Cell 3 holds lines separated by CRLF: the first becomes the stock shown in dgItem
            ' and the rest rebuild txtDesc. For "10", "Red", "Large", stock is "10" and txtDesc
            ' ends as "Red" CRLF "Large" CRLF, because Trim strips the leading break on each pass.
            If Not MyRow.Cells(1).Value.ToString.Trim = "" Then
                StrArr = Split(MyRow.Cells(3).Value.ToString, vbCrLf)
                txtDesc.Text = ""
                For n = 1 To StrArr.Length - 1
                    txtDesc.Text = txtDesc.Text.Trim + vbCrLf + StrArr(n) + vbCrLf
                Next

                ItemCode = MyRow.Cells(1).Value.ToString
                Batch = MyRow.Cells(4).Value.ToString
                stock = StrArr(0)
            End If

            Dim k As Integer = 0
            dgItem.Rows.Clear()
            colItemItemCode.ReadOnly = True
            ' A "Free" marker in cell 21 becomes k = 1, which goes into dgItem column 20.
            If MyRow.Cells(21).Value.ToString = "Free" Then k = 1

            Dim mRate As Double

            ' In Inclusive mode the per-unit rate is (cell 18 + cell 12) / quantity in cell 6. For
            ' example (118 + 10) / 2 = 64. Val returns Double, so a zero quantity gives Infinity
            ' or NaN rather than an exception.
            If cmbVATMethod.Text = "Inclusive" Then
                mRate = (Val(MyRow.Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(MyRow.Cells(12).Value.ToString.Trim.Replace(",", ""))) / (Val(MyRow.Cells(6).Value.ToString.Trim.Replace(",", "")))
            Else
                mRate = Val(MyRow.Cells(8).Value.ToString.Trim.Replace(",", ""))
            End If
            ' Columns line up with dgbill except column 3 (stock from cell 3), column 7 (left
            ' blank for the unit combo), columns 8, 22 and 23 (the derived rate), column 19 (cell
            ' 19 divided by quantity, giving a per-unit value) and column 21 (reset to "0.00").
            dgItem.Rows.Add(MyRow.Cells(0).Value.ToString, MyRow.Cells(1).Value.ToString, MyRow.Cells(2).Value.ToString, stock, MyRow.Cells(4).Value.ToString, MyRow.Cells(5).Value.ToString, MyRow.Cells(6).Value.ToString, "", FormatNumber(mRate, PRD), MyRow.Cells(9).Value.ToString, MyRow.Cells(10).Value.ToString, MyRow.Cells(11).Value.ToString, MyRow.Cells(12).Value.ToString, MyRow.Cells(13).Value.ToString, MyRow.Cells(14).Value.ToString, MyRow.Cells(15).Value.ToString, MyRow.Cells(16).Value.ToString, MyRow.Cells(17).Value.ToString, MyRow.Cells(18).Value.ToString, Val(MyRow.Cells(19).Value.ToString.Replace(",", "")) / Val(MyRow.Cells(6).Value.ToString.Replace(",", "")), k, "0.00", FormatNumber(mRate, PRD), FormatNumber(mRate, PRD))

            Dim dgC As New DataGridViewComboBoxCell
            dgC = dgItem.Rows(0).Cells(7)
            ' The unit combo is given the line's unit as an item before its value is set, so the
            ' value is one of the combo's items.
            dgC.Items.Add(MyRow.Cells(7).Value.ToString)
            dgC.Value = MyRow.Cells(7).Value.ToString

            UnitAdder(MyRow.Cells(1).Value.ToString, 0)

            Dim ConTray As New SqlConnection
            Dim CmdTray As SqlCommand
            Dim RdrTray As SqlDataReader
            ConTray.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
            ConTray.Open()

            CmdTray = ConTray.CreateCommand

            ' LIKE with the plain code and batch matches them exactly unless they contain % or _,
            ' which act as wildcards. The first matching row read is the one used.
            CmdTray.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            CmdTray.Parameters.AddWithValue("@ItemCode", ItemCode)
            CmdTray.Parameters.AddWithValue("@Batch", Batch)
            RdrTray = CmdTray.ExecuteReader
            CmdTray.Dispose()

            lblStock.Text = ""
            If RdrTray.Read Then
                ' Stock shown is Stock plus OStock, with QtyDecimal decimal places. The group
                ' overwrites cmbItemGroup only while chkItemGroup is unchecked.
                lblStock.Text = "Group : " + RdrTray.Item("ItemGroup").ToString + " | Stock : " & FormatNumber(Val(RdrTray.Item("Stock")) + Val(RdrTray.Item("OStock")), QtyDecimal) & " " & RdrTray.Item("Unit").ToString
                If chkItemGroup.Checked = False Then
                    cmbItemGroup.Text = RdrTray.Item("ItemGroup").ToString
                End If
            End If

            RdrTray.Close()
            ConTray.Close()

            ' Each footer cell loses this line's share. Quantity (cell 6) goes from 10 to 8 when a
            ' line of 2 is pulled. Footer cell 8 loses quantity × rate, so it holds the sum of
            ' those products rather than the sum of rates.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(MyRow.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(MyRow.Cells(6).Value.ToString.Replace(",", "")) * Val(MyRow.Cells(8).Value.ToString.Replace(",", ""))), PRD)
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(MyRow.Cells(12).Value.ToString.Replace(",", "")), PRD)
            footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.Replace(",", "")) - Val(MyRow.Cells(13).Value.ToString.Replace(",", "")), PRD)
            footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.Replace(",", "")) - Val(MyRow.Cells(15).Value.ToString.Replace(",", "")), PRD)
            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(MyRow.Cells(17).Value.ToString.Replace(",", "")), PRD)
            footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.Replace(",", "")) - Val(MyRow.Cells(18).Value.ToString.Replace(",", "")), PRD)
            footer.Rows(0).Cells(20).Value = FormatNumber(Val(footer.Rows(0).Cells(20).Value.Replace(",", "")) - Val(MyRow.Cells(20).Value.ToString.Replace(",", "")), PRD)

            ' lblTotal is reduced by the line total in cell 18, the same amount taken from footer
            ' cell 18.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(MyRow.Cells(18).Value.ToString.Replace(",", "")), PRD)

            ' A non-blank cell 19 is recorded in dgDeduct as item code, batch and amount.
            If Not MyRow.Cells(19).Value.ToString.Trim = "" Then dgDeduct.Rows.Add(MyRow.Cells(1).Value.ToString, MyRow.Cells(4).Value.ToString, Val(MyRow.Cells(19).Value.ToString.Trim.Replace(",", "")))

            MyRow = Nothing
            ' The line is deleted last, after the footer and dgDeduct have used its values.
            dg.Rows.RemoveAt(X)
            dg = Nothing
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the stock label and item group for the highlighted dgItem row with the same ITEMS
    ''' lookup as the double-click, using trimmed code and batch. It is skipped when there is no
    ''' current row or its code cell is empty.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(sender As Object, e As EventArgs) Handles dgItem.SelectionChanged
        If IsNothing(dgItem.CurrentRow) Then Exit Sub
        If Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim ConTray As New SqlConnection
            Dim CmdTray As SqlCommand
            Dim RdrTray As SqlDataReader
            ConTray.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
            ConTray.Open()

            CmdTray = ConTray.CreateCommand
            Dim ItemCode As String = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            Dim Batch As String = dgItem.CurrentRow.Cells(4).Value.ToString.Trim

            CmdTray.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            CmdTray.Parameters.AddWithValue("@ItemCode", ItemCode)
            CmdTray.Parameters.AddWithValue("@Batch", Batch)
            RdrTray = CmdTray.ExecuteReader
            CmdTray.Dispose()

            lblStock.Text = ""
            If RdrTray.Read Then
                lblStock.Text = "Group : " + RdrTray.Item("ItemGroup").ToString + " | Stock : " & FormatNumber(Val(RdrTray.Item("Stock")) + Val(RdrTray.Item("OStock")), QtyDecimal) & " " & RdrTray.Item("Unit").ToString
                If chkItemGroup.Checked = False Then
                    cmbItemGroup.Text = RdrTray.Item("ItemGroup").ToString
                End If
            End If

            RdrTray.Close()
            ConTray.Close()
        End If
    End Sub

    ''' <summary>
    ''' The amount column is read-only only for Exclusive with BoolQtyOnRate off. Any pending dgItem
    ''' row is discarded, and the discount percentage is applied again only if one is entered.
    ''' </summary>
    Private Sub cmbVATMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        If cmbVATMethod.Text = "Exclusive" And BoolQtyOnRate = False Then
            ColItemAmount.ReadOnly = True
        Else
            ColItemAmount.ReadOnly = False
        End If

        dgItem.Rows.Clear()
        colItemItemCode.ReadOnly = True
        cmbSearch.Focus()

        If Not txtDiscAllPercent.Text.Trim = "" Then DiscPercentCalc()
    End Sub

    Private Sub cmbBillMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBillMode.SelectedIndexChanged
        ' The description box is in the Tab order only for the Fast2 and Normal2 modes.
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If

        cmbSearch.Focus()
    End Sub

    Private Sub cmbSearch_TextChanged(sender As Object, e As EventArgs) Handles cmbSearch.TextChanged
        ' Typing searches live only when TypeAndSearch is on and the mode is not Fast or Fast2.
        ' Blank text and the "Search..." placeholder load nothing and leave cmdBulkSpec as it was.
        If TypeAndSearch = True And Not cmbBillMode.Text = "Fast" And Not cmbBillMode.Text = "Fast2" Then
            If Not cmbSearch.Text.Trim = "Search..." And Not cmbSearch.Text.Trim = "" Then
                loader(cmbSearch.Text.Trim, True)
                cmdBulkSpec.Visible = True
            End If
        Else
            cmdBulkSpec.Visible = False
        End If
    End Sub

    Private Sub cmbArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbArea.KeyPress
        ' Enter moves to the search box, square brackets are swallowed with a beep, and a single
        ' quote is replaced with a backtick, Chr(96), before it reaches the text.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub chkShowZeroStock_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear()
        colItemItemCode.ReadOnly = True
        cmbSearch.Focus()
    End Sub
    ''' <summary>
    ''' Runs only when footer discount cell 12 is non-zero. Each line's discount is added back to
    ''' its taxable amount in cell 13, then both taxes and the line total are recomputed from that
    ''' amount. For cell 12 = 10, cell 13 = 90 and rates of 9 and 9, the line becomes 100 + 9 + 9 =
    ''' 118.
    ''' </summary>
    Private Sub cmdDiscountReset_Click(sender As Object, e As EventArgs) Handles cmdDiscountReset.Click
        If Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) <> 0 Then
            Dim SubFinDiscAmt As Double = 0
            Dim SubFinCGSTAmt As Double = 0
            Dim SubFinSGSTAmt As Double = 0
            Dim SubFinTotAmt As Double = 0

            For i = 0 To dgbill.RowCount - 1
                ' Rows with nothing in cell 0 are skipped, so only filled lines are recomputed and
                ' summed.
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then

                    With dgbill.Rows(i)
                        .Cells(13).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
                        .Cells(12).Value = FormatNumber(0, PRD)
                        .Cells(15).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                        .Cells(17).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                        .Cells(18).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)

                        SubFinDiscAmt = SubFinDiscAmt + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))
                        SubFinCGSTAmt = SubFinCGSTAmt + Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))
                        SubFinSGSTAmt = SubFinSGSTAmt + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                        SubFinTotAmt = SubFinTotAmt + Val(.Cells(18).Value.ToString.Trim.Replace(",", ""))
                    End With

                End If
            Next

            ' The footer is rebuilt from the new line sums rather than adjusted, and both discount
            ' inputs are cleared so the zeroed discount is not applied again.
            txtDiscAllPercent.Text = ""
            txtDiscAll.Text = ""
            With footer.Rows(0)
                .Cells(12).Value = FormatNumber(0, PRD)
                .Cells(13).Value = FormatNumber(SubFinDiscAmt, PRD)
                .Cells(15).Value = FormatNumber(SubFinCGSTAmt, PRD)
                .Cells(17).Value = FormatNumber(SubFinSGSTAmt, PRD)
                .Cells(18).Value = FormatNumber(SubFinTotAmt, PRD)
            End With
            lblTotal.Text = SubFinTotAmt

            ' The round-off is the grand total rounded half away from zero, minus the grand total:
            ' 117.50 gives 0.50 and 117.40 gives -0.40. BoolDontAmountPaid is raised during the
            ' update only when the grand total matches neither paid field, and it is always
            ' lowered afterwards.
            If chkRoundOff.Checked = True Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    BoolDontAmountPaid = True
                End If
                txtRoundOff.Text = ""

                txtRoundOff.Text = FormatNumber((Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero)) - (Val(lblGrdTotal.Text.Trim.Replace(",", ""))), PRD)

                BoolDontAmountPaid = False
            End If
        End If
    End Sub
    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs) Handles dtDate.ValueChanged
        ' Bill dates before the fixed cutoff use VAT labels, and that date and later use GST
        ' labels.
        If dtDate.Value < New Date(2017, 7, 1) Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub

    ''' <summary>
    ''' Saves the mode in strGstVat and renames the TIN label and tax columns 14 and 15 in both
    ''' grids. Column 15's header adds cur in parentheses, so dgbill and dgItem always show the same
    ''' labels.
    ''' </summary>
    Private Sub GstVat(GV As String)
        strGstVat = GV
        If GV = "VAT" Then
            lblTIN.Text = "TIN :"
        Else
            lblTIN.Text = "GSTIN :"
        End If
        dgbill.Columns(14).HeaderText = GV & "(%)"
        dgbill.Columns(15).HeaderText = GV & "(" & cur & ")"
        dgItem.Columns(14).HeaderText = GV & "(%)"
        dgItem.Columns(15).HeaderText = GV & "(" & cur & ")"
    End Sub

    Private Sub txtBulkHSN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBulkHSN.KeyPress
        ' Uses the same key filtering as the area box, except that Enter moves to txtBulkUnit.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtBulkUnit.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub

    Private Sub txtHSN_TextChanged(sender As Object, e As EventArgs)
    End Sub
End Class
