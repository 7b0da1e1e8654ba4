Imports System.Data.SqlClient
''' <summary>
''' Membership Card Detail: add, edit, delete and search the membership cards (MEMBERS) that the
''' invoice screen looks up by card number; the point ratio sets the points a card earns. Birthday
''' and anniversary feed Wish Members.
''' </summary>
Public Class Members
    ''' <summary>
    ''' Card number of the member loaded through the Edit column. An empty string means the form is
    ''' adding a new card. cmdadd_Click uses it to skip the duplicate check and as the key in the
    ''' UPDATE.
    ''' </summary>
    Dim oldCard As String = ""

    Private Sub Members_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdadd_Click(sender, e)
        End If
    End Sub

    Private Sub Members_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Members_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Cleaner puts the form in Add mode with empty fields before Loader fills the grid with
        ' every member.
        Cleaner()
        Loader()
    End Sub

    ''' <summary>
    ''' Returns an already open connection. Each caller closes it when done.
    ''' </summary>
    Private Function Conn() As SqlConnection
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Return con
    End Function

    Private Sub Loader()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM MEMBERS WHERE Name LIKE @Search OR CardNumber LIKE @Search OR Mobile LIKE @Search ORDER BY Name ASC"
        ' The trimmed search text is wrapped in % so that a part of a name, card number or mobile
        ' number matches. For example, "98" finds mobile 9876543210. The placeholder "Search..."
        ' counts as empty, which lists all members.
        cmd.Parameters.AddWithValue("@Search", "%" & If(txtSearch.Text.Trim = "Search...", "", txtSearch.Text.Trim) & "%")
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        dgMembers.Rows.Clear()
        While rd.Read
            ' Column order: 0 Edit, 1 Delete, 2 card, 3 name, 4 mobile, 5 gender, 6 email, 7 TIN,
            ' 8 DOB, 9 DOA, 10 point ratio, 11 address. dgMembers_CellContentClick reads cells by
            ' these indexes, so the two must change together. A null date or ratio shows as an
            ' empty cell.
            dgMembers.Rows.Add("Edit", "Delete", rd("CardNumber").ToString, rd("Name").ToString, rd("Mobile").ToString, rd("Gender").ToString, rd("Email").ToString, rd("TIN").ToString,
                               If(IsDBNull(rd("DOB")), "", CDate(rd("DOB")).ToString("dd-MMM-yyyy")), If(IsDBNull(rd("DOA")), "", CDate(rd("DOA")).ToString("dd-MMM-yyyy")),
                               If(IsDBNull(rd("PointRatio")), "", rd("PointRatio").ToString), rd("Address").ToString)
        End While
        rd.Close()
        con.Close()
    End Sub

    Private Sub Cleaner()
        oldCard = ""
        cmdadd.Text = "Add"
        txtCardNumber.Text = ""
        txtName.Text = ""
        txtMobile.Text = ""
        cmbGender.SelectedIndex = -1
        txtEmail.Text = ""
        txtTIN.Text = ""
        txtPointRatio.Text = ""
        txtAddress.Text = ""
        dtDOB.Value = Today
        ' An unchecked picker means there is no date, and cmdadd_Click then stores NULL.
        dtDOB.Checked = False
        dtDOA.Value = Today
        dtDOA.Checked = False
        txtCardNumber.Focus()
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        If txtCardNumber.Text.Trim = "" Then
            MsgBox("Don't leave the Card Number field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtCardNumber.Focus()
            Exit Sub
        ElseIf txtName.Text.Trim = "" Then
            MsgBox("Don't leave the Name field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtName.Focus()
            Exit Sub
        End If
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' A card number is the key: it may not be given to a second member.
        If txtCardNumber.Text.Trim <> oldCard Then
            cmd.CommandText = "SELECT CardNumber FROM MEMBERS WHERE CardNumber LIKE @CardNumber"
            cmd.Parameters.AddWithValue("@CardNumber", txtCardNumber.Text.Trim)
            Dim rd As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            Dim taken As Boolean = rd.Read
            rd.Close()
            ' The parameters are cleared so the same command can run the INSERT or UPDATE with a
            ' new parameter set.
            cmd.Parameters.Clear()
            If taken Then
                con.Close()
                MsgBox("The Card Number " & txtCardNumber.Text.Trim & " is already given to a member.", MsgBoxStyle.Exclamation, "Validation")
                txtCardNumber.Focus()
                Exit Sub
            End If
        End If
        ' The mode comes from the button caption: Cleaner sets "Add" and the Edit column sets
        ' "Save Edit".
        If cmdadd.Text = "Save Edit" Then
            ' The row is found by oldCard, so a changed card number updates the row that was
            ' loaded rather than adding a new one.
            cmd.CommandText = "UPDATE MEMBERS SET Name=@Name, CardNumber=@CardNumber, Mobile=@Mobile, Gender=@Gender, Email=@Email, TIN=@TIN, PointRatio=@PointRatio, DOB=@DOB, DOA=@DOA, Address=@Address WHERE CardNumber LIKE @OldCard"
            cmd.Parameters.AddWithValue("@OldCard", oldCard)
        Else
            cmd.CommandText = "INSERT INTO MEMBERS(Name,CardNumber,Mobile,Gender,Email,TIN,PointRatio,DOB,DOA,Address) VALUES(@Name,@CardNumber,@Mobile,@Gender,@Email,@TIN,@PointRatio,@DOB,@DOA,@Address)"
        End If
        cmd.Parameters.AddWithValue("@Name", txtName.Text.Trim)
        cmd.Parameters.AddWithValue("@CardNumber", txtCardNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@Mobile", txtMobile.Text.Trim)
        cmd.Parameters.AddWithValue("@Gender", cmbGender.Text.Trim)
        cmd.Parameters.AddWithValue("@Email", txtEmail.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        ' Val turns a blank or non-numeric ratio into 0 and reads only the leading number. For
        ' example, "2.5x" is stored as 2.5.
        cmd.Parameters.AddWithValue("@PointRatio", Val(txtPointRatio.Text.Trim))
        ' CObj makes both branches Object, so If can return either the date or DBNull.
        cmd.Parameters.AddWithValue("@DOB", If(dtDOB.Checked, CObj(dtDOB.Value.Date), DBNull.Value))
        cmd.Parameters.AddWithValue("@DOA", If(dtDOA.Checked, CObj(dtDOA.Value.Date), DBNull.Value))
        cmd.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        ' After saving, the form goes back to Add mode and the grid reloads with the current
        ' search text.
        Cleaner()
        Loader()
    End Sub

    Private Sub dgMembers_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMembers.CellContentClick
        ' A click on the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim row As DataGridViewRow = dgMembers.Rows(e.RowIndex)
        If e.ColumnIndex = ColumnEdit.Index Then
            oldCard = row.Cells(2).Value.ToString
            txtCardNumber.Text = oldCard
            txtName.Text = row.Cells(3).Value.ToString
            txtMobile.Text = row.Cells(4).Value.ToString
            cmbGender.Text = row.Cells(5).Value.ToString
            txtEmail.Text = row.Cells(6).Value.ToString
            txtTIN.Text = row.Cells(7).Value.ToString
            ' An empty cell leaves the picker unchecked. Otherwise CDate reads the dd-MMM-yyyy
            ' text that Loader wrote.
            dtDOB.Checked = row.Cells(8).Value.ToString <> ""
            If dtDOB.Checked Then dtDOB.Value = CDate(row.Cells(8).Value)
            dtDOA.Checked = row.Cells(9).Value.ToString <> ""
            If dtDOA.Checked Then dtDOA.Value = CDate(row.Cells(9).Value)
            txtPointRatio.Text = row.Cells(10).Value.ToString
            txtAddress.Text = row.Cells(11).Value.ToString
            cmdadd.Text = "Save Edit"
            txtName.Focus()
        ElseIf e.ColumnIndex = ColumnDelete.Index Then
            ' Answering No leaves the member untouched. Yes deletes the row by the card number in
            ' column 2.
            If MsgBox("Delete the card " & row.Cells(2).Value.ToString & " of " & row.Cells(3).Value.ToString & "?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
            Dim con As SqlConnection = Conn()
            Dim cmd As SqlCommand = con.CreateCommand
            cmd.CommandText = "DELETE FROM MEMBERS WHERE CardNumber LIKE @CardNumber"
            cmd.Parameters.AddWithValue("@CardNumber", row.Cells(2).Value.ToString)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            con.Close()
            ' Cleaner also clears oldCard, so a member that was open for editing is no longer in
            ' Save Edit mode.
            Cleaner()
            Loader()
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Cleaner()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' The grid reloads only while the user is typing in the box. The placeholder that
        ' LostFocus puts back is set when the box has no focus, so it does not trigger a reload.
        If txtSearch.Focused Then Loader()
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' The placeholder is cleared on entry so that typing starts from an empty box.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        ' An empty box gets the placeholder back. Loader treats the placeholder as no filter.
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
End Class
