' Adds a line item to the bill grid on this form. The VAT box accepts only digits, one decimal
' point and backspace, Enter in it triggers the add, and each edit re-runs amount(). The add
' handler validates the input, appends a row to dgbill (and to dgAdd when a value is entered),
' adds the figures to the footer totals and resets the inputs. RateVal, eachDiscount and vatVal
' are form-level values read when the rows are built; in inclusive mode InclusiveVatCaluclulater
' sets them and must run first. DuePendingCalculation sums a customer's earlier invoices, returns
' and receipts so the user can be warned of an outstanding balance.
Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    Private Sub txtvat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvat.KeyPress
        ' Enter submits the item as if the add button were clicked, and Handled keeps the key out
        ' of the box.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            ' Codes 48 to 57 are the digits. Any other key except the decimal point (46) and
            ' backspace is rejected with a beep.
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep() 'make a beep sound
            ElseIf Asc(e.KeyChar) = 46 Then
                ' A second decimal point is refused. For "12.5" the scan finds the existing "."
                ' and blocks the key, while "125" accepts one.
                For n As Integer = 1 To Len(txtvat.Text)
                    If Mid(txtvat.Text, n, 1) = "." Then
                        e.Handled = True
                        Beep() 'make a beep sound
                        GoTo loopexit
                    End If
                Next
