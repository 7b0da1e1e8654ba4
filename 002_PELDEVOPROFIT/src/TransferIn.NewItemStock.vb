' Handles saving a transfer-in entry: it checks each line item against the item master and keeps
' the ITEMS, INVDEF and UNITS tables in step with it, then runs the save menu and prints or
' exports the entry through a Crystal report. NewItemStockAdder is called per item and returns a
' status code that the caller can use to refresh its item list. menuPSave_Click calls saver or
' updater based on updt, sets updt to 1 and then calls printer(1). printer reads the layout
' settings from the first FORMATPRINT row, builds a twelve-column DataTable from dgbill, and
' prints, previews or exports it as PDF.
Imports System.Data.SqlClient
Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

#Region "SaveItem Segment"
    ''' <summary>
    ''' Returns 2 when validation fails or the user declines a prompt, and 1 otherwise, including
    ''' when nothing is written. If both iCode and iSpec are empty, no query runs and the result is
    ''' 1. unitVal of 0 or 1 selects the ITEMS path; any other value selects the UNITS path, which
    ''' only checks and updates prices. DntMsg set to True answers the "new item" and "new batch"
    ''' prompts with Yes without showing them, but the price-change prompts are still shown.
    ''' </summary>
    Public Function NewItemStockAdder(ByVal iCode As String, ByVal iName As String, ByVal iSpec As String, ByVal iGroup As String, ByVal iBatch As String, ByVal iHSN As String, ByVal iUnit As String, ByVal iVAT As Double, ByVal iCess As Double, ByVal iPRate As Double, ByVal iSRate As Double, ByVal iMRP As Double, ByVal DntMsg As Boolean, ByVal unitVal As Double, ByVal isFree As Boolean) As Integer
        ' A code and a specification must be given together, so if only one of them is filled in,
        ' the method stops here before it opens a connection.
        If iSpec <> "" And iCode = "" Then
            MsgBox("Please do not leave the ItemCode field blank as Specification is mentioned.", MsgBoxStyle.Exclamation, "Alert")
            Return 2
        End If
        If iCode <> "" And iSpec = "" Then
            MsgBox("Please do not leave the Specification field blank as ItemCode is mentioned.", MsgBoxStyle.Exclamation, "Alert")
            Return 2
        End If
        Dim conAuto As New SqlConnection
        conAuto.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        conAuto.Open()
        Dim cmdAuto As SqlCommand
        cmdAuto = conAuto.CreateCommand
        Dim autoreader As SqlDataReader
        ' Starts at 1, so the isFree branches and the "no UNITS row found" case still return 1
        ' without changing any row.
        Dim returnVal As Integer = 1
        If iSpec <> "" And iCode = "" Then
            MsgBox("Don't leave Item Code field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbSearch.Focus()
            returnVal = 0
        ElseIf iSpec <> "" Then
            If unitVal = 1 Or unitVal = 0 Then
                ' LIKE with the raw code has no wildcards added, so it behaves as an exact match
                ' unless the code itself contains % or _.
                cmdAuto.CommandText = "SELECT ItemCode,Name,ItemSpec FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                autoreader = cmdAuto.ExecuteReader
                cmdAuto.Dispose()
                If autoreader.Read Then
                    ' The comparison uses UCase on both sides, so "Soap" and "SOAP" match. An
                    ' existing code with a different name or spec is rejected and nothing is
                    ' written.
                    If UCase(autoreader.Item("Name").ToString) <> UCase(iName) Or UCase(autoreader.Item("ItemSpec").ToString) <> UCase(iSpec) Then
                        MsgBox("Item Name, Item Specification and ItemCode are not matching.", MsgBoxStyle.Exclamation, "Validation")
                        Return 2
                    End If
                    autoreader.Close()
                    cmdAuto.Parameters.Clear()
                    ' The second lookup narrows to the batch. A Nothing batch becomes an empty
                    ' string, so it matches only rows whose Batch is empty.
                    cmdAuto.CommandText = "SELECT ItemCode,Name,ItemSpec,ItemGroup,VAT,PurchasePrice,SalesPrice,MRP,HSN,Cess FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                    cmdAuto.Parameters.AddWithValue("@Batch", If(iBatch, ""))
                    autoreader = cmdAuto.ExecuteReader
                    cmdAuto.Dispose()
                    If autoreader.Read Then
                        If isFree = False Then
                            Dim GrpChk As String = autoreader.Item("ItemGroup").ToString
                            Dim mrpchk As Double = autoreader.Item("MRP")
                            Dim purchasepricechk As Double = autoreader.Item("PurchasePrice")
                            Dim salespricechk As Double = autoreader.Item("SalesPrice")
                            Dim Vatchk As Double = autoreader.Item("VAT")
                            Dim Cesschk As Double = autoreader.Item("Cess")
                            Dim HSNchk As String = autoreader.Item("HSN")
                            autoreader.Close()
                            ' Any single difference starts the update prompt. For example, a
                            ' stored MRP of 50 against an iMRP of 55 asks the user before the
                            ' group, rates, tax and HSN of that code and batch are overwritten.
                            If purchasepricechk <> iPRate Or salespricechk <> iSRate Or mrpchk <> iMRP Or Vatchk <> iVAT Or HSNchk <> iHSN Or Cesschk <> iCess Or GrpChk <> iGroup Then
                                If MsgBox("The Prices, Group or HSN look different. Are you sure want to update it in stock?", MsgBoxStyle.YesNo, "Update Stock") = MsgBoxResult.Yes Then
                                    cmdAuto.Parameters.Clear()
                                    cmdAuto.CommandText = "UPDATE ITEMS SET ItemGroup=@ItemGroup, PurchasePrice=@PRate, SalesPrice=@SRate, MRP=@MRP, VAT=@VAT, Cess=@Cess, HSN=@HSN WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                                    cmdAuto.Parameters.AddWithValue("@ItemGroup", If(iGroup, ""))
                                    cmdAuto.Parameters.AddWithValue("@PRate", iPRate)
                                    cmdAuto.Parameters.AddWithValue("@SRate", iSRate)
                                    cmdAuto.Parameters.AddWithValue("@MRP", iMRP)
                                    cmdAuto.Parameters.AddWithValue("@VAT", iVAT)
                                    cmdAuto.Parameters.AddWithValue("@Cess", iCess)
                                    cmdAuto.Parameters.AddWithValue("@HSN", If(iHSN, ""))
                                    cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                                    cmdAuto.Parameters.AddWithValue("@Batch", If(iBatch, ""))
                                    cmdAuto.ExecuteNonQuery()
                                    cmdAuto.Dispose()
                                End If
                            End If
                            ' This is 1 whether or not the user agreed to the update, so refusing
                            ' an update does not block the line.
                            returnVal = 1
                        Else
                            'Do not perform any task. Return 1 to refresh the Item list in auto complete.
                        End If
                    Else
                        ' The item code exists, but this batch does not, so it is handled as a new
                        ' batch row of a known item.
                        autoreader.Close()
                        Dim msgVal1 As MsgBoxResult
                        If DntMsg = True Then
                            msgVal1 = vbYes
                        Else
                            msgVal1 = MsgBox("This looks like a new Batch to the Stock. Are you sure want to add it?", MsgBoxStyle.YesNo, "New Item")
                        End If
                        If msgVal1 = vbYes Then
                            cmdAuto.Parameters.Clear()
                            ' The positional VALUES list depends on the ITEMS column order.
                            ' @ItemCode and @SRate each fill two columns, and the literal
                            ' constants fill the remaining columns for a new row.
                            cmdAuto.CommandText = "INSERT INTO ITEMS VALUES(@ItemCode,@Name,@ItemSpec, @ItemGroup, @HSN, @Unit,@VAT,@Cess,@PRate,@SRate,@MRP, 0, 0, 0, 0, 0, 1,@Batch,@ItemCode,@SRate,1,'')"
                            cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                            cmdAuto.Parameters.AddWithValue("@Name", If(iName, ""))
                            cmdAuto.Parameters.AddWithValue("@ItemSpec", iSpec)
                            cmdAuto.Parameters.AddWithValue("@ItemGroup", If(iGroup, ""))
                            cmdAuto.Parameters.AddWithValue("@HSN", If(iHSN, ""))
                            cmdAuto.Parameters.AddWithValue("@Unit", If(iUnit, ""))
                            cmdAuto.Parameters.AddWithValue("@VAT", iVAT)
                            cmdAuto.Parameters.AddWithValue("@Cess", iCess)
                            cmdAuto.Parameters.AddWithValue("@PRate", iPRate)
                            cmdAuto.Parameters.AddWithValue("@SRate", iSRate)
                            cmdAuto.Parameters.AddWithValue("@MRP", iMRP)
                            cmdAuto.Parameters.AddWithValue("@Batch", If(iBatch, ""))
                            cmdAuto.ExecuteNonQuery()
                            cmdAuto.Dispose()
                            ' Parameters are not cleared after the ITEMS insert, so this statement
                            ' reuses @Name, @HSN, @PRate, @SRate, @MRP, @Unit, @VAT and @Cess from
                            ' it. Clearing the parameters before this line would leave them
                            ' undefined. A row is added only when no INVDEF row already has that
                            ' name.
                            cmdAuto.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(@Name, @HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,0)"
                            cmdAuto.ExecuteNonQuery()
                            cmdAuto.Dispose()
                            returnVal = 1
                        Else
                            ' 2 tells the caller that the user declined to add the batch.
                            returnVal = 2
                        End If
                    End If
                Else
                    ' No ITEMS row has this code, so the whole item is new. The insert below
                    ' matches the new-batch insert, including the reused parameters in the INVDEF
                    ' step.
                    autoreader.Close()
                    Dim msgVal As MsgBoxResult
                    If DntMsg = True Then
                        msgVal = vbYes
                    Else
                        msgVal = MsgBox("This looks like a new Item to the Stock. Are you sure want to add it?", MsgBoxStyle.YesNo, "New Item")
                    End If
                    If msgVal = vbYes Then
                        cmdAuto.Parameters.Clear()
                        cmdAuto.CommandText = "INSERT INTO ITEMS VALUES(@ItemCode,@Name,@ItemSpec, @ItemGroup, @HSN, @Unit,@VAT,@Cess,@PRate,@SRate,@MRP, 0, 0, 0, 0, 0, 1,@Batch,@ItemCode,@SRate,1,'')"
                        cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                        cmdAuto.Parameters.AddWithValue("@Name", If(iName, ""))
                        cmdAuto.Parameters.AddWithValue("@ItemSpec", iSpec)
                        cmdAuto.Parameters.AddWithValue("@ItemGroup", If(iGroup, ""))
                        cmdAuto.Parameters.AddWithValue("@HSN", If(iHSN, ""))
                        cmdAuto.Parameters.AddWithValue("@Unit", If(iUnit, ""))
                        cmdAuto.Parameters.AddWithValue("@VAT", iVAT)
                        cmdAuto.Parameters.AddWithValue("@Cess", iCess)
                        cmdAuto.Parameters.AddWithValue("@PRate", iPRate)
                        cmdAuto.Parameters.AddWithValue("@SRate", iSRate)
                        cmdAuto.Parameters.AddWithValue("@MRP", iMRP)
                        cmdAuto.Parameters.AddWithValue("@Batch", If(iBatch, ""))
                        cmdAuto.ExecuteNonQuery()
                        cmdAuto.Dispose()
                        cmdAuto.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(@Name, @HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,0)"
                        cmdAuto.ExecuteNonQuery()
                        cmdAuto.Dispose()
                        returnVal = 1
                    Else
                        returnVal = 2
                    End If
                End If
            Else
                If isFree = False Then
                    ' On the UNITS path only the three prices are compared. Group, tax and HSN are
                    ' not checked here.
                    cmdAuto.CommandText = "SELECT ItemCode,PurchasePrice,SalesPrice,MRP FROM UNITS WHERE ItemCode LIKE @ItemCode"
                    cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                    autoreader = cmdAuto.ExecuteReader
                    Dim mrpchk As Double
                    Dim purchasepricechk As Double
                    Dim salespricechk As Double
                    ' If no UNITS row exists for the code, nothing is inserted, and the method
                    ' still reaches returnVal = 1.
                    If autoreader.Read Then
                        mrpchk = autoreader.Item("MRP")
                        purchasepricechk = autoreader.Item("PurchasePrice")
                        salespricechk = autoreader.Item("SalesPrice")
                        autoreader.Close()
                        If purchasepricechk <> iPRate Or salespricechk <> iSRate Or mrpchk <> iMRP Then
                            If MsgBox("The Prices look different. Are you sure want to update it in stock?", MsgBoxStyle.YesNo, "Update Stock") = MsgBoxResult.Yes Then
                                cmdAuto.Parameters.Clear()
                                ' Updates every UNITS row whose code matches, with no batch
                                ' filter, unlike the ITEMS update.
                                cmdAuto.CommandText = "UPDATE UNITS SET PurchasePrice=@PRate, SalesPrice=@SRate, MRP=@MRP WHERE ItemCode LIKE @ItemCode"
                                cmdAuto.Parameters.AddWithValue("@PRate", iPRate)
                                cmdAuto.Parameters.AddWithValue("@SRate", iSRate)
                                cmdAuto.Parameters.AddWithValue("@MRP", iMRP)
                                cmdAuto.Parameters.AddWithValue("@ItemCode", iCode)
                                cmdAuto.ExecuteNonQuery()
                                cmdAuto.Dispose()
                            End If
                        End If
                    End If
                    returnVal = 1
                Else
                    'Do not perform any task. Return 1 to refresh the Item list in auto complete.
                End If
            End If
        End If
        conAuto.Close()
        Return returnVal
    End Function
#End Region

#Region "Menu Segment"
    Private Sub menuPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPSave.Click
        ' An empty grid is allowed if the user confirms it. An empty party name always blocks the
        ' save.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' updt 0 means the entry is new and saver runs; 1 means it was saved before and updater
        ' runs. Any other value skips both, but the entry is still printed.
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        ' Sets updt to 1 after the first save, so later clicks on the same entry go through
        ' updater and do not insert the entry again.
        updt = 1
        ' Prints after the save so that the printed data matches what was just stored. Type 1
        ' selects the print or preview flow, not PDF export.
        printer(1)
        ' Only dgAdd and dgDeduct are cleared here. dgbill is cleared only if NewEntry clears it.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()

        If AutoNewInvoice = True Then
            NewEntry()
        End If
    End Sub
#End Region

#Region "Print Segment"
    ''' <summary>
    ''' type 1 prints or previews the entry; any other value exports a PDF to a folder the user
    ''' chooses.
    ''' </summary>
    Private Sub printer(ByVal type As Integer)
        Dim dtBill As New DataTable
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim i As Integer = 1
        con.Open()
        Dim cmd As SqlCommand
        cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim dr As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' Reads only the first FORMATPRINT row, which holds the print settings for this report.
        dr.Read()
        Dim line1 As String
        Dim line2 As String
        Dim line3 As String
        Dim line4 As String
        Dim line5 As String
        If type = 1 Then
            ' Header lines H1 to H5 go on a printed bill only when HeaderInvoice is 1. An export
            ' always carries them.
            If dr.Item("HeaderInvoice") = 1 Then
                line1 = dr.Item("H1").ToString
                line2 = dr.Item("H2").ToString
                line3 = dr.Item("H3").ToString
                line4 = dr.Item("H4").ToString
                line5 = dr.Item("H5").ToString
            Else
                line1 = ""
                line2 = ""
                line3 = ""
                line4 = ""
                line5 = ""
            End If
        Else
            line1 = dr.Item("H1").ToString
            line2 = dr.Item("H2").ToString
            line3 = dr.Item("H3").ToString
            line4 = dr.Item("H4").ToString
            line5 = dr.Item("H5").ToString
        End If
        Dim attribute As String = dr.Item("Attributes").ToString
        Dim estFooter As String = dr.Item("EstFooter").ToString
        Dim sign As String = dr.Item("Signature").ToString
        Dim size As String = dr.Item("BillSize").ToString
        Dim ppreview As String = dr.Item("PrintPreview").ToString
        dr.Close()
        con.Close()
        ' Twelve untyped columns, Field0 to Field11, filled by position in the row below. Their
        ' order must match the fields that crprintTransfer binds to.
        With dtBill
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
        Dim dr2 As DataGridViewRow
        For Each dr2 In dgbill.Rows
            ' Rows with an empty first cell are skipped, such as the grid's blank new-entry row.
            ' They also do not advance the serial number i.
            If Not IsNothing(dr2.Cells(0).Value) Then
                ' Field0 is the running serial number. Field1 joins cell 1, a line break, cell 2,
                ' a tab and cell 3 into one text. Cells 4 and 13 are not printed. Every other cell
                ' listed must be non-Nothing, because ToString is called on its Value.
                dtBill.Rows.Add(i, dr2.Cells(1).Value.ToString & vbCrLf & dr2.Cells(2).Value.ToString & vbTab & dr2.Cells(3).Value.ToString, dr2.Cells(5).Value.ToString, dr2.Cells(6).Value.ToString, dr2.Cells(7).Value.ToString, dr2.Cells(8).Value.ToString, dr2.Cells(9).Value.ToString, dr2.Cells(10).Value.ToString, dr2.Cells(11).Value.ToString, dr2.Cells(12).Value.ToString, dr2.Cells(14).Value.ToString, dr2.Cells(15).Value.ToString)
                i = i + 1
            End If
        Next
        Dim rptDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument = New crprintTransfer
        rptDoc.SetDataSource(dtBill)
        rptDoc.SetParameterValue("line1", line1)
        rptDoc.SetParameterValue("line2", line2)
        rptDoc.SetParameterValue("line3", line3)
        rptDoc.SetParameterValue("line4", line4)
        rptDoc.SetParameterValue("line5", line5)
        rptDoc.SetParameterValue("cur", cur)
        rptDoc.SetParameterValue("GstVat", strGstVat)
        rptDoc.SetParameterValue("billtype", "TRANSFER-IN")
        ' The date and time come from the dtDate picker, not the system clock, so a back-dated
        ' entry prints its own time.
        rptDoc.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMM yyyy hh:mm:ss tt"))
        rptDoc.SetParameterValue("billno", "Entry No. : " & lblbillno.Text.Trim)
        rptDoc.SetParameterValue("BillBarNo", lblbillno.Text)
        rptDoc.SetParameterValue("patname", cmbname.Text.Trim)
        rptDoc.SetParameterValue("ph", txtcontact.Text.Trim)
        rptDoc.SetParameterValue("address", txtadd.Text.Trim)
        rptDoc.SetParameterValue("UserName", UserName)
        rptDoc.SetParameterValue("Signature", sign)
        ' The totals come from row 0 of the footer grid, in cells 6, 14 and 15, so the footer grid
        ' must have at least one row before printing.
        rptDoc.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value.ToString)
        rptDoc.SetParameterValue("TotStockVal", footer.Rows(0).Cells(14).Value.ToString)
        rptDoc.SetParameterValue("TotResaleVal", footer.Rows(0).Cells(15).Value.ToString)
        If size = "A4" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf size = "A5" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf size = "A6" Then
            ' The "A6" setting is mapped to the envelope C6 paper size. An unrecognised BillSize
            ' leaves the report's own paper size unchanged.
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf size = "B5" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf size = "Default" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        If type = 1 Then
            If ppreview = "No" Then
                ' Prints one uncollated copy from page 0 through the last page, which the format
                ' engine works out for this data.
                rptDoc.PrintToPrinter(1, False, 0, rptDoc.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
            Else
                ' A PrintPreview value other than "No", including an empty one, opens the viewer
                ' dialog. The dialog is disposed after it closes.
                PrintBill.crvbill.ReportSource = rptDoc
                PrintBill.ShowDialog()
                PrintBill.Dispose()
            End If
        Else
            With FolderExport
                .Description = "Browse the Target location and press OK to export the Transfer."
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The file name removes commas, slashes, backslashes and dots from the party
                    ' name. For example, entry 12 for "A.B/C" becomes TransferIn_12_ABC.pdf in the
                    ' chosen folder.
                    rptDoc.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, .SelectedPath & "\TransferIn_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                End If
            End With
        End If
    End Sub
#End Region

End Class
