' Runs a stock-transfer entry form: it removes or reopens bill-grid lines, cancels a saved
' transfer, looks up a contact, and saves then exports the entry as XML. Removing a dgbill row, by
' a delete click or a double-click, subtracts that row's quantity and two money columns from the
' single footer row and logs its code, batch and value in dgDeduct, which keeps the footer equal
' to the sum of the remaining rows. Cancelling adds the transfer's UnitValue sums back to
' ITEMS.Stock, flags the TRANSFEROUT header with Present=0, and then resets the form. Exporting
' saves or updates according to updt before writing one Items element per dgbill row. Several
' inputs share a key filter that rejects square brackets and turns apostrophes into backticks.
Imports System.Data.SqlClient

Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 holds the row's serial number, and a click on that column offers to delete the row;
    ''' any exception here is swallowed and nothing is shown.
    ''' </summary>
    Private Sub dgbill_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                ' RowInd is read before the row is removed, because renumbering starts from this
                ' index.
                Dim RowInd = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        With .CurrentRow
                            ' Footer cells are text with thousands separators, and Val stops at
                            ' the first comma, so commas are stripped first: Val("1,250.00") would
                            ' give 1. For example, footer 1,250.00 minus a row of 250.00 gives
                            ' 1,000.00, with QtyDecimal places for the quantity column and 2
                            ' places for columns 14 and 15.
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.Replace(",", "")) - Val(.Cells(15).Value.ToString.Replace(",", "")), 2)
                            ' Only rows with a UnitValue in column 13 are logged to dgDeduct, as
                            ' code, batch and the comma-free value.
                            If .Cells(13).Value.ToString.Trim <> "" Then
                                dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, .Cells(13).Value.ToString.Trim.Replace(",", ""))
                            End If
                        End With
                        .Rows.RemoveAt(RowInd)
                        ' rwCnt drops by one, and rows from RowInd to rwCnt-1 get serial i+1.
                        ' Deleting index 2 of 5 rows makes rwCnt 4, and the rows now at indexes 2
                        ' and 3 get serials 3 and 4.
                        rwCnt -= 1
                        For i As Integer = RowInd To rwCnt - 1
                            .Rows(i).Cells(0).Value = i + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rejects square brackets with a beep and turns an apostrophe into a backtick before the
    ''' character reaches the address box.
    ''' </summary>
    Private Sub txtadd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Then
            e.Handled = True
            Beep()
        ElseIf CStr(e.KeyChar) = "'" Then
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub menuDelete_Click(sender As System.Object, e As System.EventArgs) Handles menuDelete.Click
        ' Runs only while the menu item is enabled.
        If menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this invoice?", MsgBoxStyle.YesNo, "Cancel Confirmation") = MsgBoxResult.Yes Then
                ' Both database steps read TfrNum, so they run before NewEntry resets the form;
                ' stock is restored first, then the header is flagged.
                StockDeleter()
                MoveToRestoreBin()
                NewEntry()
                MsgBox("Tax Entry cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End If
        End If
    End Sub

    Private Sub StockDeleter()
        Dim conn As New SqlConnection With {.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"}
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, TRANSFEROUTITEMS.TfrNumber, ITEMS.Stock, SUM(TRANSFEROUTITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(TRANSFEROUTITEMS.UnitValue) NewSum FROM ITEMS JOIN TRANSFEROUTITEMS ON TRANSFEROUTITEMS.ItemCode=ITEMS.ItemCode AND TRANSFEROUTITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, TRANSFEROUTITEMS.TfrNumber) T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.TfrNumber LIKE @TfrNum"
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
    End Sub

    ''' <summary>
    ''' Sets Present=0 on the matching header rather than deleting it, so the TRANSFEROUT row
    ''' remains in the table.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim conn As New SqlConnection With {.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"}
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "UPDATE TRANSFEROUT SET Present=0 WHERE TfrNumber LIKE @TfrNum"
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Same filter as the address box: brackets are refused, and an apostrophe becomes a backtick.
    ''' </summary>
    Private Sub txtDesc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        If CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Then
            e.Handled = True
            Beep()
        ElseIf CStr(e.KeyChar) = "'" Then
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub menuExport_Click(sender As System.Object, e As System.EventArgs) Handles menuExport.Click
        ' An empty grid may still be saved, but only after the user confirms.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' A customer name is the only field this path requires.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' updt 0 saves a new entry and 1 updates an existing one. Setting it to 1 afterwards makes
        ' a second export of the same entry update the record instead of inserting it again.
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        updt = 1
        ' The export runs after the save, so the entry is already stored even if the folder dialog
        ' is then cancelled.
        ExportXML()
        ' dgAdd and dgDeduct are cleared only after the save has used them.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        If AutoNewInvoice Then
            NewEntry()
        End If
        MsgBox("Save and Export completed.", MsgBoxStyle.Information, "Saved and Exported")
    End Sub

    ''' <summary>
    ''' Writes the file only when a folder is confirmed; cancelling the dialog writes nothing and
    ''' shows no message.
    ''' </summary>
    Private Sub ExportXML()
        With FolderXML
            .Description = "Browse the Target location and press OK to Export Transfer XML."
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim folder = .SelectedPath
                ' The file name is Transfer_ plus strPrefix plus the last 8 characters of the bill
                ' number; prefix TR and bill 00000123 give Transfer_TR00000123.xml. Right returns
                ' the whole text when it is shorter than 8 characters.
                Using FileName As New System.Xml.XmlTextWriter(folder & "\Transfer_" & strPrefix & Microsoft.VisualBasic.Right(lblbillno.Text.Trim, 8) & ".xml", System.Text.Encoding.UTF8)
                With FileName
                    ' The XML declaration is written by hand as a processing instruction; no
                    ' encoding attribute is written into it.
                    .WriteProcessingInstruction("xml", "version='1.0'")
                    .WriteStartElement("StockTransfer")

                    .WriteStartElement("RefNumber")
                    .WriteString(strPrefix & Microsoft.VisualBasic.Right(lblbillno.Text.Trim, 8))
                    .WriteEndElement()
                    .WriteStartElement("Date")
                    ' The date is written as day, full month name, year and 12-hour time with
                    ' AM/PM, so it depends on the current culture's month names.
                    .WriteString(dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
                    .WriteEndElement()
                    ''================= Adding data fom GRID ===================
                    For i = 0 To dgbill.Rows.Count - 1
                        ' Each dgbill row becomes one Items element whose children come from
                        ' columns 1 to 13 in order. Every one of those cells must hold a value,
                        ' because ToString on an empty cell throws.
                        .WriteStartElement("Items")

                        .WriteStartElement("ItemCode")
                        .WriteString(dgbill.Rows(i).Cells(1).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("ItemName")
                        .WriteString(dgbill.Rows(i).Cells(2).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("ItemSpec")
                        .WriteString(dgbill.Rows(i).Cells(3).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("Batch")
                        .WriteString(dgbill.Rows(i).Cells(4).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("HSN")
                        .WriteString(dgbill.Rows(i).Cells(5).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("Qty")
                        .WriteString(dgbill.Rows(i).Cells(6).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("Unit")
                        .WriteString(dgbill.Rows(i).Cells(7).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("Rate")
                        .WriteString(dgbill.Rows(i).Cells(8).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("SRate")
                        .WriteString(dgbill.Rows(i).Cells(9).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("MRP")
                        .WriteString(dgbill.Rows(i).Cells(10).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("Tax")
                        .WriteString(dgbill.Rows(i).Cells(11).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("Cess")
                        .WriteString(dgbill.Rows(i).Cells(12).Value.ToString)
                        .WriteEndElement()

                        .WriteStartElement("UnitValue")
                        .WriteString(dgbill.Rows(i).Cells(13).Value.ToString)
                        .WriteEndElement()

                        ' IGroup is always written empty.
                        .WriteStartElement("IGroup")
                        .WriteString(String.Empty)
                        .WriteEndElement()
                        ' Closes the Items element; the next EndElement closes StockTransfer.
                        .WriteEndElement()
                    Next
                    .WriteEndElement()
                    .Close()
                End With
                End Using
                MsgBox("Transfer entry exported successfully.", MsgBoxStyle.Information, "Exported")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills the customer name, address and area from the first record whose contact number
    ''' matches, checking CLIENTS and then earlier TRANSFEROUT entries (which supply no TIN).
    ''' </summary>
    Private Sub cmdLoadContact_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoadContact.Click
        If txtcontact.Text.Trim <> "" Then
            ' ContactGen is True only while these fields are being filled.
            ContactGen = True
            Dim conn As New SqlConnection With {.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"}
            conn.Open()
            Dim cmd As SqlCommand = conn.CreateCommand
            cmd.CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL SELECT Name, '' AS TIN, Address, Area FROM TRANSFEROUT WHERE ContactNumber LIKE @Contact)X"
            cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            Dim dtr As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            ' The fields are cleared first, so a number with no match leaves them blank.
            cmbname.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            If dtr.Read Then
                cmbname.Text = dtr.Item("Name").ToString
                txtadd.Text = dtr.Item("Address").ToString
                cmbArea.Text = dtr.Item("Area").ToString
            End If
            dtr.Close()
            conn.Close()
            ContactGen = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the row back into dgItem for editing and removes it from the bill, adjusting the
    ''' footer and dgDeduct exactly as a delete does.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With dgbill
                Dim RowInd = .CurrentCell.RowIndex
                Dim Desc, Code, Batch As String
                Desc = ""
                Code = ""
                Batch = ""
                With .CurrentRow
                    If .Cells(1).Value.ToString.Trim <> "" Then
                        ' The first line of the column-3 description goes into dgItem, and the
                        ' remaining lines go into txtDesc. For "Widget, Red, Large" on three
                        ' lines, Desc is "Widget" and txtDesc holds Red and Large.
                        Dim desc1 = Split(.Cells(3).Value.ToString, vbNewLine)
                        txtDesc.Text = ""
                        For k = 1 To desc1.Length - 1
                            txtDesc.Text = txtDesc.Text.Trim & vbNewLine & desc1(k) & vbNewLine
                        Next
                        Code = .Cells(1).Value.ToString
                        Batch = .Cells(4).Value.ToString
                        Desc = desc1(0)
                    End If

                    ' Column 13 of the new dgItem row is the per-unit value, the total divided by
                    ' the quantity: 1,000 over 4 gives 250.
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, Desc, .Cells(4).Value.ToString, .Cells(5).Value.ToString, .Cells(6).Value.ToString, "", .Cells(8).Value.ToString, .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, .Cells(12).Value.ToString, Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), .Cells(14).Value.ToString, .Cells(15).Value.ToString)
                    ' Row 0 is taken to be the row just added, which holds only when dgItem was
                    ' empty beforehand.
                    Dim unit = CType(dgItem.Rows(0).Cells(7), DataGridViewComboBoxCell)
                    ' The unit combo is seeded with the row's own unit and set to it before
                    ' UnitAdder is called with the item code.
                    unit.Items.Add(.Cells(7).Value.ToString)
                    unit.Value = .Cells(7).Value.ToString
                    UnitAdder(.Cells(1).Value.ToString, 0)

                    Using conn As New SqlConnection With {.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"}
                    conn.Open()
                    Dim cmd As SqlCommand = conn.CreateCommand
                    ' For a row with a blank code, Code and Batch stay empty, so only items with
                    ' empty code and batch can match.
                    cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @Code AND Batch LIKE @Batch"
                    cmd.Parameters.AddWithValue("@Code", Code)
                    cmd.Parameters.AddWithValue("@Batch", Batch)
                    Dim dtr As SqlDataReader = cmd.ExecuteReader
                    cmd.Dispose()
                    lblStock.Text = ""
                    If dtr.Read = True Then
                        If PublicModule.TransPerm < 4 Then
                            ' Shows the combined Stock and OStock, using QtyDecimal places, next
                            ' to the item group and unit.
                            lblStock.Text = "Group : " & dtr.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dtr.Item("Stock")) + Val(dtr.Item("OStock")), QtyDecimal) & " " & dtr.Item("Unit").ToString
                        Else
                            lblStock.Text = "Group : " & dtr.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dtr.Item("Stock")) + Val(dtr.Item("OStock")), QtyDecimal) & " " & dtr.Item("Unit").ToString
                        End If
                    End If
                    dtr.Close()
                    conn.Close()
                    End Using

                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", "")), 2)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.Replace(",", "")) - Val(.Cells(15).Value.ToString.Replace(",", "")), 2)

                    If .Cells(13).Value.ToString.Trim <> "" Then
                        dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, .Cells(13).Value.ToString.Trim.Replace(",", ""))
                    End If
                End With
                ' Unlike the delete path, this leaves the serial numbers and rwCnt unchanged.
                .Rows.RemoveAt(RowInd)
            End With
        Catch ex As Exception
            ' A click on a header (row -1) of an empty grid also ends here; it shows nothing.
            If e.RowIndex >= 0 Then MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmbSearch_GotFocus(sender As Object, e As System.EventArgs) Handles cmbSearch.GotFocus
        ' "Search..." is placeholder text; it is cleared on focus and restored in LostFocus
        ' whenever the box is empty.
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub

    Private Sub cmbSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        ' Enter (character 13) triggers the search; e.Handled stops the key from going on to the
        ' control.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            ' Fast and Fast2 modes look up by barcode; TypeAndSearch sends focus to the quantity
            ' cell; otherwise loader searches the text. In every mode the placeholder and empty
            ' text are not searched.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loaderBarcode(cmbSearch.Text.Trim)
                End If
            ElseIf TypeAndSearch Then
                dgItem.Focus()
                ' Column 6 of dgItem is the quantity; an empty list has no row to go to.
                If dgItem.Rows.Count > 0 Then dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loader(cmbSearch.Text.Trim, False)
                End If
            End If
            e.Handled = True
        Else
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' In Fast modes only ASCII letters, digits and backspace (8) pass; a hyphen (45),
                ' for example, is refused with a beep.
                If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                    If Not e.KeyChar = Microsoft.VisualBasic.ChrW(8) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            ElseIf CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Then
                e.Handled = True
                Beep()
            ElseIf CStr(e.KeyChar) = "'" Then
                e.KeyChar = CChar("`")
            End If
        End If
    End Sub

    Private Sub cmbSearch_LostFocus(sender As Object, e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub
End Class
