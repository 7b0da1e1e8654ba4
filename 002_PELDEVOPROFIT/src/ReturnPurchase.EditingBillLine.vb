' Handles the return-purchase bill's edit interactions: a round-off adjustment, pulling a bill
' line back into the item-entry grid for editing, and keyboard handling for the item search box.
' Double-clicking a line in dgbill copies it into dgItem, shows stock for its item and batch,
' takes its values off the footer totals and lblTotal, and then deletes it from the bill. The
' search box uses "Search..." as a placeholder, which the focus handlers clear and restore.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    Private Sub chkRoundOff_CheckedChanged(sender As Object, e As EventArgs) Handles chkRoundOff.CheckedChanged
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then
            ' Rounds the grand total to the nearest whole number, with halves going away from
            ' zero, and stores the difference with PRD decimals. For example, 1234.50 gives 1235 -
            ' 1234.50 = 0.50, and 1234.40 gives -0.40.
            txtRoundOff.Text = FormatNumber(Math.Round((Val(lblGrdTotal.Text.Trim.Replace(",", ""))), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
        End If
    End Sub

    ''' <summary>
    ''' Work happens in a fixed order: fill dgItem, show stock, subtract totals, record the
    ''' deduction, and remove the bill row last. An exception before the removal leaves the row in
    ''' dgbill.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            Dim dtGrd As DataGridView
            dtGrd = dgbill
            Dim currentRow As Integer = dtGrd.CurrentCell.RowIndex
            Dim Desc As String = "" : Dim ICe2 As String = "" : Dim Batch As String = ""
            With dtGrd.CurrentRow

                ' Desc, ICe2 and Batch are filled only when the item code cell has text; otherwise
                ' they stay empty and the stock query below uses empty strings.
                If .Cells(1).Value.ToString.Trim <> "" Then
                    Dim strLB() As String = Split(.Cells(3).Value.ToString, vbCrLf)
                    txtDesc.Text = ""
                    ' Cell 3 holds the item name on its first line and extra text on later lines.
                    ' Trimming each time keeps one line break between lines, so "A", "B" becomes
                    ' "A" CrLf "B" CrLf.
                    For a As Integer = 1 To strLB.Length - 1
                        txtDesc.Text = txtDesc.Text.Trim & vbCrLf & strLB(a) & vbCrLf
                    Next
                    ICe2 = .Cells(1).Value.ToString
                    Batch = .Cells(4).Value.ToString
                    Desc = strLB(0)
                End If

                Dim x As Integer = 0
                dgItem.Rows.Clear()
                ' Marks the line as free in dgItem column 18.
                If .Cells(18).Value.ToString = "Free" Then
                    x = 1
                End If

                Dim PRate As Double
                ' With inclusive VAT the rate is rebuilt per unit as (cell 16 + cell 10) / cell 6.
                ' For example, (1000 + 50) / 10 = 105. Otherwise cell 8 is used as is.
                If cmbVATMethod.Text = "Inclusive" Then
                    PRate = ((Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(10).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                Else
                    PRate = Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                End If
                ' Column 7 is left blank because it is a combo cell filled below. Column 17
                ' becomes cell 17 divided by cell 6.
                dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, Desc, .Cells(4).Value.ToString, .Cells(5).Value.ToString, .Cells(6).Value.ToString, "", FormatNumber(PRate, PRD), .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, .Cells(12).Value.ToString, .Cells(13).Value.ToString, .Cells(14).Value.ToString, .Cells(15).Value.ToString, .Cells(16).Value.ToString, Val(.Cells(17).Value.ToString.Replace(",", "")) / Val(.Cells(6).Value.ToString.Replace(",", "")), x, "0.00", FormatNumber(PRate, PRD))
                Dim cmbBox As DataGridViewComboBoxCell = New DataGridViewComboBoxCell()
                ' Row 0 is the row just added, since dgItem was cleared above.
                cmbBox = DirectCast(dgItem.Rows(0).Cells(7), DataGridViewComboBoxCell)
                cmbBox.Items.Add(.Cells(7).Value.ToString)
                cmbBox.Value = .Cells(7).Value.ToString

                UnitAdder(.Cells(1).Value.ToString, 0)

                Dim cn As New SqlConnection
                cn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
                cn.Open()
                'end of connection string
                Dim cm As SqlCommand
                cm = cn.CreateCommand
                ' LIKE with no wildcards in the values matches the whole code and batch, and only
                ' the first matching record is read.
                cm.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                cm.Parameters.AddWithValue("@ItemCode", ICe2)
                cm.Parameters.AddWithValue("@Batch", Batch)
                Dim dtReader As SqlDataReader
                dtReader = cm.ExecuteReader

                cm.Dispose()

                lblStock.Text = ""
                If dtReader.Read = True Then
                    ' Stock shown is Stock plus OStock, formatted to QtyDecimal places.
                    lblStock.Text = "Group : " & dtReader("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dtReader("Stock")) + Val(dtReader("OStock")), QtyDecimal) & " " & dtReader("Unit").ToString
                End If
                dtReader.Close()
                cn.Close()

                ' The footer grid is indexed by (column, row). Each total loses this line's share.
                footer(6, 0).Value = FormatNumber(Val(footer(6, 0).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                ' Column 8 drops by quantity times rate, so 10 at 100 removes 1000.
                footer(8, 0).Value = FormatNumber(Val(footer(8, 0).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(8).Value.ToString.Replace(",", "")), PRD)
                footer(10, 0).Value = FormatNumber(Val(footer(10, 0).Value.Replace(",", "")) - Val(.Cells(10).Value.ToString.Replace(",", "")), PRD)
                footer(11, 0).Value = FormatNumber(Val(footer(11, 0).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", "")), PRD)
                footer(13, 0).Value = FormatNumber(Val(footer(13, 0).Value.Replace(",", "")) - Val(.Cells(13).Value.ToString.Replace(",", "")), PRD)
                footer(15, 0).Value = FormatNumber(Val(footer(15, 0).Value.Replace(",", "")) - Val(.Cells(15).Value.ToString.Replace(",", "")), PRD)
                footer(16, 0).Value = FormatNumber(Val(footer(16, 0).Value.Replace(",", "")) - Val(.Cells(16).Value.ToString.Replace(",", "")), PRD)

                ' lblTotal drops by the line amount in cell 16.
                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(16).Value.ToString.Replace(",", "")), PRD)
                ' A non-empty cell 17 is queued in dgDeduct with item code and batch.
                If .Cells(17).Value.ToString.Trim <> "" Then
                    dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, .Cells(17).Value.ToString.Trim.Replace(",", ""))
                End If
            End With
            ' currentRow was captured before any grid changes, so the row that was double-clicked
            ' is the one removed.
            dtGrd.Rows.RemoveAt(currentRow)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then cmbSearch.Text = ""
    End Sub

    ''' <summary>
    ''' On Enter, the Fast modes load by barcode. Otherwise, with TypeAndSearch set, focus moves to
    ''' row 0 of dgItem at cell 6, or cell 16 when BoolQtyOnRate is set. Without TypeAndSearch,
    ''' loader is called. The placeholder and empty text never trigger a load.
    ''' </summary>
    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loaderBarcode(cmbSearch.Text.Trim)
            Else
                If TypeAndSearch Then
                    dgItem.Focus()
                    If BoolQtyOnRate = False Then
                        dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                    Else
                        dgItem.CurrentCell = dgItem.Rows(0).Cells(16)
                    End If
                Else
                    If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loader(cmbSearch.Text.Trim, False)
                End If
            End If
            ' Marks Enter as handled so it is not passed on to the combo box.
            e.Handled = True
        Else
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' In the Fast modes only ASCII letters (65–90, 97–122), digits (48–57) and
                ' Backspace get through. Anything else, such as "-" (45), is swallowed with a
                ' beep.
                If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                    If Not e.KeyChar = Chr(Keys.Back) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            Else
                ' In the other modes square brackets are blocked, and an apostrophe is typed as a
                ' backtick.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                ElseIf e.KeyChar = "'" Then
                    e.KeyChar = CChar("`")
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores the placeholder when the box is left empty, so the GotFocus and KeyPress checks for
    ''' "Search..." still apply.
    ''' </summary>
    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then cmbSearch.Text = "Search..."
    End Sub

End Class
