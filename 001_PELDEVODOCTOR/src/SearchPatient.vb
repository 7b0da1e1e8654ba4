Imports System.Data.SqlClient
''' <summary>
''' Search patient (Main's search button): lists the patients whose ID, name or either contact
''' number (the primary one, where the appointment book keeps the mobile, or the second) holds the
''' text typed. Picking one (double-click or Enter) hands its ID to Main, as PatientDetail's
''' Appoint column does.
''' </summary>
Public Class SearchPatient

    Private Sub SearchPatient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub SearchPatient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        loader("")
    End Sub

    Private Sub loader(ByVal strSearch As String)
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT PatientID, Name, Sex, ContactNumber, Address FROM PATIENT WHERE PatientID LIKE @Search OR Name LIKE @Search OR ContactNumber LIKE @Search OR PrimaryContact LIKE @Search ORDER BY Name"
        cmd.Parameters.AddWithValue("@Search", "%" & strSearch & "%")
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        dgPatient.Rows.Clear()
        While rd.Read
            dgPatient.Rows.Add(rd("PatientID").ToString, rd("Name").ToString, rd("Sex").ToString, rd("ContactNumber").ToString, rd("Address").ToString)
        End While
        rd.Close()
        con.Close()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        loader(txtSearch.Text.Trim)
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            dgPatient.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub Picker()
        If IsNothing(dgPatient.CurrentRow) Then Exit Sub
        Main.lblPID.Text = dgPatient.CurrentRow.Cells(0).Value.ToString
        Me.Close()
    End Sub

    Private Sub dgPatient_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPatient.CellDoubleClick
        If e.RowIndex >= 0 Then Picker()
    End Sub

    Private Sub dgPatient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPatient.KeyDown
        If e.KeyCode = Keys.Enter Then
            Picker()
            e.Handled = True
        End If
    End Sub
End Class
