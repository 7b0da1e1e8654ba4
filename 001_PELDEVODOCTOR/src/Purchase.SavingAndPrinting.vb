' Saves a purchase invoice and its item lines to the DOCTORSTORAGE SQL Server database, then
' previews or exports it through a Crystal Reports document. The print and export button handlers
' share one path: they check the distributor name and row count, work out the round-off, and call
' Saver when no purchase number is shown or Updater when one is. They then call stockCalculator
' and finally printer with 1 for preview or 2 for PDF export. Saver, Updater and printer all read
' the same form state: the PurchaseNumber field, lblPurchaseNumber, the dgBill grid and the total
' labels. The dgItem handlers move a chosen search row into dgBill and add its amounts to those
' totals.
Imports PELDEVO_DOCTOR
Imports System.Data.SqlClient

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the next purchase number, then writes one PURCHASE header row and one PURCHASEITEMS
    ''' row for each dgBill row. All of this runs on a single connection, which the Finally block
    ''' closes even when an insert throws.
    ''' </summary>
    Private Sub Saver()
        Dim Constr As New SqlConnection
        Dim ConParam As String = ""
        Dim Command As SqlCommand

        Dim num As Integer

        Dim Line As SqlDataReader
        Dim oItem As DataGridViewRow

        Dim num1 As String
        Dim num11 As Long
        Dim d1 As Date

        Dim intRow As Integer

        num1 = ""
        ' The year prefix follows an April-to-March year. A date in January to March takes the
        ' previous calendar year, while a date from April onward keeps its own year.
        d1 = Today
        If Month(d1) < 4 Then
            d1 = d1.AddYears(-1)
        End If
        Constr.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserCdrariRex;Password='<password>'"

        Constr.Open()
        Try

        Command = Constr.CreateCommand
        ' ISNULL turns "no purchase yet this year" into '000000', so the first number of a year
        ' becomes sequence 000001. Every matching number has the same four-digit prefix and a
        ' six-digit tail, so the text MAX is also the highest sequence.
        Command.CommandText = "SELECT ISNULL(MAX(PurchaseNumber),'000000') AS PurchaseNumber FROM PURCHASE WHERE PurchaseNumber LIKE '" & Year(d1).ToString & "%'"
        Line = Command.ExecuteReader()
        Command.Dispose()

        ' An aggregate query always returns exactly one row, so Read succeeds and PurchaseNumber
        ' is assigned here.
        If Line.Read = True Then

            ' Takes the last six characters and adds one. For example, a maximum of "2024000123"
            ' gives 123 + 1 = 124, which the loop pads to "000124", producing "2024000124". A
            ' sequence past 999999 gets no padding and lengthens the number.
            num11 = Long.Parse(Microsoft.VisualBasic.Right(Line.Item("PurchaseNumber").ToString, 6)) + 1
            num1 = num11.ToString
            num = Len(num1)
            While num <= 5
                num1 = "0" + num1
                num += 1
            End While

            PurchaseNumber = Year(d1).ToString & num1

        End If
        ' Shows the rightmost eight characters, so "2024000124" displays as "24000124". Once this
        ' label is non-empty, the print and export handlers call Updater instead of Saver, which
        ' keeps a second click from inserting a duplicate invoice.
        lblPurchaseNumber.Text = Microsoft.VisualBasic.Right(PurchaseNumber, 8)
        Line.Close()

        ' The VALUES list has no column names, so its order must match the PURCHASE table's column
        ' order. Text fields go in as parameters. Numeric totals are taken from the labels with
        ' thousands separators removed before Val, so "1,234.50" is stored as 1234.5.
        Command.CommandText = "INSERT INTO PURCHASE VALUES(@PurchaseNumber,@BillTime,@BillNumber,@Name,@Phone,@TIN,@Address," & Val(chkInterState.Checked) & "," & Val(lblDisc.Text.Trim.Replace(",", "")) & "," & Val(lblTax.Text.Trim.Replace(",", "")) & "," & Val(txtRoundOff.Text.Trim.Replace(",", "")) & "," & Val(lblTotal.Text.Trim.Replace(",", "")) & ")"
        Command.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
        ' BillTime is stored as text in this 12-hour pattern with AM/PM, and printer uses the same
        ' pattern.
        Command.Parameters.AddWithValue("@BillTime", dtBillTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        Command.Parameters.AddWithValue("@BillNumber", txtBillNumber.Text.Trim)
        Command.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Command.Parameters.AddWithValue("@Phone", txtcontact.Text.Trim)
        Command.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        Command.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        Command.ExecuteNonQuery()
        Command.Dispose()

        For intRow = 0 To dgBill.Rows.Count - 1
            oItem = dgBill.Rows(intRow)

            ' The same command object is reused, so the previous statement's parameters are
            ' cleared first. Otherwise they would be sent again next to the newly added ones.
            Command.Parameters.Clear()
            ' Cells 2, 4, 5, 7, 8 and 9 are written as numbers, cell 1 as the item and cell 3 as
            ' the unit. Cell 6 is not stored.
            Command.CommandText = "INSERT INTO PURCHASEITEMS VALUES(@PurchaseNumber,@Item," & Val(oItem.Cells(2).Value.ToString.Trim.Replace(",", "")) &
                                  ",@Unit," & Val(oItem.Cells(4).Value.ToString.Trim.Replace(",", "")) &
                                  "," & Val(oItem.Cells(5).Value.ToString.Trim.Replace(",", "")) & "," & Val(oItem.Cells(7).Value.ToString.Trim.Replace(",", "")) &
                                  "," & Val(oItem.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(oItem.Cells(9).Value.ToString.Trim.Replace(",", "")) & ")"
            Command.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
            Command.Parameters.AddWithValue("@Item", oItem.Cells(1).Value.ToString)
            Command.Parameters.AddWithValue("@Unit", oItem.Cells(3).Value.ToString.Trim)
            Command.ExecuteNonQuery()
            Command.Dispose()
            oItem = Nothing
        Next

        Finally
            Constr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites an existing purchase from the form. It overwrites the header columns listed below,
    ''' deletes every item row for PurchaseNumber and re-inserts the grid rows, so removed or edited
    ''' grid rows replace what was saved.
    ''' </summary>
    Private Sub Updater()
        Dim Constr As New SqlConnection
        Dim ConParam As String = ""
        Dim Command As SqlCommand
        Dim introw As Integer

        Dim oItem As DataGridViewRow

        Dim d1 As Date
        d1 = Today
        Constr.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserCdrariRex;Password='<password>'"

        Constr.Open()
        Try

        Command = Constr.CreateCommand

        ' PurchaseNumber holds only digits, so LIKE with this parameter matches that one number
        ' exactly.
        Command.CommandText = "UPDATE PURCHASE SET BillTime=@BillTime, BillNumber=@BillNumber, Name=@Name, Phone=@Phone, TIN=@TIN, Address=@Address, InterState=" & Val(chkInterState.Checked) & ", Discount=" & Val(lblDisc.Text.Trim.Replace(",", "")) & ", Tax=" & Val(lblTax.Text.Trim.Replace(",", "")) & ", Total=" & Val(lblTotal.Text.Trim.Replace(",", "")) &
                                   " WHERE PurchaseNumber LIKE @PurchaseNumber"
        Command.Parameters.AddWithValue("@BillTime", dtBillTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        Command.Parameters.AddWithValue("@BillNumber", txtBillNumber.Text.Trim)
        Command.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Command.Parameters.AddWithValue("@Phone", txtcontact.Text.Trim)
        Command.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        Command.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        Command.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
        Command.ExecuteNonQuery()
        Command.Dispose()

        Command.Parameters.Clear()
        ' Deleting all item rows before re-inserting avoids matching grid rows to existing rows
        ' one by one.
        Command.CommandText = "DELETE FROM PURCHASEITEMS WHERE PurchaseNumber LIKE @PurchaseNumber"
        Command.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
        Command.ExecuteNonQuery()
        Command.Dispose()

        For introw = 0 To dgBill.Rows.Count - 1
            oItem = dgBill.Rows(introw)

            Command.Parameters.Clear()
            Command.CommandText = "INSERT INTO PURCHASEITEMS VALUES(@PurchaseNumber,@Item," & Val(oItem.Cells(2).Value.ToString.Trim.Replace(",", "")) &
                                  ",@Unit," & Val(oItem.Cells(4).Value.ToString.Trim.Replace(",", "")) &
                                  "," & Val(oItem.Cells(5).Value.ToString.Trim.Replace(",", "")) & "," & Val(oItem.Cells(7).Value.ToString.Trim.Replace(",", "")) &
                                  "," & Val(oItem.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(oItem.Cells(9).Value.ToString.Trim.Replace(",", "")) & ")"
            Command.Parameters.AddWithValue("@PurchaseNumber", PurchaseNumber)
            Command.Parameters.AddWithValue("@Item", oItem.Cells(1).Value.ToString)
            Command.Parameters.AddWithValue("@Unit", oItem.Cells(3).Value.ToString.Trim)
            Command.ExecuteNonQuery()
            Command.Dispose()
            oItem = Nothing
        Next

        Finally
            Constr.Close()
        End Try
    End Sub

    Private Sub cmdPrintInvoice_Click(sender As Object, e As EventArgs) Handles cmdPrintInvoice.Click
        ' Both print and export refuse a blank distributor name. An empty item list is allowed
        ' only after the user confirms.
        If cmbname.Text.Trim = "" Then
            MsgBox("Please do not leave the Distributor Name field blank.", MsgBoxStyle.Exclamation, "Empty Field")
            cmbname.Focus()
            Exit Sub
        ElseIf dgBill.Rows.Count = 0 Then
            If MsgBox("The Invoice contains no particulars in the list. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
        End If

        ' Round-off is the amount that brings the grand total to a whole number, with halves
        ' rounded up. For example, 1,234.56 gives 1235 − 1234.56 = 0.44, 1,234.40 gives −0.40, and
        ' 1,234.50 gives 0.50. The value is cleared when the box is unchecked, so Saver stores
        ' zero.
        txtRoundOff.Text = ""
        If chkRoundOff.Checked Then
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
        End If

        If lblPurchaseNumber.Text.Trim = "" Then
            Saver()
            stockCalculator()

        Else
            Updater()
            stockCalculator()
        End If
        ' Type 1 shows an on-screen preview instead of exporting.
        printer(1)

    End Sub

    ''' <summary>
    ''' Fills a report from the first FORMATPRINT row and the current form. Header lines H1–H5
    ''' appear in the preview only when HeaderInvoice is true, but always appear in the export. The
    ''' paper size comes from PurchaseSize.
    ''' </summary>
    Private Sub printer(Type As Integer)

        Dim dt As New DataTable
        Dim mysqlconn As New SqlConnection
        Dim intsr As Integer = 1

        Dim line1 As String
        Dim line2 As String
        Dim line3 As String
        Dim line4 As String
        Dim line5 As String

        Dim sqlcmd As SqlCommand

        Dim oBill As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Line As SqlDataReader
        Dim PaperSize As String
        Dim Footer As String
        mysqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserCdrariRex;Password='<password>'"
        mysqlconn.Open()

        sqlcmd = mysqlconn.CreateCommand
        sqlcmd.CommandText = "SELECT * FROM FORMATPRINT"
        Line = sqlcmd.ExecuteReader()

        sqlcmd.Dispose()
        ' Only the first FORMATPRINT row is used, and its fields are read before the reader is
        ' closed.
        Line.Read()

        If Type = 1 Then

            If Line.Item("HeaderInvoice") = True Then
                line1 = Line.Item("H1").ToString
                line2 = Line.Item("H2").ToString
                line3 = Line.Item("H3").ToString
                line4 = Line.Item("H4").ToString
                line5 = Line.Item("H5").ToString
            Else
                line1 = ""
                line2 = ""
                line3 = ""
                line4 = ""
                line5 = ""
            End If
        Else
            line1 = Line.Item("H1").ToString
            line2 = Line.Item("H2").ToString
            line3 = Line.Item("H3").ToString
            line4 = Line.Item("H4").ToString
            line5 = Line.Item("H5").ToString
        End If

        PaperSize = Line.Item("PurchaseSize")
        Footer = Line.Item("Footer").ToString

        Line.Close()
        mysqlconn.Close()

        ' The report binds to these nine text columns by name.
        With dt
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
            .Columns.Add("Field7")
            .Columns.Add("Field8")
        End With

        For Each dg As DataGridViewRow In dgBill.Rows
            ' Field0 gets a running serial number starting at 1, and Field1–Field7 get cells 1–5,
            ' 7 and 9. No value is passed for Field8, so it stays empty, and cells 6 and 8 do not
            ' appear in the item table.
            dt.Rows.Add(intsr, dg.Cells(1).Value.ToString, dg.Cells(2).Value.ToString, dg.Cells(3).Value.ToString, dg.Cells(4).Value.ToString, dg.Cells(5).Value.ToString, dg.Cells(7).Value.ToString, dg.Cells(9).Value.ToString)
            intsr += 1

        Next

        oBill = New crprintBill
        oBill.SetDataSource(dt)
        oBill.SetParameterValue("line1", line1)
        oBill.SetParameterValue("line2", line2)
        oBill.SetParameterValue("line3", line3)
        oBill.SetParameterValue("line4", line4)
        oBill.SetParameterValue("line5", line5)
        oBill.SetParameterValue("cur", "Rs")
        oBill.SetParameterValue("purchasetype", lblhead.Text.Trim)
        oBill.SetParameterValue("purchaseno", "Invoice Number : " & lblPurchaseNumber.Text)
        oBill.SetParameterValue("PurchaseBarNo", lblPurchaseNumber.Text)
        oBill.SetParameterValue("dateandtime", "Time : " & dtBillTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        oBill.SetParameterValue("name", cmbname.Text.Trim)
        oBill.SetParameterValue("ph", txtcontact.Text.Trim)
        oBill.SetParameterValue("tin", txtTIN.Text.Trim)
        oBill.SetParameterValue("address", txtadd.Text.Trim)
        oBill.SetParameterValue("terms", "")
        oBill.SetParameterValue("UserName", UserName)
        oBill.SetParameterValue("TotalDisc", lblDisc.Text)
        oBill.SetParameterValue("total", lblGross.Text)
        ' The total tax is split into two equal halves, so a tax of 180.50 prints 90.25 for each.
        oBill.SetParameterValue("totCGST", FormatNumber(Val(lblTax.Text.Trim.Replace(",", "")) / 2, 2))
        oBill.SetParameterValue("totSGST", FormatNumber(Val(lblTax.Text.Trim.Replace(",", "")) / 2, 2))
        oBill.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)

        oBill.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
        oBill.SetParameterValue("GrdTotal", lblGrdTotal.Text)
        oBill.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
        oBill.SetParameterValue("ThisIsA", "This is a computer generated invoice.")

        ' A6 maps to the envelope C6 size. Any value not listed here leaves the report's own paper
        ' setting unchanged.
        If PaperSize = "A4" Then
            oBill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf PaperSize = "A5" Then
            oBill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf PaperSize = "A6" Then
            oBill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf PaperSize = "B5" Then
            oBill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf PaperSize = "Default" Then
            oBill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        ' Preview shows the PrintBill dialog. Export asks for a folder and writes a PDF named from
        ' the label and the distributor name with commas, slashes, backslashes and dots removed,
        ' so "X.Y/Z" becomes "INVOICE_24000124_XYZ.pdf".
        If Type = 1 Then
            PrintBill.crvbill.ReportSource = oBill
            PrintBill.ShowDialog()
            PrintBill.Dispose()

        Else
            With FolderExport
                .Description = "Browse the Target location and press OK to export the invoice."
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    oBill.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, .SelectedPath & "\INVOICE_" & lblPurchaseNumber.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Follows the same validation, round-off and save-or-update path as printing, then exports a
    ''' PDF through printer(2).
    ''' </summary>
    Private Sub cmdExportInvoice_Click(sender As Object, e As EventArgs) Handles cmdExportInvoice.Click
        If cmbname.Text.Trim = "" Then
            MsgBox("Please do not leave the Distributor Name field blank.", MsgBoxStyle.Exclamation, "Empty Field")
            cmbname.Focus()
            Exit Sub
        ElseIf dgBill.Rows.Count = 0 Then
            If MsgBox("The Invoice contains no particulars in the list. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
        End If

        txtRoundOff.Text = ""
        If chkRoundOff.Checked Then
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
        End If

        If lblPurchaseNumber.Text.Trim = "" Then
            Saver()
            stockCalculator()
        Else
            Updater()
            stockCalculator()
        End If
        printer(2)
    End Sub


    ''' <summary>
    ''' Clicking column 0 of the search grid copies that row into dgBill. It adds the row's
    ''' discount, gross, tax and total (cells 5, 6, 8, 9) to the running labels and then clears the
    ''' search. Any exception, such as an empty cell, is swallowed, and the click does nothing
    ''' visible.
    ''' </summary>
    Private Sub dgItem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgItem.CellContentClick
        Dim x As Double
        Try
            With dgItem
                ' jItemRow is updated for any cell click, not only column 0.
                jItemRow = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then

                    Dim RoW As DataGridViewRow
                    RoW = .CurrentRow
                    If cmbVATMethod.Text = "Inclusive" Then
                        ' With the inclusive method, the unit figure is recovered as (total − tax
                        ' + discount) ÷ cell 2. For example, (118 − 18 + 10) ÷ 2 gives 55. Double
                        ' division means a zero in cell 2 yields Infinity or NaN instead of
                        ' throwing.
                        x = (Val(RoW.Cells(9).Value.ToString.Replace(",", "")) - Val(RoW.Cells(8).Value.ToString.Replace(",", "")) + Val(RoW.Cells(5).Value.ToString.Replace(",", ""))) / Val(RoW.Cells(2).Value.ToString.Replace(",", ""))
                    Else
                        x = (Val(RoW.Cells(4).Value.ToString.Replace(",", "")))
                    End If

                    ' Column 0 holds "Dlt" and the numeric columns are formatted to two decimals.
                    ' Saver and Updater later strip the commas that FormatNumber adds.
                    dgBill.Rows.Add("Dlt", RoW.Cells(1).Value, FormatNumber(Val(RoW.Cells(2).Value.ToString.Trim.Replace(",", "")), 2), RoW.Cells(3).Value, FormatNumber(x, 2), FormatNumber(Val(RoW.Cells(5).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(RoW.Cells(6).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(RoW.Cells(7).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(RoW.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(RoW.Cells(9).Value.ToString.Trim.Replace(",", "")), 2))

                    ' dgAdd keeps the item and its quantity with separators removed.
                    dgAdd.Rows.Add(RoW.Cells(1).Value.ToString, RoW.Cells(2).Value.ToString.Replace(",", ""))

                    lblDisc.Text = FormatNumber(Val(lblDisc.Text.Trim.Replace(",", "")) + Val(RoW.Cells(5).Value.ToString.Trim.Replace(",", "")), 2)
                    lblGross.Text = FormatNumber(Val(lblGross.Text.Trim.Replace(",", "")) + Val(RoW.Cells(6).Value.ToString.Trim.Replace(",", "")), 2)
                    lblTax.Text = FormatNumber(Val(lblTax.Text.Trim.Replace(",", "")) + Val(RoW.Cells(8).Value.ToString.Trim.Replace(",", "")), 2)
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(RoW.Cells(9).Value.ToString.Trim.Replace(",", "")), 2)
                    RoW = Nothing
                    dgItem.Rows.Clear()
                    cmbSearch.Text = ""
                    cmbSearch.Focus()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgItem_KeyDown(sender As Object, e As KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' KeyDown fires before KeyPress, so the row is recorded before dgItemKeyPress runs on
            ' Enter.
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub dgItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgItem.KeyPress
        If e.KeyChar = ChrW(13) Then
            dgItemKeyPress()
            ' Marking Enter as handled stops the grid's default handling of the key from also
            ' running.
            e.Handled = True
        End If
    End Sub

End Class
