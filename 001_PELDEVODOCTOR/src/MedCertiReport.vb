' Lists medical-certificate records for a chosen date range in a grid, with an optional search on
' patient name or treatment/disease text, and prints or previews that list through a Crystal
' report. On load it reads the first rows of FORMAT and FORMATPRINT to set the grid's column-5
' caption, the paper size and the preview choice. It then sets the date pickers, whose change
' handlers fill the shared fromDate/toDate fields before the first query runs. The printer builds
' its report data from the grid's current rows, not from a new query, so it prints whatever the
' last search left there.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class MedCertiReport
    ''' <summary>
    ''' fromDate and toDate are always kept in ascending order by the picker change handlers and are
    ''' shared by the query and the report header; tempDate is not read here.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Form-level shortcuts: Esc closes, F5 clears the search and reloads, and Ctrl+P prints.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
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
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting dtTo and dtFrom below raises their ValueChanged handlers, which fill
        ' fromDate/toDate before cmdGen_Click runs the first query; the default range runs from
        ' the 1st of the current month to today.
        Me.MdiParent = MDIMain
        currncy()
        dtTo.Value = Today
        dtFrom.Value = CDate("1" & "-" & MonthName(Today.Month) & "-" & Year(Today))
        cmdGen_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Reads only the first row of each settings table. DoctorType "Dentist" captions column 5
    ''' "Treatment" and anything else captions it "Disease"; that caption is later sent to the
    ''' report as its TrtDisease parameter.
    ''' </summary>
    Private Sub currncy()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand()
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim rd As SqlDataReader = cmd.ExecuteReader()
        rd.Read()
        cmd.Dispose()
        If rd("DoctorType") = "Dentist" Then
            dgacc.Columns(5).HeaderText = "Treatment"
        Else
            dgacc.Columns(5).HeaderText = "Disease"
        End If
        rd.Close()
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        rd = cmd.ExecuteReader()
        rd.Read()
        cmd.Dispose()
        cmbsize.Text = rd("ReportSize").ToString()
        ' The flag is compared as text, so only a value rendering as "True" turns preview on.
        If rd("PrintPreview").ToString() = "True" Then
            chkPPreview.Checked = True
        Else
            chkPPreview.Checked = False
        End If
        rd.Close()
        con.Close()
    End Sub
    ''' <summary>
    ''' Reloads the grid from MEDCERTIFICATE for the current range; an empty box or the placeholder
    ''' text means no search filter.
    ''' </summary>
    Private Sub IncomeDisplayer()
        Dim Search As String
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim rd As SqlDataReader
        Dim i As Integer = 1
        If txtSearchCustomer.Text.Trim <> "" And txtSearchCustomer.Text.Trim <> "Search..." Then
            Search = txtSearchCustomer.Text.Trim
        Else
            Search = "Search..."
        End If
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand()
        If Search <> "Search..." Then ' has search 
            ' The search term matches anywhere in PatName or TrtDisease because it is wrapped in %
            ' wildcards.
            cmd.CommandText = "SELECT * FROM MEDCERTIFICATE WHERE NowDate >=@FromDate AND NowDate <@ToDate AND (PatName LIKE '%' + @Search + '%' OR TrtDisease LIKE '%' + @Search + '%') ORDER BY NowDate ASC"
            cmd.Parameters.AddWithValue("@Search", Search)
        Else
            cmd.CommandText = "SELECT * FROM MEDCERTIFICATE WHERE NowDate >=@FromDate AND NowDate <@ToDate ORDER BY NowDate ASC"
        End If
        cmd.Parameters.AddWithValue("@FromDate", fromDate.ToString("dd MMMM yyyy"))
        ' The upper bound is the day after toDate and is exclusive, and the formatting drops any
        ' time of day. For example, toDate 31 March gives "01 April", so records at any hour on 31
        ' March are included.
        cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1).ToString("dd MMMM yyyy"))
        rd = cmd.ExecuteReader()
        cmd.Dispose()
        ' Rows are cleared only after the reader is open, and the serial number i restarts at 1 on
        ' each reload.
        dgacc.Rows.Clear()
        Do While rd.Read
            ' Grid layout: 0 "View" button, 1 serial, 2 date, 3 patient, 4 last six characters of
            ' CheckupNumber (for example "CHK000123456" shows "123456"; shorter values show
            ' whole), 5 treatment/disease, 6 suggested rest, 7 full CheckupNumber for the View
            ' click.
            dgacc.Rows.Add("View", i, Date.Parse(rd("NowDate").ToString()).ToString("dd MMM yyyy"), rd("PatName").ToString, Microsoft.VisualBasic.Right(rd("CheckupNumber").ToString, 6), rd("TrtDisease").ToString, rd("SugRest").ToString, rd("CheckupNumber").ToString)
            i = i + 1
        Loop
        rd.Close()
        con.Close()
    End Sub
    Private Sub printer()
        Dim dt As New DataTable
        Dim con As New SqlConnection
        Dim Hospital1 As String = "", Hospital2 As String = "", Hospital3 As String = "", Hospital4 As String = "", Hospital5 As String = ""
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand()
        Dim SizeReport As String
        Dim createText As String
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rd As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        rd.Read()
        ' Hospital header lines stay blank unless HeaderReport is 1.
        If rd("HeaderReport") = 1 Then
            Hospital1 = rd("H1").ToString()
            Hospital2 = rd("H2").ToString()
            Hospital3 = rd("H3").ToString()
            Hospital4 = rd("H4").ToString()
            Hospital5 = rd("H5").ToString()
        End If
        createText = rd("Footer").ToString()
        SizeReport = cmbsize.Text
        rd.Close()
        con.Close()
        With dt
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
        End With
        ' Grid columns 1 to 6 map in order to Field0 to Field5, so the hidden checkup number in
        ' column 7 is not sent to the report.
        For Each row As DataGridViewRow In dgacc.Rows
            dt.Rows.Add(row.Cells(1).Value.ToString(), row.Cells(2).Value.ToString(), row.Cells(3).Value.ToString(), row.Cells(4).Value.ToString(), row.Cells(5).Value.ToString(), row.Cells(6).Value.ToString())
        Next
        Dim doc As ReportDocument = New CrMedReport()
        doc.SetDataSource(dt)
        doc.SetParameterValue("line1", Hospital1)
        doc.SetParameterValue("line2", Hospital2)
        doc.SetParameterValue("line3", Hospital3)
        doc.SetParameterValue("line4", Hospital4)
        doc.SetParameterValue("line5", Hospital5)
        doc.SetParameterValue("TrtDisease", dgacc.Columns(5).HeaderText)
        doc.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        doc.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        doc.SetParameterValue("BillType", "MEDICAL CERTIFICATES")
        ' "A6" is mapped to the C6 envelope size. Any text not listed here leaves the report's own
        ' paper size unchanged.
        If SizeReport = "A4" Then
            doc.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf SizeReport = "A5" Then
            doc.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf SizeReport = "A6" Then
            doc.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
        ElseIf SizeReport = "B5" Then
            doc.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf SizeReport = "Legal" Then
            doc.PrintOptions.PaperSize = PaperSize.PaperLegal
        ElseIf SizeReport = "Default" Then
            doc.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If
        If Not (chkPPreview.Checked) Then
            ' Prints one copy, uncollated, up to the last page number the format engine reports.
            doc.PrintToPrinter(1, False, 0, doc.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))
        Else
            ' Preview shows the report in the PrintBill dialog modally and disposes that dialog
            ' once it closes.
            PrintBill.crvbill.ReportSource = doc
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If
        doc.Close()
        doc.Dispose()
    End Sub
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Refresh resets the search to its placeholder, so the reload uses only the date range.
        txtSearchCustomer.Text = "Search..."
        IncomeDisplayer()
    End Sub
    ''' <summary>
    ''' Enter in the From picker moves focus to the To picker, and Enter there runs the query.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub dtFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtFrom.ValueChanged
        ' Both picker handlers use the same rule: whichever date is earlier becomes fromDate. For
        ' example, From 10 March and To 5 March give a range from 5 March to 10 March.
        If dtTo.Value < dtFrom.Value Then  'SO WHAT IF THEY INTERCHANGE THE VALUE?? .. implies THIS CODE!
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    Private Sub dtTo_ValueChanged(sender As Object, e As EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then  'SO WHAT IF THEY INTERCHANGE THE VALUE?? .. implies THIS CODE!
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        IncomeDisplayer()
    End Sub
    ''' <summary>
    ''' The "Search..." placeholder is cleared on focus and restored on leaving an empty box;
    ''' IncomeDisplayer treats it as no search.
    ''' </summary>
    Private Sub txtSearchCustomer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchCustomer.GotFocus
        If txtSearchCustomer.Text.Trim = "Search..." Then
            txtSearchCustomer.Text = ""
        End If
    End Sub
    Private Sub txtSearchCustomer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchCustomer.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtSearchCustomer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchCustomer.LostFocus
        If txtSearchCustomer.Text.Trim = "" Then
            txtSearchCustomer.Text = "Search..."
        End If
    End Sub
    ''' <summary>
    ''' Only clicks in the "View" column act. The full checkup number from column 7 goes into
    ''' MedChk, and then MedCerti is closed and shown again. Any exception, such as a click with no
    ''' current cell, is ignored.
    ''' </summary>
    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        Try
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                MedChk = dgacc.CurrentRow.Cells(7).Value.ToString()
                Try
                    MedCerti.Close()
                Catch ex As Exception

                End Try
                MedCerti.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
