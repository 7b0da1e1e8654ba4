' Sets up a billing form when it loads and maps keyboard shortcuts to its button handlers. On
' load, the form is attached to the MDI parent and the bill date is limited to the current
' financial year, up to the end of today. The grid footer is built next, then the setup routines
' run in a fixed order, and focus moves to the name box. Most shortcuts call the matching click
' handler only when that button is enabled.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    Private Sub InvoiceTax_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' EnAlt is set to 1 just before the add handler runs. No other shortcut sets it.
            EnAlt = 1
            cmdadd_Click(sender, e)
        ElseIf e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            cmdre_Click(sender, e)
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            If cmdsave.Enabled Then cmdsave_Click(sender, e)
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            If cmdpsave.Enabled Then cmdpsave_Click(sender, e)
        ElseIf e.KeyCode = Keys.E AndAlso e.Modifiers = Keys.Control Then
            If cmdExport.Enabled Then cmdExport_Click(sender, e)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            ' Delete needs the button to be both visible and enabled. Here And evaluates both
            ' sides, unlike AndAlso.
            If cmdDelete.Visible And cmdDelete.Enabled Then cmdDelete_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A minimized or maximized form is returned to the normal state as it closes.
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDImain
        Me.MinimizeBox = Minimizer
        TabBill.TabPages.Remove(TabPage2)
        ' The last second of today is the upper limit, so any time today is allowed but no later
        ' day.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        ' The year starts on 1 April. A February date in year Y gives 1 April of Y-1, and a May
        ' date gives 1 April of Y.
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = CDate("01 April " & dtDate.Value.AddYears(-1).Year)
        Else
            dtDate.MinDate = CDate("01 April " & dtDate.Value.Year)
        End If
        ' Only Admin users can use the date-edit checkbox.
        If UserType <> "Admin" Then chkEditDate.Enabled = False

        InitializeFooter()
        currncy()
        beginer()
        displaydoc()
        displaypat()
        If AllowSMS Then
            SmsTrans()
            ' Once SmsTrans has run, an SMSPerm of 0 disables both SMS checkboxes.
            If SMSPerm = 0 Then
                ChkSendSMS.Enabled = False
                chkSendOwner.Enabled = False
            End If
        End If
        cmbname.Focus()
        ' The FrAcNum display runs last, after all other setup, and only when FrAcNum is not
        ' empty.
        If FrAcNum <> "" Then
            FrAcNumDisplayer()
        End If
    End Sub
    Private Sub InitializeFooter()
        ' The footer is a summary row tied to dgbill. With AutoCalc off, its cells show only
        ' values set by code. Numeric columns start at 0.00 and are right-aligned, and columns 11
        ' and 13 are hidden.
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(Me.dgbill)
        footer.AutoCalc = False
        footer.Font = lblDgFont.Font
        footer.Rows(0).Cells(0).Value = ""
        footer.Rows(0).Cells(1).Value = ""
        footer.Rows(0).Cells(2).Value = ""
        footer.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        footer.Rows(0).Cells(3).Value = ""
        footer.Rows(0).Cells(4).Value = "0.00"
        footer.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Rows(0).Cells(5).Value = ""
        footer.Rows(0).Cells(6).Value = "0.00"
        footer.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Rows(0).Cells(7).Value = "0.00"
        footer.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Rows(0).Cells(8).Value = ""
        footer.Rows(0).Cells(9).Value = "0.00"
        footer.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Rows(0).Cells(10).Value = "0.00"
        footer.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Rows(0).Cells(11).Value = ""
        footer.Columns(11).Visible = False
        footer.Rows(0).Cells(12).Value = "0.00"
        footer.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Rows(0).Cells(13).Value = ""
        footer.Columns(13).Visible = False
        footer.Height = 40
    End Sub

End Class