loopexit:
            End If

        End If
    End Sub
    ''' <summary>
    ''' The total is recalculated on every change, including when the add handler clears this box.
    ''' </summary>
    Private Sub txtvat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtvat.TextChanged
        amount()
    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        ' When BC is zero, the item code and specification boxes are cleared before validation.
        If BC = 0 Then
            txtBarCode.Text = ""
            cmbItemSpec.Text = ""
        End If
        Dim StockValue As Double = 0
        If cmbcat.Text.Trim = "" Then
            MsgBox("*Don't leave the Particular field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation") : cmbcat.Focus()
        ElseIf txtqty.Text.Trim = "" Then
            MsgBox("*Don't leave the Quantity field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation") : txtqty.Focus()
        ElseIf listSpec.Items.Count > 0 And (txtBarCode.Text.Trim = "" Or cmbItemSpec.Text.Trim = "") Then
            ' This branch runs only when the specification list has entries and a box is blank. A
            ' blank specification is reported before a blank item code.
            If cmbItemSpec.Text.Trim = "" Then
                MsgBox("*Don't leave the Specification field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation") : cmbItemSpec.Focus()
            ElseIf txtBarCode.Text.Trim = "" Then
                MsgBox("*Don't leave the ItemCode field blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation") : txtBarCode.Focus()
            End If
        Else
            ' PricedType goes into the last column of the bill row.
            Dim PricedType As String = "Priced"
            If btnFree.Checked Then PricedType = "Free"

            If BtnInclusive.Checked Then 'InclusiveVATCaculator
                ' A zero quantity is rejected here because the inclusive calculation divides by
                ' it. Commas are stripped before Val, so "1,200" reads as 1200.
                If Val(txtqty.Text.Trim.Replace(",", "")) = 0 Then MsgBox("*The Quantity must not be zero.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation") : txtqty.Focus() : Exit Sub
                InclusiveVatCaluclulater()
                If Not txtValue.Text.Trim = "" Then
                    ' A zero result from StockCheck ends the add with no rows and no footer
                    ' change.
                    StockValue = StockCheck(cmbcat.Text.Trim, txtBarCode.Text.Trim, cmbUnit.Text, Val(txtqty.Text.Trim.Replace(",", "")), Val(txtValue.Text.Trim.Replace(",", "")))
                    If StockValue = 0 Then Exit Sub
                    ' dgAdd stores the quantity divided by the value field, so quantity 10 with
                    ' value 2 stores 5.
                    dgAdd.Rows.Add(cmbcat.Text.Trim, txtBarCode.Text.Trim, Val(txtqty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Trim.Replace(",", "")))
                    ' The inclusive row shows RateVal, the rate before VAT worked out above, not
                    ' the typed rate.
                    dgbill.Rows.Add("Dlt", txtBarCode.Text.Trim, cmbcat.Text.Trim, cmbItemSpec.Text.Trim & vbCrLf & txtDesc.Text.Trim, FormatNumber(Val(txtqty.Text.Replace(",", "")), QtyDecimal), cmbUnit.Text.Trim, FormatNumber(RateVal, 2), FormatNumber(eachDiscount, 2), FormatNumber(Val(txtvat.Text.Trim.Replace(",", "")), 2), FormatNumber(vatVal, 2), FormatNumber(Val(txtamt.Text.Replace(",", "")), 2), Val(txtqty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Trim.Replace(",", "")), FormatNumber(TotalPur, 2), PricedType)
                Else
                    ' With no value, no stock check runs and the item code and ratio columns stay
                    ' blank.
                    dgbill.Rows.Add("Dlt", "", cmbcat.Text.Trim, cmbItemSpec.Text.Trim & vbCrLf & txtDesc.Text.Trim, FormatNumber(Val(txtqty.Text.Replace(",", "")), QtyDecimal), cmbUnit.Text.Trim, FormatNumber(RateVal, 2), FormatNumber(eachDiscount, 2), FormatNumber(Val(txtvat.Text.Trim.Replace(",", "")), 2), FormatNumber(vatVal, 2), FormatNumber(Val(txtamt.Text.Replace(",", "")), 2), "", FormatNumber(TotalPur, 2), PricedType)
                End If
            ElseIf Not txtValue.Text.Trim = "" Then
                StockValue = StockCheck(cmbcat.Text.Trim, txtBarCode.Text.Trim, cmbUnit.Text, Val(txtqty.Text.Trim.Replace(",", "")), Val(txtValue.Text.Trim.Replace(",", "")))
                If StockValue = 0 Then Exit Sub
                dgAdd.Rows.Add(cmbcat.Text.Trim, txtBarCode.Text.Trim, Val(txtqty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Trim.Replace(",", "")))
                ' Outside inclusive mode the row shows the typed rate.
                dgbill.Rows.Add("Dlt", txtBarCode.Text.Trim, cmbcat.Text.Trim, cmbItemSpec.Text.Trim & vbCrLf & txtDesc.Text.Trim, FormatNumber(Val(txtqty.Text.Replace(",", "")), QtyDecimal), cmbUnit.Text.Trim, FormatNumber(Val(txtrate.Text.Replace(",", "")), 2), FormatNumber(eachDiscount, 2), FormatNumber(Val(txtvat.Text.Trim.Replace(",", "")), 2), FormatNumber(vatVal, 2), FormatNumber(Val(txtamt.Text.Replace(",", "")), 2), Val(txtqty.Text.Trim.Replace(",", "")) / Val(txtValue.Text.Trim.Replace(",", "")), FormatNumber(TotalPur, 2), PricedType)
            Else

                dgbill.Rows.Add("Dlt", "", cmbcat.Text.Trim, cmbItemSpec.Text.Trim & vbCrLf & txtDesc.Text.Trim, FormatNumber(Val(txtqty.Text.Replace(",", "")), QtyDecimal), cmbUnit.Text.Trim, FormatNumber(Val(txtrate.Text.Replace(",", "")), 2), FormatNumber(eachDiscount, 2), FormatNumber(Val(txtvat.Text.Trim.Replace(",", "")), 2), FormatNumber(vatVal, 2), FormatNumber(Val(txtamt.Text.Replace(",", "")), 2), "", FormatNumber(TotalPur, 2), PricedType)
            End If

            ' Footer cell 6 grows by rate times quantity. In inclusive mode the computed RateVal
            ' is used, so a rate of 100 with quantity 3 adds 300.
            If BtnInclusive.Checked Then
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) + RateVal * Val(txtqty.Text.Replace(",", "")), 2)
            Else
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) + Val(txtrate.Text.Replace(",", "")) * Val(txtqty.Text.Replace(",", "")), 2)

            End If
            ' Each footer cell is read back as text, has its commas removed, is added to and is
            ' reformatted. Cells 4, 7, 9, 10 and 12 match the dgbill columns for quantity,
            ' discount, VAT amount, amount and TotalPur.
            footer.Rows(0).Cells(4).Value = FormatNumber(Val(footer.Rows(0).Cells(4).Value.Replace(",", "")) + Val(txtqty.Text.Trim.Replace(",", "")), QtyDecimal)
            footer.Rows(0).Cells(7).Value = FormatNumber(Val(footer.Rows(0).Cells(7).Value.Replace(",", "")) + eachDiscount, 2)
            footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.Replace(",", "")) + vatVal, 2)
            footer.Rows(0).Cells(10).Value = FormatNumber(Val(footer.Rows(0).Cells(10).Value.Replace(",", "")) + Val(txtamt.Text.Replace(",", "")), 2)
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) + TotalPur, 2)

            ' The particular is kept so it can be restored when chkParticular is checked, letting
            ' the same item be entered again.
            Dim pss As String = cmbcat.Text.Trim
            cmbcat.Text = "" : btnPriced.Checked = True : txtrate.Text = "" : txtqty.Text = "" : cmbUnit.Items.Clear()
            txtDiscAmount.Text = "" : txtDiscPercent.Text = "" : txtvat.Text = ""
            ' The description resets to ItemDesc rather than to blank.
            txtDesc.Text = ItemDesc
            txtamt.Text = "" : txtBarCode.Text = "" : listSpec.Visible = False
            If chkParticular.Checked Then cmbcat.Text = pss
            If BarCode = "Yes" Then
                txtBarCode.Focus()
            Else
                cmbcat.Focus()
            End If
            BC = 0 : barcodePress = False
            ' The VAT mode resets to InExCOT: 0 selects exclusive, 1 inclusive, and any other
            ' value COT.
            If InExCOT = 0 Then
                BtnExclusive.Checked = True
            ElseIf InExCOT = 1 Then
                BtnInclusive.Checked = True
            Else
                BtnCOT.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works backwards from the gross line amount. For example, amount 1180, quantity 10 and VAT 18
    ''' with no discount give RateVal 118, then 100, with eachDiscount 0 and vatVal 180.
    ''' </summary>
    Private Sub InclusiveVatCaluclulater()
        ' The quantity must be nonzero here. cmdadd_Click checks this before calling.
        RateVal = Val(txtamt.Text.Trim.Replace(",", "")) / Val(txtqty.Text.Trim.Replace(",", ""))
        ' Removes the VAT, so 118 at 18% becomes 100.
        RateVal = (100 * RateVal) / (100 + Val(txtvat.Text.Trim.Replace(",", "")))
        If Not txtDiscPercent.Text.Trim = "" Then
            ' A discount percent grosses the rate up, so 100 at 10% becomes 111.11, and the
            ' discount for 10 units is 111.11.
            RateVal = (100 * RateVal) / (100 - Val(txtDiscPercent.Text.Trim.Replace(",", "")))
            eachDiscount = RateVal * Val(txtqty.Text.Trim.Replace(",", "")) * Val(txtDiscPercent.Text.Trim.Replace(",", "")) / 100
        Else
            ' A discount amount is spread over the units instead, so 50 over 10 units raises the
            ' rate from 100 to 105.
            eachDiscount = Val(txtDiscAmount.Text.Trim.Replace(",", ""))
            RateVal = RateVal + (eachDiscount) / Val(txtqty.Text.Trim.Replace(",", ""))
        End If
        ' VAT is charged on the net after discount: (105 × 10 − 50) × 18 / 100 = 180.
        vatVal = (((RateVal * Val(txtqty.Text.Trim.Replace(",", ""))) - eachDiscount) * Val(txtvat.Text.Trim.Replace(",", ""))) / 100
    End Sub
    ''' <summary>
    ''' Always returns 1, except 0 when a due exists and the user answers No. DuePending keeps the
    ''' balance for the caller.
    ''' </summary>
    Function DuePendingCalculation() As Integer
        Dim cnn1 As New SqlClient.SqlConnection, cmd As SqlClient.SqlCommand, reader As SqlClient.SqlDataReader
        DuePending = 0
        cnn1.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cnn1.Open()
        cmd = cnn1.CreateCommand
        ' Invoices count payments as debit and totals as credit, returns do the reverse, and
        ' receipts follow CrDr. Invoices and returns are counted only before the bill date,
        ' receipts up to and including it.
        cmd.CommandText = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM(" & _
            "SELECT Name AS Name, ISNULL(AmountPaid+BankPaid,0) AS Debit, ISNULL(Total,0) AS Credit FROM TAXINVOICE WHERE Name LIKE @Name AND Present=1 AND BillTime<@BillDate UNION ALL " & _
            "SELECT Name AS Name, ISNULL(Total,0) AS Debit, ISNULL(AmountPaid+BankPaid,0) AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 AND BillTime<@BillDate UNION ALL " & _
            "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@BillDate AND CrDr LIKE 'Debit' " & _
            "UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@BillDate AND CrDr LIKE 'Credit')X GROUP BY Name"
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@BillDate", dtDate.Value)
        reader = cmd.ExecuteReader
        cmd.Dispose()
        ' With no matching row, DuePending stays 0. Otherwise it is credit minus debit, so an
        ' invoice of 5000 with 3000 paid leaves 2000 due.
        If reader.Read Then
            DuePending = reader("CreditTotal") - reader("DebitTotal")
        End If
        reader.Close()
        cnn1.Close()
        If DuePending > 0 Then
            ' The prompt is shown only when updt is zero.
            If updt = 0 Then
                If MsgBox(cmbname.Text.Trim & " already has the Due Amount of " & cr & " " & FormatNumber(DuePending, 2) & " /-." & vbCrLf & "Continue anyway?", MsgBoxStyle.YesNo, "Due Amount") = MsgBoxResult.No Then Return 0
            End If
        End If
        Return 1
    End Function
End Class
