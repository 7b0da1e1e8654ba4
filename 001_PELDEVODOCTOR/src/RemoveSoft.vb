Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
''' <summary>
''' File > Remove Software License: DOCTOR's counterpart of PROFIT's RemoveProfit. The CD key typed
''' must be the one in MASTER; the vendor frees the key, then the local licence row is deleted.
''' </summary>
Public Class RemoveSoft

    ''' <summary>
    ''' Enter submits the key as if Remove were clicked. Any other character outside A–Z, 0–9 and
    ''' a–z is swallowed with a beep, so the box only takes letters and digits.
    ''' </summary>
    Private Sub txtcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcd.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            cmdRemove_Click(sender, e)
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            ' Backspace falls outside those ranges but must still reach the box so a typed key can
            ' be corrected.
            If e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtcd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcd.TextChanged

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The trimmed key must match a row in the local MASTER table before the user is even asked to
    ''' confirm. A key that doesn't match leaves everything untouched and returns focus to the box.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim cnn As New SqlConnection
        Dim cmd As New SqlCommand
        cnn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        cnn.Open()
        cmd = cnn.CreateCommand
        cmd.CommandText = "SELECT * FROM MASTER WHERE CDKey = @key"
        cmd.Parameters.AddWithValue("@key", txtcd.Text.Trim)
        Dim str As SqlDataReader
        str = cmd.ExecuteReader
        ' The reader, command and connection are closed before the prompt, so no local connection
        ' stays open while Remover opens its own. The form then closes whether the user answers
        ' Yes or No.
        If str.Read Then
            str.Close()
            cmd.Dispose()
            cnn.Close()
            If MsgBox("Are you sure want to remove the license of the system for PELDEVO DOCTOR?", MsgBoxStyle.YesNo, "Remove License") = MsgBoxResult.Yes Then
                Remover()
            End If
            Me.Close()
        Else
            MsgBox("Invalid CD-KEY.", MsgBoxStyle.Exclamation, "Invalid")
            txtcd.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The vendor record is cleared first and the local row second. If the vendor server can't be
    ''' opened, the sub returns before touching MASTER, so the machine keeps its licence.
    ''' </summary>
    Private Sub Remover()
        Dim lnn As New MySqlConnection
        Dim cnn As New SqlConnection
        Try
            lnn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=ckeyin_PeldevoLogin; PWD=<password>;"
            lnn.Open()
        Catch ex As Exception
            MsgBox("Internet connection is needed to remove the licese. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
            Me.Close()
            Exit Sub
        End Try
        Dim lco As MySqlCommand
        lco = lnn.CreateCommand()
        ' Blanking MAC on the vendor's DOCTORMASTER row for this key unbinds the key from this
        ' machine.
        lco.CommandText = "UPDATE DOCTORMASTER SET MAC='' WHERE CDKey = @key"
        lco.Parameters.AddWithValue("@key", txtcd.Text.Trim)
        lco.ExecuteNonQuery()
        lco.Dispose()
        lnn.Close()

        Dim cmd As SqlCommand
        cnn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        cnn.Open()
        cmd = cnn.CreateCommand()
        ' Every MASTER row is deleted, not only the row holding the typed key.
        cmd.CommandText = "DELETE FROM MASTER"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        cnn.Close()
        ' After this message, End stops the whole application rather than just closing the form.
        MsgBox("The license of the system for PELDEVO DOCTOR has been removed successfully.", MsgBoxStyle.Information, "Removed")
        End

    End Sub

    Private Sub RemoveSoft_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' MdiParent is set here only while MDIMain is visible; the Load handler sets it again without
    ''' that check.
    ''' </summary>
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub RemoveSoft_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        ' The shared Minimizer setting decides whether the form shows a minimise box.
        Me.MinimizeBox = Minimizer
    End Sub
End Class
