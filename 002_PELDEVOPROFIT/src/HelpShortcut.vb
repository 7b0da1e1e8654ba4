Public Class HelpShortcut
    'Temporary variables
    Dim DocType As String

    'Event when the window is closing
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WindowState = FormWindowState.Normal
    End Sub

    'Event when a KEY is pressed on the window
    Private Sub about_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' 27 is the Escape character code, so pressing Escape closes the window.
        If Asc(e.KeyChar) = 27 Then Close()
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    'Event when the form is loading
    Private Sub about_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        MdiParent = MDIMain
        MinimizeBox = Minimizer

        Loader()
    End Sub

    Private Sub Loader()
        ' Each array fills Column1 with the key and Column2 with the behaviour, in that order.
        ' Rows are appended, so Loader must run once per form, as it does from Load.
        ' Mono raises Load a second time for an MDI child: the list starts empty each time.
        dgDoc.Rows.Clear()
        dgDoc.Rows.Add(New Object() {"Ctrl + Enter", "Add"})
        dgDoc.Rows.Add(New Object() {"Ctrl + S [Transactions]", "Save"})
        dgDoc.Rows.Add(New Object() {"Ctrl + P [Transactions & Reports]", "Print"})
        dgDoc.Rows.Add(New Object() {"Ctrl + N [Transactions]", "New"})
        dgDoc.Rows.Add(New Object() {"Ctrl + D [Transactions]", "Delete"})
        dgDoc.Rows.Add(New Object() {"Ctrl + E [Transactions]", "Export"})
    End Sub
End Class
