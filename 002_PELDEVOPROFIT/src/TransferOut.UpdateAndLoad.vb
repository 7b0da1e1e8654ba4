' Saves, reloads and resets a transfer-out entry on this form. Save checks the item grid and
' customer name, then updt picks the path: saver for a new entry, or updater, which rewrites the
' header, shipping row and item rows of TfrNum in one transaction. When the entry's Present flag
' is set, updater also moves ITEMS stock using the dgAdd and dgDeduct grids. FrAcNumDisplayer
' loads the entry named by FrAcNum into the fields, marks it open and sets updt to 1, while
' NewEntry clears everything and sets updt to 0. Key handlers filter what can be typed into the
' name and contact fields.
Imports System.Data.SqlClient

Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the form through saver or updater, then marks the entry as existing and drops the
    ''' pending stock adjustments so a later save cannot apply them again.
    ''' </summary>
    Private Sub menuSave_Click(sender As Object, e As EventArgs) Handles menuSave.Click
        ' An empty item list only asks for confirmation. Answering Yes saves the entry with no
        ' item rows.
        If dgbill.Rows.Count = 0 Then
            Dim a = MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List")
            If a = MsgBoxResult.No Then Exit Sub
        End If
        ' The customer name is the only field this handler requires. It is checked after the
        ' empty-list question.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' updt is 0 for a fresh entry and 1 for one loaded by FrAcNumDisplayer. Other values call
        ' neither saver nor updater, but the success message below still shows.
        If updt = 0 Then
            saver()
        Else
            If updt = 1 Then
                updater()
            End If
        End If
        ' From here on, a second Save on the same form goes to updater instead of saving the entry
        ' as new again.
        updt = 1
        ' dgAdd and dgDeduct hold stock changes that updater has already applied. Clearing them
        ' stops a repeat save from changing stock twice.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
        ' With AutoNewInvoice set, the form is reset for the next entry right after saving.
        If AutoNewInvoice = True Then
            NewEntry()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the stored entry TfrNum from the form. Every statement runs on one connection and
    ''' one transaction, and the stock change at the end depends on the entry's Present column.
    ''' </summary>
    Private Sub updater()
        Dim ShipEntered As Integer
        Dim cn As New SqlConnection
        Dim openflag As Boolean = False
        ' Connects to the SQLEXPRESS instance on ServerName, using the database DBName.
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        Try
        ' Every command below is enlisted in tx. If any of them throws, the Finally block closes
        ' the connection before Commit, and closing it with the transaction still open rolls the
        ' changes back.
        Dim tx As SqlTransaction = cn.BeginTransaction()
        Dim cmd As SqlCommand = cn.CreateCommand
        cmd.Transaction = tx
        ' Matches the header row with LIKE against TfrNum. A Nothing TfrNum is passed as an empty
        ' string.
        cmd.CommandText = "UPDATE TRANSFEROUT SET BillTime=@BillTime, Name=@Name, ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE TfrNumber LIKE @TfrNum"
        cmd.Parameters.AddWithValue("@BillTime", Me.dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", Me.cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", Me.txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", Me.txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", Me.cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        'DELETING SHIPPING LOG ENTRY OF RESPECTIVE INVOICE
        cmd.CommandText = "DELETE FROM TRANSFEROUTSHIP WHERE TfrNumber LIKE @TfrNum"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        'RE-ENTERING SHIPPING DETAILS
        If cmbShipName.Text.Trim <> "" Then
            ' Route code is 0 for road (also used when neither air nor sea is checked), 1 for air
            ' and 2 for sea. FrAcNumDisplayer decodes the same codes.
            ShipEntered = 0
            If btnShipAir.Checked = True Then
                ShipEntered = 1
            ElseIf btnShipSea.Checked = True Then
                ShipEntered = 2
            End If
            ' No column list is given, so the eight values must follow the column order of
            ' TRANSFEROUTSHIP.
            cmd.CommandText = "INSERT INTO TRANSFEROUTSHIP VALUES(@TfrNum,@Name,@Contact,@TIN,@Vehicle,@Route,@Address,@Area)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
            cmd.Parameters.AddWithValue("@Name", Me.cmbShipName.Text.Trim)
            cmd.Parameters.AddWithValue("@Contact", Me.txtShipContact.Text.Trim)
            cmd.Parameters.AddWithValue("@TIN", Me.txtShipTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@Vehicle", Me.txtShipVehicle.Text.Trim)
            cmd.Parameters.AddWithValue("@Route", ShipEntered)
            cmd.Parameters.AddWithValue("@Address", Me.txtShipAddress.Text.Trim)
            cmd.Parameters.AddWithValue("@Area", Me.cmbShipArea.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        'DELETING ITEM ENTRY OF RESPECTIVE INVOICE
        cmd.CommandText = "DELETE FROM TRANSFEROUTITEMS WHERE TfrNumber LIKE @TfrNum"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        'ENTERING ITEM LOG OF RESPECTIVE INVOICE
        For i = 0 To dgbill.RowCount - 1
            ' Rows whose serial cell holds nothing are not saved.
            If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                With dgbill.Rows(i)
                    cmd.CommandText = "INSERT INTO TRANSFEROUTITEMS(TfrNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,VATPercent,CessPercent,UnitValue) VALUES(@TfrNum,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@Rate,@SRate,@MRP,@VATPercent,@CessPercent,@UnitValue)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@Rate", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@SRate", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@MRP", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VATPercent", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@CessPercent", Val(.Cells(12).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@UnitValue", Val(.Cells(13).Value.ToString.Trim.Replace(",", "")))
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        'CHANGING STOCK, IF TRANSFEROUT IS ALREADY TAKEN FOR STOCK
        cmd.CommandText = "SELECT Present FROM TRANSFEROUT WHERE TfrNumber LIKE @TfrNum"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        ' The reader is closed before the next command runs, because a connection allows only one
        ' open reader by default.
        Dim tReader As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If tReader.Read Then openflag = tReader.Item("Present")
        tReader.Close()
        ' dgAdd rows lower stock and dgDeduct rows raise it, each matched on item code (cell 0)
        ' and batch (cell 1), with the quantity in cell 2. For example, a dgAdd row of quantity
        ' "2" cuts that batch's stock by 2.
        If openflag = True Then
            For A = 0 To dgAdd.Rows.Count - 1
                ' Rows with a blank item code are skipped.
                If dgAdd.Rows(A).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(A).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(A).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(A).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next
            For A = 0 To dgDeduct.Rows.Count - 1
                If dgDeduct.Rows(A).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(A).Cells(2).Value.ToString.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(A).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(A).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next
        End If

        ' Commit is reached only after every statement above has succeeded.
        tx.Commit()
        Finally
        'CLOSING CONNECTION
        cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form only after the user confirms, since unsaved field data is lost.
    ''' </summary>
    Private Sub menuRe_Click(sender As Object, e As EventArgs) Handles menuRe.Click
        Dim i = MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert")
        If i = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry: date limits, menus, footer totals, grids, row counter and
    ''' updt. Focus goes according to the bill mode.
    ''' </summary>
    Private Sub NewEntry()
        CloseFlag()
        ' MaxDate is one second before tomorrow, so any time today is allowed. MinDate is 1 April
        ' of the current financial year: a February date gives 1 April of the previous year, and a
        ' May date gives 1 April of the same year.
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
        ' The quantity and tax totals in the footer are reset here.
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(14).Value = FormatNumber(0, 2)
        footer.Rows(0).Cells(15).Value = FormatNumber(0, 2)
        ' updt 0 sends the next Save to saver.
        updt = 0
        dgbill.Rows.Clear()
        ' rwCnt supplies the serial numbers. FrAcNumDisplayer numbers loaded rows from rwCnt + 1.
        rwCnt = 0
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        ' In the "Fast" modes focus starts on item entry. Otherwise it starts on the customer
        ' name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loads the entry FrAcNum into the form, unless its OpenFlag shows it is already open.
    ''' Otherwise it sets OpenFlag, fills header, shipping and item rows, and rebuilds the footer
    ''' totals.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim cn As New SqlConnection
        Dim cnn As New SqlConnection
        Dim cmd, cmmd As SqlCommand

        Dim rdr As SqlDataReader
        Dim a1 As Double
        Dim TG, GST As Double


        a1 = 0
        TG = 0
        GST = 0
        ' All queries here, and later saves through updater, use TfrNum.
        TfrNum = FrAcNum
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        cmd = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM TRANSFEROUT WHERE TfrNumber LIKE @TfrNum"
        cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
        rdr = cmd.ExecuteReader
        cmd.Dispose()
        If rdr.Read Then
            ' When OpenFlag is set, the form clears TfrNum and closes without loading anything.
            If rdr.Item("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open invoice")
                TfrNum = ""
                Me.Close()
                rdr.Close()
                cn.Close()
                Exit Sub
            End If
            ' A second connection is used because cn still has rdr open, and one connection cannot
            ' run another command while a reader is open.
            cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            cnn.Open()
            cmmd = cnn.CreateCommand
            cmmd.CommandText = "UPDATE TRANSFEROUT SET OpenFlag=1 WHERE TfrNumber LIKE @TfrNum"
            cmmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
            cmmd.ExecuteNonQuery()
            cmmd.Dispose()
            cnn.Close()

            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            updt = 1
            menuDelete.Enabled = True
            strPrefix = rdr.Item("Prefix").ToString
            ' The shown number is Prefix plus the last 8 characters of TfrNum.
            lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(TfrNum, 8)
            ' The date is limited to the April–March financial year of the stored BillTime and
            ' capped at today. A January BillTime in year Y allows 1 April Y-1 to 31 March Y. A
            ' June BillTime allows 1 April Y to 31 March Y+1, cut to today if that is earlier.
            If Date.Parse(rdr.Item("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & Date.Parse(rdr.Item("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & Date.Parse(rdr.Item("BillTime")).Year
            End If
            If Date.Parse(rdr.Item("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & Date.Parse(rdr.Item("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & Date.Parse(rdr.Item("BillTime")).Year
            End If
            If dtDate.MaxDate > Today Then
                dtDate.MaxDate = Today
            End If
            ' Moves MaxDate to 23:59:59 of its day, so times on the last allowed day stay valid.
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")
            dtDate.Value = Date.Parse(rdr.Item("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True
            lblbillno.Text = rdr.Item("Prefix") & Microsoft.VisualBasic.Right(TfrNum, 8)
            cmbname.Text = rdr.Item("Name").ToString()
            txtcontact.Text = rdr.Item("ContactNumber").ToString()
            txtadd.Text = rdr.Item("Address").ToString()
            cmbArea.Text = rdr.Item("Area").ToString()
            ' Present decides whether print-save, export and delete are offered. updater also
            ' reads it to decide whether stock moves.
            Dim b As Boolean = rdr.Item("Present")
            menuPSave.Enabled = b
            menuExport.Enabled = b
            menuDelete.Enabled = b

            ' The header reader must be closed before cn can run the shipping query.
            rdr.Close()
            cmd = cn.CreateCommand
            cmd.CommandText = "SELECT * FROM TRANSFEROUTSHIP WHERE TfrNumber LIKE @TfrNum"
            cmd.Parameters.AddWithValue("@TfrNum", If(TfrNum, ""))
            rdr = cmd.ExecuteReader
            cmd.Dispose()
            If rdr.Read Then
                cmbShipName.Text = rdr.Item("Name")
                txtShipContact.Text = rdr.Item("Contact")
                txtShipTIN.Text = rdr.Item("TIN")
                txtShipVehicle.Text = rdr.Item("Vehicle")
                ' Decodes the route written by updater: 0 road, 1 air, any other value sea.
                If rdr.Item("Route") = 0 Then
                    btnShipRoad.Checked = True
                ElseIf rdr.Item("Route") = 1 Then
                    btnShipAir.Checked = True
                Else
                    btnShipSea.Checked = True
                End If
                txtShipAddress.Text = rdr.Item("Address")
                cmbShipArea.Text = rdr.Item("Area")
            End If
            rdr.Close()

            ' The command keeps the @TfrNum parameter added for the shipping query.
            cmd.CommandText = "SELECT * FROM TRANSFEROUTITEMS WHERE TfrNumber LIKE @TfrNum"
            rdr = cmd.ExecuteReader
            cmd.Dispose()
            dgbill.Rows.Clear()
            While rdr.Read
                Dim tax, itotGST As Double
                ' Both totals are line totals, for example Rate 100 at Qty 3 gives 300. With the
                ' Exclusive method VAT is added on top, so Rate 100 at Qty 3 and VAT 12 gives 336.
                tax = rdr.Item("Rate") * rdr.Item("Qty")
                ' The sale-side total uses SRate and its own OutputTaxMethod. With the Inclusive
                ' method, rate times quantity is kept unchanged.
                itotGST = rdr.Item("SRate") * rdr.Item("Qty")
                If InputTaxMethod = "Exclusive" Then
                    tax = (tax * (100 + rdr.Item("VATPercent"))) / 100
                End If
                If OutputTaxMethod = "Exclusive" Then
                    itotGST = (itotGST * (100 + rdr.Item("VATPercent"))) / 100
                End If
                ' Cell 0 is the serial and cells 1 to 13 follow the order updater reads back. Cell
                ' 14 holds the rate total and cell 15 the sale total.
                dgbill.Rows.Add(rwCnt + 1, rdr.Item("ItemCode").ToString, rdr.Item("Category").ToString, rdr.Item("ItemSpec").ToString, rdr.Item("Batch").ToString, rdr.Item("HSN").ToString, FormatNumber(rdr.Item("Qty"), QtyDecimal), rdr.Item("Unit").ToString, FormatNumber(rdr.Item("Rate"), 2), FormatNumber(rdr.Item("SRate"), 2), FormatNumber(rdr.Item("MRP"), 2), FormatNumber(rdr.Item("VATPercent"), 2), FormatNumber(rdr.Item("CessPercent"), 2), rdr.Item("UnitValue"), FormatNumber(tax, 2), FormatNumber(itotGST, 2))
                rwCnt += 1
                ' Running sums fill the footer: quantity in cell 6, rate total in cell 14 and sale
                ' total in cell 15.
                a1 += rdr.Item("Qty")
                TG += tax
                GST += itotGST
            End While
            rdr.Close()
            cmbSearch.Focus()
            footer.Rows(0).Cells(6).Value = FormatNumber(a1, QtyDecimal)
            footer.Rows(0).Cells(14).Value = FormatNumber(TG, 2)
            footer.Rows(0).Cells(15).Value = FormatNumber(GST, 2)
        End If
        ' When no header row matched, this closes the first reader before the connection closes.
        rdr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Enter moves to the contact field only once a name is typed. [, ] and &amp; are refused with
    ''' a beep, and an apostrophe is stored as a backtick.
    ''' </summary>
    Private Sub cmbname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            If cmbname.Text.Trim <> "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
                e.Handled = True
                Beep()
            Else
                If e.KeyChar = "'" Then
                    e.KeyChar = "`"
                End If
            End If
        End If
    End Sub

    Private Sub cmbname_TextChanged(sender As Object, e As EventArgs) Handles cmbname.TextChanged
        ' The window title shows the customer name followed by the form heading.
        Me.Text = cmbname.Text & " - " & lblhead.Text.Trim
        patnamegen()
    End Sub

    Private Sub patnamegen()
    End Sub

    ''' <summary>
    ''' Enter moves to the address field. Other keys must be digits 0–9 (codes 48–57), + (code 43)
    ''' or backspace (code 8), and anything else is refused with a beep.
    ''' </summary>
    Private Sub txtcontact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            txtadd.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Asc(e.KeyChar) <> 43 Then
                    If e.KeyChar <> Chr(8) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub
End Class
