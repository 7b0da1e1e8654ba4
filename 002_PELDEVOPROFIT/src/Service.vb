Imports System.Data.SqlClient
''' <summary>
''' Service Intake: a customer's item taken in for service, with its complaint, serial number, the
''' things received with it and its status. Saved in SERVICE and SERVICEITEMS, which the
''' Service-Intake Report (ServiceAcc) lists; ServiceAcc opens a saved intake here by setting FrAcNum
''' to its ServiceNumber. Completing it stamps CompDate. Printed on crServiceIntake.
''' </summary>
Public Class Service
    ''' <summary>
    ''' An empty value means the intake is not saved yet; saver then inserts a new number instead of
    ''' updating. Displayer and saver set it, and Cleaner empties it.
    ''' </summary>
    Dim SvcNum As String = ""
    ''' <summary>
    ''' Load fills this from FORMATPREFIX and Displayer replaces it with the stored prefix. Cleaner
    ''' does not reset it, so a new intake made after viewing a saved one takes that intake's
    ''' prefix.
    ''' </summary>
    Dim strPrefix As String = ""

    Private Sub Service_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            cmdSave_Click(sender, e)
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdPrint_Click(sender, e)
        End If
    End Sub

    Private Sub Service_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Service_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' One connection serves all three lookups. Each reader is closed before the next
        ' ExecuteReader, because the connection allows only one open reader at a time.
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM EDITSRVITEM ORDER BY Item ASC"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        cmbItem.Items.Clear()
        cmbComplaint.Items.Clear()
        While rd.Read
            cmbItem.Items.Add(rd("Item").ToString)
        End While
        rd.Close()
        cmd.CommandText = "SELECT * FROM EDITSRVCOMPLAINT ORDER BY Complaint ASC"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        While rd.Read
            cmbComplaint.Items.Add(rd("Complaint").ToString)
        End While
        rd.Close()
        cmd.CommandText = "SELECT * FROM FORMATPREFIX"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first FORMATPREFIX row is read. If the table is empty, strPrefix keeps its
        ' previous value.
        If rd.Read Then strPrefix = rd("ServicePrefix").ToString
        rd.Close()
        con.Close()
        ' FrAcNum is set by the caller: a number opens that saved intake, and an empty string
        ' starts a blank one.
        If FrAcNum <> "" Then
            Displayer(FrAcNum)
        Else
            Cleaner()
        End If
    End Sub

    Private Function Conn() As SqlConnection
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Return con
    End Function

    ''' <summary>
    ''' Clearing SvcNum makes the next save allocate a fresh number. The status starts at Pending
    ''' and the date at the current time.
    ''' </summary>
    Private Sub Cleaner()
        SvcNum = ""
        lblNum.Text = "New"
        dtDate.Value = Now
        txtName.Text = ""
        txtContact.Text = ""
        txtAddress.Text = ""
        txtArea.Text = ""
        txtTIN.Text = ""
        cmbItem.Text = ""
        txtSerial.Text = ""
        cmbComplaint.Text = ""
        txtNote.Text = ""
        cmbStatus.Text = "Pending"
        txtAccessory.Text = ""
        dgItems.Rows.Clear()
        txtName.Focus()
    End Sub

    ''' <summary>Shows a saved intake and the things received with it.</summary>
    Private Sub Displayer(ByVal Num As String)
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' Num carries no wildcards, so LIKE matches only that exact number.
        cmd.CommandText = "SELECT * FROM SERVICE WHERE ServiceNumber LIKE @ServiceNumber"
        cmd.Parameters.AddWithValue("@ServiceNumber", Num)
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' If no row matches, the fields and SvcNum keep their previous values, but the item grid
        ' below is still cleared and reloaded.
        If rd.Read Then
            SvcNum = Num
            strPrefix = rd("Prefix").ToString
            ' A ten-character number keeps its last eight, so year 2024 with counter 15 shows the
            ' prefix followed by 24000015.
            lblNum.Text = strPrefix & Strings.Right(Num, 8)
            dtDate.Value = CDate(rd("BillTime"))
            txtName.Text = rd("Name").ToString
            txtContact.Text = rd("ContactNumber").ToString
            txtAddress.Text = rd("Address").ToString
            txtArea.Text = rd("Area").ToString
            txtTIN.Text = rd("TIN").ToString
            cmbItem.Text = rd("ItemName").ToString
            txtSerial.Text = rd("SerialNumber").ToString
            cmbComplaint.Text = rd("Complaint").ToString
            txtNote.Text = rd("Note").ToString
            ' A blank stored status is shown as Pending, the same default Cleaner uses.
            cmbStatus.Text = If(rd("Status").ToString = "", "Pending", rd("Status").ToString)
        End If
        rd.Close()
        ' The @ServiceNumber parameter is still attached to cmd from the first query, so it is
        ' reused here.
        cmd.CommandText = "SELECT ItemName FROM SERVICEITEMS WHERE ServiceNumber LIKE @ServiceNumber"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        dgItems.Rows.Clear()
        While rd.Read
            dgItems.Rows.Add(rd("ItemName").ToString, "Delete")
        End While
        rd.Close()
        con.Close()
    End Sub

    ''' <summary>Refuses an intake without its name, item or complaint; 1 when it may be saved.</summary>
    Private Function Validator() As Integer
        ' The fields are checked in the order name, item, complaint. Focus goes to the first blank
        ' one and 0 is returned.
        If txtName.Text.Trim = "" Then
            MsgBox("Don't leave the Name field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtName.Focus()
            Return 0
        ElseIf cmbItem.Text.Trim = "" Then
            MsgBox("Don't leave the Item field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbItem.Focus()
            Return 0
        ElseIf cmbComplaint.Text.Trim = "" Then
            MsgBox("Don't leave the Complaint field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbComplaint.Focus()
            Return 0
        End If
        Return 1
    End Function

    ''' <summary>
    ''' A new intake takes the next number of its financial year (April to March): the four-digit
    ''' year and a six-digit counter. A saved one is updated; its CompDate is stamped the first time
    ''' it is saved as Completed.
    ''' </summary>
    Private Sub saver()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        If SvcNum = "" Then
            Dim Bdate As Date = dtDate.Value
            ' Dates in January to March belong to the financial year that began the previous
            ' April. A date in month 2 of year Y is numbered under Y-1, and a date in month 5
            ' under Y.
            If Month(Bdate) < 4 Then Bdate = Bdate.AddYears(-1)
            ' MAX over the text column works because every number in a year has the same
            ' four-digit year and a zero-padded six-digit counter, so text order matches numeric
            ' order.
            cmd.CommandText = "SELECT MAX(ServiceNumber) AS ServiceNumber FROM SERVICE WHERE ServiceNumber LIKE @Year"
            cmd.Parameters.AddWithValue("@Year", Year(Bdate).ToString & "%")
            Dim rd As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            Dim n As Long = 1
            ' The counter is the last six digits plus one, so a maximum ending 000041 gives
            ' 000042. With no number yet that year, MAX returns NULL and n stays 1, giving 000001.
            If rd.Read AndAlso Not IsDBNull(rd("ServiceNumber")) Then n = Long.Parse(Strings.Right(rd("ServiceNumber").ToString, 6)) + 1
            rd.Close()
            ' Clearing the parameters drops @Year before the insert's parameters are added.
            cmd.Parameters.Clear()
            SvcNum = Year(Bdate).ToString & n.ToString("000000")
            cmd.CommandText = "INSERT INTO SERVICE(ServiceNumber,BillTime,Name,TIN,ContactNumber,Address,Area,ItemName,Complaint,Status,CompDate,Present,OpenFlag,Note,SerialNumber,Prefix) " & _
                              "VALUES(@ServiceNumber,@BillTime,@Name,@TIN,@ContactNumber,@Address,@Area,@ItemName,@Complaint,@Status,@CompDate,1,1,@Note,@SerialNumber,@Prefix)"
            ' CObj gives both branches of If the type Object, since Date and DBNull have no common
            ' type. A new intake saved as Completed is stamped now, and any other status stores
            ' NULL.
            cmd.Parameters.AddWithValue("@CompDate", If(cmbStatus.Text = "Completed", CObj(Now), DBNull.Value))
        Else
            ' The update leaves Prefix, Present, OpenFlag and CompDate as they are stored.
            cmd.CommandText = "UPDATE SERVICE SET BillTime=@BillTime, Name=@Name, TIN=@TIN, ContactNumber=@ContactNumber, Address=@Address, Area=@Area, ItemName=@ItemName, " & _
                              "Complaint=@Complaint, Status=@Status, Note=@Note, SerialNumber=@SerialNumber WHERE ServiceNumber LIKE @ServiceNumber"
        End If
        ' These parameters serve whichever statement was chosen above, so they are added after the
        ' branch.
        cmd.Parameters.AddWithValue("@ServiceNumber", SvcNum)
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", txtName.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtContact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", txtArea.Text.Trim)
        cmd.Parameters.AddWithValue("@ItemName", cmbItem.Text.Trim)
        cmd.Parameters.AddWithValue("@Complaint", cmbComplaint.Text.Trim)
        cmd.Parameters.AddWithValue("@Status", cmbStatus.Text.Trim)
        cmd.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        cmd.Parameters.AddWithValue("@SerialNumber", txtSerial.Text.Trim)
        cmd.Parameters.AddWithValue("@Prefix", strPrefix)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        ' The CompDate IS NULL test stamps only the first save as Completed, and later saves keep
        ' that time. A new intake already stamped by the insert matches nothing here.
        If cmbStatus.Text = "Completed" Then
            cmd.CommandText = "UPDATE SERVICE SET CompDate=@CompDate WHERE ServiceNumber LIKE @ServiceNumber AND CompDate IS NULL"
            cmd.Parameters.AddWithValue("@CompDate", Now)
            cmd.Parameters.AddWithValue("@ServiceNumber", SvcNum)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.Parameters.Clear()
        End If
        ' All received items are deleted and then inserted again from the grid, so rows removed on
        ' screen also leave SERVICEITEMS.
        cmd.CommandText = "DELETE FROM SERVICEITEMS WHERE ServiceNumber LIKE @ServiceNumber"
        cmd.Parameters.AddWithValue("@ServiceNumber", SvcNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' One command serves every row: @ServiceNumber stays from the delete, and only the
        ' @ItemName value changes each time.
        cmd.CommandText = "INSERT INTO SERVICEITEMS(ServiceNumber,ItemName) VALUES(@ServiceNumber,@ItemName)"
        cmd.Parameters.AddWithValue("@ItemName", "")
        For Each row As DataGridViewRow In dgItems.Rows
            cmd.Parameters("@ItemName").Value = row.Cells(0).Value.ToString
            cmd.ExecuteNonQuery()
        Next
        cmd.Dispose()
        con.Close()
        ' The label is refreshed so the saved message and the printout show the number just
        ' allocated.
        lblNum.Text = strPrefix & Strings.Right(SvcNum, 8)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Validator() = 0 Then Exit Sub
        saver()
        MsgBox("Service intake " & lblNum.Text & " is saved.", MsgBoxStyle.Information, "Saved")
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If Validator() = 0 Then Exit Sub
        ' The intake is saved before printing, so the printed number and completion date match
        ' what is stored.
        saver()
        printer()
    End Sub

    Private Sub printer()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first FORMATPRINT row is used. Headers H1 to H5 are filled only when
        ' HeaderReport is 1; otherwise all five lines print blank.
        rd.Read()
        Dim lines(4) As String
        For i As Integer = 0 To 4
            If rd("HeaderReport") = 1 Then lines(i) = rd("H" & (i + 1)).ToString Else lines(i) = ""
        Next
        Dim strSign As String = rd("Signature").ToString
        Dim strTerms As String = rd("SrvFooter").ToString
        rd.Close()
        cmd.CommandText = "SELECT CompDate FROM SERVICE WHERE ServiceNumber LIKE @ServiceNumber"
        cmd.Parameters.AddWithValue("@ServiceNumber", SvcNum)
        rd = cmd.ExecuteReader
        cmd.Dispose()
        Dim compDate As String = ""
        ' The completion date is read back from SERVICE because saver stamps it in the database,
        ' not on the form. It stays blank while CompDate is NULL.
        If rd.Read AndAlso Not IsDBNull(rd("CompDate")) Then compDate = CDate(rd("CompDate")).ToString("dd-MMM-yyyy hh:mm tt")
        rd.Close()
        con.Close()

        Dim items As String = ""
        For Each row As DataGridViewRow In dgItems.Rows
            ' The received items are joined with commas, so Charger and Bag become "Charger, Bag".
            items &= If(items = "", "", ", ") & row.Cells(0).Value.ToString
        Next
        Dim report As New crServiceIntake
        ' The report gets an empty table, so everything it shows comes from the parameters set
        ' below.
        report.SetDataSource(New DataTable)
        For i As Integer = 0 To 4
            report.SetParameterValue("line" & (i + 1), lines(i))
        Next
        report.SetParameterValue("BillType", "SERVICE INTAKE")
        report.SetParameterValue("PersonName", txtName.Text.Trim)
        report.SetParameterValue("billno", "Service No. : " & lblNum.Text)
        report.SetParameterValue("BillBarNo", lblNum.Text)
        report.SetParameterValue("dateandtime", "Date : " & dtDate.Value.ToString("dd-MMM-yyyy hh:mm tt"))
        report.SetParameterValue("ItemName", cmbItem.Text.Trim)
        report.SetParameterValue("SerialNumber", txtSerial.Text.Trim)
        report.SetParameterValue("Complaint", cmbComplaint.Text.Trim)
        report.SetParameterValue("Note", txtNote.Text.Trim)
        report.SetParameterValue("Items", items)
        report.SetParameterValue("CompDate", compDate)
        report.SetParameterValue("terms", strTerms)
        report.SetParameterValue("UserName", UserName)
        report.SetParameterValue("Signature", strSign)
        PrintBill.crvbill.ReportSource = report
        PrintBill.crvbill.Zoom(75)
        ' ShowDialog blocks until the preview is closed, and only then is the form disposed.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub

    ''' <summary>Takes the intake off the Service-Intake Report (Present=0), as other entries are deleted.</summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' An unsaved intake has nothing stored, so Delete does nothing.
        If SvcNum = "" Then Exit Sub
        If MsgBox("Delete the service intake " & lblNum.Text & "?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand
        ' The row is kept with Present set to 0, and its SERVICEITEMS rows are left in place.
        cmd.CommandText = "UPDATE SERVICE SET Present=0 WHERE ServiceNumber LIKE @ServiceNumber"
        cmd.Parameters.AddWithValue("@ServiceNumber", SvcNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        Cleaner()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Cleaner()
    End Sub

    Private Sub cmdAddAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAcc.Click
        If txtAccessory.Text.Trim = "" Then Exit Sub
        dgItems.Rows.Add(txtAccessory.Text.Trim, "Delete")
        txtAccessory.Text = ""
        txtAccessory.Focus()
    End Sub

    Private Sub txtAccessory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAccessory.KeyPress
        ' Enter adds the accessory, and Handled stops the key from going on to the text box.
        If e.KeyChar = Chr(13) Then
            cmdAddAcc_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub dgItems_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItems.CellContentClick
        ' Only clicks on the delete column remove a row. RowIndex is -1 for the header, so header
        ' clicks are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = ColumnAccDelete.Index Then dgItems.Rows.RemoveAt(e.RowIndex)
    End Sub
End Class
