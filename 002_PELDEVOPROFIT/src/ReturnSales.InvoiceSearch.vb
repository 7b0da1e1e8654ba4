' Handles searching past bills to pick one for a sales return, and saving the return. cmdGen lists
' TAXINVOICE rows whose bill time falls in the chosen dates and whose party name contains the
' typed text. Choosing a row's first column stores that bill's numbers, re-enables panMain and
' hides the search group, as cmdCloseInv also does. Saving validates the entry and normalizes the
' amounts, calls saver or updater depending on updt, then opens an InvoiceTax form through
' makeInvoice.
Imports System.Data.SqlClient
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Dim con As New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'")
        ' Row counter shown in the grid's second column, starting at 1.
        Dim i As Integer = 1
        con.Open()
        Try
        Dim cmd As SqlCommand = con.CreateCommand
        Dim rddgacc As SqlDataReader
        cmd.CommandText = "SELECT * FROM TAXINVOICE WHERE BillTime >=@FromDate AND BillTime <@ToDate AND Name LIKE @Name AND Present=1 ORDER BY Name ASC"
        cmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' With the strict "<", adding a day keeps the whole end date when toDate is at midnight; 5
        ' March matches bill times before 6 March 00:00.
        cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
        ' Wrapping the text in % makes a contains match, so an empty box matches every name.
        cmd.Parameters.AddWithValue("@Name", "%" & txtParty.Text.Trim & "%")
        rddgacc = cmd.ExecuteReader
        cmd.Dispose()
        dgacc.Rows.Clear()
        While rddgacc.Read
            ' The displayed number is Prefix plus the last 8 characters of BillNumber, and a
            ' non-empty RefNumber replaces it.
            Dim BillNo As String = rddgacc("Prefix") & Microsoft.VisualBasic.Right(rddgacc("BillNumber"), 8)
            If rddgacc("RefNumber") <> "" Then
                BillNo = rddgacc("RefNumber")
            End If
            ' Balance is Total minus (AmountPaid + BankPaid), so 1000, 600 and 300 give 100.00.
            ' The last cell keeps the full BillNumber, which a row click reads as cell 11.
            dgacc.Rows.Add("Select", i, Date.Parse(rddgacc("BillTime")).ToString("dd-MMM-yyyy hh:mm:ss tt"), rddgacc("Name"), BillNo, FormatNumber(rddgacc("VAT"), 2), FormatNumber(rddgacc("Discount") + rddgacc("DiscountTotal"), 2), FormatNumber(rddgacc("Total"), 2), FormatNumber(rddgacc("AmountPaid"), 2), FormatNumber(rddgacc("BankPaid"), 2), FormatNumber(rddgacc("Total") - (rddgacc("AmountPaid") + rddgacc("BankPaid")), 2), rddgacc("BillNumber").ToString)
            i += 1
        End While
        rddgacc.Close()
        Finally
        con.Close()
        End Try
    End Sub

    Private Sub txtParty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtParty.KeyPress
        ' Enter runs the search instead of being typed.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"c
        End If
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        Try
            ' Only the "Select" column picks a bill. Any error, such as having no current row, is
            ' silently ignored.
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                invNum = dgacc.CurrentRow.Cells(11).Value.ToString
                txtBillNumber.Text = dgacc.CurrentRow.Cells(4).Value.ToString
                panMain.Enabled = True
                grpInvoice.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub makeInvoice()
        FrAcNum = lblReturnBillNumber.Text.Trim
        Dim x As New InvoiceTax
        ' Customer details and the grand total are copied only when there is no return bill
        ' number.
        If lblReturnBillNumber.Text.Trim = "" Then
            x.cmbname.Text = cmbname.Text.Trim
            x.txtcontact.Text = txtcontact.Text.Trim
            x.txtTIN.Text = txtTIN.Text.Trim
            x.cmbPOS.Text = cmbPOS.Text.Trim
            x.txtadd.Text = txtadd.Text.Trim
            x.cmbArea.Text = cmbArea.Text.Trim
            x.txtMembership.Text = txtMembership.Text.Trim
            x.lblLessReturn.Text = lblGrdTotal.Text.Trim
        End If
        x.lblReturnBillNumber.Text = SRNum
        x.Show()
    End Sub

    Private Sub menuInvoiceSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuInvoiceSave.Click
        If dgbill.Rows.Count = 0 Then
            Dim w As Integer = MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List")
            If w = MsgBoxResult.No Then Exit Sub
        End If
        If cmbname.Text.Trim = "" Then
            Call MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        Else
            ' Amounts are compared after stripping commas, so a grand total of 1,000 with 700 cash
            ' and 400 bank (1100) asks for confirmation.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                Dim ab As Integer = MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert")
                If ab = MsgBoxResult.No Then Exit Sub
            End If
            chkAutoAmount.Checked = False
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), SRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), SRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)
            If chkCust.Checked Then PatSaver()
            If Not Val(txtDiscAll.Text.Trim.Replace(",", "")) = 0 Then DiscIndividual()
            If chkRoundOff.Checked Then
                ' BoolDontAmountPaid is raised only while the round-off is rewritten, and only
                ' when neither paid field equals the grand total.
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then BoolDontAmountPaid = True
                txtRoundOff.Text = ""
                ' Round-off is the total rounded half away from zero minus the total: 1234.50
                ' gives 0.50, and 1234.40 gives -0.40.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
                BoolDontAmountPaid = False
            End If
            ' When updt is 0 a new record is saved, otherwise it is updated. Setting updt to 1
            ' afterwards makes later saves update.
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            makeInvoice()
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
        End If
    End Sub

    Private Sub cmbSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        If TypeAndSearch And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            ' Typing searches only when TypeAndSearch is on and the mode is not Fast or Fast2, and
            ' the "Search..." placeholder is skipped.
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loader(cmbSearch.Text.Trim, True)
        End If
    End Sub

    Private Sub cmdCloseInv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseInv.Click
        panMain.Enabled = True
        grpInvoice.Visible = False
    End Sub
End Class
