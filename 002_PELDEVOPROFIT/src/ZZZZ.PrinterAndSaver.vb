' Prints or exports the current tax invoice, and saves it with its customer to the SQL Server
' database. printer reads the layout settings from the first FORMATPRINT row and turns the bill
' grid into a nine-column table. It then picks a Crystal Reports layout by the Attributes value
' and prints, previews or exports the invoice as a PDF. patsaver adds the customer to CLIENTS when
' the name is new. saver numbers the bill by financial year and writes the header, item and
' other-item rows, then adjusts stock, all in one transaction. printer reads lblbillno, which
' saver fills with the new number.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 prints or previews the invoice, and any other value exports it as a PDF. Type also
    ''' decides whether the HeaderInvoice setting can hide the five header lines.
    ''' </summary>
    Private Sub printer(ByVal Type As Integer)

        Dim dt As New DataTable
        Dim con As New SqlConnection
        Dim indexingNO As Integer = 1
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        Dim head1, head2, head3, head4, head5, attributes, footer, signature, billsize, prewview As String

        con.Open()

        Dim cmdF As SqlCommand = con.CreateCommand
        cmdF.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rf As SqlDataReader = cmdF.ExecuteReader
        cmdF.Dispose()
        ' Only the first FORMATPRINT row is used. If the table is empty, the reader has no current
        ' row and the column reads below throw.
        rf.Read()

        ' For printing (Type 1), HeaderInvoice = 1 puts H1 to H5 on the invoice and any other
        ' value blanks them. The PDF export always carries the header lines.
        If Type = 1 Then

            If rf("HeaderInvoice") = 1 Then
                head1 = rf("H1").ToString
                head2 = rf("H2").ToString
                head3 = rf("H3").ToString
                head4 = rf("H4").ToString
                head5 = rf("H5").ToString
            Else
                head1 = ""
                head2 = ""
                head3 = ""
                head4 = ""
                head5 = ""
            End If

        Else
            head1 = rf("H1").ToString
            head2 = rf("H2").ToString
            head3 = rf("H3").ToString
            head4 = rf("H4").ToString
            head5 = rf("H5").ToString
        End If
        attributes = rf("Attributes").ToString
        footer = rf("Footer").ToString
        signature = rf("Signature").ToString
        billsize = rf("BillSize").ToString
        prewview = rf("PrintPreview").ToString


        ' Every setting is copied into a local string first, so the reader and connection can be
        ' closed before the report is built.
        rf.Close()
        con.Close()


        ' Rows.Add fills these columns by position, so the argument order in each Rows.Add call
        ' below is what decides which report field gets which grid cell.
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

        ' The narrow roll layouts pack item, rate, discount and VAT into one multi-line Field1
        ' text. Qty goes to Field3, cell 5 to Field4 and cell 10 to Field8, and the other fields
        ' stay empty.
        If attributes = "Roll Small" Or attributes = "Roll Tiny" Then

            For Each r As DataGridViewRow In dgbill.Rows

                Dim foc As String = ""

                ' Cell 13 holds the item status saved as PStatus. A "Free" row gets a "Free :"
                ' line ahead of its description.
                If r.Cells(13).Value.ToString = "Free" Then
                    foc = "Free :" & vbNewLine
                End If

                ' The Discount line is printed only when cell 7 is non-zero. Commas are stripped
                ' first because Val stops at the first comma, so "1,250" would read as 1 rather
                ' than 1250.
                If Val(r.Cells(7).Value.ToString.Replace(",", "")) <> 0 Then
                    dt.Rows.Add(indexingNO, foc & r.Cells(2).Value.ToString & vbTab & r.Cells(3).Value.ToString & vbNewLine & _
                                "Rate" & "(" & cr & ")" & " : " & r.Cells(6).Value.ToString & vbNewLine & _
                                "Discount" & "(" & cr & ")" & " : " & r.Cells(7).Value.ToString & vbNewLine & _
                                "VAT" & "(" & cr & ")" & " @ " & r.Cells(8).Value.ToString & "%" & " : " & r.Cells(9).Value.ToString, "", _
                                r.Cells(4).Value.ToString, r.Cells(5).Value.ToString, "", "", "", r.Cells(10).Value.ToString)
                Else
                    dt.Rows.Add(indexingNO, foc & r.Cells(2).Value.ToString & vbTab & r.Cells(3).Value.ToString & vbNewLine & _
                                "Rate" & "(" & cr & ")" & " : " & r.Cells(6).Value.ToString & vbNewLine & _
                                "VAT" & "(" & cr & ")" & " @ " & r.Cells(8).Value.ToString & "%" & " : " & r.Cells(9).Value.ToString, "", _
                                r.Cells(4).Value.ToString, r.Cells(5).Value.ToString, "", "", "", r.Cells(10).Value.ToString)
                End If


                indexingNO += 1
            Next
        Else
            ' The wider layouts give each grid cell its own column: cells 4 to 10 map to Field2 to
            ' Field8 in order. indexingNO numbers the rows from 1.
            For Each r As DataGridViewRow In dgbill.Rows

                Dim foc As String = ""

                If r.Cells(13).Value.ToString = "Free" Then
                    foc = "Free :" & vbNewLine
                End If
                dt.Rows.Add(indexingNO, foc & r.Cells(2).Value.ToString & vbTab & r.Cells(3).Value.ToString, _
                           r.Cells(4).Value.ToString, r.Cells(5).Value.ToString, r.Cells(6).Value.ToString, _
                           r.Cells(7).Value.ToString, r.Cells(8).Value.ToString, r.Cells(9).Value.ToString, r.Cells(10).Value.ToString)
                indexingNO += 1
            Next

        End If


        Dim rp As ReportDocument

        ' Each Attributes value selects a report class. Any value not listed here, including
        ' "Maximum", falls back to crprintbillMore.
        If attributes = "Roll Small" Then
            rp = New crprintbillRoll
        ElseIf attributes = "Roll Tiny" Then
            rp = New crprintbillRollTiny
        ElseIf attributes = "Minimum" Then
            rp = New crprintbillLess
        ElseIf attributes = "No VAT-Max" Then
            rp = New crprintCashbillMore
        ElseIf attributes = "Maximum L.Scape" Then
            rp = New CrprintbillMoreLand
        ElseIf attributes = "COT Small" Then
            rp = New CrPrintBillCOTSmall
        ElseIf attributes = "COT Tiny" Then
            rp = New CrPrintBillCOTTiny
        ElseIf attributes = "MRP Max" Then
            rp = New crprintbillMRP
        Else
            rp = New crprintbillMore
        End If

        ' The table built above is the report's only data source. Everything else on the invoice
        ' comes from the parameters that follow.
        rp.SetDataSource(dt)
        rp.SetParameterValue("line1", head1)
        rp.SetParameterValue("line2", head2)
        rp.SetParameterValue("line3", head3)
        rp.SetParameterValue("line4", head4)
        rp.SetParameterValue("line5", head5)
        rp.SetParameterValue("cur", cr)
        rp.SetParameterValue("billtype", "TAX INVOICE")

        ' With a reference number, a shorter label is used so that both numbers fit on one line.
        If txtRefNumber.Text.Trim <> "" Then
            rp.SetParameterValue("billno", "Invc. No. :" & lblbillno.Text & " [Ref. No. :" & txtRefNumber.Text.Trim & "]")
        Else
            rp.SetParameterValue("billno", "Invoice Number : " & lblbillno.Text)
        End If


        rp.SetParameterValue("dateandtime", "Time : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        rp.SetParameterValue("patname", cmbname.Text.Trim)
        rp.SetParameterValue("DistCust", "Customer")

        rp.SetParameterValue("AmountPaidCur", "Amount Paid" & "(" & cr & ")" & " :")
        ' The amount paid is cash plus bank. For example, 500 and 200 print as 700.00.
        rp.SetParameterValue("AmountPaid", FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")), 2))
        rp.SetParameterValue("AmountDueCur", "Amount Due" & "(" & cr & ")" & " :")
        ' The amount due adds the earlier pending balance to the grand total and subtracts both
        ' payments. For example, with DuePending 100, a total of "1,250.00" and payments of 500 +
        ' 200: 100 + 1250 − 700 = 650, which prints as 650.00.
        rp.SetParameterValue("AmountDue", FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), 2))

        rp.SetParameterValue("Discount", txtDiscAll.Text.Trim)
        rp.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)

        ' A non-empty note is printed on its own line above the configured footer.
        If Len(txtNote.Text.Trim) > 0 Then
            rp.SetParameterValue("terms", txtNote.Text & vbNewLine & footer)
        Else
            rp.SetParameterValue("terms", footer)
        End If

        rp.SetParameterValue("Signature", signature)
        rp.SetParameterValue("TIN", txtTIN.Text.Trim)
        rp.SetParameterValue("doc", "Referred By : " & cmbdc.Text.Trim)
        rp.SetParameterValue("ph", txtcontact.Text)
        rp.SetParameterValue("address", "Address : " & txtadd.Text.Trim)
        rp.SetParameterValue("UserName", UserName)

        ' The compact layouts get blank column totals.
        If attributes = "Minimum" Or attributes = "Roll Small" Or attributes = "Roll Tiny" Or attributes = "COT Small" Or attributes = "COT Tiny" Then
            rp.SetParameterValue("TotalRate", "")
            rp.SetParameterValue("TotalVAT", "")
            rp.SetParameterValue("TotalDisc", "")
        ElseIf attributes = "Maximum" Then

        End If

        rp.SetParameterValue("GrdTotal", lblGrdTotal.Text)
        rp.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
        rp.SetParameterValue("ThisIsA", "This is a computer generated invoice.")

        ' A6 is set as the C6 envelope size. An unlisted BillSize leaves the paper size the report
        ' was designed with.
        If billsize = "A4" Then
            rp.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf billsize = "A5" Then
            rp.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf billsize = "A6" Then
            rp.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf billsize = "B5" Then
            rp.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf billsize = "Default" Then
            rp.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If


        If Type = 1 Then

            If prewview = "No" Then
                ' Prints one uncollated copy from page 0 through the last page the report engine
                ' reports. This happens only when PrintPreview is "No"; any other value opens the
                ' preview dialog instead.
                rp.PrintToPrinter(1, False, 0, rp.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
            Else
                ' The preview form is shown modally and disposed once it closes.
                PrintBill.crvbill.ReportSource = rp
                PrintBill.ShowDialog()
                PrintBill.Dispose()
            End If
        Else
            With FolderExport
                .Description = "Browse the Target location and press OK to export the invoice."

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file name uses the eight-character number shown in lblbillno and the
                    ' trimmed customer name, for example INVOICE_23000042_<name>.pdf. If the
                    ' folder dialog is cancelled, nothing is written.
                    rp.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, .SelectedPath & "\" & "INVOICE_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim & ".pdf")
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Makes sure the customer typed on the invoice exists in CLIENTS. It uses its own connection,
    ''' outside the transaction in saver.
    ''' </summary>
    Private Sub patsaver()

        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        ' Check for Clients enteries not found
        cmd.CommandText = "SELECT * FROM CLIENTS WHERE Name LIKE @Name"
        ' The trimmed name is used as a LIKE pattern. With no % or _ in it, this acts as an
        ' equality test under the column's collation, and any % or _ the name contains acts as a
        ' wildcard.
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim r As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' A client row is written only when no existing name matches. Contact, address and TIN of
        ' an existing client are left unchanged. The columns this screen has no field for are
        ' stored empty.
        If r.Read = False Then
            ' The reader must be closed before the insert command can run on the same connection.
            r.Close()
            cmd = con.CreateCommand
            cmd.CommandText = "INSERT INTO CLIENTS(Name,ContactNumber,Address,TIN,Area,PriceMode,CustomerGroup,Note) VALUES(@Name,@Contact,@Address,@TIN,'','','','')"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        con.Close()
    End Sub

    ''' <summary>
    ''' Writes the bill and its stock changes. On success it also updates the form for the saved
    ''' bill. Any database error rolls back every statement and is raised again to the caller.
    ''' </summary>
    Private Sub saver()
        Dim con As New SqlConnection
        Dim i As Integer = 0
        Dim itemCodeNo As Long = 0, billnuminv As String = ""
        Dim dtBill As Date = dtDate.Value

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        con.Open()
        ' All inserts, deletes and stock updates below share this transaction, so a failure part
        ' way leaves no half-saved bill.
        Dim tran As SqlTransaction = con.BeginTransaction()
        Try

        ' Retrieving number of Bill Number 
        Dim cmd As SqlCommand = con.CreateCommand
        ' The same cmd object is reused for every statement, which keeps each one inside the
        ' transaction. A new command made with CreateCommand would need its own Transaction set.
        cmd.Transaction = tran
        ' Bills are numbered per financial year starting in April. For example, 15 Feb 2024 gives
        ' year 2023, and 15 Apr 2024 gives 2024.
        If dtBill.Month < 4 Then
            dtBill = dtBill.AddYears(-1)
        End If
        ' MAX over the year's prefix returns one row. That row is NULL when the year has no bills
        ' yet, which keeps the default "000001".
        cmd.CommandText = "SELECT MAX(BillNumber) AS BillNumber FROM TAXINVOICE WHERE BillNumber LIKE '" & Year(dtBill).ToString & "%' ORDER BY BillNumber DESC"
        Dim r As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        billnum = "000001"
        If r.Read Then
            If Not IsDBNull(r("BillNumber")) Then
                ' The last six digits of the highest number are incremented, then left-padded to
                ' six. For example, 2023000041 → 41 + 1 = "42" → the loop runs for lengths 2 to 5,
                ' adding four zeros → "000042".
                billnum = (Long.Parse(Strings.Right(r("BillNumber").ToString, 6)) + 1).ToString
                For i = Len(billnum) To 5
                    billnum = "0" + billnum
                Next
            End If
        End If
        r.Close()
        ' The year prefix is added back, giving for example 2023000042. billnum is a form field,
        ' so the number stays available after this method. If a later step fails, the label
        ' already shows a number that was not kept.
        billnum = Year(dtBill).ToString & billnum


        ' Only the last eight characters are shown, so 2023000042 appears as 23000042. The full
        ' ten-character number is the one written to the bill and item tables.
        lblbillno.Text = Strings.Right(billnum, 8)

        ' Columns this screen has no field for get the empty values the database updates give
        ' older bills; OpenFlag 0, as this screen never marks a bill open.
        cmd.CommandText = "INSERT INTO TAXINVOICE(BillNumber,BillTime,Name,ContactNumber,Address,Reference,DiscountTotal,VAT,Discount,Total,Present,RoundOff,TIN,AmountPaid,BankPaid,Note,RefNumber,BankNote,Topic,CardNumber,Redeem,OpenFlag,Area,InterState,Prefix,POS,OrderNumber) " & _
                          "VALUES(@BillNumber,@BillTime,@Name,@ContactNumber,@Address,@Reference,@DiscountTotal,@VAT,@Discount,@Total,1,@RoundOff,@TIN,@AmountPaid,@BankPaid,@Note,@RefNumber,@BankNote,'','',0,0,'',0,'','','')"
        cmd.Parameters.AddWithValue("@BillNumber", billnum)
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Reference", cmbdc.Text.Trim)
        ' The header's item-discount and VAT totals come from the first row of the footer grid,
        ' cells 7 and 9.
        cmd.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(7).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(9).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@AmountPaid", Val(txtAmountPaid.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        cmd.Parameters.AddWithValue("@RefNumber", txtRefNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()


        ' INSERTING VALUES IN ITEMS
        cmd.Parameters.Clear()
        ' Any item rows already stored under this number are removed first, so the grid below is
        ' the only source of items for the bill.
        cmd.CommandText = "DELETE FROM TAXINVOICEITEMS WHERE BillNumber LIKE @BillNumber"
        cmd.Parameters.AddWithValue("@BillNumber", billnum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        With dgbill
            ' Cells map as follows: 1 ItemCode, 2 Category, 3 ItemSpec, 4 Qty, 5 Unit, 6 Rate, 7
            ' Discount, 8 VATPercent, 9 VAT, 10 Amount, 11 UnitValue, 12 ProductAmount, 13
            ' PStatus.
            For i = 0 To .RowCount - 1
                With .Rows(i)
                    cmd.Parameters.Clear()
                    ' Numeric cells go into the SQL text as numbers produced by Val after commas
                    ' are removed. Text that does not start with a number becomes 0.
                    cmd.CommandText = "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Qty,Unit,Rate,Discount,VATPercent,VAT,Amount,UnitValue,ProductAmount,PStatus) VALUES(@BillNumber,@ItemCode,@Category,@ItemSpec," & _
                                      Val(.Cells(4).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & _
                                      Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & "," & _
                                      Val(.Cells(7).Value.ToString.Trim.Replace(",", "")) & "," & _
                                      Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & _
                                      Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & _
                                      Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & _
                                      Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & _
                                      Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & ",@PStatus)"
                    cmd.Parameters.AddWithValue("@BillNumber", billnum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(13).Value.ToString.Trim)
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Next
        End With

        'Inserting Other ITEMS

        cmd.Parameters.Clear()
        ' The other-item rows for this number are cleared in the same way before the dgOtherItem
        ' rows are inserted.
        cmd.CommandText = "DELETE FROM TAXINVOICEOTHERITEMS WHERE BillNumber LIKE @BillNumber"
        cmd.Parameters.AddWithValue("@BillNumber", billnum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        With dgOtherItem
            For i = 0 To .RowCount - 1
                With .Rows(i)
                    cmd.Parameters.Clear()
                    ' Here the cells map as 1 Category, 2 ItemSpec, 3 Qty, 4 Unit, 5 UnitValue, 6
                    ' ItemCode.
                    cmd.CommandText = "INSERT INTO TAXINVOICEOTHERITEMS(BillNumber,Category,ItemSpec,Qty,Unit,UnitValue,ItemCode) VALUES(@BillNumber,@Category,@ItemSpec," & _
                                      Val(.Cells(3).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & _
                                       Val(.Cells(5).Value.ToString.Replace(",", "")) & ",@ItemCode)"
                    cmd.Parameters.AddWithValue("@BillNumber", billnum)
                    cmd.Parameters.AddWithValue("@Category", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(4).Value.ToString.Trim)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(6).Value.ToString)
                End With

                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Next i
        End With

        ' Each dgAdd row lowers stock by its cell 2 quantity, first in ITEMS for every row whose
        ' name matches cell 0, then in SUBITEMS.
        With dgAdd
            For i = 0 To .Rows.Count - 1
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & _
                            Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE Name LIKE @Name"
                cmd.Parameters.AddWithValue("@Name", dgAdd.Rows(i).Cells(0).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                ' With an item code in cell 1, the SUBITEMS row is found by code. Without one, the
                ' sub-item is matched by name among codes starting with ZZZZZZ.
                If dgAdd.Rows(i).Cells(1).Value.ToString.Trim <> "" Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock-" & _
                                    Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode LIKE @ItemCode"
                    cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                Else
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock-" & _
                            Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode LIKE 'ZZZZZZ%' AND ItemName LIKE @ItemName"
                    cmd.Parameters.AddWithValue("@ItemName", dgAdd.Rows(i).Cells(0).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()

                End If

            Next
        End With

        ' dgDeduct is the mirror of dgAdd: it adds its quantities back to ITEMS and SUBITEMS using
        ' the same matching rules.
        With dgDeduct
            For i = 0 To .Rows.Count - 1
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & _
                            Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE Name LIKE @Name"
                cmd.Parameters.AddWithValue("@Name", dgDeduct.Rows(i).Cells(0).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                If dgDeduct.Rows(i).Cells(1).Value.ToString.Trim <> "" Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock+" & _
                                    Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode LIKE @ItemCode"
                    cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                Else
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock+" & _
                             Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode LIKE 'ZZZZZZ%' AND ItemName LIKE @ItemName"
                    cmd.Parameters.AddWithValue("@ItemName", dgDeduct.Rows(i).Cells(0).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If

            Next i

        End With

            ' The commit is reached only when every statement above has succeeded.
            tran.Commit()
        Catch
            ' Rolls back and rethrows, so the form updates below are skipped and the caller sees
            ' the original error. Finally closes the connection in both cases.
            tran.Rollback()
            Throw
        Finally
            con.Close()
        End Try

        ' These changes run only after a successful save. They reveal the delete button and the
        ' bill number and uncheck date editing.
        cmdDelete.Visible = True
        chkEditDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' The picker's upper limit becomes the end of the bill's day. For example, a bill dated 5
        ' March 2024 10:00 limits the date to 5 March 2024 23:59:59.
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")

    End Sub

End Class
