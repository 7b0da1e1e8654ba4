Imports System.Data.SqlClient
''' <summary>
''' Wish Members: the members (MEMBERS) whose birthday or anniversary falls on the chosen day.
''' Ticked members can be sent a wish through Bulk SMS, where the SMS add-on is active.
''' </summary>
Public Class MembersWishReminder

    Private Sub MembersWishReminder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub MembersWishReminder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub MembersWishReminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        dtDate.Value = Today
        Loader()
    End Sub

    Private Sub Loader()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM MEMBERS WHERE (MONTH(DOB)=@Month AND DAY(DOB)=@Day) OR (MONTH(DOA)=@Month AND DAY(DOA)=@Day) ORDER BY Name ASC"
        cmd.Parameters.AddWithValue("@Month", dtDate.Value.Month)
        cmd.Parameters.AddWithValue("@Day", dtDate.Value.Day)
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        dgWish.Rows.Clear()
        While rd.Read
            ' A member whose birthday and anniversary fall on the same day is listed for each.
            For Each occ As String In {"DOB", "DOA"}
                If Not IsDBNull(rd(occ)) Then
                    Dim d As Date = CDate(rd(occ))
                    If d.Month = dtDate.Value.Month And d.Day = dtDate.Value.Day Then
                        ' The tick is a Boolean: Mono's check-box cell ignores TrueValue "1" (draws it unticked) and a click stores True or False.
                        dgWish.Rows.Add(True, rd("Name").ToString, rd("Mobile").ToString, If(occ = "DOB", "Birthday", "Anniversary"), d.ToString("dd-MMM-yyyy"), rd("CardNumber").ToString)
                    End If
                End If
            Next
        End While
        rd.Close()
        con.Close()
        lblCount.Text = dgWish.Rows.Count & " wish(es) on " & dtDate.Value.ToString("dd MMMM")
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Loader()
    End Sub

    ''' <summary>Puts the ticked members in Bulk SMS's send list; the add-on is asked for as the SMS menus ask.</summary>
    Private Sub cmdSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMS.Click
        dgWish.EndEdit()
        Try
            regAddon.Close() : SMSBulk.Close()
        Catch ex As Exception : End Try
        If AllowSMS = False Then
            ForActivation = 1
            regAddon.Show()
            Exit Sub
        End If
        SMSBulk.Show()
        SMSBulk.dgSendList.Rows.Clear()
        For Each row As DataGridViewRow In dgWish.Rows
            If CBool(row.Cells(0).Value) And row.Cells(2).Value.ToString <> "" Then
                ' One wish a number, even when both days fall together.
                Dim listed As Boolean = False
                For Each s As DataGridViewRow In SMSBulk.dgSendList.Rows
                    If s.Cells(2).Value.ToString = row.Cells(2).Value.ToString Then listed = True
                Next
                If Not listed Then SMSBulk.dgSendList.Rows.Add("Remove", row.Cells(1).Value.ToString, row.Cells(2).Value.ToString)
            End If
        Next
        SMSBulk.txtText.Text = "Dear @name, warm wishes on your special day."
    End Sub
End Class
