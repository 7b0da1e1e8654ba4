' Builds and prints the checkup sheet from what is on the form, and runs the save-then-print
' sequence behind the save-and-print button. It also fills the medicine pickers from the MEDICINE
' table, moves focus between prescription fields on Enter, reopens earlier checkups from the
' history grid and keeps the fee total current. Printer reads layout settings from FORMATPRINT and
' turns each ticked, non-empty grid into a one-column table for a Crystal report. The selected
' category limits the generic list, and the selected generic limits the trade names. The
' module-level updt flag decides whether a click inserts a new checkup or updates the one already
' saved.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports CrystalDecisions.Shared

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first row of FORMATPRINT is read. It supplies the header lines, paper size, company
    ''' flag and the four margins. The connection is closed before the report is built, so
    ''' everything after works from local copies.
    ''' </summary>
    Private Sub Printer()
        Dim NoPage As String
        Dim Company As String


        Dim PresDataTable As New DataTable
        Dim bConnect As New SqlConnection

        ' The five header lines stay empty unless HeaderCheckup is 1. The report's line1 to line5
        ' parameters then print blank.
        Dim H1 As String = ""
        Dim H2 As String = ""
        Dim H3 As String = ""
        Dim H4 As String = ""
        Dim H5 As String = ""

        bConnect.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        bConnect.Open()

        Dim cmdBill As SqlCommand = bConnect.CreateCommand
        cmdBill.CommandText = "SELECT * FROM FORMATPRINT"
        Dim drBill As SqlDataReader
        drBill = cmdBill.ExecuteReader
        cmdBill.Dispose()
        drBill.Read()

        If drBill("HeaderCheckup") = 1 Then
            H1 = (drBill("H1").ToString)
            H2 = (drBill("H2").ToString)
            H3 = (drBill("H3").ToString)
            H4 = (drBill("H4").ToString)
            H5 = (drBill("H5").ToString)
        End If

        NoPage = drBill("BillSize").ToString
        Company = drBill("Company").ToString
        Dim MT As String = drBill("MrgTop").ToString
        Dim MB As String = drBill("MrgBtm").ToString
        Dim ML As String = drBill("MrgLeft").ToString
        Dim MR As String = drBill("MrgRight").ToString
        drBill.Close()
        bConnect.Close()

        ' The report binds to this single column. Every printed line, heading or blank spacer is
        ' one row in it.
        With PresDataTable
            .Columns.Add("Field0")
        End With


        ' Each section below follows the same pattern. It prints only when its grid has rows and
        ' its tick box is checked, and it starts with a blank row and a heading. Its grid rows
        ' then follow, read from cell 1 and sometimes later cells.
        If dgReview.Rows.Count > 0 And chkReviewAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Systemic Review :")

            For Each r As DataGridViewRow In dgReview.Rows
                PresDataTable.Rows.Add(r.Cells(1).Value.ToString)
            Next
        End If

        If dgAllergy.Rows.Count > 0 And chkAllergyAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("History of Allergy :")

            For Each a As DataGridViewRow In dgAllergy.Rows
                PresDataTable.Rows.Add(a.Cells(1).Value.ToString)
            Next
        End If


        If dgComplaint.Rows.Count > 0 And chkComplaintAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Chief Complaints :")

            For Each cmp As DataGridViewRow In dgComplaint.Rows
                PresDataTable.Rows.Add(cmp.Cells(1).Value.ToString)
            Next
        End If

        If dgObserve.Rows.Count > 0 And chkObsAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Observation :")

            For Each ob As DataGridViewRow In dgObserve.Rows
                ' Observation and diagnosis rows join two cells with a tab, giving two columns on
                ' one printed line.
                PresDataTable.Rows.Add(ob.Cells(1).Value.ToString & vbTab & ob.Cells(2).Value.ToString)
            Next
        End If


        If dgInvest.Rows.Count > 0 And chkInvestAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Investigation :")

            ' Each investigation takes two printed lines: its name followed by a colon, then its
            ' value on the next row.
            For Each pi As DataGridViewRow In dgInvest.Rows
                PresDataTable.Rows.Add(pi.Cells(1).Value.ToString & " :")
                PresDataTable.Rows.Add(pi.Cells(2).Value.ToString)
            Next
        End If

        If dgDiagnosis.Rows.Count > 0 And chkDiaAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Diagnosis :")

            For Each d As DataGridViewRow In dgDiagnosis.Rows
                PresDataTable.Rows.Add(d.Cells(1).Value.ToString & vbTab & d.Cells(2).Value.ToString)
            Next
        End If

        If dgTrtPlan.Rows.Count > 0 And chkTrtPlanAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Treatment Plan : ")

            For Each td As DataGridViewRow In dgTrtPlan.Rows
                PresDataTable.Rows.Add(td.Cells(1).Value.ToString)
            Next
        End If

        If dgTrtDone.Rows.Count > 0 And chkTrtDoneAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Treatment Done : ")

            For Each tdone As DataGridViewRow In dgTrtDone.Rows
                PresDataTable.Rows.Add(tdone.Cells(1).Value.ToString)
            Next
        End If

        If dgTrtData.Rows.Count > 0 And ChkTrtDataAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Treatment Data : ")

            For Each tdata As DataGridViewRow In dgTrtData.Rows
                ' Treatment data joins four cells with tabs on one line.
                PresDataTable.Rows.Add(tdata.Cells(1).Value.ToString & vbTab & tdata.Cells(2).Value.ToString & vbTab & tdata.Cells(3).Value.ToString & vbTab & tdata.Cells(4).Value.ToString)
            Next
        End If


        If dgPrescribe.Rows.Count > 0 And chkPcrbAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("℞")
            ' QC numbers the prescribed items from 1. For two medicines the rows are "1)", two
            ' tabs and the first name, then a line of five tabs and its cell 2 text. After that
            ' comes "2)" with the second item in the same layout.
            Dim QC As Integer = 1

            For Each p As DataGridViewRow In dgPrescribe.Rows
                PresDataTable.Rows.Add(QC & ")" & vbTab & vbTab & p.Cells(1).Value.ToString)
                PresDataTable.Rows.Add(vbTab & vbTab & vbTab & vbTab & vbTab & p.Cells(2).Value.ToString)
                QC = QC + 1
            Next
        End If


        If dgInstruct.Rows.Count > 0 And chkInstructAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Instructions : ")

            For Each i As DataGridViewRow In dgInstruct.Rows
                PresDataTable.Rows.Add(i.Cells(1).Value.ToString)
            Next
        End If


        If txtOther.Text.Trim <> "" And chkOtherAPQ.Checked = True Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("Other Notes : ")
            PresDataTable.Rows.Add(txtOther.Text.Trim)
        End If


        Dim PR As New crReport

        ' These three blank rows are added at the end only when the treating doctor's name will
        ' also be passed to the report, under the same condition as the TrtDoctor parameter below.
        If ChkTrtDoctorAPQ.Checked = True And TxtTrtDoctor.Text.Trim <> "" Then
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("")
            PresDataTable.Rows.Add("")

        End If

        PR.SetDataSource(PresDataTable)

        PR.SetParameterValue("line1", H1)
        PR.SetParameterValue("line2", H2)
        PR.SetParameterValue("line3", H3)
        PR.SetParameterValue("line4", H4)
        PR.SetParameterValue("line5", H5)


        ' The date printed is the checkup time picker's value, not the moment of printing.
        PR.SetParameterValue("NowDate", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))


        If cmbRef.Text.Trim <> "" Then
            PR.SetParameterValue("RefBy", ("Ref. By : " & cmbRef.Text.Trim))
        Else
            PR.SetParameterValue("RefBy", "")
        End If

        PR.SetParameterValue("PatID", lblpid.Text.Trim)
        PR.SetParameterValue("PatName", txtname.Text.Trim)
        PR.SetParameterValue("Age", txtage.Text.Trim)
        PR.SetParameterValue("Sex", cmbsex.Text.Trim)

        ' Company holds the stored flag as text, so only the string "True" prints the company
        ' name. Any other value prints nothing.
        If Company = "True" Then
            PR.SetParameterValue("CompanyName", "PELDEVO DOCTOR")
        Else
            PR.SetParameterValue("CompanyName", "")
        End If
        If ChkTrtDoctorAPQ.Checked = True And TxtTrtDoctor.Text.Trim <> "" Then
            PR.SetParameterValue("TrtDoctor", TxtTrtDoctor.Text.Trim)
        Else
            PR.SetParameterValue("TrtDoctor", "")
        End If

        ' Paper size changes only for the five recognised BillSize values. Anything else leaves
        ' the report's own setting. The value "A6" is mapped to the C6 envelope size.
        If NoPage = "A4" Then
            PR.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        ElseIf NoPage = "A5" Then
            PR.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5

        ElseIf NoPage = "A6" Then
            PR.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6

        ElseIf NoPage = "B5" Then
            PR.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5

        ElseIf NoPage = "Default" Then
            PR.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        ' Each margin has three levels: "Minimum" gives 200 and "Medium" gives 550. Any other
        ' stored value, including an empty one, falls to 1000.
        Dim MrgFormat As PageMargins

        If MT = "Minimum" Then
            MrgFormat.topMargin = 200
        ElseIf MT = "Medium" Then
            MrgFormat.topMargin = 550
        Else
            MrgFormat.topMargin = 1000
        End If

        If MB = "Minimum" Then
            MrgFormat.bottomMargin = 200
        ElseIf MB = "Medium" Then
            MrgFormat.bottomMargin = 550
        Else
            MrgFormat.bottomMargin = 1000
        End If

        If ML = "Minimum" Then
            MrgFormat.leftMargin = 200
        ElseIf ML = "Medium" Then
            MrgFormat.leftMargin = 550
        Else
            MrgFormat.leftMargin = 1000
        End If

        If MR = "Minimum" Then
            MrgFormat.rightMargin = 200
        ElseIf MR = "Medium" Then
            MrgFormat.rightMargin = 550
        Else
            MrgFormat.rightMargin = 1000
        End If

        PR.PrintOptions.ApplyPageMargins(MrgFormat)

        ' Without preview, the report prints straight away as one copy, not collated, from page 0
        ' to the last page the format engine reports. With preview, the report is shown modally in
        ' the PrintBill viewer, and that viewer is disposed once it closes.
        If chkPPreview.Checked = False Then
            PR.PrintToPrinter(1, False, 0, PR.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
        Else
            PrintBill.crvbill.ReportSource = PR
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The order matters. The checkup is saved or updated first, and printing runs after that.
    ''' Patient, stock, review, allergy and complaint updates follow, and the case list and checkup
    ''' display reload last.
    ''' </summary>
    Private Sub cmdSavePrint_Click(sender As Object, e As EventArgs) Handles cmdSavePrint.Click

        If cmdSavePrint.Enabled = True Then

            ' When updt is 0, this checkup has not been saved yet. Saver inserts it, and updt
            ' becomes 1 so later clicks go through AdderDeleter as updates.
            If updt = 0 Then

                Saver()
                updt = 1
                ' certiDate keeps the checkup time as it was at the first save, as Save keeps it.
                certiDate = tmCTime.Value
                ColourChanger()

                ' The new checkup is added to the three history grids with the same formatted time
                ' and ChkNum. Its third dgDateTime cell, "View", is what
                ' dgDateTime_CellContentClick reacts to. The history grids are then sorted
                ' descending on their date columns.
                dgDateTime.Rows.Add(tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"), ChkNum, "View")
                dgOldPresc.Rows.Add("Load", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"), ChkNum)
                dgOldFees.Rows.Add("Load", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"), ChkNum)
                dgDateTime.Sort(ColumnDateTime, ListSortDirection.Descending)
                dgOldPresc.Sort(ColumnOldPresc, ListSortDirection.Descending)

            Else
                AdderDeleter()
            End If

            ' Printing runs after the visit is saved. A print failure is reported here, so the
            ' patient, stock and history updates below still run.
            Try
                Printer()
            Catch ex As Exception
                MsgBox("The checkup could not be printed." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Print")
            End Try
            PatUpdater()
            stockCalculator()

            ReviewSaver()
            AllergySaver()
            ComplaintSaver()

            CaseLoader()
            CheckupDisplayer(CaseNumber, 1)
        End If
    End Sub

    ''' <summary>
    ''' Picking a generic clears the trade-name list and reloads it. The reload skips when the
    ''' "Generic" placeholder itself is selected. The LIKE parameters carry no wildcards, so matches
    ''' are exact unless the text holds % or _.
    ''' </summary>
    Private Sub cmbGen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGen.SelectedIndexChanged
        cmbMed.Items.Clear()
        If cmbGen.Text.Trim <> "Generic" Then

            Dim bConnect As New SqlConnection
            bConnect.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
            bConnect.Open()
            Dim cmd As SqlCommand = bConnect.CreateCommand
            cmd.CommandText = "SELECT Name FROM MEDICINE WHERE Category LIKE @Category AND Generic LIKE @Generic"
            cmd.Parameters.AddWithValue("@Category", cmbCat.Text.Trim)
            cmd.Parameters.AddWithValue("@Generic", cmbGen.Text.Trim)
            Dim dr As SqlDataReader

            dr = cmd.ExecuteReader
            cmd.Dispose()

            While dr.Read = True
                cmbMed.Items.Add(dr.Item("Name").ToString)
            End While
            dr.Close()
            bConnect.Close()
        End If
        ' The trade-name box ends on the "Trade Name" placeholder whether or not rows were loaded.
        cmbMed.Text = "Trade Name"
    End Sub

    ''' <summary>
    ''' Pressing Enter moves along the prescription fields: category to generic, generic to
    ''' medicine, AF/BF to duration, and duration to quantity. Handled stops the Enter key going on
    ''' to the control.
    ''' </summary>
    Private Sub cmbGen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbGen.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbMed.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbAfBf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbAfBf.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPcrbDur.Focus()
            e.Handled = True
        Else
        End If
    End Sub

    Private Sub cmbAfBf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAfBf.SelectedIndexChanged

    End Sub

    Private Sub txtPcrbDur_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles txtPcrbDur.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMedQty.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub cmbCat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCat.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbGen.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A new category resets everything below it: the generic list restarts with the "Generic"
    ''' placeholder, and medicine, frequency, AF/BF and duration return to their defaults. The
    ''' generic list then refills with the distinct generics of that category, unless the "Category"
    ''' placeholder is selected.
    ''' </summary>
    Private Sub cmbCat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCat.SelectedIndexChanged
        cmbGen.Items.Clear()
        cmbGen.Items.Add("Generic")
        cmbMed.Text = "Medicine"
        cmbMedPrd.Text = "Frequency"
        cmbAfBf.Text = "AF"
        txtPcrbDur.Text = ""

        If cmbCat.Text.Trim <> "Category" Then
            Dim bConnect As New SqlConnection
            bConnect.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
            bConnect.Open()

            Dim cmd As SqlCommand = bConnect.CreateCommand
            cmd.CommandText = "SELECT DISTINCT(Generic) FROM Medicine WHERE Category LIKE @Category"
            cmd.Parameters.AddWithValue("@Category", cmbCat.Text.Trim)
            Dim dr As SqlDataReader

            dr = cmd.ExecuteReader
            cmd.Dispose()

            While dr.Read = True
                cmbGen.Items.Add(dr.Item("Generic").ToString)
            End While
            dr.Close()
            bConnect.Close()
        End If
        cmbGen.Text = "Generic"
    End Sub

    ''' <summary>
    ''' Column 2 holds the "View" cell. Clicking it sets certiDate from the row's date text and
    ''' loads that checkup by the number in cell 1. Any error, such as an unparsable date, ends the
    ''' handler silently.
    ''' </summary>
    Private Sub dgDateTime_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgDateTime.CellContentClick
        Try
            If dgDateTime.CurrentCell.ColumnIndex = 2 Then
                certiDate = DateTime.Parse(dgDateTime.CurrentRow.Cells(0).Value)
                Display((dgDateTime.CurrentRow.Cells(1).Value.ToString))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adding rows, editing a cell or removing rows all recompute the total.
    ''' </summary>
    Private Sub dgFees_RowsAdded(sender As Object, e As EventArgs) Handles dgFees.RowsAdded, dgFees.CellValueChanged
        Amount()
    End Sub

    Private Sub dgFees_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgFees.RowsRemoved
        Amount()
    End Sub

    ''' <summary>
    ''' Column 2 of each fee row is summed after removing commas. Val reads the leading number, and
    ''' an empty cell becomes 0 through the &amp; "" join. For example, "1,250.00" and "300" give
    ''' 1550, shown as "1,550.00".
    ''' </summary>
    Private Sub Amount()

        lblFeesTotal.Text = "0.00"

        For a As Integer = 0 To dgFees.Rows.Count - 1
            ' The running sum is kept in the label's own text between rows. Commas are stripped
            ' from it each time before adding.
            lblFeesTotal.Text = Val(lblFeesTotal.Text.Trim.Replace(",", "")) + Val((dgFees.Rows(a).Cells(2).Value & "").Replace(",", ""))
        Next

        lblFeesTotal.Text = FormatNumber(Val(lblFeesTotal.Text.Trim.Replace(",", "")), 2)

    End Sub

End Class
