' Loads display and numbering settings for a stock transfer-out entry form, warns when a line
' would overdraw stock, saves the entry, and prints or exports it as a Crystal Reports document.
' The save menu handler checks the form, then calls saver for a new entry (updt = 0) or updater
' for an existing one (updt = 1), and then prints with printer(1). currncy fills the form-level
' strPrefix, cur and QtyDecimal values that saver and printer later read, and saver sets TfrNum
' and the entry number label that printer and the PDF file name use. The dgAdd and dgDeduct grids
' hold pending quantities per item code and batch. StockCheck counts them against stock, saver
' applies them to ITEMS, and the save handler clears them afterwards.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first row of FORMATPREFIX, FORMAT and FORMATPRINT and pushes those settings
    ''' into the grids and controls. If a table has no rows, the values it would set keep whatever
    ''' they held before.
    ''' </summary>
    Private Sub currncy()
        Dim conn As New SqlClient.SqlConnection
        Dim col As String = "Yes"
        ' Each method here builds this same connection string for the SQLEXPRESS instance on
        ' ServerName and opens its own connection.
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName &
            ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmnd As SqlClient.SqlCommand = conn.CreateCommand
        Dim dtrd As SqlClient.SqlDataReader

        cmnd.CommandText = "SELECT * FROM FORMATPREFIX"
        dtrd = cmnd.ExecuteReader
        cmnd.Dispose()
        If dtrd.Read Then
            strPrefix = dtrd!TfrOutPreFix
        End If
        dtrd.Close()

        cmnd.CommandText = "SELECT * FROM FORMAT"
        dtrd = cmnd.ExecuteReader()
        cmnd.Dispose()
        If dtrd.Read Then
            cur = dtrd!Currency
            colItemRate.HeaderText = "Rate(" & cur & ")"
            colItemSRate.HeaderText = "S.Rate(" & cur & ")"
            colItemMRP.HeaderText = "MRP(" & cur & ")"
            colItemStockValue.HeaderText = "Stock Value(" & cur & ")"
            colItemResaleValue.HeaderText = "Resale Value(" & cur & ")"

            colBillRate.HeaderText = "Rate(" & cur & ")"
            colBillSRate.HeaderText = "S.Rate(" & cur & ")"
            colBillMRP.HeaderText = "MRP(" & cur & ")"

            ColBillStockValue.HeaderText = "Stock Value(" & cur & ")"
            ColBillResaleValue.HeaderText = "Resale Value(" & cur & ")"

            ' Cell 2 of the single footer row is the totals caption. Cell 6 holds the quantity
            ' total and is reformatted to the configured decimals; for example, with QtyDecimal 3
            ' a total of 12.5 shows as 12.500.
            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            QtyDecimal = dtrd!QtyDecimal
            footer.Rows(0).Cells(6).Value = FormatNumber(footer.Rows(0).Cells(6).Value, QtyDecimal)
            col = dtrd!DisplayPRateColumn
            ' A false CessOption hides the cess column in both grids and footer column 12. A true
            ' value makes nothing visible here, so the columns keep their designer visibility.
            If dtrd!CessOption = False Then
                colBillCess.Visible = False
                footer.Columns(12).Visible = False
                colItemCess.Visible = False
            End If
            ' These settings seed the zero-stock filter and bill mode controls. They also seed the
            ' AutoNewInvoice flag, which the save handler reads to decide whether to start a fresh
            ' entry.
            chkShowZeroStock.Checked = dtrd!ShowZeroStock
            cmbBillMode.Text = dtrd!BillMode
            AutoNewInvoice = dtrd!AutoNewInvoice
            TypeAndSearch = dtrd!TypeAndSearch
        End If
        dtrd.Close()
        cmnd.CommandText = "SELECT * FROM FORMATPRINT"
        dtrd = cmnd.ExecuteReader()
        cmnd.Dispose()
        If dtrd.Read Then
            ItemDesc = dtrd!ItemDescription.ToString
            txtDesc.Text = ItemDesc
        End If
        dtrd.Close()
        conn.Close()
        ' NullValue only changes what an empty cell displays, not its stored value. The quantity
        ' placeholder uses QtyDecimal, so it has to be set after the FORMAT row is read; with
        ' QtyDecimal 2 it shows 0.00.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = "0.00"
        colItemSRate.DefaultCellStyle.NullValue = "0.00"
        colItemMRP.DefaultCellStyle.NullValue = "0.00"
        colItemTax.DefaultCellStyle.NullValue = "0.00"
        colItemCess.DefaultCellStyle.NullValue = "0.00"
        colItemStockValue.DefaultCellStyle.NullValue = "0.00"
        colItemResaleValue.DefaultCellStyle.NullValue = "0.00"

    End Sub
    ''' <summary>
    ''' Returns 1 to let the line through and 0 when the user declines after a shortage warning.
    ''' With StockAlert off, it returns 1 without querying. If no present item matches the code and
    ''' batch, balance stays 0 and no warning appears.
    ''' </summary>
    Public Function StockCheck(ByVal cmbBox As String, ByVal ICode As String, ByVal IBatch As String, ByVal cmbunt As String, ByVal qt As Double, ByVal vl As Double) As Double
        If StockAlert = False Then Return 1
        Dim con As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim stock As Double = 0
        Dim balance As Double = 0
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName &
            ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand
        ' Available stock is Stock plus OStock. LIKE is used for code and batch, so any wildcard
        ' characters in either value match as patterns.
        cmd.CommandText = "SELECT (Stock+OStock)AS Stock FROM ITEMS WHERE Present=1 AND ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
        ' A Nothing code or batch is sent as an empty string rather than as a null parameter.
        cmd.Parameters.AddWithValue("@ItemCode", If(ICode, ""))
        cmd.Parameters.AddWithValue("@Batch", If(IBatch, ""))
        rd = cmd.ExecuteReader()
        cmd.Dispose()
        If rd.Read Then
            stock = rd!Stock
            ' The requested amount is qt times vl. Pending rows for the same code and batch are
            ' then applied, compared case-insensitively: dgAdd quantities reduce the balance and
            ' dgDeduct quantities raise it. For example, stock 10, qt 2 and vl 3 give 4, and a
            ' pending dgAdd row of 5 brings it to -1.
            balance = stock - qt * vl
            For i As Integer = 0 To dgAdd.Rows.Count - 1
                If UCase(dgAdd.Rows(i).Cells(0).Value.ToString) = UCase(ICode) And UCase(dgAdd.Rows(i).Cells(1).Value.ToString) = UCase(IBatch) Then
                    ' Commas are stripped before Val, because Val stops at the first comma and
                    ' would read 1,250 as 1.
                    balance = balance - Val(dgAdd.Rows(i).Cells(2).Value.ToString.Replace(",", ""))
                End If
            Next
            For i As Integer = 0 To dgDeduct.Rows.Count - 1
                If UCase(dgDeduct.Rows(i).Cells(0).Value.ToString) = UCase(ICode) And UCase(dgDeduct.Rows(i).Cells(1).Value.ToString) = UCase(IBatch) Then
                    balance = balance + Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", ""))
                End If
            Next
        End If
        rd.Close()
        con.Close()
        If balance < 0 Then
            ' The amount offered adds the request back and divides by vl to express it in cmbunt.
            ' Continuing the example, (-1 + 6) / 3 shows 1.67 units with two quantity decimals.
            If MsgBox("Not enough stock available. Only " & FormatNumber((balance + qt * vl) / vl, QtyDecimal) & " " & cmbunt & " is/are available." & vbNewLine & "Continue Anyway?", MsgBoxStyle.YesNo, "Not Enough Stock") = MsgBoxResult.No Then
                Return 0
            End If
        End If
        Return 1
    End Function
    ''' <summary>
    ''' An empty grid only asks for confirmation, but a blank name stops the save. Setting updt to 1
    ''' afterwards makes a repeat save on the same entry go through updater. The pending grids are
    ''' cleared so StockCheck no longer counts their rows for this entry.
    ''' </summary>
    Private Sub menuPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPSave.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            printer(1)
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            If AutoNewInvoice = True Then
                NewEntry()
            End If
        End If
    End Sub
    ''' <summary>
    ''' type 1 prints or previews, and uses the header lines only when HeaderInvoice is 1. Any other
    ''' type always uses the header lines and exports a PDF to a folder the user picks.
    ''' </summary>
    Private Sub printer(ByVal type As Integer)
        Dim dttb As New DataTable
        Dim conn As New SqlClient.SqlConnection
        Dim slno As Integer = 1, line1 As String, line2 As String, line3 As String, line4 As String, line5 As String, prPview As String
        Dim bsize, attr, signa As String

        Dim estimate(100) As String
        Dim estimate0 As String, lp As Integer = 0
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName &
            ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand()
        Dim rdr As SqlClient.SqlDataReader
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        rdr = cmd.ExecuteReader()
        cmd.Dispose()
        rdr.Read()
        If type = 1 Then
            If rdr("HeaderInvoice") = 1 Then
                line1 = rdr("H1").ToString : line2 = rdr("H2").ToString : line3 = rdr("H3").ToString : line4 = rdr("H4").ToString
                line5 = rdr("H5").ToString
            Else
                line1 = "" : line2 = "" : line3 = "" : line4 = "" : line5 = ""
            End If
        Else
            line1 = rdr("H1").ToString : line2 = rdr("H2").ToString : line3 = rdr("H3").ToString : line4 = rdr("H4").ToString
            line5 = rdr("H5").ToString
        End If
        attr = rdr("Attributes").ToString
        estimate0 = rdr("EstFooter").ToString
        signa = rdr("Signature").ToString
        bsize = rdr("BillSize").ToString
        prPview = rdr("PrintPreview").ToString
        rdr.Close()
        conn.Close()
        ' Report fields are untyped text columns Field0 to Field11. Their order has to match the
        ' value order in Rows.Add below.
        With dttb
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
            .Columns.Add("Field7")
            .Columns.Add("Field8")
            .Columns.Add("Field9")
            .Columns.Add("Field10")
            .Columns.Add("Field11")
        End With

        ' Rows with an empty first cell are skipped, and slno numbers only the printed rows.
        ' Field1 joins cell 1, then a line break, cell 2, a tab and cell 3. Cells 5 to 12 fill
        ' Field2 to Field9, and cells 14 and 15 fill the last two fields, so cells 4 and 13 are
        ' not printed.
        For Each row As DataGridViewRow In dgbill.Rows
            If Not IsNothing(row.Cells(0).Value) Then
                dttb.Rows.Add(slno, row.Cells(1).Value.ToString & vbCrLf & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString _
                              , row.Cells(5).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString _
                              , row.Cells(9).Value.ToString, row.Cells(10).Value.ToString, row.Cells(11).Value.ToString, row.Cells(12).Value.ToString _
                              , row.Cells(14).Value.ToString, row.Cells(15).Value.ToString)
                slno += 1
            End If
        Next
        Dim report As ReportDocument = New crprintTransfer
        report.SetDataSource(dttb)
        report.SetParameterValue("line1", line1)
        report.SetParameterValue("line2", line2)
        report.SetParameterValue("line3", line3)
        report.SetParameterValue("line4", line4)
        report.SetParameterValue("line5", line5)
        report.SetParameterValue("cur", cur)
        report.SetParameterValue("GstVat", strGstVat)
        report.SetParameterValue("billtype", "TRANSFER-OUT")
        report.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMM yyyy hh:mm:ss tt"))
        report.SetParameterValue("billno", "Entry No. : " & lblbillno.Text.Trim)
        report.SetParameterValue("BillBarNo", lblbillno.Text)
        report.SetParameterValue("patname", cmbname.Text.Trim)
        report.SetParameterValue("ph", txtcontact.Text.Trim)
        report.SetParameterValue("address", txtadd.Text.Trim)
        report.SetParameterValue("UserName", UserName)
        report.SetParameterValue("Signature", signa)
        report.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value.ToString)
        report.SetParameterValue("TotStockVal", footer.Rows(0).Cells(14).Value.ToString)
        report.SetParameterValue("TotResaleVal", footer.Rows(0).Cells(15).Value.ToString)
        ' BillSize A6 maps to the C6 envelope size. Any value not listed leaves the report's own
        ' paper size.
        If bsize = "A4" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf bsize = "A5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf bsize = "A6" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf bsize = "B5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf bsize = "Default" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        If type = 1 Then
            If prPview = "No" Then
                ' Prints one uncollated copy from page 0 through the last page the format engine
                ' reports.
                report.PrintToPrinter(1, False, 0, report.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
            Else
                ' Without direct printing, the report is shown modally in the PrintBill viewer,
                ' which is disposed once closed.
                PrintBill.crvbill.ReportSource = report
                PrintBill.ShowDialog()
                PrintBill.Dispose()
            End If
        Else
            With FolderExport
                .Description = "Browse the Target location and press OK to export the Transfer."
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The file name is the entry number plus the name with commas, slashes,
                    ' backslashes and dots removed. For example, entry PX24000042 for A.B/Co
                    ' becomes TransferOut_PX24000042_ABCo.pdf in the chosen folder.
                    report.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, .SelectedPath & "\TransferOut_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                End If
            End With

        End If
    End Sub
    ''' <summary>
    ''' Numbers and inserts a new entry with its shipping and item rows, then applies the pending
    ''' stock changes, all in one transaction. After that it switches the form into saved-entry
    ''' mode.
    ''' </summary>
    Private Sub saver()
        Dim conn As New SqlClient.SqlConnection
        Dim i As Integer = 0, num As Long = 0, batch As String = ""
        Dim dated As Date = dtDate.Value
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName &
            ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim tran As SqlClient.SqlTransaction = conn.BeginTransaction()
        Try
        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand()
        cmd.Transaction = tran
        Dim rdr As SqlClient.SqlDataReader

        ' Numbering runs by financial year starting in April, so January to March dates count
        ' under the previous year; 15 Feb 2025 uses 2024.
        If Month(dated) < 4 Then dated = dated.AddYears(-1)
        ' Takes the highest number starting with that year and adds one to its last six digits.
        ' The loop pads the result to six digits with zeros: a maximum of 2024000041 gives 42,
        ' then 000042, then 2024000042. A year with no entries starts at 000001.
        cmd.CommandText = "SELECT MAX(TfrNumber) AS TfrNumber FROM TRANSFEROUT WHERE TfrNumber LIKE '" & Year(dated).ToString & "%' ORDER BY TfrNumber DESC"
        rdr = cmd.ExecuteReader()
        cmd.Dispose()
        TfrNum = "000001"
        If rdr.Read Then
            If Not IsDBNull(rdr!TfrNumber) Then
                TfrNum = (Long.Parse(Microsoft.VisualBasic.Right(rdr!TfrNumber.ToString, 6)) + 1).ToString
                For i = Len(TfrNum) To 5
                    TfrNum = "0" & TfrNum
                Next
            End If
        End If
        rdr.Close()
        TfrNum = Year(dated).ToString & TfrNum
        ' The visible entry number is the prefix plus the last eight characters, so 2024000042
        ' displays as the prefix followed by 24000042.
        lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(TfrNum, 8)
        ' Values are positional. The header row stores the picker's actual date, not the
        ' year-shifted one used for numbering, and ends with two constant 1 flags.
        cmd.CommandText = "INSERT INTO TRANSFEROUT VALUES('" & TfrNum & "',@Date,@Name,@Contact,@Address,@Area, '" & strPrefix & "',1,1)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Date", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        ' Any existing shipping and item rows under this number are removed first, so the inserts
        ' below are the only rows for it.
        cmd.CommandText = "DELETE FROM TRANSFEROUTSHIP WHERE TfrNumber LIKE '" & TfrNum & "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        If cmbShipName.Text.Trim <> "" Then
            ' The shipping mode is 1 for air, 2 for sea, and 0 when neither is checked. A shipping
            ' row is written only when a shipping name is given.
            Dim smode As Integer = 0
            If btnShipAir.Checked = True Then
                smode = 1
            ElseIf btnShipSea.Checked = True Then
                smode = 2
            End If

            cmd.CommandText = "INSERT INTO TRANSFEROUTSHIP VALUES('" & TfrNum & "',@ShipName,@ShipContact,@ShipTIN,@ShipVehicle," & smode & ",@ShipAddress,@ShipArea)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ShipName", cmbShipName.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipContact", txtShipContact.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipTIN", txtShipTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipVehicle", txtShipVehicle.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipAddress", txtShipAddress.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipArea", cmbShipArea.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If

        cmd.Parameters.Clear()
        cmd.CommandText = "DELETE FROM TRANSFEROUTITEMS WHERE TfrNumber LIKE '" & TfrNum & "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Numeric cells lose their commas and go through Val before being inserted as literals, so
        ' non-numeric text is stored as 0. Cells 1 to 5 and 7 are sent as text parameters.
        For i = 0 To dgbill.RowCount - 1
            If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                With dgbill.Rows(i)
                    cmd.CommandText = "INSERT INTO TRANSFEROUTITEMS(TfrNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,VATPercent,CessPercent,UnitValue) VALUES('" & TfrNum _
                        & "',@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," _
                        & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) _
                         & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & ")"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        ' Pending dgAdd quantities are taken off Stock and dgDeduct quantities added back, matched
        ' exactly on code and batch. Only Stock changes, although StockCheck reads Stock plus
        ' OStock, and rows with a blank code are skipped.
        For i = 0 To dgAdd.Rows.Count - 1
            If dgAdd.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        For i = 0 To dgDeduct.Rows.Count - 1
            If dgDeduct.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        ' All statements run in one transaction, committed here. An error partway through leaves
        ' it uncommitted, so closing the connection rolls back the earlier inserts and stock changes.
        tran.Commit()
        Finally
            ' Closing in Finally also runs when a statement fails. That happens after any rollback
            ' is triggered, and before the form is updated.
            conn.Close()
        End Try
        ' These steps run only when the save succeeded. The picker is then bounded to the
        ' financial year of the entry date, up to the end of that day; for example, a 10 Jan 2025
        ' entry allows dates from 01 April 2024 to 10 Jan 2025 23:59:59.
        menuDelete.Enabled = True

        dtDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
    End Sub

End Class
