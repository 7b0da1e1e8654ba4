' Shows an about window inside the MDI main form, giving the product name and version from the
' database and, only when UserName is "Admin", the stored CD key. Load runs VersionLoader and then
' CDKeyLoader. Each opens its own connection to the SQLEXPRESS instance on ServerName, reads only
' the first row of one table, and closes the connection in a Finally block. Escape closes the
' window, and two labels open web pages.
Imports System.Data.SqlClient

Public Class about

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub about_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape arrives as character 27, which equals the Keys.Escape value, so the comparison
        ' works on the key character.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub about_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Call VersionLoader()
        If UserName = "Admin" Then
            Call CDKeyLoader()
        End If
    End Sub


    Private Sub VersionLoader()
        Dim cn As New SqlConnection
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        cn.Open()
        Try
        cmd = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM VERSION"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first row is used; if VERSION is empty, lbl0 keeps its designer text.
        If dr.Read Then
            ' The product name follows DBName: DOCTORSTORAGE gives PELDEVO DOCTOR, and any other
            ' database gives PELDEVO PROFIT.
            lbl0.Text = "Product : " + If(DBName = "DOCTORSTORAGE", "PELDEVO DOCTOR", "PELDEVO PROFIT") + vbNewLine + "Version : " + dr("VersionCount").ToString
        End If
        dr.Close()
        Finally
        cn.Close()
        End Try
    End Sub

    Private Sub CDKeyLoader()
        Dim cn As New SqlConnection
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        cn.Open()
        Try
        cmd = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM MASTER"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first row of MASTER is read; if there is no row, lbl1 is left unchanged.
        If dr.Read Then
            lbl1.Text = "CD KEY : " + dr("CDKey").ToString
        End If

        dr.Close()
        Finally
        cn.Close()
        End Try
    End Sub

    Private Sub lblfb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblfb.Click
        Process.Start("http://www.fb.com/examplevendor")
    End Sub

    Private Sub lblweb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblweb.Click
        Process.Start("http://www.vendor.example")
    End Sub
End Class
