' Handles the stock and saving side of the billing form. StockCheck projects an item's stock after
' the quantities already queued in the dgAdd and dgDeduct grids, so a line can be confirmed before
' it is added. cmdpsave_Click validates the bill and normalises its amounts, then inserts or
' updates it depending on the updt flag, optionally queues an SMS on a free background worker, and
' prints. StockCalculator writes the two grids into ITEMS and SUBITEMS. Both cmdpsave_Click and
' StockCalculator empty the grids afterwards, so the same adjustments are not counted again.
Imports System.Data.SqlClient

Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

#Region "catches stock, codewise and namewise"
    ''' <summary>
    ''' Returns 1 to accept the line and 0 when the user declines a shortfall. qt is divided by vl
    ''' to convert it into stock units. Grid rows for the same item are subtracted (dgAdd) or added
    ''' back (dgDeduct) before testing for a negative balance. If neither lookup finds a row, stk
    ''' stays 0 and the result is 1 with no prompt.
    ''' </summary>
    Function StockCheck(ByVal cmbBox As String, ByVal ICode As String, ByVal cmbunt As String, ByVal qt As Double, ByVal vl As Double) As Double
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim rdr As SqlDataReader
        Dim cdd As Double = 0
        Dim stk As Double = 0
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        con.Open()
        cmd = con.CreateCommand
        ' The item code is matched first, and only against a sub-item whose parent item is marked
        ' present. The code goes through LIKE, so any wildcard characters in it act as a pattern.
        cmd.CommandText = "SELECT S.Stock FROM SUBITEMS S, ITEMS I WHERE I.Name LIKE S.ItemName AND I.Present=1 AND ItemCode LIKE @ICode" 'or direct codewise query
        cmd.Parameters.AddWithValue("@ICode", ICode)
        rdr = cmd.ExecuteReader
        cmd.Dispose()
        If rdr.Read = True Then
            cdd = Double.Parse(rdr.Item("Stock").ToString)
            stk = cdd - (qt / vl)
            For j As Integer = 0 To dgAdd.Rows.Count - 1
                ' Matching on the code column is case-insensitive. Commas are stripped before Val,
                ' so a quantity of 1,200 counts as 1200.
                If UCase(dgAdd.Rows(j).Cells(1).Value.ToString) = UCase(ICode) Then stk -= Val(dgAdd.Rows(j).Cells(2).Value.ToString.Replace(",", ""))
            Next
            For j As Integer = 0 To dgDeduct.Rows.Count - 1
                If UCase(dgDeduct.Rows(j).Cells(1).Value.ToString) = UCase(ICode) Then stk += Val(dgDeduct.Rows(j).Cells(2).Value.ToString.Replace(",", ""))
            Next
        Else
            ' The fallback for items with no matching code reads the parent item's stock by name.
            rdr.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Stock FROM ITEMS WHERE Present=1 AND Name LIKE @Name"
            cmd.Parameters.AddWithValue("@Name", cmbBox)
            rdr = cmd.ExecuteReader
            cmd.Dispose()
            If rdr.Read = True Then
                cdd = Double.Parse(rdr.Item("Stock").ToString)
                stk = cdd - (qt / vl)
                For j As Integer = 0 To dgAdd.Rows.Count - 1
                    ' Under the name lookup, only grid rows with a blank code count. Rows that
                    ' carry a code were already matched by code, so this avoids counting them
                    ' twice.
                    If UCase(dgAdd.Rows(j).Cells(0).Value.ToString) = UCase(cmbBox) And dgAdd.Rows(j).Cells(1).Value.ToString.Trim = "" Then stk -= Val(dgAdd.Rows(j).Cells(2).Value.ToString.Replace(",", ""))
                Next
                For j As Integer = 0 To dgDeduct.Rows.Count - 1
                    If UCase(dgDeduct.Rows(j).Cells(0).Value.ToString) = UCase(cmbBox) And dgDeduct.Rows(j).Cells(1).Value.ToString.Trim = "" Then stk += Val(dgDeduct.Rows(j).Cells(2).Value.ToString.Replace(",", ""))
                Next
            End If
        End If
        rdr.Close()
        con.Close()
        If stk < 0 Then
            ' The message converts the remaining stock back into the chosen unit. For example,
            ' stock 10, qt 24 and vl 2 give stk = 10 − 12 = −2, and the message shows (−2 + 12) ×
            ' 2 = 20.
            If MsgBox("Not enough stock available. Only " & ((stk + (qt / vl)) * vl) & " " & cmbunt & " is/are available." & vbCrLf & "Continue Anyway?", MsgBoxStyle.YesNo, "Not Enough Stock") = MsgBoxResult.No Then Return 0
        End If
        Return 1
    End Function
#End Region

#Region "Display Patient Details"
    ''' <summary>
    ''' Reloads the customer combo with every client name. The list is cleared first so that
    ''' repeated calls do not duplicate entries.
    ''' </summary>
    Private Sub displaypat()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim rdr As SqlDataReader
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        con.Open()
        cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM CLIENTS"
        rdr = cmd.ExecuteReader
        cmd.Dispose()
        cmbname.Items.Clear()
        While rdr.Read = True
            cmbname.Items.Add(rdr.Item("Name").ToString)
        End While
        rdr.Close()
        con.Close()
    End Sub
