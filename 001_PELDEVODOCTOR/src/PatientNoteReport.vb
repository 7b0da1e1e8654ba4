' A Windows form that lists patients who have a note and prints that list as a report. On load it
' reads the FORMATPRINT row to preset the preview checkbox and the paper size. Generating, by
' button or by Enter in the search box, queries PATIENT and refills the grid. Printing builds a
' DataTable from the grid rows and takes its header lines from FORMATPRINT, so the report shows
' whatever was last generated. Clicking a row's View cell opens Checkup for that patient through
' the shared PatID.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class PatientNoteReport

    Dim fromDate As Date
    Dim toDate As Date
    Dim tempDate As Date

    ''' <summary>
    ''' Escape closes the form. Ctrl+P calls the print button's handler, so it prints the rows
    ''' currently in the grid.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()

        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If

    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' The MDI parent is set again here without checking visibility. Wrapping lets long addresses
    ''' and notes spread over several lines in a cell.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        dgacc.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        currncy()

    End Sub

    ''' <summary>
    ''' Only the first FORMATPRINT row is used, and the result of Read is not checked, so an empty
    ''' table makes the Item calls fail. The preview box is ticked only when the column text is
    ''' exactly "True".
    ''' </summary>
    Private Sub currncy()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim sql As String
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        cmd = conn.CreateCommand
        sql = "SELECT * FROM FORMATPRINT"
        cmd.CommandText = sql
        dr = cmd.ExecuteReader
        dr.Read()
        If dr.Item("PrintPreview").ToString = "True" Then
            chkPPreview.Checked = True
        Else : chkPPreview.Checked = False
        End If
        ' The stored ReportSize goes into cmbsize, and printer reads the paper size back from that
        ' combo.
        cmbsize.Text = dr.Item("ReportSize").ToString
        dr.Close()
        conn.Close()
    End Sub

    Private Sub IncomeDisplayer()
        Dim conn As New SqlConnection
        Dim S_No As Integer = 1
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim sql As String
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader = Nothing
        Try
        cmd = conn.CreateCommand
        ' A blank search lists patients whose Note is not empty. NULL notes are also left out,
        ' because a LIKE test against NULL is never true.
        If txtSearch.Text.Trim <> "" Then
            sql = "SELECT * FROM PATIENT WHERE Note LIKE @note"
            ' The wildcards make this a contains match: searching "flu" sends "%flu%".
            cmd.Parameters.AddWithValue("@note", "%" & txtSearch.Text.Trim & "%")
        Else
            sql = "SELECT * FROM PATIENT WHERE Note NOT LIKE ''"
        End If

        cmd.CommandText = sql
        dr = cmd.ExecuteReader
        cmd.Dispose()


        ' Clearing the grid makes each run replace the previous results, and S_No restarts at 1.
        dgacc.Rows.Clear()
        Do While dr.Read
            ' Column layout: 0 holds the "View" text, 1 the serial number, 2 the PatientID, 5 the
            ' formatted DOB, 6 the age, 8 the contact and 10 the note. printer and the View click
            ' depend on these indexes. A DOB of 5 March 1990 is shown as "05-Mar-1990", and a DOB
            ' that cannot be parsed throws out of the loop.
            dgacc.Rows.Add("View", S_No, dr.Item("PatientID"), dr.Item("Name"), dr.Item("PGroup"), DateTime.Parse(CType(dr.Item("DOB"), String)).ToString("dd-MMM-yyy"), AgeInYears(DateTime.Parse(CType(dr.Item("DOB"), String))), dr.Item("Sex"), dr.Item("PrimaryContact") & ", " & dr.Item("ContactNumber"), dr.Item("Address"), dr.Item("Note"))

            S_No = S_No + 1

        Loop
        Finally
        ' dr is still Nothing if ExecuteReader failed. Otherwise the reader and connection are
        ' closed even when a row throws.
        If dr IsNot Nothing Then dr.Close()
        conn.Close()
        End Try
    End Sub

    Private Sub printer()
        Dim dt As New DataTable
        Dim sql As String
        Dim cmd As SqlCommand
        Dim conn As New SqlConnection
        Dim chkheader As String
        Dim h1 As String = ""
        Dim h2 As String = ""
        Dim h3 As String = ""
        Dim h4 As String = ""
        Dim h5 As String = ""
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        cmd = conn.CreateCommand
        sql = "SELECT * FROM FORMATPRINT"
        cmd.CommandText = sql
        Dim dr As SqlDataReader
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dr.Read()
        ' The five header lines are filled only when HeaderReport equals 1. Otherwise they stay ""
        ' and the report's header parameters are blank.
        If dr.Item("HeaderReport") = 1 Then
            h1 = dr.Item("H1").ToString
            h2 = dr.Item("H2").ToString
            h3 = dr.Item("H3").ToString
            h4 = dr.Item("H4").ToString
            h5 = dr.Item("H5").ToString
        End If
        ' The paper size comes from the combo's current text, so a size picked on screen applies
        ' to this print without being saved.
        chkheader = cmbsize.Text
        dr.Close()
        conn.Close()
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
        For Each dgr As DataGridViewRow In dgacc.Rows
            ' Grid cells 1, 2, 3, 4, 6, 7, 8, 9 and 10 map to Field0 through Field8. The View text
            ' in cell 0 and the formatted DOB in cell 5 are skipped.
            dt.Rows.Add(dgr.Cells(1).Value.ToString, dgr.Cells(2).Value.ToString, dgr.Cells(3).Value.ToString, dgr.Cells(4).Value.ToString, dgr.Cells(6).Value.ToString, dgr.Cells(7).Value.ToString, dgr.Cells(8).Value.ToString, dgr.Cells(9).Value.ToString, dgr.Cells(10).Value.ToString)
        Next

        Dim myrpt As New crPatientNote
        myrpt.SetDataSource(dt)

        myrpt.SetParameterValue("line1", h1)
        myrpt.SetParameterValue("line2", h2)
        myrpt.SetParameterValue("line3", h3)
        myrpt.SetParameterValue("line4", h4)
        myrpt.SetParameterValue("line5", h5)
        myrpt.SetParameterValue("BillType", "PATIENT NOTE REPORT")

        ' "A6" is mapped to PaperEnvelopeC6. Text matching none of these leaves the report's own
        ' paper size.
        If chkheader = "A4" Then
            myrpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf chkheader = "A5" Then
            myrpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf chkheader = "A6" Then
            myrpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf chkheader = "B5" Then
            myrpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf chkheader = "Legal" Then
            myrpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLegal
        ElseIf chkheader = "Default" Then
            myrpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        If chkPPreview.Checked = False Then
            ' Prints one uncollated copy, from page 0 to the last page number the format engine
            ' computes.
            myrpt.PrintToPrinter(1, False, 0, myrpt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
        Else
            ' ShowDialog blocks until the preview closes, and the report is closed and disposed
            ' after either path.
            PrintBill.crvbill.ReportSource = myrpt
            PrintBill.crvbill.Zoom(75)
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If
        myrpt.Close()
        myrpt.Dispose()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        IncomeDisplayer()
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter runs Generate and is consumed. Square brackets are rejected with a beep, and a
        ' typed apostrophe is turned into a backtick, so the search text never holds one.
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"

        End If
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        Try
            ' Only column 0, the View cell, reacts. ChkFrm and ChkRep are cleared and PatID is
            ' taken from cell 2 before Checkup opens non-modally. Any exception is caught and
            ' ignored, so a failing click changes nothing.
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                ChkFrm = ""
                ChkRep = ""
                PatID = dgacc.CurrentRow.Cells(2).Value.ToString
                Dim aboutbox As New Checkup
                aboutbox.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
