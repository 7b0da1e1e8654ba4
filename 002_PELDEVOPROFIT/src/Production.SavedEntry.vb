' Manages one production entry on the form: creating a blank entry, loading a saved one, editing
' its item grid, cancelling it and saving it with an XML export. NewEntry resets the controls, and
' FrAcNumDisplayer fills them from PRODUCTION and PRODUCTIONITEMS for the number in FrAcNum. Grid
' clicks remove rows: a click in column 0 deletes the row, and a double-click sends it back to the
' dgItem editor. Both lower the footer quantity total and record the row in dgDeduct. Form-level
' state shared across these routines includes ProNum, updt (0 means saver, 1 means updater),
' rwCnt, which numbers rows, and strPrefix.
Imports System.Xml, System.Data.SqlClient
Partial Public Class Production
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the form for a new entry. The date is bounded to the current financial year, which
    ''' starts on 1 April: a February date in year Y gives a minimum of 01 April Y-1, and a June
    ''' date gives 01 April Y.
    ''' </summary>
    Private Sub NewEntry()
        CloseFlag()
        '0 to dateTimePicker
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
        menuDelete.Enabled = False
        menuPSave.Enabled = True
        menuExport.Enabled = True

        lblBillType.Visible = False
        lblbillno.Visible = False
        dtDate.Checked = False
        ' Footer cell 6 holds the quantity total that grid edits add to and subtract from.
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        ' With updt at 0, menuExport_Click inserts through saver instead of calling updater.
        updt = 0
        BoolCompleted = False
        BoolCompleted = False

        '4 dgrid
        dgbill.Rows.Clear()
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()

        ' The control that gets focus depends on the bill mode, so entry starts at the search box,
        ' the description box or the category box.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbcat.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Loads the entry whose number is FrAcNum and marks it open. If OpenFlag is already set, it
    ''' clears ProNum, shows a message and closes the form without loading anything.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim conn As New SqlConnection
        Dim conn2 As New SqlConnection
        Dim reader As SqlDataReader
        Dim cmd, cmd2 As SqlCommand
        Dim QtySum As Double = 0
        Dim RowCount As Integer
        ProNum = FrAcNum
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        conn.Open()

        cmd = conn.CreateCommand()
        ' With no wildcard characters in ProNum, LIKE matches the number exactly.
        cmd.CommandText = "SELECT * FROM PRODUCTION WHERE ProNumber LIKE @ProNum"
        cmd.Parameters.AddWithValue("@ProNum", ProNum)
        reader = cmd.ExecuteReader
        cmd.Dispose()
        If reader.Read Then
            If reader.Item("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open invoice")
                ProNum = ""
                reader.Close()
                conn.Close()
                Close()
                Exit Sub
            End If

            ' A second connection is needed because conn still has this reader open, and a
            ' SqlConnection cannot run another command while a reader is active on it.
            conn2.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            conn2.Open()
            cmd2 = conn2.CreateCommand()
            cmd2.CommandText = "UPDATE PRODUCTION SET OpenFlag=1 WHERE ProNumber LIKE @ProNum"
            cmd2.Parameters.AddWithValue("@ProNum", ProNum)
            cmd2.ExecuteNonQuery()
            cmd2.Dispose()
            conn2.Close()


            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            updt = 1
            menuDelete.Enabled = True
            grpMain.Enabled = False

            strPrefix = reader.Item("Prefix").ToString
            ' The shown number is the prefix plus the last 8 characters of ProNum.
            lblbillno.Text = strPrefix & Strings.Right(ProNum, 8)


            ' The date bounds are the financial year of the saved BillTime. A January date in year
            ' Y gives 01 April Y-1 to 31 March Y, and a May date gives 01 April Y to 31 March Y+1.
            If DateTime.Parse(reader.Item("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & DateTime.Parse(reader.Item("BillTime")).AddYears(-1).Year
            Else : dtDate.MinDate = "01 April " & DateTime.Parse(reader.Item("BillTime")).Year
            End If

            If DateTime.Parse(reader.Item("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & DateTime.Parse(reader.Item("BillTime")).AddYears(1).Year
            Else : dtDate.MaxDate = "31 March " & DateTime.Parse(reader.Item("BillTime")).Year
            End If

            ' The upper bound is clamped to today and then stretched to 23:59:59, so the whole
            ' last day can still be chosen.
            If dtDate.MaxDate > Today Then dtDate.MaxDate = Today
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")

            ' The value is set only after both bounds, so the saved time lies inside the allowed
            ' range.
            dtDate.Value = DateTime.Parse(reader.Item("BillTime"))
            dtDate.Checked = False

            lblBillType.Visible = True
            lblbillno.Visible = True

            lblbillno.Text = reader.Item("Prefix") & Strings.Right(ProNum, 8)

            txtBarCode.Text = reader.Item("ItemCode").ToString
            cmbcat.Text = reader.Item("Name").ToString
            cmbItemSpec.Text = reader.Item("ItemSpec").ToString
            lblBatch.Text = reader.Item("Batch").ToString
            txtQty.Text = FormatNumber(reader.Item("Qty"), QtyDecimal)
            cmbUnit.Text = reader.Item("Unit").ToString
            txtValue.Text = reader.Item("UnitValue")
            BoolCompleted = reader.Item("Completion")

            ' Present is set to 0 by MoveToRestoreBin, so a cancelled entry opens with save,
            ' export and delete all disabled.
            Dim Boolflag As Boolean = reader.Item("Present")
            menuPSave.Enabled = Boolflag
            menuExport.Enabled = Boolflag
            menuDelete.Enabled = Boolflag
            reader.Close()

            '4 PRODUCTION ITEMS
            cmd = conn.CreateCommand()
            cmd.CommandText = "SELECT * FROM PRODUCTIONITEMS WHERE ProNumber LIKE @ProNum"
            cmd.Parameters.AddWithValue("@ProNum", ProNum)
            reader = cmd.ExecuteReader
            cmd.Dispose()
            dgbill.Rows.Clear()
            RowCount = 1
            While reader.Read

                ' The serial in column 0 comes from the form-level rwCnt, which dgbill_CellClick
                ' decrements, so numbering continues from that counter's current value.
                dgbill.Rows.Add(rwCnt + 1, reader.Item("ItemCode").ToString, reader.Item("Category").ToString, reader.Item("ItemSpec").ToString, reader.Item("Batch").ToString, reader.Item("HSN").ToString, FormatNumber(reader.Item("Qty"), QtyDecimal), reader.Item("Unit").ToString, reader.Item("UnitValue"))
                rwCnt += 1

                ' Quantities are summed from the raw column values, not from the formatted strings
                ' placed in the grid.
                QtySum += reader.Item("Qty")
            End While
            reader.Close()
            cmbSearch.Focus()
            footer.Rows(0).Cells(6).Value = FormatNumber(QtySum, QtyDecimal)
        End If
        ' Also reached when no PRODUCTION row matches, which leaves the form as it was.
        reader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' A click in column 0 deletes that row after confirmation. Any exception raised while doing so
    ''' is ignored.
    ''' </summary>
    Private Sub dgbill_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim irw As Integer
                irw = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then

                    If MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record") = vbYes Then
                        Dim row As DataGridViewRow
                        Dim crwCount As Integer
                        row = .CurrentRow
                        ' Commas are stripped before Val because FormatNumber adds group
                        ' separators. For example, with 2 decimals, a footer of "1,250.00" minus a
                        ' row of "250.00" gives "1,000.00".
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(row.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                        ' The removed row's item code, batch and value are queued in dgDeduct,
                        ' which menuExport_Click clears after saving.
                        If Convert.ToString(row.Cells(8).Value).Trim <> "" Then dgDeduct.Rows.Add(row.Cells(1).Value.ToString, row.Cells(4).Value.ToString, row.Cells(8).Value.ToString.Trim.Replace(",", ""))
                        row = Nothing

                        .Rows.RemoveAt(irw)

                        ' Renumbers the rows that follow the deleted one. With serials 1 to 5,
                        ' deleting index 1 leaves rwCnt at 4 and 4 rows, so indexes 1 to 3 get
                        ' serials 2, 3 and 4.
                        rwCnt = rwCnt - 1
                        For crwCount = irw To (Math.Min(rwCnt, .Rows.Count) - 1)
                            .Rows(crwCount).Cells(0).Value = crwCount + 1
                        Next


                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Blocks square brackets with a beep and turns an apostrophe into a backtick before the
    ''' character reaches the box.
    ''' </summary>
    Private Sub txtadd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' The order matters here. Stock is restored while ProNum still names the entry, then the entry
    ''' is flagged as removed, and only then is the form reset.
    ''' </summary>
    Private Sub menuDelete_Click(sender As Object, e As System.EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this invoice?", vbYesNo, "Cancel Confirmation") = vbYes Then
                StockDeleter()            'deletes stock for the entry
                MoveToRestoreBin()        'moves to Restore Bin
                NewEntry()
                MsgBox("Tax Entry cancelled successfully.", vbInformation, "Cancelled")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs a single UPDATE on its own connection, keyed on the current ProNum.
    ''' </summary>
    Private Sub StockDeleter()
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        conn.Open()

        cmd = conn.CreateCommand
        ' For every item and batch on this entry, the sum of its UnitValue is added back to
        ' ITEMS.Stock. For example, lines of 5 and 3 on one item/batch with Stock 10 leave Stock
        ' at 18. Rows are matched on ItemCode and Batch, column by column.
        cmd.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, PRODUCTIONITEMS.ProNumber, ITEMS.Stock," &
            " SUM(PRODUCTIONITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(PRODUCTIONITEMS.UnitValue) NewSum FROM ITEMS JOIN PRODUCTIONITEMS" &
            " ON PRODUCTIONITEMS.ItemCode=ITEMS.ItemCode AND PRODUCTIONITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, PRODUCTIONITEMS.ProNumber) T" &
            " ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.ProNumber LIKE @ProNum"
        cmd.Parameters.AddWithValue("@ProNum", ProNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Nothing is deleted. The PRODUCTION row stays in place with Present=0, which FrAcNumDisplayer
    ''' reads later.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim conn As New SqlConnection
        Dim cmd As SqlCommand


        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        conn.Open()

        cmd = conn.CreateCommand
        cmd.CommandText = "UPDATE PRODUCTION SET Present=0 WHERE ProNumber LIKE @ProNum"
        cmd.Parameters.AddWithValue("@ProNum", ProNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Applies the same key filter to the description box.
    ''' </summary>
    Private Sub txtDesc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' An empty grid is allowed once the user confirms, but cmbcat must not be blank.
    ''' </summary>
    Private Sub menuExport_Click(sender As Object, e As System.EventArgs) Handles menuExport.Click
        If dgbill.Rows.Count = 0 Then

            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", vbYesNo, "Empty List") = vbNo Then Exit Sub
        End If
        If cmbcat.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbcat.Focus()
            Exit Sub
        End If


        ' The first export of a new entry inserts it. Setting updt to 1 afterwards makes every
        ' later export update the same entry.
        If updt = 0 Then
            saver(0)
        ElseIf updt = 1 Then
            updater(0)
        End If
        updt = 1
        ' The save has already happened by this point, so cancelling the folder dialog skips only
        ' the file, and the final message still appears.
        ExportXML()
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()

        MsgBox("Save and Export completed.", vbInformation, "Saved and Exported")

    End Sub
    ''' <summary>
    ''' Writes the entry to a chosen folder as Production_&lt;prefix&gt;&lt;last 8 of the bill
    ''' number&gt;.xml, containing a StockProduction root with RefNumber, Date and one Items element
    ''' per grid row.
    ''' </summary>
    Private Sub ExportXML()
        With FolderXML
            Dim folder As String
            .Description = "Browse the Target location and press OK to Export Production XML."
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                folder = .SelectedPath
                Using XMLtextwriter As New XmlTextWriter(folder & "\Production_" & strPrefix & Strings.Right(lblbillno.Text.Trim, 8) & ".xml", System.Text.Encoding.UTF8)

                With XMLtextwriter
                    .WriteProcessingInstruction("xml", "version='1.0'")
                    .WriteStartElement("StockProduction")

                    .WriteStartElement("RefNumber")
                    .WriteString(strPrefix & Strings.Right(lblbillno.Text.Trim, 8))
                    .WriteEndElement()

                    .WriteStartElement("Date")
                    ' The date is written in 12-hour form with an AM/PM marker, not in 24-hour
                    ' time.
                    .WriteString(dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))

                    .WriteEndElement()

                    ' Each grid row becomes one Items element. The grid has cells up to index 8
                    ' only, so SRate to UnitValue (cells 9 to 13) are written as empty strings.
                    For i = 0 To dgbill.Rows.Count - 1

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
                        .WriteString("")
                        .WriteEndElement()

                        .WriteStartElement("MRP")
                        .WriteString("")
                        .WriteEndElement()

                        .WriteStartElement("Tax")
                        .WriteString("")
                        .WriteEndElement()

                        .WriteStartElement("Cess")
                        .WriteString("")
                        .WriteEndElement()

                        .WriteStartElement("UnitValue")
                        .WriteString("")
                        .WriteEndElement()

                        .WriteEndElement()
                    Next
                    .WriteEndElement()
                    .Close()

                End With
                End Using

                ' This message appears only when a folder was picked and the file was written.
                MsgBox("Production entry exported successfully.", vbInformation, "Exported")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Moves the double-clicked row back into the dgItem editor for change. It subtracts the row's
    ''' quantity from the footer, queues the row in dgDeduct and shows the stock of its item and
    ''' batch. Exceptions are ignored.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With dgbill
                Dim irw As Integer
                irw = .CurrentCell.RowIndex

                Dim itemCodeEntry, BatchEntry, grp As String
                grp = ""
                itemCodeEntry = ""
                BatchEntry = ""

                Dim row As DataGridViewRow = .CurrentRow
                If row.Cells(1).Value.ToString.Trim <> "" Then
                    ' The first line of the spec is the group and the rest become the description.
                    ' A spec of "G", "A", "B" on three lines gives grp "G" and puts lines A and B
                    ' into txtDesc.
                    Dim ItemSpecSplit() = Split(row.Cells(3).Value.ToString, vbCrLf)
                    txtDesc.Text = ""
                    For i = 1 To ItemSpecSplit.Length - 1
                        txtDesc.Text = txtDesc.Text.Trim & vbCrLf & ItemSpecSplit(i) & vbCrLf
                    Next

                    itemCodeEntry = row.Cells(1).Value.ToString
                    BatchEntry = row.Cells(4).Value.ToString
                    grp = ItemSpecSplit(0)
                End If
                ' The last column is the rate per unit, the value divided by the quantity. A value
                ' of 500 with a quantity of 4 gives 125. Both operands are Doubles, so a quantity
                ' of 0 gives an infinite or NaN rate instead of an exception.
                dgItem.Rows.Add(row.Cells(0).Value.ToString, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, grp,
                    row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString, "",
                    Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")) / Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")))

                Dim cbnCell As New DataGridViewComboBoxCell
                ' Row 0 of dgItem is the row just added only when dgItem held no rows before. The
                ' unit is then added to that row's combo list and selected.
                cbnCell = dgItem.Rows(0).Cells(7)
                cbnCell.Items.Add(row.Cells(7).Value.ToString)
                cbnCell.Value = row.Cells(7).Value.ToString

                UnitAdder(row.Cells(1).Value.ToString, 0)
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(row.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)

                If Convert.ToString(row.Cells(8).Value).Trim <> "" Then dgDeduct.Rows.Add(row.Cells(1).Value.ToString, row.Cells(4).Value.ToString, row.Cells(8).Value.ToString.Trim.Replace(",", ""))

                row = Nothing
                .Rows.RemoveAt(irw)

                Using conn As New SqlConnection
                Dim cmd As SqlCommand
                Dim reader As SqlDataReader

                '4 stock in main group
                conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
                conn.Open()

                cmd = conn.CreateCommand()

                ' Looks up the group and stock of the removed row's item and batch. The label
                ' shows Stock plus OStock, so 10 and 2.5 at 2 decimals display as "12.50".
                cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                cmd.Parameters.AddWithValue("@ItemCode", itemCodeEntry)
                cmd.Parameters.AddWithValue("@Batch", BatchEntry)

                reader = cmd.ExecuteReader
                cmd.Dispose()
                lblStock.Text = ""
                If reader.Read Then
                    If TransPerm < 4 Then
                        lblStock.Text = "Group : " & reader.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(reader.Item("Stock")) + Val(reader.Item("OStock")), QtyDecimal) & " " & reader.Item("Unit").ToString
                    Else : lblStock.Text = "Group : " & reader.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(reader.Item("Stock")) + Val(reader.Item("OStock")), QtyDecimal) & " " & reader.Item("Unit").ToString
                    End If
                End If

                reader.Close()
                conn.Close()
                End Using
            End With
        Catch ex As Exception
        End Try
    End Sub

End Class
