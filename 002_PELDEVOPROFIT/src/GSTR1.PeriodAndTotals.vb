' Builds the footer rows of several tax-summary grids and manages the date range used to fill
' them. On load the form joins the MDI parent, creates the footers, applies currency settings,
' sets the start date to the first of the current month, then runs IncomeDisplayer followed by
' Totals. The Generate button and Enter in the end-date picker repeat that pair. Both date pickers
' share one ordering rule that keeps fromDate no later than toDate. Clicking the first column of a
' B2B row opens an InvoiceTax window for that row, gated by TransPerm.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class GSTR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes counts and sums held in form fields into row 0 of each footer grid, so that row must
    ''' already exist. FormatNumber keeps two decimals and, with GroupDigits False, adds no
    ''' thousands separators: 123456.789 becomes "123456.79".
    ''' </summary>
    Private Sub Totals()
        ftrB2CL.Rows(0).Cells(1).Value = b2clInvoiceCount
        ftrB2CL.Rows(0).Cells(3).Value = FormatNumber(b2clAmount, 2, , , TriState.False)
        ftrB2CL.Rows(0).Cells(6).Value = FormatNumber(b2clGross, 2, , , TriState.False)
        ftrB2CL.Rows(0).Cells(7).Value = FormatNumber(b2clCess, 2, , , TriState.False)

        ftrB2B.Rows(0).Cells(1).Value = b2bTIN
        ftrB2B.Rows(0).Cells(3).Value = b2bInvoiceCount
        ftrB2B.Rows(0).Cells(5).Value = FormatNumber(b2bAmount, 2, , , TriState.False)
        ftrB2B.Rows(0).Cells(11).Value = FormatNumber(b2bGross, 2, , , TriState.False)
        ftrB2B.Rows(0).Cells(12).Value = FormatNumber(b2bCess, 2, , , TriState.False)

        ftrB2CS.Rows(0).Cells(3).Value = FormatNumber(b2csGross, 2, , , TriState.False)
        ftrB2CS.Rows(0).Cells(4).Value = FormatNumber(b2csCess, 2, , , TriState.False)

        ' Count cells for the CDNR and CDNUR sections come from Distinct, given the grid and a
        ' column index, rather than from a field.
        ftrCDNR.Rows(0).Cells(1).Value = Distinct(dgCDNR, 1)
        ftrCDNR.Rows(0).Cells(3).Value = Distinct(dgCDNR, 3)
        ftrCDNR.Rows(0).Cells(5).Value = Distinct(dgCDNR, 15)
        ftrCDNR.Rows(0).Cells(10).Value = FormatNumber(cdnrAmount, 2, , , TriState.False)
        ftrCDNR.Rows(0).Cells(12).Value = FormatNumber(cdnrGross, 2, , , TriState.False)
        ftrCDNR.Rows(0).Cells(13).Value = FormatNumber(cdnrCess, 2, , , TriState.False)

        ftrCDNUR.Rows(0).Cells(2).Value = Distinct(dgCDNUR, 14)
        ftrCDNUR.Rows(0).Cells(5).Value = Distinct(dgCDNUR, 5)
        ftrCDNUR.Rows(0).Cells(9).Value = FormatNumber(cdnurAmount, 2, , , TriState.False)
        ftrCDNUR.Rows(0).Cells(11).Value = FormatNumber(cdnurGross, 2, , , TriState.False)
        ftrCDNUR.Rows(0).Cells(12).Value = FormatNumber(cdnurCess, 2, , , TriState.False)

        ftrHSN.Rows(0).Cells(0).Value = dgHSN.Rows.Count
        ftrHSN.Rows(0).Cells(4).Value = FormatNumber(hsnAmount, 2, , , TriState.False)
        ftrHSN.Rows(0).Cells(5).Value = FormatNumber(hsnGross, 2, , , TriState.False)
        ftrHSN.Rows(0).Cells(6).Value = FormatNumber(hsnIGST, 2, , , TriState.False)
        ftrHSN.Rows(0).Cells(7).Value = FormatNumber(hsnCGST, 2, , , TriState.False)
        ftrHSN.Rows(0).Cells(8).Value = FormatNumber(hsnSGST, 2, , , TriState.False)
        ftrHSN.Rows(0).Cells(9).Value = FormatNumber(hsnCess, 2, , , TriState.False)
    End Sub
    Private Sub GSTR1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Puts the window back to Normal state as it closes.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' The footers must exist before IncomeDisplayer and Totals write into them.
        InitializeFooter()
        currncy()
        ' For March this builds "1-March-" followed by the four-digit year, which is converted to
        ' a date on assignment. Setting Value raises dtFrom_ValueChanged, so fromDate and toDate
        ' are set before IncomeDisplayer runs.
        dtFrom.Value = "1-" & MonthName(Today.Month, False) & "-" & Year(Today)
        IncomeDisplayer()
        Totals()
    End Sub

    ''' <summary>
    ''' Reruns IncomeDisplayer only; unlike cmdGen_Click it does not call Totals.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As System.EventArgs) Handles cmdRefresh.Click
        IncomeDisplayer()
    End Sub

    Private Sub dtFrom_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        ' Enter moves on to the end date, and Handled stops the key being processed further.
        If e.KeyChar = ChrW(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' If the pickers are reversed, their values are swapped into fromDate and toDate. For example,
    ''' from the 10th to the 5th gives fromDate on the 5th and toDate on the 10th.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(sender As Object, e As System.EventArgs) Handles dtFrom.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Enter in the end date acts as the Generate button.
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same ordering rule as dtFrom_ValueChanged, so changing either picker keeps the range
    ''' ordered.
    ''' </summary>
    Private Sub dtTo_ValueChanged(sender As Object, e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub cmdGen_Click(sender As Object, e As System.EventArgs) Handles cmdGen.Click
        IncomeDisplayer()
        Totals()
    End Sub
    Private Sub dgB2B_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgB2B.CellContentClick
        ' A TransPerm of 4 or more blocks opening transactions; lower values pass through.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transactions.", MsgBoxStyle.Exclamation, "Alert") : Exit Sub
        End If
        Try
            ' Only column 0 opens a window. FrAcNum is set from column 13 before InvoiceTax is
            ' shown. Any exception is discarded, so a row whose column 13 is empty simply opens
            ' nothing.
            If dgB2B.CurrentCell.ColumnIndex = 0 Then
                FrAcNum = dgB2B.CurrentRow.Cells(13).Value.ToString
                Call New InvoiceTax().Show()
            End If
        Catch ex As Exception
        End Try

    End Sub
End Class
