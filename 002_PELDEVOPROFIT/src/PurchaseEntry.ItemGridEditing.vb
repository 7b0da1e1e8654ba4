' Keeps the purchase item grid consistent while it is edited. The CellValueChanged handler
' recomputes a row's VAT, discount, godown and gross amounts from whichever cell changed,
' following the VAT method combo and the URD checkbox. It guards against re-entry with the shared
' boolItemEdit flag, because its own cell writes raise the event again. unitCalc reloads a row's
' prices and unit value from the ITEMS or UNITS table for a given unit. The key handlers filter
' typed characters per column, generate an item code on F2, and hand Enter to dgItemKeyPress,
' setting jItemRow to the current row first where they do.
Imports System
Imports System.Math
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Object

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads columns 6 and 8 as quantity and rate, 11 and 12 as VAT percent and amount, and 14 and
    ''' 16 as discount and godown percentages. It writes VatPerAmt, the discount amount, the godown
    ''' amount and the gross amount back to columns 13, 15, 17 and 18.
    ''' </summary>
    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        Dim gr As DataGridViewRow = dgItem.CurrentRow
        ' Mono fills a row added with values cell by cell, raising this for each (the next cell still empty); .NET fills it first.
        If IsNothing(dgItem.CurrentRow) = False AndAlso Not IsNothing(dgItem.Rows(e.RowIndex).Cells(Math.Min(e.ColumnIndex + 1, dgItem.ColumnCount - 1)).Value) Then
            If boolItemEdit = False Then
                ' Set before any cell is written, so the nested CellValueChanged events raised by
                ' those writes skip the calculation.
                boolItemEdit = True
                Try
                Dim cellIndx As Integer
                cellIndx = e.ColumnIndex
                ' Only these columns drive the amount calculation; columns 9 and 10 have their own
                ' branch below, and every other column is ignored.
                If cellIndx = 6 Or cellIndx = 7 Or cellIndx = 8 Or cellIndx = 11 Or cellIndx = 12 Or cellIndx = 14 Or cellIndx = 16 Or cellIndx = 18 Then
                    If dgItem.CurrentCell.Value Is Nothing Then
                        If cellIndx = 6 Then
                            dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                        ElseIf cellIndx = 7 Then
                            dgItem.CurrentCell.Value = "-"
                        Else
                            dgItem.CurrentCell.Value = "0.00"
                        End If
                    End If
                    ' Column 23 receives the rate as entered, before it is reformatted to PRD
                    ' decimals further down.
                    If cellIndx = 8 Then
                        gr.Cells(23).Value = gr.Cells(8).Value
                    End If
                    ' Every cell is read with Val after removing thousands separators, so blank or
                    ' non-numeric text counts as 0; VATAmount starts as the VAT amount already in
                    ' the row.
                    Dim VATAmount As Double = Val(gr.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    ' A unit edit is treated as a rate edit, so the profit-based prices at the end
                    ' are refreshed too.
                    If cellIndx = 7 Then
                        cellIndx = 8
                    ElseIf cellIndx = 11 Then
                        gr.Cells(12).Value = "0.00"
                        If cmbVATMethod.Text.Trim <> "Inclusive" Then
                            VATAmount = Val(gr.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gr.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(gr.Cells(11).Value.ToString.Trim.Replace(",", "")) / 100
                        End If
                    ElseIf cellIndx = 12 Then
                        gr.Cells(11).Value = "0.00"
                    End If
                    Dim GrossAmount, VatPerAmt As Double
                    ' Inclusive mode treats the entered amount as already containing VAT, discount
                    ' and godown, and strips them back out.
                    If cmbVATMethod.Text = "Inclusive" Then
                        ' Editing the gross back-solves quantity or rate from it, depending on
                        ' BoolQtyOnRate; solving for the rate then continues as a rate edit.
                        If cellIndx = 18 And BoolQtyOnRate = True Then
                            gr.Cells(6).Value = FormatNumber(Val(gr.Cells(18).Value.ToString.Trim.Replace(",", "")) / Val(gr.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        ElseIf cellIndx = 18 And BoolQtyOnRate = False Then
                            gr.Cells(8).Value = FormatNumber(Val(gr.Cells(18).Value.ToString.Trim.Replace(",", "")) / Val(gr.Cells(6).Value.ToString.Trim.Replace(",", "")), PRD)
                            cellIndx = 8
                        End If
                        If cellIndx = 6 Then
                            ' A quantity edit prices the row from column 23 (sic: column 22)
                            ' rather than column 8.
                            GrossAmount = Val(gr.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gr.Cells(22).Value.ToString.Trim.Replace(",", ""))
                        ElseIf cellIndx = 8 Or cellIndx = 12 Then
                            GrossAmount = Val(gr.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gr.Cells(8).Value.ToString.Trim.Replace(",", ""))
                        Else
                            GrossAmount = Val(gr.Cells(18).Value.ToString.Trim.Replace(",", ""))
                        End If
                        ' With a gross of 100 and 5% discount plus 5% godown, VatPerAmt =
                        ' 100*100/110 = 90.909.
                        VatPerAmt = 100 * GrossAmount / (100 + (Val(gr.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(gr.Cells(16).Value.ToString.Trim.Replace(",", ""))))
                        If cellIndx = 11 Then
                            VATAmount = GrossAmount * Val(gr.Cells(11).Value.ToString.Trim.Replace(",", "")) / 100
                        End If
                        GrossAmount = GrossAmount - VATAmount
                        ' Scales VAT by the same ratio. Continuing the example with 10% VAT: VAT
                        ' 10 becomes 10*90.909/100 = 9.091 and VatPerAmt becomes 81.818, whose 5%
                        ' shares of 4.091 each rebuild a gross of 90. A zero total gives zero VAT
                        ' instead of dividing by zero.
                        If (GrossAmount + VATAmount) <> 0 Then VATAmount = VATAmount * VatPerAmt / (GrossAmount + VATAmount) Else VATAmount = 0
                        VatPerAmt = VatPerAmt - VATAmount
                    Else
                        If cellIndx = 17 And BoolQtyOnRate = True Then
                            gr.Cells(6).Value = FormatNumber(Val(gr.Cells(18).Value.ToString.Trim.Replace(",", "")) / Val(gr.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        End If
                        ' In exclusive mode with quantity 2, rate 50 and VAT 10, VatPerAmt is 90.
                        ' The 5% discount and godown shares of 4.5 each then make a gross of 99.
                        VatPerAmt = Val(gr.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(gr.Cells(8).Value.ToString.Trim.Replace(",", "")) - VATAmount
                    End If
                    Dim DisAmount As Double = VatPerAmt * Val(gr.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100
                    Dim GodownAmount As Double = VatPerAmt * Val(gr.Cells(16).Value.ToString.Trim.Replace(",", "")) / 100
                    ' For URD the gross leaves out the discount and godown amounts, though they
                    ' are still stored in their own columns.
                    If chkURD.Checked = True Then
                        GrossAmount = VatPerAmt
                    Else
                        GrossAmount = VatPerAmt + DisAmount + GodownAmount
                    End If
                    gr.Cells(8).Value = FormatNumber(Val(gr.Cells(8).Value.ToString.Trim.Replace(",", "")), PRD)
                    gr.Cells(12).Value = FormatNumber(VATAmount, PRD)
                    gr.Cells(13).Value = FormatNumber(VatPerAmt, PRD)
                    gr.Cells(15).Value = FormatNumber(DisAmount, PRD)
                    gr.Cells(17).Value = FormatNumber(GodownAmount, PRD)
                    gr.Cells(18).Value = FormatNumber(GrossAmount, PRD)
                    If cellIndx = 8 Then
                        ' With rate 80 and a profit percent of 25, column 9 becomes 80*125/100 =
                        ' 100, copied to column 10. When the profit percent is 0, both are left
                        ' unchanged.
                        If Val(txtProfitPercent.Text.Trim.Replace(",", "")) <> 0 Then
                            gr.Cells(9).Value = Val(gr.Cells(8).Value.ToString.Trim.Replace(",", "")) * (100 + Val(txtProfitPercent.Text.Trim.Replace(",", ""))) / 100
                            gr.Cells(10).Value = gr.Cells(9).Value
                        End If
                    End If
                ElseIf cellIndx = 9 Or cellIndx = 10 Then
                    If dgItem.CurrentCell.Value Is Nothing Then
                        dgItem.CurrentCell.Value = "0.00"
                    End If
                    If cellIndx = 9 Then
                        If dgItem.CurrentCell.Value Is Nothing Then
                            dgItem.CurrentCell.Value = "0.00"
                        End If
                        gr.Cells(10).Value = gr.Cells(9).Value
                    End If
                End If
                Finally
                    ' Runs even when a calculation throws; with no Catch, the exception still
                    ' propagates after the flag is cleared.
                    boolItemEdit = False
                End Try
            End If
        End If
        gr = Nothing
    End Sub
    ''' <summary>
    ''' Returns False only when the item has neither a matching base unit nor a UNITS row for
    ''' strUnit. A zero valUnit returns True without touching the database.
    ''' </summary>
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = True
        If valUnit = 0 Then
            unitCalc = True
        Else
            Dim cn As New SqlClient.SqlConnection
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppDbUser;Password='YOUR_DB_PASSWORD'" 'set connectionstring
            cn.Open()
            Dim cmd As SqlCommand
            Dim dr As SqlDataReader
            cmd = cn.CreateCommand
            Dim gr As DataGridViewRow = dgItem.CurrentRow
            If gr.Cells(1).Value.ToString <> "" Then
                ' LIKE with parameters means any wildcard characters stored in the item code or
                ' batch act as patterns.
                cmd.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                cmd.Parameters.AddWithValue("@ItemCode", gr.Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", gr.Cells(4).Value.ToString)
            End If
            dr = cmd.ExecuteReader
            cmd.Dispose()
            ' If no ITEMS row matches, the row is left unchanged and the result stays True.
            If dr.Read = True Then
                ' The item's own unit has a unit value of 1 and takes the ITEMS prices.
                If dr("Unit") = strUnit Then
                    gr.Cells(8).Value = FormatNumber(dr("PurchasePrice"), PRD)
                    gr.Cells(9).Value = FormatNumber(dr("SalesPrice"), PRD)
                    gr.Cells(10).Value = FormatNumber(dr("MRP"), PRD)
                    gr.Cells(19).Value = "1"
                    unitCalc = True
                Else
                    ' The first reader is closed before the second query runs on the same
                    ' connection, which allows one open reader at a time.
                    dr.Close()
                    cmd.Parameters.Clear()
                    cmd.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                    cmd.Parameters.AddWithValue("@ItemCode", gr.Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                    dr = cmd.ExecuteReader
                    cmd.Dispose()
                    If dr.Read = True Then
                        gr.Cells(8).Value = FormatNumber(dr("PurchasePrice"), PRD)
                        gr.Cells(9).Value = FormatNumber(dr("SalesPrice"), PRD)
                        gr.Cells(10).Value = FormatNumber(dr("MRP"), PRD)
                        gr.Cells(19).Value = dr("UnitValue")
                        unitCalc = True
                    Else
                        MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                        unitCalc = False
                    End If
                End If
            End If
            dr.Close()
            cn.Close()
            gr = Nothing
        End If
    End Function

    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing

        ' The editing TextBox is reused across cells, so handlers are removed before being added
        ' again; otherwise each edit would attach another copy and fire keys repeatedly.
        If dgItem.CurrentCell.ColumnIndex <> 7 Then
            'Attach KeyDown and KeyPress event handlers of the editing TextBox
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        ElseIf dgItem.CurrentRow.Cells(1).Style.BackColor = Color.LightGreen Then
            cbUnit = e.Control
            cbUnit.DropDownStyle = ComboBoxStyle.DropDown
        End If
    End Sub
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            Call dgItemKeyPress()
        End If
    End Sub
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 1 Then
            ' Column 1 accepts only ASCII letters, digits and Backspace.
            If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                If e.KeyChar <> ControlChars.Back Then
                    e.Handled = True
                    Beep()
                End If
            End If
        ElseIf dgItem.CurrentCell.ColumnIndex = 5 Or dgItem.CurrentCell.ColumnIndex = 7 Or dgItem.CurrentCell.ColumnIndex = 8 Or dgItem.CurrentCell.ColumnIndex = 9 Or dgItem.CurrentCell.ColumnIndex = 10 Or dgItem.CurrentCell.ColumnIndex = 11 Or dgItem.CurrentCell.ColumnIndex = 12 Or dgItem.CurrentCell.ColumnIndex = 13 Or dgItem.CurrentCell.ColumnIndex = 14 Then
            ' Numeric columns accept digits, Backspace and a decimal point.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            If e.KeyChar = "." Then
                ' A second point is refused unless the whole text is selected and about to be
                ' replaced.
                If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        Else
            ' In all other columns, brackets are refused and an apostrophe is typed as a backtick.
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter only records the row here; the grid's KeyPress handler calls dgItemKeyPress.
            jItemRow = dgItem.CurrentCell.RowIndex
        ElseIf e.KeyCode = Keys.F2 Then
            With dgItem
                ' Builds a ten-character code from today's date as ddMMyy plus four characters
                ' drawn from allowChrs with rdm. The code is written to column 1, and the unit
                ' value column is set to 1.
                Dim str As String = Now.ToString("ddMMyy")
                For x = 0 To 3
                    str += allowChrs(rdm.Next(0, allowChrs.Length))
                Next
                .CurrentRow.Cells(1).Value = str
                Dim gr As DataGridViewRow = .Rows(dgItem.CurrentCell.RowIndex)
                gr.Cells(19).Value = "1"
                gr = Nothing
            End With
            ' Makes the item code column editable after a code has been generated.
            colItemItemCode.ReadOnly = False
        End If
    End Sub
    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        ' Marking the key as handled stops the grid's own Enter handling once dgItemKeyPress has
        ' run.
        If e.KeyChar = ControlChars.Cr Then
            Call dgItemKeyPress()
            e.Handled = True
        End If
    End Sub
End Class
