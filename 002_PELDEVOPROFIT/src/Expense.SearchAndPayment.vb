' Handles the expense form's item search, its payment entry and the hand-off to a sales order.
' Pressing Enter in the search box runs loader, which queries FEES by partial name and fills
' dgItem with candidate rows; each row's rate is split into a pre-tax rate, a VAT amount and a
' total, according to cmbVATMethod. The payment handlers limit the cash and bank boxes to numbers.
' When auto amount is on, they fill one box with the grand total less the other box.
' menuSalesOrder_Click saves or updates the bill first, then copies the customer, the bill rows
' and the footer totals into a new OrderSales form.
Imports System.Windows.Forms.DataGridViewComboBoxColumn
Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops before saving when the customer name is blank. The updt flag calls saver on the first
    ''' pass and updater afterwards, and it is set to 1 so that a repeat click updates the saved
    ''' bill rather than saving it again.
    ''' </summary>
    Private Sub menuSalesOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        Else
            ' Commas are stripped before Val because Val stops at the first comma. Without this,
            ' "1,250.5" would parse as 1.
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2) : txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)

            If updt = 0 Then saver() Else If updt = 1 Then updater()

            updt = 1
        End If
        FrAcNum = ""
        EstLoaded = True
        Dim NVForm As New OrderSales
        With NVForm
            .cmbname.Text = cmbname.Text
            .txtcontact.Text = txtcontact.Text
            .txtTIN.Text = txtTIN.Text
            .txtadd.Text = txtadd.Text


            ' Rows with an empty first cell, such as the grid's new-row line, are skipped. Cells 0
            ' to 20 are copied in order, so OrderSales' grid must take at least 21 values in the
            ' same layout.
            For v = 0 To dgbill.RowCount - 1
                If IsNothing(dgbill.Rows(v).Cells(0).Value) = False Then
                    .dgbill.Rows.Add(dgbill.Rows(v).Cells(0).Value, dgbill.Rows(v).Cells(1).Value, dgbill.Rows(v).Cells(2).Value, dgbill.Rows(v).Cells(3).Value, dgbill.Rows(v).Cells(4).Value, dgbill.Rows(v).Cells(5).Value, dgbill.Rows(v).Cells(6).Value, dgbill.Rows(v).Cells(7).Value, dgbill.Rows(v).Cells(8).Value, dgbill.Rows(v).Cells(9).Value, dgbill.Rows(v).Cells(10).Value, dgbill.Rows(v).Cells(11).Value, dgbill.Rows(v).Cells(12).Value, dgbill.Rows(v).Cells(13).Value, dgbill.Rows(v).Cells(14).Value, dgbill.Rows(v).Cells(15).Value, dgbill.Rows(v).Cells(16).Value, dgbill.Rows(v).Cells(17).Value, dgbill.Rows(v).Cells(18).Value, dgbill.Rows(v).Cells(19).Value, dgbill.Rows(v).Cells(20).Value)
                End If
            Next v
            .txtDiscAll.Text = txtDiscAll.Text
            .txtRoundOff.Text = txtRoundOff.Text
            ' Footer cells give the totals: 6 is quantity, 8 rate, 11 discount, 14 VAT, 12 total
            ' and 19 paid amount.
            .lblQty.Text = footer.Rows(0).Cells(6).Value
            .lblTotRate.Text = footer.Rows(0).Cells(8).Value : .lblDiscTotal.Text = footer.Rows(0).Cells(11).Value
            .lblVat.Text = footer.Rows(0).Cells(14).Value
            .lblTotal.Text = footer.Rows(0).Cells(12).Value
            .lblPAmount.Text = footer.Rows(0).Cells(19).Value
            .Show()
        End With
    End Sub

    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        txtRoundOff.Text = ""
        ' Round-off is the grand total rounded to whole units, with halves going away from zero,
        ' minus the total itself. For example, 1234.50 gives 1235 − 1234.50 = 0.50, and 1234.40
        ' gives −0.40. Unchecking the box leaves the field blank.
        If chkRoundOff.Checked = True Then txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
    End Sub

    Private Sub cmbSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        ' "Search..." is a placeholder. It is cleared on focus and restored by LostFocus when the
        ' box is left empty, and KeyPress never searches for it.
        If cmbSearch.Text.Trim = "Search..." Then cmbSearch.Text = ""
    End Sub

    Private Sub cmbSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        ' Enter moves to the item grid when TypeAndSearch is on; otherwise it runs loader with the
        ' trimmed text.
        If e.KeyChar = ChrW(13) Then
            If TypeAndSearch = True Then
                dgItem.Focus()
            Else
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loader(cmbSearch.Text.Trim)
            End If
            e.Handled = True : Exit Sub
        End If
        ' The text ends up inside a LIKE pattern, where SQL Server reads square brackets as a
        ' character set, so they are refused. Apostrophes become backticks.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then e.Handled = True : Beep() : Exit Sub
        If e.KeyChar = "'" Then e.KeyChar = "`"
    End Sub

    Private Sub cmbSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then cmbSearch.Text = "Search..."
    End Sub

    ''' <summary>
    ''' When Typed is False, focus goes to the quantity cell of the first result. The item grid is
    ''' cleared before each search.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, Optional ByVal Typed As Boolean = False)

        Dim RateEX As Double
        Dim RateIN As Double
        Dim vat As Double
        Dim vatamt As Double
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        conn.Open()
        Dim comm As SqlClient.SqlCommand = conn.CreateCommand
        SNoLoader()
        dgItem.Rows.Clear()
        comm.CommandText = "SELECT * FROM FEES WHERE Name LIKE @Name ORDER BY Name ASC"
        ' Wrapping the text in % matches the name anywhere, so "oil" finds "Engine Oil".
        comm.Parameters.AddWithValue("@Name", "%" & ItemName & "%")
        Dim DR As SqlClient.SqlDataReader
        DR = comm.ExecuteReader : comm.Dispose()
        Do While DR.Read = True
            Dim Rate As Double = DR.Item("Rate")
            RateEX = Rate
            ' With COT, the VAT column is not read and vat stays 0. The rate then passes through
            ' with no tax.
            If cmbVATMethod.Text <> "COT" Then vat = DR.Item("VAT")
            RateIN = Rate
            ' Inclusive backs the tax out of the listed rate. For example, a rate of 118 at 18%
            ' gives 100·118/118 = 100, a VAT amount of 18 and a total of 118. In the other modes,
            ' 100 at 18% gives a VAT amount of 18 and a total of 118.
            If cmbVATMethod.Text = "Inclusive" Then RateIN = ((100 * RateIN) / (100 + vat))
            vatamt = (RateIN * vat / 100)
            Dim TotalWOVAT As Double = RateIN + vatamt
            ' The columns are: the "Add" action, name, a blank, HSN, quantity 1 at QtyDecimal
            ' places, unit, listed rate, two zero fields, pre-tax rate at the default decimal
            ' count, VAT percent, VAT amount and total.
            dgItem.Rows.Add("Add", DR.Item("Name").ToString, "", DR.Item("HSN").ToString, FormatNumber(1, QtyDecimal), DR.Item("Unit"), FormatNumber(RateEX, 2), "0.00", "0.00", FormatNumber(RateIN, -1), FormatNumber(vat, 2), FormatNumber(vatamt, 2), FormatNumber(TotalWOVAT, 2))

        Loop : DR.Close() : conn.Close()
        ' With no match, one light-green row holds the typed name with zero amounts, so an
        ' unlisted item can still be added.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", ItemName, "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00")
            Dim row As DataGridViewRow
            row = dgItem.Rows(dgItem.RowCount - 1)
            For i As Integer = 0 To 12
                row.Cells(i).Style.BackColor = Color.LightGreen
            Next : row = Nothing
        End If
        ' Row 0 always exists here, because the no-match branch adds one.
        If Typed = False Then dgItem.Focus() : dgItem.CurrentCell = dgItem.Rows.Item(0).Cells(4)
    End Sub

    ''' <summary>
    ''' Appends the units for iCode to the combo cell in column 7 of row id, without clearing the
    ''' items already there. The LIKE has no wildcards, so it matches the code as given.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim conn As New SqlClient.SqlConnection
        Dim unitcol As New DataGridViewComboBoxCell()
        unitcol = dgItem.Rows(id).Cells(7)
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        conn.Open()
        Dim comm As SqlClient.SqlCommand = conn.CreateCommand
        comm.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        comm.Parameters.AddWithValue("@ItemCode", iCode)
        Dim DR As SqlClient.SqlDataReader
        DR = comm.ExecuteReader : comm.Dispose()
        Do While DR.Read = True
            unitcol.Items.Add(DR.Item("Unit"))
        Loop : DR.Close() : conn.Close()
    End Sub

    ''' <summary>
    ''' Acts only when dgItem holds exactly one row that is not an "Add" row. Occupied dgbill rows
    ''' get their position plus one as their serial, so blank rows leave gaps. rwCnt ends as the
    ''' number of the last occupied row.
    ''' </summary>
    Private Sub SNoLoader()
        If dgItem.Rows.Count <> 1 Then Exit Sub
        If dgItem.Rows(0).Cells(0).Value.ToString = "Add" Then Exit Sub
        For I As Integer = 0 To dgbill.Rows.Count - 1
            If IsNothing(dgbill.Rows(I).Cells(0).Value) = False Then
                dgbill.Rows(I).Cells(0).Value = I + 1 : rwCnt = I + 1
            End If
        Next
    End Sub

