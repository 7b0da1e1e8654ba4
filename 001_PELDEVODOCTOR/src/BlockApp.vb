' Blocks out time ranges on a chosen date, stores them as rows in the BLOCKAPP table and lists
' them in a grid whose first column deletes a row. display loads the rows for the date in dtDate.
' cmdadd_Click calls saver, which works out the next ID and inserts the row, then shows the same
' row in the grid. A delete click reads the ID from grid column 4 into the shared field idu, which
' deleter then uses. nowdate and dtDate hold the date these steps work on.
Imports System.Data.SqlClient

Public Class BlockApp

    Dim cr As String
    ''' <summary>
    ''' Escape closes the form, Ctrl+Enter adds the current entry the same way the add button does,
    ''' and F5 reloads the grid.
    ''' </summary>
    Private Sub expense_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdadd_Click(sender, e)
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Dim nowdate As Date
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' nowdate starts at today's date with no time part, and display copies it into dtDate before
    ''' querying.
    ''' </summary>
    Private Sub enxpence_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        nowdate = Now.Date
        display()
    End Sub
    Dim idu As Integer
    ''' <summary>
    ''' saver must run first because it sets idu to the ID it inserted. The grid row then carries
    ''' that ID in column 4, so it can be deleted without a reload.
    ''' </summary>
    Private Sub cmdadd_Click(sender As Object, e As EventArgs) Handles cmdadd.Click
        saver()
        dgexp.Rows.Add("Delete", TmFrom.Value.ToString("hh:mm tt"), tmTill.Value.ToString("hh:mm tt"), txtReason.Text.Trim, idu)
        ReArrange()
    End Sub
    ''' <summary>
    ''' Resets the inputs to a whole-day block from midnight to 11:59:59 PM. The second value is a
    ''' string made of today's date plus the time, converted back to a Date.
    ''' </summary>
    Private Sub ReArrange()
        txtReason.Text = ""
        TmFrom.Value = Today
        tmTill.Value = Today & " 11:59:59 PM"
    End Sub
    Private Sub display()
        Dim connect As New SqlConnection
        ' When the date differs, this assignment raises dtDate_ValueChanged, which calls display
        ' again. The Clear that follows drops the rows that nested call loaded, so the grid ends
        ' up with one copy.
        dtDate.Value = nowdate
        dgexp.Rows.Clear()
        connect.ConnectionString = "Server=(" + ServerName + ");" & _
                                   "Data Source=" + ServerName + "\SQLEXPRESS;" & _
                                   "Database=DOCTORSTORAGE;" & _
                                   "User Id=UserPeldevoDoctor;" & _
                                   "Password='<PASSWORD>'"
        connect.Open()
        Try
        Dim cmd1 As SqlCommand
        Dim rd As SqlDataReader
        cmd1 = connect.CreateCommand
        cmd1.CommandText = "SELECT * FROM BLOCKAPP WHERE AppDate=@AppDate ORDER BY FromTime ASC"
        cmd1.Parameters.AddWithValue("@AppDate", dtDate.Value.ToString)
        rd = cmd1.ExecuteReader
        While rd.Read
            ' The stored times are parsed and shown in 12-hour form. The row ID goes in column 4
            ' for the delete handler.
            dgexp.Rows.Add("Delete", Date.Parse(rd.Item("FromTime")).ToString("hh:mm tt"), Date.Parse(rd.Item("TillTime")).ToString("hh:mm tt"), rd.Item("Reason"), rd.Item("ID"))
        End While
        rd.Close()
        Finally
            connect.Close()
        End Try
    End Sub
    ''' <summary>
    ''' IDs are numbered per date rather than across the table: MAX(ID) for the date plus one. For
    ''' example, existing IDs 1, 2 and 4 give 5, and a date with no rows gives a NULL maximum and so
    ''' 1.
    ''' </summary>
    Private Sub saver()
        Dim connect As New SqlConnection
        connect.ConnectionString = "Server=(" + ServerName + ");" & _
                                   "Data Source=" + ServerName + "\SQLEXPRESS;" & _
                                   "Database=DOCTORSTORAGE;" & _
                                   "User Id=UserPeldevoDoctor;" & _
                                   "Password='<PASSWORD>'"
        connect.Open()
        Try
        Dim cmd1 As SqlCommand
        Dim rd As SqlDataReader
        cmd1 = connect.CreateCommand
        cmd1.CommandText = "SELECT MAX(ID) AS ID FROM BLOCKAPP WHERE AppDate=@AppDate"
        cmd1.Parameters.AddWithValue("@AppDate", CStr(dtDate.Value))
        rd = cmd1.ExecuteReader
        cmd1.Dispose()
        If rd.Read Then
            If Not IsDBNull(rd.Item("ID")) Then
                idu = rd.Item("ID") + 1
            Else
                idu = 1
            End If
        End If
        rd.Close()
        txtReason.Text.Replace("'", "`")
        ' The command is reused for the insert, so the select's @AppDate parameter is cleared
        ' first to avoid adding it twice.
        cmd1.Parameters.Clear()
        ' The VALUES list is positional, so the table's columns must be AppDate, FromTime,
        ' TillTime, Reason and ID in that order.
        cmd1.CommandText = "INSERT INTO BLOCKAPP VALUES(@AppDate,@FromTime,@TillTime,@Reason,@ID)"
        cmd1.Parameters.AddWithValue("@AppDate", CStr(dtDate.Value))
        ' Each time is stored as the chosen date plus the picker's time, in the form "dd MMM yyyy
        ' 09:30:00 AM". This lets display parse it back as a full date.
        cmd1.Parameters.AddWithValue("@FromTime", dtDate.Value.ToString("dd MMM yyyy") & " " & TmFrom.Value.ToString("hh:mm:ss tt"))
        cmd1.Parameters.AddWithValue("@TillTime", dtDate.Value.ToString("dd MMM yyyy") & " " & tmTill.Value.ToString("hh:mm:ss tt"))
        cmd1.Parameters.AddWithValue("@Reason", txtReason.Text.Trim)
        cmd1.Parameters.AddWithValue("@ID", idu)
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        Finally
            connect.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The caller must set idu first. The filter uses both AppDate and ID because an ID is unique
    ''' only within its date.
    ''' </summary>
    Private Sub deleter()
        Dim connect As New SqlConnection
        connect.ConnectionString = "Server=(" + ServerName + ");" & _
                                   "Data Source=" + ServerName + "\SQLEXPRESS;" & _
                                   "Database=DOCTORSTORAGE;" & _
                                   "User Id=UserPeldevoDoctor;" & _
                                   "Password='<PASSWORD>'"
        connect.Open()
        Try
        Dim cmd1 As SqlCommand

        cmd1 = connect.CreateCommand
        cmd1.CommandText = "DELETE FROM BLOCKAPP WHERE AppDate=@AppDate AND ID=@ID"
        cmd1.Parameters.AddWithValue("@AppDate", dtDate.Value.ToString)
        cmd1.Parameters.AddWithValue("@ID", idu)
        cmd1.ExecuteNonQuery()
        Finally
            connect.Close()
        End Try
    End Sub
    Dim j As Integer
    ''' <summary>
    ''' Only clicks in column 0 delete, and only after the user confirms. The database row is
    ''' removed before the grid row. Any exception is caught and dropped with no message.
    ''' </summary>
    Private Sub dgexp_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgexp.CellContentClick
        Try
            With dgexp
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        idu = Integer.Parse(.CurrentRow.Cells(4).Value.ToString)
                        deleter()
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Enter moves focus along the chain from the date to the start time, the end time and the
    ''' reason, and Enter in the reason adds the entry.
    ''' </summary>
    Private Sub dtDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtDate.KeyPress
        If e.KeyChar = Chr(13) Then
            TmFrom.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Picking another date keeps nowdate in step with the picker and reloads the grid for that
    ''' date.
    ''' </summary>
    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs) Handles dtDate.ValueChanged
        nowdate = dtDate.Value
        display()
    End Sub
    Private Sub TmFrom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TmFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            tmTill.Focus()
            e.Handled = True
        Else
        End If
    End Sub
    Private Sub TmTill_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tmTill.KeyPress
        If e.KeyChar = Chr(13) Then
            txtReason.Focus()
            e.Handled = True
        Else
        End If
    End Sub
    ''' <summary>
    ''' Square brackets are refused with a beep, and an apostrophe is turned into a backtick as it
    ''' is typed, so neither reaches the stored reason.
    ''' </summary>
    Private Sub txtReason_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtReason.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtto_TextChanged(sender As Object, e As EventArgs) Handles txtReason.TextChanged

    End Sub

    Private Sub txtbill_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub
    Private Sub txtbill_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtbill_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the same whole-day range as ReArrange but leaves the reason text as typed.
    ''' </summary>
    Private Sub cmdFullDay_Click(sender As Object, e As EventArgs) Handles cmdFullDay.Click
        TmFrom.Value = Today
        tmTill.Value = Today & " 11:59:59 PM"
    End Sub

    Private Sub BlockApp_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Reloads the rows for the date currently in dtDate.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        display()
    End Sub

    Private Sub TmTill_ValueChanged(sender As Object, e As EventArgs) Handles TmTill.ValueChanged

    End Sub

    Private Sub TmFrom_ValueChanged(sender As Object, e As EventArgs) Handles TmFrom.ValueChanged

    End Sub
End Class