#End Region


    Private Sub cmdpsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpsave.Click
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Cash and bank payments together above the grand total only trigger a confirmation.
            ' Answering No stops before anything is saved.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
            End If

            ' Rewrites the amounts as two-decimal figures, so the saver, updater, SMS and print
            ' steps all read the same normalised text.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), 2)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), 2)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)

            If chkCust.Checked = True Then patsaver()

            ' A zero result from the due calculation aborts the save. The customer record may
            ' already have been saved by patsaver just above.
            If DuePendingCalculation() = 0 Then Exit Sub

            ' updt 0 means the bill has not been stored yet, so it is inserted. updt 1 updates the
            ' existing record instead.
            If updt = 0 Then
                saver()
                If ChkSendSMS.Checked Or chkSendOwner.Checked Then
                    'sends SMS to the CUSTOMER & OWNER
                    Dim ClientData As WorkArgs = New WorkArgs
                    ClientData.PrmName = cmbname.Text.Trim
                    ClientData.PrmPH = txtcontact.Text.Trim
                    ClientData.PrmCompany = CompName
                    ClientData.PrmOwnerNumber = OwnerNumber
                    ClientData.PrmSendSMS = ChkSendSMS.Checked
                    ClientData.PrmSendToOwner = chkSendOwner.Checked
                    ClientData.PrmFooter = SMSSign
                    ClientData.PrmCr = cr
                    ClientData.PrmInNum = lblbillno.Text
                    ClientData.PrmGrdTotal = lblGrdTotal.Text.Trim
                    ClientData.PrmDuePending = DuePending
                    ClientData.PrmCashPaid = FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), 2)
                    ClientData.PrmBankPaid = FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
                    ' Turns off the cross-thread check for controls while the SMS workers run.
                    CheckForIllegalCrossThreadCalls = False
                    ' The three workers are tried in order. If all are busy, this bill's SMS is
                    ' not queued.
                    If Not Me.BWSMSSender1.IsBusy = True Then
                        Me.BWSMSSender1.RunWorkerAsync(ClientData)
                    ElseIf Not Me.BWSMSSender2.IsBusy = True Then
                        Me.BWSMSSender2.RunWorkerAsync(ClientData)
                    ElseIf Not Me.BWSMSSender3.IsBusy = True Then
                        Me.BWSMSSender3.RunWorkerAsync(ClientData)
                    End If
                End If
            ElseIf updt = 1 Then
                updater()
            End If
            ' Marks the bill as stored, so a second click on save updates the record rather than
            ' inserting it again.
            updt = 1
            printer(1)
            ' The pending stock adjustments are discarded here, so StockCheck stops counting them
            ' against the available stock.
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
        End If
    End Sub

#Region "stock calculator (substractor)"
    ''' <summary>
    ''' Applies every queued grid row to the database on one connection. dgAdd rows reduce stock and
    ''' dgDeduct rows restore it, first on the item by name and then on one sub-item. Column 0 holds
    ''' the item name, column 1 the code and column 2 the quantity.
    ''' </summary>
    Private Sub StockCalculator()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        con.Open()
        cmd = con.CreateCommand
        For i As Integer = 0 To dgAdd.Rows.Count - 1
            cmd.Parameters.Clear()
            ' The quantity is stripped of commas and passed through Val. Text that is not numeric
            ' becomes 0, which leaves the stock unchanged.
            cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE Name LIKE @Name"
            cmd.Parameters.AddWithValue("@Name", dgAdd.Rows(i).Cells(0).Value.ToString)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' A coded row adjusts the sub-item with that code.
            If dgAdd.Rows(i).Cells(1).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock-" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode LIKE @Code"
                cmd.Parameters.AddWithValue("@Code", dgAdd.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Else
                cmd.Parameters.Clear()
                ' An uncoded row adjusts the sub-item of the same item name whose code begins with
                ' ZZZZZZ.
                cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock-" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode LIKE 'ZZZZZZ%' AND ItemName LIKE @Name"
                cmd.Parameters.AddWithValue("@Name", dgAdd.Rows(i).Cells(0).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        For j As Integer = 0 To dgDeduct.Rows.Count - 1
            cmd.Parameters.Clear()
            ' A deducted row is the mirror of an added row: its quantity is added back to the
            ' item's stock.
            cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgDeduct.Rows(j).Cells(2).Value.ToString.Replace(",", "")) & " WHERE Name LIKE @Name"
            cmd.Parameters.AddWithValue("@Name", dgDeduct.Rows(j).Cells(0).Value.ToString)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            If dgDeduct.Rows(j).Cells(1).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock+" & Val(dgDeduct.Rows(j).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode LIKE @Code"
                cmd.Parameters.AddWithValue("@Code", dgDeduct.Rows(j).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Else
                cmd.Parameters.Clear()
                ' As with additions, an uncoded row falls back to the ZZZZZZ-prefixed sub-item of
                ' that name.
                cmd.CommandText = "UPDATE SUBITEMS SET Stock=Stock+" & Val(dgDeduct.Rows(j).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode LIKE 'ZZZZZZ%' AND ItemName LIKE @Name"
                cmd.Parameters.AddWithValue("@Name", dgDeduct.Rows(j).Cells(0).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        ' Clearing the grids once they are written keeps a later call from applying the same rows
        ' a second time.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        con.Close()
    End Sub
#End Region

End Class
