' Loads a saved transfer-in entry into the form, filters keystrokes in its customer fields, and
' handles removing grid rows, cancelling the entry and exporting it. FrAcNumDisplayer looks up the
' header by the number copied from FrAcNum and marks it open through a second connection. It then
' limits the date picker to the bill's April-to-March year and fills dgbill from the item table,
' with totals in footer. Cancelling runs StockDeleter, then MoveToRestoreBin, then NewEntry.
' Export picks saver or updater from updt (0 or 1) and then prints.
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter

Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TfrNum is matched with LIKE, so only the first header row read is used. If that row's
    ''' OpenFlag is already set, TfrNum is cleared and the form closes. Otherwise the row is marked
    ''' open and its header and item lines are copied into the controls.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim conn, OpenFlagCnn As New SqlConnection
        Dim SQL As SqlCommand
        Dim sqlRead As SqlDataReader
        Dim QtyTot, AmtTot, SAmtTot As Double : QtyTot = 0 : AmtTot = 0 : SAmtTot = 0

        TfrNum = FrAcNum
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        conn.Open()
        SQL = conn.CreateCommand
        SQL.CommandText = "SELECT * FROM TRANSFERIN WHERE TfrNumber LIKE @TfrNum"
        SQL.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        sqlRead = SQL.ExecuteReader()
        SQL.Dispose()
        If sqlRead.Read Then
            If sqlRead("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open Entry")
                TfrNum = ""
                sqlRead.Close() : conn.Close()
                Me.Close()
                Exit Sub
            End If
            ' A second connection is needed because conn still holds the open header reader, and a
            ' SqlConnection cannot run another command while a reader is open on it unless
            ' multiple active result sets are enabled.
            OpenFlagCnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            OpenFlagCnn.Open()
            SQL = OpenFlagCnn.CreateCommand
            SQL.CommandText = "UPDATE TRANSFERIN SET OpenFlag=1 WHERE TfrNumber LIKE @TfrNum"
            SQL.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
            SQL.ExecuteNonQuery() : SQL.Dispose()
            OpenFlagCnn.Close()
            dgAdd.Rows.Clear() : dgDeduct.Rows.Clear()
            ' updt = 1 makes menuExport_Click call updater for this loaded entry instead of saver.
            updt = 1
            menuDelete.Enabled = True

            ' The picker is held to the financial year that contains BillTime. A bill in February
            ' of year Y gives 1 April of Y-1 to 31 March of Y. A bill in May of Y gives 1 April of
            ' Y to 31 March of Y+1.
            If Date.Parse(sqlRead("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & Date.Parse(sqlRead("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & Date.Parse(sqlRead("BillTime")).Year
            End If
            If Date.Parse(sqlRead("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & Date.Parse(sqlRead("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & Date.Parse(sqlRead("BillTime")).Year
            End If
            ' The upper bound is clipped to today and then pushed to 23:59:59, so times later in
            ' that last day can still be picked.
            If dtDate.MaxDate > Today Then dtDate.MaxDate = Today
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")
            dtDate.Value = Date.Parse(sqlRead("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True : lblbillno.Visible = True
            ' Right returns the whole string when TfrNum is shorter than 8 characters.
            lblbillno.Text = Microsoft.VisualBasic.Right(TfrNum, 8)
            txtBillNumber.Text = sqlRead("RefNumber").ToString
            cmbname.Text = sqlRead("Name").ToString
            txtcontact.Text = sqlRead("ContactNumber").ToString
            txtadd.Text = sqlRead("Address").ToString
            cmbArea.Text = sqlRead("Area").ToString
            ' Present is cleared by MoveToRestoreBin. A cancelled entry therefore opens with save,
            ' export and delete disabled, which overrides the enable on menuDelete above.
            Dim Present As Boolean = sqlRead("Present")
            menuPSave.Enabled = Present : menuExport.Enabled = Present : menuDelete.Enabled = Present
            ' The header reader has to be closed before conn can run the item query.
            sqlRead.Close()
            SQL = conn.CreateCommand
            SQL.CommandText = "SELECT * FROM TRANSFERINITEMS WHERE TfrNumber LIKE @TfrNum"
            SQL.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
            sqlRead = SQL.ExecuteReader
            SQL.Dispose()
            dgbill.Rows.Clear()
            Dim rwcount As Integer = 1
            While sqlRead.Read()
                ' Amt and SAmt are line totals at the purchase Rate and at SRate. When the
                ' matching tax method is "Exclusive", the VAT percent is added on top. For
                ' example, Rate 50, Qty 4 and VAT 5 give 200 when inclusive and 200*105/100 = 210
                ' when exclusive.
                Dim Amt As Double = sqlRead("Rate") * sqlRead("Qty")
                Dim SAmt As Double = sqlRead("SRate") * sqlRead("Qty")
                If InputTaxMethod = "Exclusive" Then Amt = sqlRead("Rate") * sqlRead("Qty") * (100 + sqlRead("VATPercent")) / 100
                If OutputTaxMethod = "Exclusive" Then SAmt = sqlRead("SRate") * sqlRead("Qty") * (100 + sqlRead("VATPercent")) / 100
                ' Column positions matter elsewhere: 0 is the serial taken from rwCnt, 6 is Qty,
                ' 13 is the unformatted UnitValue, and 14 and 15 are Amt and SAmt.
                ' dgbill_CellClick and the footer use these indexes.
                dgbill.Rows.Add(rwCnt + 1, sqlRead("ItemCode").ToString, sqlRead("Category").ToString, sqlRead("ItemSpec").ToString, _
                                sqlRead("Batch").ToString, sqlRead("HSN").ToString, FormatNumber(sqlRead("Qty"), QtyDecimal), sqlRead("Unit").ToString, _
                                FormatNumber(sqlRead("Rate"), 2), FormatNumber(sqlRead("SRate"), 2), FormatNumber(sqlRead("MRP"), 2), _
                                FormatNumber(sqlRead("VATPercent"), 2), FormatNumber(sqlRead("CessPercent"), 2), sqlRead("UnitValue"), FormatNumber(Amt, 2), FormatNumber(SAmt, 2))
                rwCnt = rwCnt + 1
                QtyTot = QtyTot + sqlRead("Qty")
                AmtTot = AmtTot + Amt
                SAmtTot = SAmtTot + SAmt
            End While
            sqlRead.Close()
            cmbSearch.Focus()

            ' Footer cells 6, 14 and 15 line up with dgbill's Qty, Amt and SAmt columns and hold
            ' their sums.
            footer.Rows(0).Cells(6).Value = FormatNumber(QtyTot, QtyDecimal)
            footer.Rows(0).Cells(14).Value = FormatNumber(AmtTot, 2)
            footer.Rows(0).Cells(15).Value = FormatNumber(SAmtTot, 2)
        End If
        ' When no header matched, nothing on the form changes and only the reader and connection
        ' are closed here.
        sqlRead.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Enter moves on only when a name is typed. Brackets and &amp; are refused with a beep, and an
    ''' apostrophe is replaced by a backtick (Chr 96).
    ''' </summary>
    Private Sub cmbname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbname.Text.Trim <> "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub

    ''' <summary>
    ''' The window title follows the name, for example "name - heading text".
    ''' </summary>
    Private Sub cmbname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text & " - " & lblhead.Text.Trim
        patnamegen()
    End Sub

    Private Sub patnamegen()

    End Sub


    ''' <summary>
    ''' Only digits 0-9, '+' (code 43) and Backspace get through. Enter moves focus to the address.
    ''' </summary>
    Private Sub txtcontact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 43 And Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True : Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A confirmed click in column 0 deletes that row and subtracts its Qty, Amt and SAmt from the
    ''' footer. Commas are stripped first because FormatNumber inserted them and Val stops at a
    ''' comma. For example, a footer of 1,250.00 minus a row of 210.00 becomes 1,040.00.
    ''' </summary>
    Private Sub dgbill_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim rwin As Integer
                rwin = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        Dim dr As DataGridViewRow
                        dr = .CurrentRow
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(dr.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(dr.Cells(14).Value.ToString.Replace(",", "")), 2)
                        footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.Replace(",", "")) - Val(dr.Cells(15).Value.ToString.Replace(",", "")), 2)

                        ' A row with a UnitValue is queued in dgDeduct as item code, batch and
                        ' UnitValue without commas, so it can be acted on when the entry is saved.
                        If Not dr.Cells(13).Value.ToString.Trim = "" Then
                            dgDeduct.Rows.Add(dr.Cells(1).Value.ToString, dr.Cells(4).Value.ToString, dr.Cells(13).Value.ToString.Trim.Replace(",", ""))
                        End If
                        dr = Nothing : .Rows.RemoveAt(rwin) : rwCnt = rwCnt - 1
                        ' The rows after the removed one are renumbered. Removing index 2 of 5
                        ' rows leaves rwCnt at 4, and rows 2 and 3 get serials 3 and 4.
                        For a As Integer = rwin To rwCnt - 1
                            .Rows(a).Cells(0).Value = a + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Brackets are refused with a beep, and an apostrophe is stored as a backtick.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub


    Private Sub menuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled Then
            If MsgBox("Are you sure want to cancel this Entry?", MsgBoxStyle.YesNo, "Cancel Confirmation") = MsgBoxResult.Yes Then
                ' Stock is adjusted while TfrNum still names the loaded entry. NewEntry then
                ' resets the form.
                StockDeleter() : MoveToRestoreBin() : NewEntry() : MsgBox("Tax Entry cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs one set-based UPDATE on ITEMS for the current TfrNum. Nothing is read back, and the
    ''' form is left unchanged.
    ''' </summary>
    Private Sub StockDeleter()
        Dim cnn As New SqlConnection
        cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        cnn.Open()
        Dim SQL As SqlCommand
        SQL = cnn.CreateCommand
        ' For each item and batch on this entry, stock drops by the sum of its lines' UnitValue.
        ' For example, stock 20 with lines of 3 and 5 becomes 12. Rows are matched on ItemCode and
        ' Batch, column by column.
        SQL.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, TRANSFERINITEMS.TfrNumber, ITEMS.Stock, SUM(TRANSFERINITEMS.UnitValue) InvoiceQty, ITEMS.Stock- SUM(TRANSFERINITEMS.UnitValue) NewSum FROM ITEMS JOIN TRANSFERINITEMS ON TRANSFERINITEMS.ItemCode=ITEMS.ItemCode AND TRANSFERINITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, TRANSFERINITEMS.TfrNumber) T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.TfrNumber LIKE @TfrNum"
        SQL.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        SQL.ExecuteNonQuery()
        SQL.Dispose()
        cnn.Close()
    End Sub

    ''' <summary>
    ''' The entry stays in TRANSFERIN with Present=0. FrAcNumDisplayer later reads that flag and
    ''' disables save, export and delete.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim cnn As New SqlConnection
        cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        cnn.Open()
        Dim SQL As SqlCommand
        SQL = cnn.CreateCommand
        SQL.CommandText = "UPDATE TRANSFERIN SET Present=0 WHERE TfrNumber LIKE @TfrNum"
        SQL.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        SQL.ExecuteNonQuery()
        SQL.Dispose()
        cnn.Close()
    End Sub

    ''' <summary>
    ''' Same filtering as the address box: brackets are blocked and an apostrophe becomes a
    ''' backtick.
    ''' </summary>
    Private Sub txtDesc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub

    ''' <summary>
    ''' An empty list needs confirmation, and a customer name is required. After saving, updt is set
    ''' to 1 so that a second export updates the same entry instead of saving a new one. dgAdd and
    ''' dgDeduct are cleared once their pending changes have been written.
    ''' </summary>
    Private Sub menuExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExport.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation") : cmbname.Focus() : Exit Sub
        End If
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        updt = 1 : printer(2)
        dgAdd.Rows.Clear() : dgDeduct.Rows.Clear()
        If AutoNewInvoice Then NewEntry()
    End Sub

    ''' <summary>
    ''' Looks up the contact number in CLIENTS and in earlier transfers, and fills name, address and
    ''' area from the first row returned. TIN is blank for transfer rows and is not used here.
    ''' ContactGen is True only while this lookup runs.
    ''' </summary>
    Private Sub cmdLoadContact_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoadContact.Click
        If Not txtcontact.Text.Trim = "" Then

            ContactGen = True
            Dim cnn As New SqlConnection
            cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            cnn.Open()
            Dim SQL As SqlCommand
            SQL = cnn.CreateCommand
            SQL.CommandText = "SELECT Name, TIN, Address, Area FROM " & _
            "(SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL " & _
            "SELECT Name, '' AS TIN, Address, Area FROM TRANSFERIN WHERE ContactNumber LIKE @Contact)X"
            SQL.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            Dim sqlRead As SqlDataReader
            sqlRead = SQL.ExecuteReader
            SQL.Dispose()
            ' The fields are cleared first, so a number with no match leaves them blank instead of
            ' keeping the previous customer.
            cmbname.Text = "" : txtadd.Text = "" : cmbArea.Text = ""
            If sqlRead.Read Then
                cmbname.Text = sqlRead("Name").ToString : txtadd.Text = sqlRead("Address").ToString : cmbArea.Text = sqlRead("Area").ToString
            End If
            sqlRead.Close() : cnn.Close()
            ContactGen = False

        End If
    End Sub


End Class