#Region "Payment Details"
    Private Sub txtAmountPaid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountPaid.KeyPress
        ' Accepts digits, backspace and one decimal point. A second point is refused by scanning
        ' the current text; for example, typing "." into "12.5" beeps.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then e.Handled = True : Beep() : Exit Sub
            If Asc(e.KeyChar) = 46 Then
                For I As Integer = 1 To Len(txtAmountPaid.Text)
                    If Mid(txtAmountPaid.Text, I, 1) = "." Then e.Handled = True : Beep() : Exit For
                Next
            End If
        End If
    End Sub

    Private Sub txtBankPaid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankPaid.KeyPress
        ' Uses the same rule as the cash box: digits, backspace and a single decimal point.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then e.Handled = True : Beep() : Exit Sub
            If Asc(e.KeyChar) = 46 Then
                For I As Integer = 1 To Len(txtBankPaid.Text)
                    If Mid(txtBankPaid.Text, I, 1) = "." Then e.Handled = True : Beep() : Exit For
                Next
            End If
        End If
    End Sub

    Private Sub txtBankPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBankPaid.TextChanged
        ' The reference-number fields show only while the bank amount is above zero.
        If Val(txtBankPaid.Text.Trim) > 0 Then
            lblNr.Visible = True : txtNr.Visible = True
        Else
            lblNr.Visible = False : txtNr.Visible = False
        End If
    End Sub

    Private Sub chkAutoAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoAmount.CheckedChanged
        ' Turning this off zeroes both amounts. Turning it on fills the cash box when
        ' AutoAmountCash is set, otherwise the bank box, with the grand total minus the other
        ' amount. For example, a total of 1000 with 300 in the bank gives 700 cash. If the other
        ' amount exceeds the total, the filled box gets 0.00.
        GrpAmountPaid.Enabled = chkAutoAmount.Checked
        If chkAutoAmount.Checked = False Then
            GrpAmountPaid.BackColor = Color.Coral
            txtAmountPaid.Text = "0.00" : txtBankPaid.Text = "0.00"
        Else
            GrpAmountPaid.BackColor = Color.DarkSeaGreen
            If AutoAmountCash = True Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
                Else
                    txtAmountPaid.Text = "0.00"
                End If
            Else
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), 2)
                Else
                    txtBankPaid.Text = "0.00"
                End If
            End If
        End If
    End Sub

    Private Sub txtNr_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress
        ' Enter returns to the search box, ready for the next item.
        If e.KeyChar = ChrW(13) Then cmbSearch.Focus() : e.Handled = True : Exit Sub
        If e.KeyChar = "[" Or e.KeyChar = "]" Then e.Handled = True : Beep() : Exit Sub
        If e.KeyChar = "'" Then e.KeyChar = "`"
    End Sub
#End Region

    ''' <summary>
    ''' Gives the per-unit amount for row jItemRow: (cell 9 + cell 8) divided by the quantity in
    ''' cell 4. For example, (100 + 18) / 2 = 59. A zero quantity yields Infinity or NaN from Double
    ''' division rather than an error.
    ''' </summary>
    Public Function RateInclusive() As Double
        RateInclusive = 0

        Dim row As DataGridViewRow = dgItem.Rows(jItemRow)
        RateInclusive = (Val(row.Cells(9).Value.ToString.Replace(",", "")) + Val(row.Cells(8).Value.ToString.Replace(",", ""))) / Val(row.Cells(4).Value.ToString.Replace(",", ""))
        row = Nothing
    End Function

End Class
