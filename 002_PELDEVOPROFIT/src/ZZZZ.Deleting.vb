' Backs the invoice form's entry fields, its customer lookup, row removal from the bill grid and
' invoice cancellation. Keystroke handlers filter what each box accepts and chain Enter presses
' from field to field. Typing a name queries client and past-invoice records to prefill contact,
' TIN and address. Clicking column 0 of dgbill loads that line back into the entry fields,
' subtracts it from the footer totals and removes it. Cancelling runs StockDeleter, then
' MoveToRestoreBin, then NewEntry, all keyed on the shared billnum.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports PELDEVO_PROFIT.SharedClass
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves on only when the name is not blank. '[', ']' and '&amp;' are rejected with a
    ''' beep, and an apostrophe is swapped for a backtick, so the name never holds an apostrophe.
    ''' </summary>
    Private Sub cmbname_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress


        ' When EnAlt is 1, exactly one keypress is swallowed and the flag is reset, so whatever
        ' sets it suppresses only the next key.
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If
        
        If e.KeyChar = ChrW(13) Then

            If cmbname.Text.Trim <> "" Then
                txtcontact.Focus()
                e.Handled = True
            End If

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then

            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            e.KeyChar = Char.Parse("`")
        End If

    End Sub

    ''' <summary>
    ''' Every text change retitles the form and reruns the lookup, so while ContactGen is False each
    ''' keystroke costs one database query.
    ''' </summary>
    Private Sub cmbname_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text & " - TAX INVOICE"
        patnamegen()
    End Sub

    ''' <summary>
    ''' The lookup runs only while ContactGen is False. LIKE gets the trimmed text with no wildcards
    ''' added, so the match is exact unless the user typed % or _. Only the first row of the UNION
    ''' ALL is read, and the query sets no order, so it does not decide which source wins when both
    ''' match.
    ''' </summary>
    Private Sub patnamegen()
        If ContactGen = False Then
            Dim cn As New SqlConnection
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName _
            & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            Dim dr As SqlDataReader = Nothing
            Try
            cn.Open()

            Dim box As SqlCommand = cn.CreateCommand
            box.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area FROM " _
                            & "(SELECT Name, TIN, ContactNumber, Address, Area FROM CLIENTS " _
                            & "WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, " _
                            & "Address, Area FROM TAXINVOICE WHERE Name LIKE @Name)X"
            box.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            dr = box.ExecuteReader
            box.Dispose()

            ' The fields are cleared before reading, so a name with no match leaves them blank and
            ' hides grpExisting.
            txtcontact.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            grpExisting.Visible = False

            If dr.Read = True Then
                txtcontact.Text = dr("ContactNumber").ToString
                txtTIN.Text = dr("TIN").ToString
                txtadd.Text = dr("Address").ToString
                grpExisting.Visible = True
            End If
            Finally
                ' The reader is closed before the connection, even when a read throws. The
                ' exception still propagates to the TextChanged caller.
                If dr IsNot Nothing Then dr.Close()
                cn.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Accepts digits, backspace (8) and a single period (46). Enter instead calls cmdadd_Click.
    ''' For example, with "12.5" in the box, a typed "." finds the period at position 3 and is
    ''' rejected. The scan covers the whole text, so a selected period cannot be overtyped by
    ''' another.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtamt.KeyPress
        'STOP FOR INVALID INPUTS
        If e.KeyChar = ChrW(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And AscW(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For intA = 1 To Len(txtamt.Text)
                    If Mid(txtamt.Text, intA, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtamt but with no Enter branch. Enter (13) is below 48 and is neither 46 nor
    ''' 8, so it is rejected with a beep.
    ''' </summary>
    Private Sub txtAmountPaid_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountPaid.KeyPress
        'STOP FOR INVALID INPUTS
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And AscW(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For intA = 1 To Len(txtAmountPaid.Text)
                    If Mid(txtAmountPaid.Text, intA, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike cmbname, Enter advances even when the box is blank, and '&amp;' is allowed.
    ''' </summary>
    Private Sub cmbdc_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdc.KeyPress

        If e.KeyChar = ChrW(13) Then

            txtadd.Focus()
            e.Handled = True

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then

            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Shared by txtcontact and TextBox2. Only digits, '+' (43) and backspace are allowed, so
    ''' spaces and hyphens beep. Enter moves to txtTIN.
    ''' </summary>
    Private Sub txtcontact_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress, TextBox2.KeyPress

        If e.KeyChar = ChrW(13) Then
            txtTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And AscW(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            End If
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, a click in column 0 turns the bill line back into editable entry fields,
    ''' reverses its share of the footer totals and removes it. An exception at any step ends the
    ''' handler silently. Fields and footer cells already changed stay changed, and the row stays in
    ''' the grid.
    ''' </summary>
    Private Sub dgbill_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellContentClick
        Dim rowbill As Integer

        Try
            With dgbill
                ' The row index is captured up front so RemoveAt at the end targets the clicked
                ' row.
                rowbill = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = vbYes Then
                        With .CurrentRow

                            txtBarCode.Text = .Cells(1).Value.ToString
                            ' BC is held at 0 while barcode, category and spec load, and set to 1
                            ' before quantity and rates are filled.
                            BC = 0
                            barcodePress = True
                            cmbcat.Text = .Cells(2).Value.ToString

                            If txtBarCode.Text.Trim <> "" Then
                                ' For barcoded lines, column 3 holds the spec on its first line
                                ' and the description after it. For example, "Red/Large/Box" split
                                ' by newline puts "Red" in cmbItemSpec. Because each pass trims
                                ' the trailing newline before appending, txtDesc ends as
                                ' "LargeBox" plus one newline.
                                Dim ItemSpec() As String = Split(.Cells(3).Value.ToString, vbNewLine)
                                cmbItemSpec.Text = ItemSpec(0)
                                txtDesc.Text = ""

                                For intA = 1 To ItemSpec.Length - 1
                                    txtDesc.Text = txtDesc.Text.Trim & ItemSpec(intA) & vbNewLine
                                Next
                            Else
                                txtDesc.Text = .Cells(3).Value.ToString.Trim
                            End If

                            ' Column 13 must read exactly "Priced" to select btnPriced. Any other
                            ' text selects btnFree.
                            If .Cells(13).Value.ToString = "Priced" Then
                                btnPriced.Checked = True
                            Else
                                btnFree.Checked = True
                            End If

                            BC = 1
                            txtqty.Text = .Cells(4).Value.ToString
                            cmbUnit.Text = .Cells(5).Value.ToString

                            If BtnInclusive.Checked = True Then

                                ' In inclusive mode the rate is (amount col10 + discount col7) /
                                ' qty col4. For example, (1,050 + 50) / 4 gives 275.00. Commas are
                                ' stripped first because Val stops at the first comma, so "1,050"
                                ' would read as 1.
                                txtrate.Text = FormatNumber((Val(.Cells(10).Value.ToString.Replace(",", "")) + Val(.Cells(7).Value.ToString.Replace(",", ""))) / Val(.Cells(4).Value.ToString.Replace(",", "")), 2)

                            ElseIf BtnCOT.Checked = True And Val(.Cells(8).Value.ToString.Replace(",", "")) <> 0 Then

                                ' In COT mode with non-zero VAT in column 8, the form switches to
                                ' exclusive and takes the stored rate unchanged.
                                BtnExclusive.Checked = True
                                txtrate.Text = .Cells(6).Value.ToString

                            Else
                                txtrate.Text = .Cells(6).Value.ToString

                            End If

                            txtDiscAmount.Text = .Cells(7).Value.ToString
                            txtvat.Text = .Cells(8).Value.ToString
                            txtamt.Text = .Cells(10).Value.ToString
                            ' Gives the per-unit share of column 11; for example, 30 over qty 4
                            ' gives 7.5. Val returns Double, so a zero quantity yields Infinity or
                            ' NaN rather than an exception.
                            txtValue.Text = Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(4).Value.ToString.Trim.Replace(",", ""))

                            ' Footer row 0 holds running totals. Each cell has this row's figure
                            ' subtracted and is reformatted, and the footer cells must hold text
                            ' for Replace to work. Cell 6 subtracts qty times the rate in column
                            ' 6, not a stored amount: 5,000.00 less 4 × 262.50 gives 3,950.00.
                            footer.Rows(0).Cells(4).Value = FormatNumber(Val(footer.Rows(0).Cells(4).Value.Replace(",", "")) - Val(.Cells(4).Value.ToString.Replace(",", "")), QtyDecimal)
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(4).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(7).Value = FormatNumber(Val(footer.Rows(0).Cells(7).Value.Replace(",", "")) - Val(.Cells(7).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.Replace(",", "")) - Val(.Cells(9).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(10).Value = FormatNumber(Val(footer.Rows(0).Cells(10).Value.Replace(",", "")) - Val(.Cells(10).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), 2)

                            ' A non-blank column 11 is logged in dgDeduct as category, barcode and
                            ' the value with commas removed.
                            If .Cells(11).Value.ToString.Trim <> "" Then

                                dgDeduct.Rows.Add(.Cells(2).Value.ToString, .Cells(1).Value.ToString, .Cells(11).Value.ToString.Trim.Replace(",", ""))

                            End If
                        End With
                        ' Removal comes last, after every cell of the row has been read.
                        dgbill.Rows.RemoveAt(rowbill)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The address box has no Enter handling and allows '&amp;'. Brackets beep, and an apostrophe
    ''' becomes a backtick.
    ''' </summary>
    Private Sub txtadd_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress

        If e.KeyChar = "[" Or e.KeyChar = "]" Then

            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the button is hidden. Stock is restored first in its own transaction, so
    ''' if that throws, nothing else runs. A failure in MoveToRestoreBin comes after the stock
    ''' commit, so stock stays restored while the invoice row is unchanged. Any error message goes
    ''' to the user.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        If cmdDelete.Visible = True Then
            If MsgBox("Are you sure want to cancel this invoice?", vbYesNo, "Cancel Confirmation") = vbYes Then

                Try
                    StockDeleter()
                    MoveToRestoreBin()
                    NewEntry()
                    MsgBox("Tax Invoice cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the quantities of bill billnum back to stock through five UPDATEs in one transaction.
    ''' Each derived table sums UnitValue per item and bill across all bills, then joins and filters
    ''' to billnum. For example, stock 10 with lines of 2 and 3 becomes 15.
    ''' </summary>
    Private Sub StockDeleter()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName _
        & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Dim tran As SqlTransaction = Nothing
        Try
        cn.Open()
        tran = cn.BeginTransaction()

        Dim box As SqlCommand = cn.CreateCommand
        box.Transaction = tran
        ' The same command object, with its one parameter and transaction, is reused for all five
        ' statements. LIKE gets no wildcards, so it matches billnum exactly unless billnum itself
        ' contains % or _.
        box.Parameters.AddWithValue("@BillNumber", billnum & "")
        ' Updates SUBITEMS from TAXINVOICEITEMS, matched by ItemCode.
        box.CommandText = "UPDATE SUBITEMS SET Stock=NewSum FROM SUBITEMS JOIN(SELECT SUBITEMS.ItemCode, TAXINVOICEITEMS.BillNumber, SUBITEMS.Stock, SUM(TAXINVOICEITEMS.UnitValue) InvoiceQty, SUBITEMS.Stock+ SUM(TAXINVOICEITEMS.UnitValue) NewSum FROM SUBITEMS JOIN TAXINVOICEITEMS ON TAXINVOICEITEMS.ItemCode=SUBITEMS.ItemCode GROUP BY SUBITEMS.ItemCode, SUBITEMS.Stock, TAXINVOICEITEMS.BillNumber) T ON T.ItemCode=SUBITEMS.ItemCode WHERE T.BillNumber LIKE @BillNumber"
        box.ExecuteNonQuery()
        box.Dispose()

        ' Updates ITEMS from TAXINVOICEITEMS, matched on Category equal to ITEMS.Name, so category
        ' totals rise with their sub-items.
        box.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.Name, TAXINVOICEITEMS.BillNumber, ITEMS.Stock, SUM(TAXINVOICEITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(TAXINVOICEITEMS.UnitValue) NewSum FROM ITEMS JOIN TAXINVOICEITEMS ON TAXINVOICEITEMS.Category=ITEMS.Name GROUP BY ITEMS.Name, ITEMS.Stock, TAXINVOICEITEMS.BillNumber) T ON T.Name=ITEMS.Name WHERE T.BillNumber LIKE @BillNumber"
        box.ExecuteNonQuery()
        box.Dispose()

        ' Covers invoice lines filtered by their ItemCode pattern. They are credited to SUBITEMS
        ' whose code starts with ZZZZZZ, matched by category to ItemName instead of by code.
        box.CommandText = "UPDATE SUBITEMS SET Stock=NewSum FROM SUBITEMS JOIN(SELECT SUBITEMS.ItemCode, SUBITEMS.ItemName AS Category, TAXINVOICEITEMS.BillNumber, SUBITEMS.Stock, SUM(TAXINVOICEITEMS.UnitValue) InvoiceQty, SUBITEMS.Stock+ SUM(TAXINVOICEITEMS.UnitValue) NewSum FROM SUBITEMS JOIN TAXINVOICEITEMS ON TAXINVOICEITEMS.Category=SUBITEMS.ItemName WHERE TAXINVOICEITEMS.ItemCode LIKE '' AND SUBITEMS.ItemCode LIKE 'ZZZZZZ%' GROUP BY SUBITEMS.ItemCode, SUBITEMS.ItemName, SUBITEMS.Stock, TAXINVOICEITEMS.BillNumber) T ON T.Category=SUBITEMS.ItemName WHERE SUBITEMS.ItemCode LIKE 'ZZZZZZ%' AND T.BillNumber LIKE @BillNumber"
        box.ExecuteNonQuery()
        box.Dispose()

        ' Repeats the SUBITEMS update by ItemCode for TAXINVOICEOTHERITEMS.
        box.CommandText = "UPDATE SUBITEMS SET Stock=NewSum FROM SUBITEMS JOIN(SELECT SUBITEMS.ItemCode, TAXINVOICEOTHERITEMS.BillNumber, SUBITEMS.Stock, SUM(TAXINVOICEOTHERITEMS.UnitValue) InvoiceQty, SUBITEMS.Stock+ SUM(TAXINVOICEOTHERITEMS.UnitValue) NewSum FROM SUBITEMS JOIN TAXINVOICEOTHERITEMS ON TAXINVOICEOTHERITEMS.ItemCode=SUBITEMS.ItemCode GROUP BY SUBITEMS.ItemCode, SUBITEMS.Stock, TAXINVOICEOTHERITEMS.BillNumber) T ON T.ItemCode=SUBITEMS.ItemCode WHERE T.BillNumber LIKE @BillNumber"
        box.ExecuteNonQuery()
        box.Dispose()

        ' Repeats the ITEMS update by category for TAXINVOICEOTHERITEMS.
        box.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.Name, TAXINVOICEOTHERITEMS.BillNumber, ITEMS.Stock, SUM(TAXINVOICEOTHERITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(TAXINVOICEOTHERITEMS.UnitValue) NewSum FROM ITEMS JOIN TAXINVOICEOTHERITEMS ON TAXINVOICEOTHERITEMS.Category=ITEMS.Name GROUP BY ITEMS.Name, ITEMS.Stock, TAXINVOICEOTHERITEMS.BillNumber) T ON T.Name=ITEMS.Name WHERE T.BillNumber LIKE @BillNumber"
        box.ExecuteNonQuery()
        box.Dispose()

            ' The commit happens only after all five statements succeed, so a partial stock
            ' restore is never saved.
            tran.Commit()
        Catch
            ' On failure the transaction is rolled back and the exception is rethrown, so
            ' cmdDelete_Click skips the later steps and shows the message.
            If tran IsNot Nothing Then tran.Rollback()
            Throw
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cancels by setting Present to 0 rather than deleting, so the invoice row and its lines stay
    ''' in the tables. It runs on its own connection, outside the stock transaction.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName _
        & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        Dim box As SqlCommand = cn.CreateCommand
        box.CommandText = "UPDATE TAXINVOICE SET Present=0 WHERE BillNumber LIKE @BillNumber"
        box.Parameters.AddWithValue("@BillNumber", billnum & "")
        box.ExecuteNonQuery()
        box.Dispose()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Same filter as txtamt, including Enter calling cmdadd_Click.
    ''' </summary>
    Private Sub txtDiscPercent_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscPercent.KeyPress

        If e.KeyChar = ChrW(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And AscW(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For intA = 1 To Len(txtDiscPercent.Text)
                    If Mid(txtDiscPercent.Text, intA, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Entering a percent clears the fixed discount amount so only one discount form is set, then
    ''' amount() recomputes.
    ''' </summary>
    Private Sub txtDedPercent_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDiscPercent.TextChanged
        If txtDiscPercent.Text.Trim <> "" Then
            txtDiscAmount.Text = ""
        End If
        amount()
    End Sub


    ''' <summary>
    ''' Same filter as txtamt. This box has no TextChanged handler that clears the percent.
    ''' </summary>
    Private Sub txtDiscAmount_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAmount.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And AscW(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For intA = 1 To Len(txtDiscAmount.Text)
                    If Mid(txtDiscAmount.Text, intA, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter goes to the barcode box when BarCode is "Yes", otherwise to the category box. Other
    ''' keys follow the single-period numeric filter.
    ''' </summary>
    Private Sub txtDiscAll_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAll.KeyPress

        If e.KeyChar = ChrW(13) Then
            If BarCode = "Yes" Then
                txtBarCode.Focus()
            Else
                cmbcat.Focus()
            End If
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And AscW(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For intA = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, intA, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtDiscAll_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDiscAll.TextChanged

    End Sub

End Class
