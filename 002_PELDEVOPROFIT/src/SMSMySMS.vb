Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Public Class SMSMySMS
    ''' <summary>
    ''' Stays Nothing until the background lookup copies the sender ID in. VB compares Nothing equal
    ''' to "", so the first Load of a new form instance always starts that lookup.
    ''' </summary>
    Dim SenderID As String
    ''' <summary>
    ''' The message balance last read from the vendor database, raised locally by each successful
    ''' recharge so the label stays current without another read.
    ''' </summary>
    Dim SMSCount As Long

    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub SMSMySMS_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the parent only while MDIMain is visible, so the form can be built before the main
    ''' window is shown.
    ''' </summary>
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Load sets the parent again, then either starts the balance lookup or shows the stored count.
    ''' It then fills the settings and template grid from the local database, without waiting for
    ''' the lookup.
    ''' </summary>
    Private Sub SMSBulk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        MinimizeBox = Minimizer

        If SMSCount = -1 Or SenderID = "" Then
            ' This is a static WinForms switch, so it turns off cross-thread control checks for
            ' the whole process, not just this form.
            Control.CheckForIllegalCrossThreadCalls = False
            ' Mono raises Load again inside the first (MdiParent): the lookup is started once.
            If Not BWGetFromNet.IsBusy Then BWGetFromNet.RunWorkerAsync()
        Else
            ' Reached when an earlier lookup already filled both fields, so the count is shown
            ' without a network round trip.
            lblCount.Text = SMSCount
        End If

        Loader()
    End Sub

    ''' <summary>
    ''' Reads the first FORMATSMS row into the settings controls, then every TEMPSMS row into the
    ''' grid. Grid columns are Edit, Delete, Name, Type, Content, Pss; dgSMS_CellContentClick relies
    ''' on indexes 2 to 5 of this layout.
    ''' </summary>
    Private Sub Loader()
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        Conn.Open()
        Dim demCMD As SqlCommand = Conn.CreateCommand
        demCMD.CommandText = "SELECT * FROM FORMATSMS"
        Dim demRead As SqlDataReader = demCMD.ExecuteReader
        demCMD.Dispose()
        If demRead.Read Then
            txtCompanyName.Text = demRead!CompName
            chkSendTrans.Checked = demRead!TransSMS
            txtOwnerNumber.Text = demRead!OwnerNumber
            chkSendOwner.Checked = demRead!SendOwner
            txtFooter.Text = demRead!Signature
        End If
        ' The first reader must be closed before the same connection can run the second query.
        demRead.Close()
        demCMD.CommandText = "SELECT * FROM TEMPSMS"
        demRead = demCMD.ExecuteReader
        demCMD.Dispose()
        ' Clearing first means calling Loader again reloads the grid instead of appending
        ' duplicate rows.
        dgSMS.Rows.Clear()
        While demRead.Read
            dgSMS.Rows.Add("Edit", "Delete", demRead!Name, demRead!Type, demRead!Content, demRead!Pss)
        End While
        demRead.Close()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Redeems a key against the vendor MySQL database. If the connection cannot open, a message is
    ''' shown and nothing changes. If the key is found unused, its NoSMS is added to SMSMASTER.Count
    ''' for this PDKey, and then the key is stamped with PDKey.
    ''' </summary>
    Private Sub cmdRecharge_Click(sender As Object, e As EventArgs) Handles cmdRecharge.Click
        Dim Conn As New MySqlConnection
        Dim RechargeCount As Integer = 0

        Try
            Conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=sms_client; PWD=<password>;"
            Conn.Open()
        Catch ex As Exception
            MsgBox("Please check for a proper internet connection and try again later.", MsgBoxStyle.Exclamation, "Internet Connection Required")
            Return
        End Try

        Dim demCMD As MySqlCommand = Conn.CreateCommand
        ' Both parameters are added now because the later UPDATE statements reuse this command
        ' object and its parameter list. Only a key whose UsedBy is empty matches.
        demCMD.CommandText = "SELECT * FROM SMSRECHARGE WHERE RechargeKey = @RechargeKey AND UsedBy LIKE ''"
        demCMD.Parameters.AddWithValue("@RechargeKey", txtRechargeKey.Text.Trim)
        demCMD.Parameters.AddWithValue("@PDKey", PDKey)
        Dim demRead As MySqlDataReader = demCMD.ExecuteReader
        demCMD.Dispose()
        If demRead.Read Then
            RechargeCount = demRead!NoSMS
            demRead.Close()
            ' The count goes into the SQL text as a number; for example, NoSMS of 500 gives
            ' "Count=Count+500".
            demCMD.CommandText = "UPDATE SMSMASTER SET Count=Count+" + RechargeCount.ToString + " WHERE PDKey LIKE @PDKey"
            demCMD.ExecuteNonQuery()
            demCMD.Dispose()
            SMSCount += RechargeCount
            lblCount.Text = SMSCount

            ' After UsedBy holds the PDKey, the key no longer matches the SELECT's empty-UsedBy
            ' condition, so it cannot be redeemed a second time.
            demCMD.CommandText = "UPDATE SMSRECHARGE SET UsedBy=@PDKey WHERE RechargeKey = @RechargeKey"
            demCMD.ExecuteNonQuery()
            demCMD.Dispose()

            MsgBox("Recharge successful." + vbCrLf + RechargeCount.ToString + " messages are added to your account.", MsgBoxStyle.Exclamation, "Recharge Successfull")
        Else
            MsgBox("This is an invalid recharge key. Please try again with a valid key.", MsgBoxStyle.Exclamation, "Invalid Key")
        End If

        Conn.Close()
    End Sub

    ''' <summary>
    ''' The confirmation appears only if FormatSaver returns without throwing.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        FormatSaver()
        MsgBox("Changes saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE, so it writes every FORMATSMS row; Loader shows only the first. The
    ''' two check states go into the SQL text as numbers, while the three text fields are passed as
    ''' parameters.
    ''' </summary>
    Private Sub FormatSaver()
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        Conn.Open()
        Dim cmd As SqlCommand = Conn.CreateCommand
        cmd.CommandText = "UPDATE FORMATSMS SET CompName=@CompName" + _
                          ", TransSMS=" + Val(chkSendTrans.CheckState).ToString + _
                          ", OwnerNumber=@OwnerNumber" + _
                          ", SendOwner=" + Val(chkSendOwner.CheckState).ToString + _
                          ", Signature=@Signature"
        cmd.Parameters.AddWithValue("@CompName", txtCompanyName.Text.Trim)
        cmd.Parameters.AddWithValue("@OwnerNumber", txtOwnerNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@Signature", txtFooter.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Enter runs the recharge. The three ranges are the character codes for A–Z, 0–9 and a–z, so
    ''' any other key is blocked with a beep; for example, "-" (45) falls outside all three.
    ''' </summary>
    Private Sub txtRechargeKey_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRechargeKey.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdRecharge_Click(sender, e)
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            ' Backspace (code 8) leaves before Handled is set, so deleting still works.
            If e.KeyChar = Chr(8) Then Exit Sub
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub txtRechargeKey_TextChanged(sender As Object, e As EventArgs) Handles txtRechargeKey.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus on. Square brackets, # (35) and &amp; (38) are refused, and an apostrophe
    ''' is swapped for a backtick.
    ''' </summary>
    Private Sub txtCompanyName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCompanyName.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            chkSendTrans.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        ElseIf Asc(e.KeyChar) = 35 Or Asc(e.KeyChar) = 38 Then
            e.Handled = True
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Invoke runs the field and label updates on the UI thread and waits
    ''' for them. If no SMSMASTER row matches PDKey, nothing is changed and SenderID stays empty.
    ''' </summary>
    Private Sub BWGetFromNet_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWGetFromNet.DoWork
        Dim Conn As New MySqlConnection
        Try
            Conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=sms_client; PWD=<password>;"
            Conn.Open()
            Dim demCMD As MySqlCommand = Conn.CreateCommand
            demCMD.CommandText = "SELECT Count, SenderID FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            demCMD.Parameters.AddWithValue("@PDKey", PDKey)
            Dim demRead As MySqlDataReader = demCMD.ExecuteReader()
            demCMD.Dispose()

            If demRead.Read() Then
                ' The values are copied into locals so the UI-thread delegate never touches the
                ' reader.
                Dim netSenderID As String = demRead!SenderID.ToString
                Dim netCount As Long = demRead!Count
                Me.Invoke(Sub()
                              SenderID = netSenderID
                              SMSCount = netCount
                              lblCount.Text = SMSCount
                          End Sub)
            End If
            demRead.Close()
            Conn.Close()
        Catch ex As Exception
            ' Any failure, while opening or reading, replaces the count with this message;
            ' SMSCount keeps its old value.
            Me.BeginInvoke(Sub() lblCount.Text = "Error connecting to the Internet")
        End Try
    End Sub

    ''' <summary>
    ''' Only digits (codes 48–57) and backspace reach the box; Enter moves focus to chkSendOwner.
    ''' </summary>
    Private Sub txtOwnerNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOwnerNumber.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            chkSendOwner.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If e.KeyChar = Chr(8) Then Exit Sub
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub txtOwnerNumber_TextChanged(sender As Object, e As EventArgs) Handles txtOwnerNumber.TextChanged

    End Sub

    ''' <summary>
    ''' Content must not be blank. In edit mode the grid row at j is removed and the database row
    ''' updated; otherwise saver inserts, and a return of 0 (duplicate name) stops here. The row is
    ''' then re-added from the inputs, sorted, and the inputs reset.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If txtContent.Text.Trim = "" Then
            MsgBox("*Don't leave Content field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtContent.Focus()
            Exit Sub
        ElseIf cmdAdd.Text = "Save Edit" Then
            ' j is the row chosen by the last Edit click; the sort after re-adding puts the edited
            ' row back in order.
            dgSMS.Rows.RemoveAt(j)
            ' updater takes the name from txtSMSName, which is disabled in edit mode, so it still
            ' holds the name of the row being edited.
            updater(txtSMSName.Text.Trim)
        ElseIf saver() = 0 Then
            Return
        End If
        dgSMS.Rows.Add("Edit", "Delete", txtSMSName.Text.Trim, cmbSMSType.Text.Trim, txtContent.Text.Trim, txtVerification.Text.Trim)
        dgSMS.Sort(Column4, System.ComponentModel.ListSortDirection.Ascending)
        ReArrange()

    End Sub

    ''' <summary>
    ''' Returns the inputs to add mode with the type defaulting to "Trans" and the name box editable
    ''' again.
    ''' </summary>
    Private Sub ReArrange()
        txtSMSName.Text = ""
        cmbSMSType.Text = "Trans"
        txtVerification.Text = ""
        txtContent.Text = ""
        cmdAdd.Text = "Add Template"
        txtSMSName.Enabled = True
        txtSMSName.Focus()
    End Sub

    Function saver()
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        Conn.Open()
        Dim cmd As SqlCommand = Conn.CreateCommand
        cmd.CommandText = "SELECT Name FROM TEMPSMS WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", txtSMSName.Text.Trim)
        Dim rdr As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If rdr.Read = True Then
            rdr.Close()
            Conn.Close()
            MsgBox("This Template Name is existing.", MsgBoxStyle.Exclamation, "Existing Template Name")
            txtSMSName.Focus()
            Return 0
        Else
            rdr.Close()
            cmd.CommandText = "INSERT INTO TEMPSMS VALUES(@Name,@Type,@Content,@Pss)"
            cmd.Parameters.AddWithValue("@Type", cmbSMSType.Text.Trim)
            cmd.Parameters.AddWithValue("@Content", txtContent.Text.Trim)
            cmd.Parameters.AddWithValue("@Pss", txtVerification.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Conn.Close()
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Rewrites Type, Content and Pss of the row whose Name matches txtSMSName.
    ''' </summary>
    Private Sub updater(ByVal att As String)
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        Conn.Open()
        Dim cmd As SqlCommand = Conn.CreateCommand
        cmd.CommandText = "UPDATE TEMPSMS SET Type=@Type" + _
                            ", Content=@Content" + _
                            ", Pss=@Pss" + _
                            " WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Type", cmbSMSType.Text.Trim)
        cmd.Parameters.AddWithValue("@Content", txtContent.Text.Trim)
        cmd.Parameters.AddWithValue("@Pss", txtVerification.Text.Trim)
        cmd.Parameters.AddWithValue("@Name", txtSMSName.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Same filter as the company name box; Enter moves focus to the type box.
    ''' </summary>
    Private Sub txtSMSName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSMSName.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbSMSType.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        ElseIf Asc(e.KeyChar) = 35 Or Asc(e.KeyChar) = 38 Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub cmbSMSType_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbSMSType.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtContent.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter is not intercepted here, unlike the other boxes.
    ''' </summary>
    Private Sub txtContent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtContent.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        ElseIf Asc(e.KeyChar) = 35 Or Asc(e.KeyChar) = 38 Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub txtContent_TextChanged(sender As Object, e As EventArgs) Handles txtContent.TextChanged
        ' Shows characters left out of 125. For example, 30 characters gives "95/125" and 130
        ' gives "-5/125"; nothing stops input past the limit.
        lblCharCount.Text = (125 - Len(txtContent.Text)).ToString + "/125"
    End Sub

    ''' <summary>
    ''' Row index of the last Edit or Delete click, read later by cmdAdd_Click in edit mode.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Only columns 0 (Edit) and 1 (Delete) act; clicks elsewhere leave j unchanged. Any exception,
    ''' such as an empty cell value, ends the handler without a message.
    ''' </summary>
    Private Sub dgSMS_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgSMS.CellContentClick
        Dim att As DataGridView = dgSMS
        Dim rdr As DataGridViewRow

        Try
            If att.CurrentCell.ColumnIndex <= 1 Then j = att.CurrentCell.RowIndex
            If att.CurrentCell.ColumnIndex = 0 Then
                rdr = att.Rows.Item(j)
                txtSMSName.Text = rdr.Cells(2).Value.ToString
                txtSMSName.Enabled = False
                cmbSMSType.Text = rdr.Cells(3).Value.ToString
                txtContent.Text = rdr.Cells(4).Value.ToString
                txtVerification.Text = rdr.Cells(5).Value.ToString
                rdr = Nothing
                cmdAdd.Text = "Save Edit"
            ElseIf att.CurrentCell.ColumnIndex = 1 Then
                If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                    ' The database row is deleted by the Name in column 2 before the grid row
                    ' goes, and ReArrange drops any edit in progress.
                    delete(att.Rows.Item(j).Cells(2).Value.ToString)
                    att.Rows.RemoveAt(j)
                    ReArrange()
                End If
            End If
            att = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes every TEMPSMS row whose Name equals att.
    ''' </summary>
    Private Sub delete(ByVal att As String)
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        Conn.Open()
        Dim cmd As SqlCommand = Conn.CreateCommand
        cmd.CommandText = "DELETE FROM TEMPSMS WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", att)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Conn.Close()
    End Sub

End Class
