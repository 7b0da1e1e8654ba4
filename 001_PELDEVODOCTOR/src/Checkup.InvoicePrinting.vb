' Handles the checkup form's fee invoice printing, picking an investigation report file, and the
' editable Systemic Review and Instruction lists. Printing an invoice first saves the fee total
' and fee grid rows to the database in one transaction. It then reads the print layout from
' FORMATPRINT and passes a DataTable plus parameters to a Crystal report, which is printed or
' previewed. The review and instruction combo boxes share one placeholder pattern: the placeholder
' text is cleared on focus, restored when the box is left empty, and keeps the Add button disabled
' while it shows. Review rows are saved by deleting every stored row for the patient and inserting
' the grid's rows again.
Imports System.Data.SqlClient
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports Calendar
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

#Region "Fees"

    ''' <summary>
    ''' Saves the current fees, then builds and prints the bill. The database work must finish
    ''' before printing, because the FORMATPRINT row supplies the header lines, margins, paper size
    ''' and footer the report needs.
    ''' </summary>
    Private Sub cmdPrintInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintInvoice.Click
        Dim SQLConFees As New SqlClient.SqlConnection
        Dim cmd As SqlCommand
        Dim FeesRead As SqlDataReader
        Dim tblPrnRecNo As New DataTable
        Dim RecCont As Integer = 1
        Dim Link1 As String = ""
        Dim Link2 As String = ""
        Dim Link3 As String = ""
        Dim Link4 As String = ""
        Dim Link5 As String = ""
        Dim margins As PageMargins
        Dim MarginTop As String
        Dim MarginBottom As String
        Dim MarginLeft As String
        Dim MarginRight As String
        Dim BillSize As String
        Dim Terms As String
        SQLConFees.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        SQLConFees.Open()
        Try
        ' The header update, the item delete and the item inserts share one transaction. If any
        ' step throws, Commit is never reached, and closing the connection in Finally rolls back
        ' the pending work.
        Dim tran As SqlTransaction = SQLConFees.BeginTransaction()

        'Insert Header
        cmd = SQLConFees.CreateCommand
        cmd.Transaction = tran
        cmd.CommandText = "UPDATE INVOICE SET Total=@Total WHERE CheckupNumber LIKE @CheckupNumber"
        ' Commas are stripped so that Val reads the whole number: "1,250.00" becomes 1250. With
        ' the comma left in, Val would stop at it and return 1.
        cmd.Parameters.AddWithValue("@Total", Val(lblFeesTotal.Text.Trim.Replace(",", "")))
        ' ChkNum falls back to an empty string when it is Nothing, so the parameter always has a
        ' value.
        cmd.Parameters.AddWithValue("@CheckupNumber", If(ChkNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        'Filling Table

        cmd = SQLConFees.CreateCommand
        cmd.Transaction = tran
        ' Stored items are deleted and then reinserted from the grid, so after a commit the table
        ' holds exactly the grid's rows for this checkup.
        cmd.CommandText = "DELETE FROM INVOICEITEMS WHERE CheckupNumber LIKE @CheckupNumber"
        cmd.Parameters.AddWithValue("@CheckupNumber", If(ChkNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For id As Integer = 0 To dgFees.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.CommandText = "INSERT INTO INVOICEITEMS VALUES(@CheckupNumber,@Item,@Amount)"
            cmd.Parameters.AddWithValue("@CheckupNumber", If(ChkNum, ""))
            ' Grid column 1 holds the item text and column 2 holds the amount. Column 0 is not
            ' saved.
            cmd.Parameters.AddWithValue("@Item", dgFees.Rows(id).Cells(1).Value.ToString)
            cmd.Parameters.AddWithValue("@Amount", Val(dgFees.Rows(id).Cells(2).Value.ToString.Replace(",", "")))
            cmd.ExecuteNonQuery()
            cmd.Dispose()

        Next
        ' The commit happens before the format query, which then runs on the same connection
        ' without a transaction.
        tran.Commit()
        cmd.Transaction = Nothing
        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        FeesRead = cmd.ExecuteReader
        cmd.Dispose()

        ' Only the first FORMATPRINT row is read, so that row alone controls the layout.
        FeesRead.Read()

        ' Header lines are filled only when HeaderInvoice is 1. Otherwise the five report lines
        ' stay empty strings.
        If FeesRead("HeaderInvoice") = 1 Then
            Link1 = FeesRead("H1").ToString
            Link2 = FeesRead("H2").ToString
            Link3 = FeesRead("H3").ToString
            Link4 = FeesRead("H4").ToString
            Link5 = FeesRead("H5").ToString
        End If

        ' Margin settings arrive as words such as "Minimum" or "Medium", and are turned into
        ' numbers further down.
        MarginTop = FeesRead("MrgTop").ToString
        MarginBottom = FeesRead("MrgBtm").ToString
        MarginLeft = FeesRead("MrgLeft").ToString
        MarginRight = FeesRead("MrgRight").ToString
        BillSize = FeesRead("BillSize").ToString
        Terms = FeesRead("Footer").ToString
        FeesRead.Close()
        Finally
        SQLConFees.Close()
        End Try

        'Loading data

        With tblPrnRecNo

            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
        End With
        ' Row numbers start at 1 and follow grid order. With three fee rows, they are numbered 1
        ' to 3.
        For Each ro As DataGridViewRow In dgFees.Rows
            tblPrnRecNo.Rows.Add(
                                       RecCont,
                                       ro.Cells(1).Value.ToString,
                                       ro.Cells(2).Value.ToString)

            RecCont = RecCont + 1
        Next
        ' The medicine row takes the next number, 4 in the example above. It is added only to the
        ' printed table and is never saved to INVOICEITEMS.
        If chkPcrbFees.Checked Then
            tblPrnRecNo.Rows.Add(
                RecCont,
                "Medicine",
                lblMedRate.Text.Trim)

        End If
        Dim rp As New crprintbillLess
        rp.SetDataSource(tblPrnRecNo)
        rp.SetParameterValue("line1", Link1)
        rp.SetParameterValue("line2", Link2)
        rp.SetParameterValue("line3", Link3)
        rp.SetParameterValue("line4", Link4)
        rp.SetParameterValue("line5", Link5)
        rp.SetParameterValue("NowDate", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        ' Only the last six characters of the checkup number print as the bill number, so
        ' "CHK20001234" prints as "001234".
        rp.SetParameterValue("BillNum", Microsoft.VisualBasic.Right(ChkNum, 6))
        If chkPcrbFees.Checked Then
            ' With medicine included, the printed total is fees plus medicine, for example
            ' "1,250.00" and "300" give FormatNumber(1550, 2), which is "1,550.00". Without
            ' medicine, the label text prints as it stands.
            rp.SetParameterValue("total", FormatNumber(Val(lblFeesTotal.Text.Trim.Replace(",", "")) + Val(lblMedRate.Text.Trim.Replace(",", "")), 2))
        Else
            rp.SetParameterValue("total", lblFeesTotal.Text.Trim)
        End If

        rp.SetParameterValue("terms", Terms)
        rp.SetParameterValue("UserName", UserName)

        rp.SetParameterValue("PatID", lblpid.Text.Trim)
        rp.SetParameterValue("PatName", txtname.Text.Trim)
        rp.SetParameterValue("Age", txtage.Text.Trim)
        rp.SetParameterValue("Sex", cmbsex.Text.Trim)
        rp.SetParameterValue("ContactNumber", txtPrimaryContactNumber.Text.Trim)
        rp.SetParameterValue("Address", txtadd.Text.Trim)
        rp.SetParameterValue("Cur", cr)
        ' "A6" maps to the C6 envelope size. A value that matches none of these leaves the
        ' report's own paper size unchanged.
        If BillSize = "A4" Then rp.PrintOptions.PaperSize = PaperSize.PaperA4 Else If BillSize = "A5" Then rp.PrintOptions.PaperSize = PaperSize.PaperA5 Else If BillSize = "A6" Then rp.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6 Else If BillSize = "B5" Then rp.PrintOptions.PaperSize = PaperSize.PaperB5 Else If BillSize = "Legal" Then rp.PrintOptions.PaperSize = PaperSize.PaperLegal Else If BillSize = "Default" Then rp.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        ' Each margin becomes 200 for "Minimum" and 550 for "Medium". Any other value, including
        ' an empty one, gives 1000.
        If MarginTop = "Minimum" Then margins.topMargin = 200 Else If MarginTop = "Medium" Then margins.topMargin = 550 Else margins.topMargin = 1000
        If MarginBottom = "Minimum" Then margins.bottomMargin = 200 Else If MarginBottom = "Medium" Then margins.bottomMargin = 550 Else margins.bottomMargin = 1000
        If MarginLeft = "Minimum" Then margins.leftMargin = 200 Else If MarginLeft = "Medium" Then margins.leftMargin = 550 Else margins.leftMargin = 1000
        If MarginRight = "Minimum" Then margins.rightMargin = 200 Else If MarginRight = "Medium" Then margins.rightMargin = 550 Else margins.rightMargin = 1000
        rp.PrintOptions.ApplyPageMargins(margins)
        ' Without preview, one uncollated copy is printed, up to the page number the format engine
        ' reports as the last page. With preview, the report is shown in the PrintBill dialog's
        ' viewer, and the dialog is disposed after it closes.
        If chkPPreview.Checked = False Then
            rp.PrintToPrinter(1, False, 0, rp.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))

        Else
            PrintBill.crvbill.ReportSource = rp
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If

    End Sub

#End Region

#Region "Investigation"


    ''' <summary>
    ''' Stores the chosen file path in RepLink. If the dialog is cancelled, the previous value is
    ''' kept.
    ''' </summary>
    Private Sub cmdInvestBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvestBrowse.Click

        With OpenFile
            .InitialDirectory = DataLocation & "\Reports"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                RepLink = .FileName

            End If
        End With
    End Sub


#End Region

#Region "Review"

    ''' <summary>
    ''' "Systemic Review" serves as placeholder text. It is cleared when the box gains focus so the
    ''' user types into an empty box.
    ''' </summary>
    Private Sub cmbReview_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReview.GotFocus

        If cmbReview.Text.Trim = "Systemic Review" Then cmbReview.Text = ""
    End Sub

    ''' <summary>
    ''' The Add button is enabled only while the box holds real text, never the placeholder or
    ''' blanks.
    ''' </summary>
    Private Sub cmbReview_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReview.TextChanged
        If cmbReview.Text.Trim = "Systemic Review" Or cmbReview.Text.Trim = "" Then
            cmdReviewAdd.Enabled = False
        Else
            cmdReviewAdd.Enabled = True
        End If

    End Sub

    Private Sub cmbReview_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReview.LostFocus
        If cmbReview.Text.Trim = "" Then cmbReview.Text = "Systemic Review"
    End Sub

    ''' <summary>
    ''' Enter adds the entry, and marking the key handled stops it from being processed further.
    ''' Square brackets are rejected with a beep. An apostrophe is typed as a backtick instead.
    ''' </summary>
    Private Sub cmbReview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReview.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdReviewAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")

        End If
    End Sub

    Private Sub cmdReviewAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReviewAdd.Click
        ' The apostrophe is replaced again here because pasted text skips the KeyPress conversion.
        ' The new row is written as "Delete" in column 0 and the text in column 1, matching the
        ' columns that ReviewSaver and the delete handler read.
        If cmbReview.Text.Trim <> "Systemic Review" And cmbReview.Text.Trim <> "" Then
            cmbReview.Text = cmbReview.Text.Trim.Replace("'", "`")
            dgReview.Rows.Add("Delete", cmbReview.Text.Trim)
            cmbReview.Text = "Systemic Review"
            cmbReview.Focus()
        End If
    End Sub

    Private Sub cmdReviewSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReviewSave.Click
        ReviewSaver()
        MsgBox("Systemic Review updated successfully.", MsgBoxStyle.Information, "Updated")
    End Sub

    ''' <summary>
    ''' Replaces all PATIENTREVIEW rows for the patient in lblpid with the grid's column 1 values,
    ''' inside one transaction. An empty grid leaves the patient with no stored reviews.
    ''' </summary>
    Private Sub ReviewSaver()
        Dim con As New SqlClient.SqlConnection
        Dim cmd As SqlCommand

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Try
        Dim tran As SqlTransaction = con.BeginTransaction()

        cmd = con.CreateCommand
        cmd.Transaction = tran
        cmd.CommandText = "DELETE FROM PATIENTREVIEW WHERE PatientID LIKE @PatientID"
        cmd.Parameters.AddWithValue("@PatientID", lblpid.Text)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Try
            For Idno As Integer = 0 To dgReview.Rows.Count - 1

                cmd.Parameters.Clear()
                cmd.CommandText = "INSERT INTO PATIENTREVIEW VALUES(@PatientID,@Review)"
                cmd.Parameters.AddWithValue("@PatientID", lblpid.Text)
                cmd.Parameters.AddWithValue("@Review", dgReview.Rows(Idno).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Next
            tran.Commit()
        Catch ex As SqlException
            ' The exception is rethrown, so Commit is skipped, the outer Finally closes the
            ' connection, and the caller's success message is not shown.
            Throw
        End Try
        Finally
        con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A click in column 0 removes that row after the user confirms. The row index goes into the
    ''' shared field j. Any exception, such as when there is no current cell, is ignored.
    ''' </summary>
    Private Sub dgReview_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReview.CellContentClick

        Try
            With dgReview
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)

                    End If
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Instruction"

    ''' <summary>
    ''' Mirrors the review box: "Instruction" is restored as the placeholder whenever the box is
    ''' left blank.
    ''' </summary>
    Private Sub cmbInstruct_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstruct.LostFocus
        If cmbInstruct.Text.Trim = "" Then cmbInstruct.Text = "Instruction"
    End Sub

    Private Sub cmbInstruct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstruct.TextChanged
        If cmbInstruct.Text.Trim = "Instruction" Or cmbInstruct.Text.Trim = "" Then
            cmdInstructAdd.Enabled = False
        Else
            cmdInstructAdd.Enabled = True
        End If
    End Sub

    Private Sub cmbInstruct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstruct.GotFocus

        If cmbInstruct.Text.Trim = "Instruction" Then cmbInstruct.Text = ""

    End Sub

    ''' <summary>
    ''' Applies the same key rules as the review box: Enter adds, square brackets are rejected, and
    ''' an apostrophe becomes a backtick.
    ''' </summary>
    Private Sub cmbInstruct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbInstruct.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdInstructAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")

        End If
    End Sub

    ''' <summary>
    ''' Adds the entry as a "Delete" cell plus the text, then resets the box to the placeholder and
    ''' returns focus to it for the next entry.
    ''' </summary>
    Private Sub cmdInstructAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstructAdd.Click
        If cmbInstruct.Text.Trim <> "Instruction" And cmbInstruct.Text.Trim <> "" Then
            cmbInstruct.Text = cmbInstruct.Text.Trim.Replace("'", "`")
            dgInstruct.Rows.Add("Delete", cmbInstruct.Text.Trim)
            cmbInstruct.Text = "Instruction"
            cmbInstruct.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Works the same way as the review grid's delete handler and also writes the row index into
    ''' the shared field j.
    ''' </summary>
    Private Sub dgInstruct_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInstruct.CellContentClick


        Try
            With dgInstruct
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)

                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class
