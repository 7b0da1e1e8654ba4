' Saves, updates and prints production entries for a Windows form. menuSave_Click checks the
' header fields. It then calls saver for a new entry (updt = 0) or updater for an existing one
' (updt = 1), and sets updt to 1 so that later saves of the same entry go through updater. saver
' and updater each open their own connection and run every write in one SQL transaction that is
' committed last; if anything throws, Commit is skipped and closing the connection in Finally
' rolls the work back. Both methods share the form-level ProNum, which saver assigns and updater
' uses to find its rows. printer reads its settings from FORMATPRINT, turns dgbill into a
' DataTable, and then prints, previews or exports the report to PDF.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Production
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With type 1 the report is printed or previewed, and the header lines are filled only when
    ''' HeaderInvoice is 1. Any other type exports a PDF that always carries the five header lines.
    ''' </summary>
    Private Sub printer(ByVal type As Integer)
        Dim dBillTable As New DataTable
        Dim BillConnection As New SqlConnection
        ' Serial number for the report rows. It counts only the rows actually added, so skipped
        ' grid rows leave no gaps in the numbering.
        Dim sino As Integer = 1
        Dim line1, line2, line3, line4, line5, strDotMatrix, prntPreview As String
        Dim BillCommand As SqlCommand
        Dim BillReport As ReportDocument
        Dim BillReader As SqlDataReader
        Dim strSignature, strBillSize As String
        Dim strDeclaration(100) As String
        Dim strBillDeclaration As String
        Dim CtrPrint As Integer = 0

        '/retriving from printSetup
        BillConnection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        BillConnection.Open()
        BillCommand = BillConnection.CreateCommand
        BillCommand.CommandText = "SELECT * FROM FORMATPRINT"
        BillReader = BillCommand.ExecuteReader
        BillCommand.Dispose()
        ' Only the first FORMATPRINT row is used. If the table is empty, Read returns False and
        ' the Item reads below throw.
        BillReader.Read()

        ' A printed copy honours the HeaderInvoice switch, while the exported copy always gets H1
        ' to H5.
        If type = 1 Then
            If BillReader.Item("HeaderInvoice") = 1 Then
                line1 = BillReader.Item("H1").ToString
                line2 = BillReader.Item("H2").ToString
                line3 = BillReader.Item("H3").ToString
                line4 = BillReader.Item("H4").ToString
                line5 = BillReader.Item("H5").ToString
            Else
                line1 = ""
                line2 = ""
                line3 = ""
                line4 = ""
                line5 = ""
            End If
        Else
            line1 = BillReader.Item("H1").ToString
            line2 = BillReader.Item("H2").ToString
            line3 = BillReader.Item("H3").ToString
            line4 = BillReader.Item("H4").ToString
            line5 = BillReader.Item("H5").ToString
        End If
        strDotMatrix = BillReader.Item("Attributes").ToString
        strBillDeclaration = BillReader.Item("EstFooter").ToString
        strSignature = BillReader.Item("Signature").ToString
        strBillSize = BillReader.Item("BillSize").ToString
        prntPreview = BillReader.Item("PrintPreview").ToString
        ' Every setting has been copied into locals, so the reader and connection can close before
        ' the report is built.
        BillReader.Close()
        BillConnection.Close()

        ' Rows.Add below fills these twelve columns by position, so their order must match the
        ' argument order of that call.
        With dBillTable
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
        ' A row whose first cell is Nothing is skipped. In any kept row, a Nothing in one of the
        ' cells used below throws on ToString.
        For Each row As DataGridViewRow In dgbill.Rows
            If IsNothing(row.Cells(0).Value) = False Then
                ' Field1 joins cells 1 and 2 with a line break and adds cell 3 after a tab. Field2
                ' to Field9 take cells 5 to 12, and Field10 and Field11 take cells 14 and 15, so
                ' cells 4 and 13 never reach the report.
                dBillTable.Rows.Add(sino, row.Cells(1).Value.ToString & vbNewLine & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, _
                                    row.Cells(8).Value.ToString, row.Cells(9).Value.ToString, row.Cells(10).Value.ToString, row.Cells(11).Value.ToString, row.Cells(12).Value.ToString, _
                                    row.Cells(14).Value.ToString, row.Cells(15).Value.ToString)
                sino = sino + 1
            End If
        Next
        BillReport = New CrPrintBillCOTSmall
        BillReport.SetDataSource(dBillTable)

        BillReport.SetParameterValue("line1", line1)
        BillReport.SetParameterValue("line2", line2)
        BillReport.SetParameterValue("line3", line3)
        BillReport.SetParameterValue("line4", line4)
        BillReport.SetParameterValue("line5", line5)
        BillReport.SetParameterValue("cur", cur)
        BillReport.SetParameterValue("GstVat", strGstVat)

        '/billing date
        BillReport.SetParameterValue("billtype", "TRANSFER-OUT")
        ' Uses a 12-hour clock with seconds and an AM/PM marker, e.g. "Time : 05 Mar … 02:07:09
        ' PM" with the year after the month.
        BillReport.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMM yyyy hh:mm:ss tt"))

        '/billing no
        BillReport.SetParameterValue("billno", "Entry No. : " & lblbillno.Text.Trim)
        ' The label text is passed untrimmed here, while the billno parameter above trims it.
        BillReport.SetParameterValue("BillBarNo", lblbillno.Text)
        BillReport.SetParameterValue("UserName", UserName)
        BillReport.SetParameterValue("Signature", strSignature)


        ' The totals come from the first row of the footer grid, so footer must hold at least one
        ' row or Rows(0) throws.
        BillReport.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value.ToString)
        BillReport.SetParameterValue("TotStockVal", footer.Rows(0).Cells(14).Value.ToString)
        BillReport.SetParameterValue("TotResaleVal", footer.Rows(0).Cells(15).Value.ToString)

        '/papersize selection
        If strBillSize = "A4" Then
            ' A BillSize of A6 maps to the C6 envelope size. Any value not listed leaves the paper
            ' size defined in the report unchanged.
            BillReport.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf strBillSize = "A5" Then
            BillReport.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf strBillSize = "A6" Then
            BillReport.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
        ElseIf strBillSize = "B5" Then
            BillReport.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf strBillSize = "Default" Then
            BillReport.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If


        If type = 1 Then
            If prntPreview = "No" Then
                ' Prints one uncollated copy, up to the last page number that the format engine
                ' computes for the report.
                BillReport.PrintToPrinter(1, False, 0, BillReport.FormatEngine.GetLastPageNumber((New ReportPageRequestContext)))
            Else
                ' The preview dialog is modal. Disposing the default form instance afterwards
                ' makes the next access create a fresh one.
                PrintBill.crvbill.ReportSource = BillReport
                PrintBill.ShowDialog()
                PrintBill.Dispose()
            End If
        Else
            With FolderExport
                .Description = "Browse the Target location and press OK to export the Production."
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file is named Production_<entry number>_<item name>.pdf. Commas,
                    ' slashes, backslashes and dots are stripped from the name, so "Cake 1/2 kg."
                    ' becomes "Cake 12 kg" and the path keeps a single extension.
                    BillReport.ExportToDisk(ExportFormatType.PortableDocFormat, .SelectedPath & "\Production_" & lblbillno.Text.Trim & "_" & cmbcat.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                End If
            End With
        End If
        ' Runs on every branch, including a cancelled folder dialog, so the report is always
        ' released.
        BillReport.Close()
        BillReport.Dispose()
    End Sub
    ''' <summary>
    ''' Inserts a new production entry under a freshly generated number. Stock for the produced item
    ''' is added only when Completion is 1 and BoolCompleted is False.
    ''' </summary>
    Private Sub saver(ByVal Completion As Integer)
        Dim billtype As String = ""
        Dim BillConnection As New SqlConnection
        Dim BillCommand As SqlCommand
        ' A copy of the chosen date, so the year shift below does not touch the date saved with
        ' the entry.
        Dim dtDateNow As DateTime = dtDate.Value
        Dim ctr As Integer = 0
        Dim lastnum As Long = 0

        BillConnection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        BillConnection.Open()
        Dim BillTransaction As SqlTransaction = BillConnection.BeginTransaction
        Try
        BillCommand = BillConnection.CreateCommand
        BillCommand.Transaction = BillTransaction
        '/generating the billno
        If Month(dtDateNow) < 4 Then dtDateNow = dtDateNow.AddYears(-1)
        ' The number prefix is the financial year starting in April. A date in January to March of
        ' year Y is first moved back to Y-1, so a February date in year Y gets the prefix Y-1.
        BillCommand.CommandText = "SELECT MAX(ProNumber) AS ProNumber FROM PRODUCTION WHERE ProNumber LIKE '" & Year(dtDateNow).ToString & "%' ORDER BY ProNumber DESC"
        Dim BillReader As SqlDataReader = BillCommand.ExecuteReader
        BillCommand.Dispose()
        ' This default is kept when no number exists yet for the year, because MAX then returns
        ' NULL.
        ProNum = "000001"
        If BillReader.Read = True Then
            If IsDBNull(BillReader("ProNumber")) = False Then
                ' Takes the last six digits of the highest number, adds one and left-pads with
                ' zeros to six digits. For example, a maximum of 2024000041 gives 42, then
                ' "000042", then ProNum "2024000042". A value of 999999 becomes the seven-digit
                ' 1000000 and gets no padding.
                ProNum = (Long.Parse(Microsoft.VisualBasic.Right(BillReader("ProNumber").ToString, 6)) + 1).ToString
                ctr = Len(ProNum)
                Do Until ctr > 5
                    ProNum = "0" & ProNum
                    ctr = ctr + 1
                Loop
            End If
        End If
        BillReader.Close()
        ProNum = Year(dtDateNow).ToString & ProNum
        ' The label shows strPrefix and the last eight characters, so "2024000042" is displayed
        ' after the prefix as "24000042".
        lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(ProNum, 8)

        ' No column list is given, so the parameters and the literal values fill PRODUCTION's
        ' columns by position, and the table's column order must match.
        BillCommand.CommandText = "INSERT INTO PRODUCTION VALUES(@ProNum,@BillTime,@ItemCode,@Name,@ItemSpec,@Batch,@Qty,@Unit,@UnitValue,@Prefix,1,1,@ProductionStatus,0)"
        BillCommand.Parameters.Clear()
        BillCommand.Parameters.AddWithValue("@ProNum", ProNum)
        BillCommand.Parameters.AddWithValue("@BillTime", dtDate.Value)
        BillCommand.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
        BillCommand.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
        BillCommand.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim)
        BillCommand.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
        ' Commas are removed before Val, so "1,250.50" gives 1250.5. Text that is not numeric
        ' gives 0.
        BillCommand.Parameters.AddWithValue("@Qty", Val(txtQty.Text.Trim.Replace(",", "")))
        BillCommand.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        BillCommand.Parameters.AddWithValue("@UnitValue", Val(txtValue.Text.Trim.Replace(",", "")))
        BillCommand.Parameters.AddWithValue("@Prefix", strPrefix)
        BillCommand.Parameters.AddWithValue("@ProductionStatus", cmbProductionStatus.Text.Trim)
        BillCommand.ExecuteNonQuery()
        BillCommand.Dispose()

        BillCommand.Parameters.Clear()
        ' Clears any items stored under this number before reinserting them, so PRODUCTIONITEMS
        ' always mirrors dgbill. For a new number nothing matches.
        BillCommand.CommandText = "DELETE FROM PRODUCTIONITEMS WHERE ProNumber LIKE '" & ProNum & "'"
        BillCommand.ExecuteNonQuery()
        BillCommand.Dispose()

        '/saving bill items
        For ctr = 0 To dgbill.RowCount - 1
            ' Rows with an empty first cell are skipped, the same rule printer uses.
            If IsNothing(dgbill.Rows(ctr).Cells(0).Value) = False Then
                With dgbill.Rows(ctr)
                    BillCommand.CommandText = "INSERT INTO PRODUCTIONITEMS(ProNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,UnitValue) VALUES(@ProNum,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@UnitValue)"
                    BillCommand.Parameters.Clear()
                    BillCommand.Parameters.AddWithValue("@ProNum", ProNum)
                    BillCommand.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    BillCommand.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@UnitValue", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                End With
                BillCommand.ExecuteNonQuery()
                BillCommand.Dispose()
            End If
        Next
        ' Adds UnitValue × Qty to the produced item's batch, so a value of 2 and a quantity of 50
        ' adds 100, and then marks the entry complete. The BoolCompleted check keeps an entry that
        ' is already complete from adding stock twice. menuSave_Click passes 0, so the save shown
        ' here skips this branch.
        If Completion = 1 And BoolCompleted = False Then
            '/updating item
            BillCommand.CommandText = "UPDATE ITEMS SET Stock=Stock+@Stock WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            BillCommand.Parameters.Clear()
            BillCommand.Parameters.AddWithValue("@Stock", Val(txtValue.Text.Trim.Replace(",", "")) * Val(txtQty.Text.Trim.Replace(",", "")))
            BillCommand.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
            BillCommand.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
            BillCommand.ExecuteNonQuery()
            BillCommand.Dispose()

            BillCommand.Parameters.Clear()
            BillCommand.CommandText = "UPDATE PRODUCTION SET Completion=1 WHERE ProNumber LIKE '" & ProNum & "'"
            BillCommand.ExecuteNonQuery()
            BillCommand.Dispose()
        End If
        '/updating item stock (decrease stock)
        For ctr = 0 To dgAdd.Rows.Count - 1
            ' Each dgAdd row subtracts the quantity in cell 2 from the item and batch in cells 0
            ' and 1. Rows with a blank code are ignored.
            If dgAdd.Rows(ctr).Cells(0).Value.ToString.Trim <> "" Then
                BillCommand.CommandText = "UPDATE ITEMS SET Stock=Stock-@Stock WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                BillCommand.Parameters.Clear()
                BillCommand.Parameters.AddWithValue("@Stock", Val(dgAdd.Rows(ctr).Cells(2).Value.ToString.Trim.Replace(",", "")))
                BillCommand.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(ctr).Cells(0).Value.ToString)
                BillCommand.Parameters.AddWithValue("@Batch", dgAdd.Rows(ctr).Cells(1).Value.ToString)
                BillCommand.ExecuteNonQuery()
                BillCommand.Dispose()
            End If
        Next

        '/updating item stock (increase stock)
        For ctr = 0 To dgDeduct.Rows.Count - 1
            ' Each dgDeduct row adds its cell 2 quantity back to the item and batch in cells 0 and
            ' 1.
            If dgDeduct.Rows(ctr).Cells(0).Value.ToString.Trim <> "" Then
                BillCommand.CommandText = "UPDATE ITEMS SET Stock=Stock+@Stock WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                BillCommand.Parameters.Clear()
                BillCommand.Parameters.AddWithValue("@Stock", Val(dgDeduct.Rows(ctr).Cells(2).Value.ToString.Replace(",", "")))
                BillCommand.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(ctr).Cells(0).Value.ToString)
                BillCommand.Parameters.AddWithValue("@Batch", dgDeduct.Rows(ctr).Cells(1).Value.ToString)
                BillCommand.ExecuteNonQuery()
                BillCommand.Dispose()
            End If
        Next

        ' Reached only if every statement above succeeded. Otherwise the exception skips Commit
        ' and propagates after Finally.
        BillTransaction.Commit()
        Finally
            BillConnection.Close()
        End Try
        ' These form updates run only after a successful commit, because an exception leaves the
        ' method at Finally.
        menuDelete.Enabled = True

        dtDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' Limits the date picker to the end of the chosen day. The string is converted to a Date
        ' implicitly.
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        If dtDate.Value.Month < 4 Then
            ' The minimum is 1 April of the entry's financial year, e.g. a date in March of year Y
            ' allows nothing before 1 April of Y-1. This keeps edits to the date inside the year
            ' that the number's prefix stands for.
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If

    End Sub
    ''' <summary>
    ''' Save menu handler. It confirms an empty list, checks the required header fields, and then
    ''' routes to saver or updater.
    ''' </summary>
    Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click
        ' An empty item list is allowed, but only after the user confirms.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If

        ' The fields are checked in order. Only the first blank one is reported and focused, and
        ' the save stops there.
        If txtBarCode.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Item Code field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation")
            txtBarCode.Focus()
            Exit Sub
        ElseIf cmbcat.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Item Name field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation")
            cmbcat.Focus()
            Exit Sub
        ElseIf cmbItemSpec.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Item Specification field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation")
            cmbItemSpec.Focus()
            Exit Sub
        ElseIf cmbUnit.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Unit field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation")
            cmbUnit.Focus()
            Exit Sub
        End If

        ' With any updt value other than 0 or 1, nothing is written, yet the lines below still run
        ' and report success.
        If updt = 0 Then
            saver(0)
        ElseIf updt = 1 Then
            updater(0)
        End If

        updt = 1
        ' The adjustment grids are cleared after a save so that the next save does not apply their
        ' stock changes again. If saver or updater throws, these lines are skipped and the rows
        ' stay.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        MsgBox("Entry saved successfully.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Saved")
    End Sub
    ''' <summary>
    ''' Rewrites the header and items of the entry stored under ProNum. Stock is changed only when
    ''' that entry's Present value reads true.
    ''' </summary>
    Private Sub updater(ByVal Completion As Integer)
        Dim BillConnection As New SqlConnection
        Dim BillCommand As SqlCommand
        Dim ctr As Integer


        BillConnection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        BillConnection.Open()
        Dim BillTransaction As SqlTransaction = BillConnection.BeginTransaction
        Try
        BillCommand = BillConnection.CreateCommand
        BillCommand.Transaction = BillTransaction

        ' ProNumber itself is left unchanged, so the saved number and its year prefix stay fixed
        ' on edit.
        BillCommand.CommandText = "UPDATE PRODUCTION SET BillTime=@BillTime, ItemCode=@ItemCode, Name=@Name, ItemSpec=@ItemSpec, Batch=@Batch, Qty=@Qty, Unit=@Unit, UnitValue=@UnitValue, ProductionStatus=@ProductionStatus WHERE ProNumber LIKE '" & ProNum & "'"
        BillCommand.Parameters.Clear()
        ' The time goes to the server as a date, as the insert sends it.
        BillCommand.Parameters.AddWithValue("@BillTime", dtDate.Value)
        BillCommand.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
        BillCommand.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
        BillCommand.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim)
        BillCommand.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
        BillCommand.Parameters.AddWithValue("@Qty", Val(txtQty.Text.Trim.Replace(",", "")))
        BillCommand.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        BillCommand.Parameters.AddWithValue("@UnitValue", Val(txtValue.Text.Trim.Replace(",", "")))
        BillCommand.Parameters.AddWithValue("@ProductionStatus", cmbProductionStatus.Text.Trim)
        BillCommand.ExecuteNonQuery()
        BillCommand.Dispose()

        BillCommand.Parameters.Clear()
        ' Deletes and reinserts the items, as saver does, so rows removed from dgbill disappear
        ' from the table too.
        BillCommand.CommandText = "DELETE FROM PRODUCTIONITEMS WHERE ProNumber LIKE '" & ProNum & "'"
        BillCommand.ExecuteNonQuery()
        BillCommand.Dispose()

        '/saving bill items
        For ctr = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows(ctr).Cells(0).Value) = False Then
                With dgbill.Rows(ctr)
                    BillCommand.CommandText = "INSERT INTO PRODUCTIONITEMS(ProNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,UnitValue) VALUES(@ProNum,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@UnitValue)"
                    BillCommand.Parameters.Clear()
                    BillCommand.Parameters.AddWithValue("@ProNum", ProNum)
                    BillCommand.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    BillCommand.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@UnitValue", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                End With
                BillCommand.ExecuteNonQuery()
                BillCommand.Dispose()
            End If
        Next
        BillCommand.Parameters.Clear()
        ' Read on the same connection and transaction as the writes above. If no row is found,
        ' boolPresent stays False.
        BillCommand.CommandText = "SELECT Present FROM PRODUCTION WHERE ProNumber LIKE '" & ProNum & "'"
        Dim BillReader As SqlDataReader = BillCommand.ExecuteReader
        BillCommand.Dispose()
        Dim boolPresent As Boolean = False
        If BillReader.Read Then boolPresent = CBool(BillReader.Item("Present"))
        BillReader.Close()

        ' When Present is false, the entry and its items are still rewritten, but no stock is
        ' added or subtracted.
        If boolPresent = True Then
            ' Same completion rule as in saver: the produced quantity times its value is added
            ' once, and the entry is marked complete.
            If Completion = 1 And BoolCompleted = False Then
                '/updating item
                BillCommand.CommandText = "UPDATE ITEMS SET Stock=Stock+@Stock WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                BillCommand.Parameters.Clear()
                BillCommand.Parameters.AddWithValue("@Stock", Val(txtValue.Text.Trim.Replace(",", "")) * Val(txtQty.Text.Trim.Replace(",", "")))
                BillCommand.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
                BillCommand.Parameters.AddWithValue("@Batch", lblBatch.Text.Trim)
                BillCommand.ExecuteNonQuery()
                BillCommand.Dispose()

                BillCommand.Parameters.Clear()
                BillCommand.CommandText = "UPDATE PRODUCTION SET Completion=1 WHERE ProNumber LIKE '" & ProNum & "'"
                BillCommand.ExecuteNonQuery()
                BillCommand.Dispose()
            End If
            '/updating item stock (decrease stock)
            For ctr = 0 To dgAdd.Rows.Count - 1
                If dgAdd.Rows(ctr).Cells(0).Value.ToString.Trim <> "" Then
                    BillCommand.CommandText = "UPDATE ITEMS SET Stock=Stock-@Stock WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    BillCommand.Parameters.Clear()
                    BillCommand.Parameters.AddWithValue("@Stock", Val(dgAdd.Rows(ctr).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    BillCommand.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(ctr).Cells(0).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Batch", dgAdd.Rows(ctr).Cells(1).Value.ToString)
                    BillCommand.ExecuteNonQuery()
                    BillCommand.Dispose()
                End If
            Next

            '/updating item stock (increase stock)
            For ctr = 0 To dgDeduct.Rows.Count - 1
                If dgDeduct.Rows(ctr).Cells(0).Value.ToString.Trim <> "" Then
                    BillCommand.CommandText = "UPDATE ITEMS SET Stock=Stock+@Stock WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    BillCommand.Parameters.Clear()
                    BillCommand.Parameters.AddWithValue("@Stock", Val(dgDeduct.Rows(ctr).Cells(2).Value.ToString.Replace(",", "")))
                    BillCommand.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(ctr).Cells(0).Value.ToString)
                    BillCommand.Parameters.AddWithValue("@Batch", dgDeduct.Rows(ctr).Cells(1).Value.ToString)
                    BillCommand.ExecuteNonQuery()
                    BillCommand.Dispose()
                End If
            Next
        End If
        ' All updates take effect together here. A failure before this point leaves the database
        ' as it was.
        BillTransaction.Commit()
        Finally
            BillConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Calls NewEntry only after the user confirms that the current fields may be cleared.
    ''' </summary>
    Private Sub menuRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRe.Click
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub
End Class
