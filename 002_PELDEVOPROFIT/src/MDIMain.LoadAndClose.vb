' When the main window loads, it sets its title from the open database and reads the FORMAT
' settings row. It then shows or hides the Main form and unlocks feature menus. On closing, unless
' a sign-out is under way, it may offer a backup: Yes shows the backup form, Cancel keeps the
' window open, and No ends the program through End.
Imports PELDEVO_PROFIT.PublicModule
Imports System.Data.SqlClient

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub MDIMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A nonzero SignOut skips the backup prompt and is reset to 0, so the next close asks
        ' again.
        If SignOut = 0 Then
            ' Defaulting to No means that, with auto-backup off, nothing is asked and the close
            ' goes ahead.
            Dim Status As VariantType = MsgBoxResult.No
            If CloseAutoBackup Then
                Status = MsgBox("Do you want to keep data backup before you quit?", MsgBoxStyle.YesNoCancel, "Backup")
                If Status = MsgBoxResult.Yes Then
                    ' Showing the backup form does not set e.Cancel, so the close still proceeds.
                    Back.Show()
                ElseIf Status = MsgBoxResult.Cancel Then
                    e.Cancel = True
                Else
                    End
                End If
            End If
        Else
            SignOut = 0
            e.Cancel = False
        End If
    End Sub

    Private Sub MDIMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title names the company only when another database is open. For example,
        ' "ABC_TRADERS" shows as "PELDEVO PROFIT - ABC TRADERS".
        If DBName <> "PROFITSTORAGE" Then
            Main.lblhead.Text = "PELDEVO PROFIT" & " - " & DBName.Trim.Replace("_", " ")
            Me.Text = "PELDEVO PROFIT" & " - " & DBName.Trim.Replace("_", " ")
        End If

        ' Minimize also fills CloseAutoBackup, which the closing handler reads. Any value other
        ' than "No" leaves Main hidden.
        If Minimize() = "No" Then
            Main.Show() : Minimizer = False
        Else
            Minimizer = True
        End If
        SignOut = 0
        PCDLoader()
        Loader()
        Permissions()
    End Sub
#Region "Other Functions"
    Public Function Minimize() As String
        Using Con As New SqlConnection
            Con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppDbUser;Password='DB_PASSWORD_PLACEHOLDER'"
            Con.Open()
            Dim Cmd As SqlCommand = Con.CreateCommand
            Cmd.CommandText = "SELECT * FROM FORMAT"
            Using Dr As SqlDataReader = Cmd.ExecuteReader
                ' Only the first FORMAT row supplies both the AutoBackup and Minimize settings.
                Dr.Read()
                CloseAutoBackup = Dr.Item("AutoBackup")
                Return Dr.Item("Minimize")
            End Using
        End Using
    End Function
    Private Sub Loader()
        ' Each feature is allowed only when its stored key equals the value the matching mac
        ' function derives from CDKey.
        If PCDKey = macSMS(CDKey) Then
            AllowSMS = True
        Else
            AllowSMS = False
        End If
        If BPCDKey = macBarcode(CDKey) Then
            AllowBarcode = True
        Else
            AllowBarcode = False
        End If

        If MPCDKey = macCard(CDKey) Then
            AllowCard = True
        Else
            AllowCard = False
        End If
        ' The SMS key governs three menus, the barcode key one, and the card key two.
        MySMSMenu.Enabled = AllowSMS
        MyContactsMenu.Enabled = AllowSMS
        BulkSMSMenu.Enabled = AllowSMS

        EditBarcodeGenerationMenu.Enabled = AllowBarcode

        CardDetailMenu.Enabled = AllowCard
        WishMembersMenu.Enabled = AllowCard

    End Sub
#End Region

End Class
