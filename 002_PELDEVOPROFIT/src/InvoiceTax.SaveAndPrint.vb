' Validates, saves and prints the invoice on this form, warning the user about a customer's
' outstanding balance and about stock shortfalls. menuPSave_Click runs the checks, normalises the
' amount fields, applies the discount and round-off, and then calls DuePendingCalculation. It then
' saves a new invoice or updates an existing one, may queue SMS details on a background worker,
' and prints. StockCheck compares database stock with the quantities held in the dgAdd and
' dgDeduct grids. Both checks return 0 only when the user declines their prompt. The field updt
' selects insert (0) or update (1), and DuePending is shared with the SMS arguments.
Imports System.Data.SqlClient
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the customer's balance as credit minus debit. Invoices count Total as credit and
    ''' payments as debit, returns count the reverse, and receipts follow CrDr. Example: invoices
    ''' totalling 5000, 3000 paid and a 500 Debit receipt give credit 5000, debit 3500, so
    ''' DuePending is 1500.
    ''' </summary>
    Function DuePendingCalculation() As Integer
        Dim conn4 As New SqlConnection
        ' Reset first, so a customer with no matching rows ends with 0 and never triggers the
        ' prompt.
        DuePending = 0.0
        conn4.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn4.Open()
        Dim cmd4 As SqlCommand
        cmd4 = conn4.CreateCommand
        Dim selStr, sel1, sel2, sel3 As String
        selStr = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        ' Invoices and returns count only when strictly before the bill date, while receipts dated
        ' on the bill date itself are included.
        sel1 = "SELECT Name AS Name, ISNULL(AmountPaid+BankPaid,0) AS Debit, ISNULL(Total,0) AS Credit FROM TAXINVOICE WHERE Name LIKE @Name AND Present=1 AND BillTime<@BillDate UNION ALL "
        sel2 = "SELECT Name AS Name, ISNULL(Total,0) AS Debit, ISNULL(AmountPaid+BankPaid,0) AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 AND BillTime<@BillDate UNION ALL "
        sel3 = "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@BillDate AND CrDr LIKE 'Debit' UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@BillDate AND CrDr LIKE 'Credit')X GROUP BY Name"
        cmd4.CommandText = selStr & sel1 & sel2 & sel3
        cmd4.Parameters.AddWithValue("@Name", Trim(cmbname.Text))
        cmd4.Parameters.AddWithValue("@BillDate", dtDate.Value)
        Dim dtr4 As SqlDataReader
        dtr4 = cmd4.ExecuteReader
        cmd4.Dispose()
        If dtr4.Read Then
            ' GROUP BY Name yields one row per distinct name, and only the first row is read.
            DuePending = dtr4("CreditTotal") - dtr4("DebitTotal")
        End If
        dtr4.Close()
        conn4.Close()
        If DuePending > 0 Then
            ' The due warning is shown only for a new invoice, not when updating.
            If updt = 0 Then
                If MsgBox(Trim(cmbname.Text) & " already has the Due Amount of Rs " & FormatNumber(DuePending, SRD) & " /-." & vbNewLine & "Continue anyway?", MsgBoxStyle.YesNo, "Due Amount") = MsgBoxResult.No Then
                    Return 0
                End If
            End If
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Returns 1 without touching the database when StockAlert is off. The values returned are
    ''' always 0 or 1, even though the type is Double.
    ''' </summary>
    Function StockCheck(ByVal cmbBox As String, ByVal ICode As String, ByVal IBatch As String, ByVal cmbunt As String, ByVal qt As Double, ByVal vl As Double) As Double
        If Not StockAlert Then
            Return 1
        End If
        Dim conn9 As New SqlConnection, dtr9 As SqlDataReader, cmd9 As SqlCommand
        Dim PStock, Stock As Double
        Stock = 0 : PStock = 0
        conn9.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn9.Open()
        cmd9 = conn9.CreateCommand
        cmd9.CommandText = "SELECT (Stock+OStock)AS Stock FROM ITEMS WHERE Present=1 AND ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
        cmd9.Parameters.AddWithValue("@ItemCode", If(ICode, ""))
        cmd9.Parameters.AddWithValue("@Batch", If(IBatch, ""))
        dtr9 = cmd9.ExecuteReader
        cmd9.Dispose()
        If dtr9.Read Then
            Stock = dtr9("Stock")
            ' qt is in the unit cmbunt, and vl scales it to stock units. Example: stock 100, qt 5,
            ' vl 12 gives PStock 40.
            PStock = Stock - ((qt) * vl)
            For i9 As Integer = 0 To dgAdd.Rows.Count - 1
                ' Codes and batches are compared case-insensitively. dgAdd quantities are
                ' subtracted and dgDeduct quantities are added back. In the example above, a dgAdd
                ' row of 50 drives PStock to -10.
                If UCase(dgAdd.Rows(i9).Cells(0).Value.ToString) = UCase(ICode) And UCase(dgAdd.Rows(i9).Cells(1).Value.ToString) = UCase(IBatch) Then
                    PStock = PStock - Val(dgAdd.Rows(i9).Cells(2).Value.ToString.Replace(",", ""))
                End If
            Next
            For i9 As Integer = 0 To dgDeduct.Rows.Count - 1
                If UCase(dgDeduct.Rows(i9).Cells(0).Value.ToString) = UCase(ICode) And UCase(dgDeduct.Rows(i9).Cells(1).Value.ToString) = UCase(IBatch) Then
                    PStock = PStock + Val(dgDeduct.Rows(i9).Cells(2).Value.ToString.Replace(",", ""))
                End If
            Next
        End If
        ' If no item row matches, PStock stays 0 and no warning appears.
        dtr9.Close()
        conn9.Close()
        If PStock < 0 Then
            ' Adds this entry back to show the stock available before it, in the chosen unit: (-10
            ' + 60) / 12 gives 4.17.
            If MsgBox("Not enough stock available. Only " & FormatNumber(((PStock + ((qt) * vl)) / vl), QtyDecimal) & " " & cmbunt & " is/are available." & vbNewLine & "Continue Anyway?", MsgBoxStyle.YesNo, "Not Enough Stock") = MsgBoxResult.No Then
                Return 0
            End If
        End If
        Return 1
    End Function

    Private Sub menuPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPSave.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If Trim(cmbname.Text) = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If

        ' The cash and bank payments are summed before comparing them with the grand total.
        If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
            If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Reformats the amount fields to SRD decimals so that later reads and the save use
        ' consistent text.
        txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), SRD)
        txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), SRD)
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        If chkCust.Checked = True Then
            patsaver()
        End If

        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
            DiscIndividual()
        End If

        If chkRoundOff.Checked Then
            ' BoolDontAmountPaid is true only while the round-off text is assigned, and only when
            ' the grand total equals neither paid field.
            If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then BoolDontAmountPaid = True
            ' Round-off is the whole-number total minus the total: 1234.56 gives 0.44, and 1234.50
            ' rounds away from zero to give 0.50. Clearing the text first makes sure the
            ' assignment always changes it.
            txtRoundOff.Text = "" : txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
            BoolDontAmountPaid = False
        End If

        ' Runs after the discount and round-off, and aborts the save if the user declines.
        If DuePendingCalculation() = 0 Then
            Exit Sub
        End If

        If updt = 0 Then
            saver()
            If ChkSendSMS.Checked = True Or chkSendOwner.Checked = True Then
                Dim xArgs As New WorkArgs
                xArgs.PrmName = Trim(cmbname.Text)
                xArgs.PrmPH = Trim(txtcontact.Text)
                xArgs.PrmCompany = CompName
                xArgs.PrmOwnerNumber = OwnerNumber
                xArgs.PrmSendSMS = ChkSendSMS.Checked
                xArgs.PrmSendToOwner = chkSendOwner.Checked
                xArgs.PrmFooter = SMSSign
                xArgs.PrmCr = "Rs"
                xArgs.PrmInNum = lblbillno.Text
                xArgs.PrmGrdTotal = lblGrdTotal.Text.Trim
                xArgs.PrmDuePending = DuePending
                xArgs.PrmCashPaid = FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD)
                xArgs.PrmBankPaid = FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD)
                ' Turns off the WinForms exception on cross-thread control access for the whole
                ' process.
                Control.CheckForIllegalCrossThreadCalls = False
                ' BWSMSSender1 is tried first, then BWSMSSender3. When both are busy, no message
                ' is queued.
                If BWSMSSender1.IsBusy <> True Then
                    BWSMSSender1.RunWorkerAsync(xArgs)
                Else
                    If BWSMSSender3.IsBusy <> True Then
                        BWSMSSender3.RunWorkerAsync(xArgs)
                    Else
                        If BWSMSSender3.IsBusy <> True Then
                            BWSMSSender3.RunWorkerAsync(xArgs)
                        End If
                    End If
                End If
            End If
        ElseIf updt = 1 Then
            updater()
        End If
        ' After the first save, later saves of the same entry go through updater instead of saver.
        updt = 1
        printer(1)
        ' Clears the pending stock adjustments that StockCheck reads, so they are not counted
        ' against the next check.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        If AutoNewInvoice Then NewEntry()
    End Sub

End Class
