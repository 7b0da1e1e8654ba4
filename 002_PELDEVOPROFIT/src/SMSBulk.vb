Imports System.Data.SqlClient
''' <summary>
''' Bulk SMS: contacts picked from the contact list (CONTACTLIST, kept by Contacts), a whole group,
''' or a number typed in, go to the send list; Send hands the list (dgSendList: 1 name, 2 number)
''' and the message (txtText) to SMSSending, which sends them through the vendor's gateway.
''' Used by PROFIT and DOCTOR alike, so it needs only what both programs have (ServerName, DBName,
''' Minimizer, MDIMain, SMSSending).
''' </summary>
Public Class SMSBulk

    Private Sub SMSBulk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SMSBulk_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub SMSBulk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT DISTINCT(ConGroup) FROM CONTACTLIST ORDER BY ConGroup"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        cmbGroup.Items.Clear()
        While rd.Read
            cmbGroup.Items.Add(rd("ConGroup").ToString)
        End While
        rd.Close()
        con.Close()
        ContactLoader()
    End Sub

    Private Function Conn() As SqlConnection
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppUser;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Return con
    End Function

    ''' <summary>Lists the contacts whose name, number or group holds the search text.</summary>
    Private Sub ContactLoader()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM CONTACTLIST WHERE Name LIKE @Search OR ContactNumber LIKE @Search OR ConGroup LIKE @Search ORDER BY Name ASC"
        cmd.Parameters.AddWithValue("@Search", "%" & If(txtSearch.Text.Trim = "Search...", "", txtSearch.Text.Trim) & "%")
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        dgContacts.Rows.Clear()
        While rd.Read
            ' The tick is a Boolean: Mono's check-box cell ignores TrueValue "1" (draws it unticked) and a click stores True or False.
            dgContacts.Rows.Add(False, rd("Name").ToString, rd("ContactNumber").ToString, rd("ConGroup").ToString)
        End While
        rd.Close()
        con.Close()
    End Sub

    ''' <summary>Adds a number to the send list once.</summary>
    Private Sub AddToList(ByVal Name As String, ByVal Number As String)
        For Each row As DataGridViewRow In dgSendList.Rows
            If row.Cells(2).Value.ToString = Number Then Exit Sub
        Next
        dgSendList.Rows.Add("Remove", Name, Number)
    End Sub

    Private Sub cmdAddSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSelected.Click
        dgContacts.EndEdit()
        For Each row As DataGridViewRow In dgContacts.Rows
            If CBool(row.Cells(0).Value) Then
                AddToList(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString)
                row.Cells(0).Value = False
            End If
        Next
    End Sub

    Private Sub cmdAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddGroup.Click
        If cmbGroup.Text.Trim = "" Then
            MsgBox("Select a group.", MsgBoxStyle.Exclamation, "Validation")
            cmbGroup.Focus()
            Exit Sub
        End If
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM CONTACTLIST WHERE ConGroup LIKE @ConGroup ORDER BY Name ASC"
        cmd.Parameters.AddWithValue("@ConGroup", cmbGroup.Text.Trim)
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        While rd.Read
            AddToList(rd("Name").ToString, rd("ContactNumber").ToString)
        End While
        rd.Close()
        con.Close()
    End Sub

    Private Sub cmdAddOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddOne.Click
        If txtNumber.Text.Trim = "" Then
            MsgBox("Don't leave the Contact Number field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtNumber.Focus()
            Exit Sub
        End If
        AddToList(txtName.Text.Trim, txtNumber.Text.Trim)
        txtName.Text = ""
        txtNumber.Text = ""
        txtName.Focus()
    End Sub

    Private Sub dgSendList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSendList.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 0 Then dgSendList.Rows.RemoveAt(e.RowIndex)
    End Sub

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        If dgSendList.Rows.Count = 0 Then
            MsgBox("Add the contacts to send the message to.", MsgBoxStyle.Exclamation, "Validation")
            Exit Sub
        ElseIf txtText.Text.Trim = "" Then
            MsgBox("Don't leave the Message field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtText.Focus()
            Exit Sub
        End If
        ' SMSSending reads dgSendList and txtText of this form and reports how the sending went.
        SMSSending.ShowDialog()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        dgSendList.Rows.Clear()
        txtText.Text = ""
    End Sub

    Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        lblCount.Text = txtText.Text.Length & " Characters"
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If txtSearch.Focused Then ContactLoader()
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
End Class
