Imports PELDEVO_PROFIT

' SMS > My SMS, Contacts and Bulk SMS. The menus show the add-on's activation screen, which refuses here
' (the purchase check stays), so the screens are opened by the tests themselves. The vendor's gateway and
' SMS account (My.Settings.VendorServer, here this machine, where nothing answers) cannot be reached.
Public Class SMSTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub MySMSSaysTheBalanceCannotBeHadAndRefusesARecharge()
        ' Under a shown MDI parent, as in the program, Mono raises the screen's Load twice.
        Dim main = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        main.Show()
        Dim screen As New SMSMySMS
        screen.Show()
        main.Hide()
        Assert.False(screen.IsDisposed)
        Dim waited = Stopwatch.StartNew()
        While screen.lblCount.Text <> "Error connecting to the Internet" AndAlso waited.ElapsedMilliseconds < 10000
            Application.DoEvents()
        End While
        Assert.Equal("Error connecting to the Internet", screen.lblCount.Text)
        screen.txtRechargeKey.Text = "AB12CD34"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdRecharge))
        Assert.Equal({"Internet Connection Required|Please check for a proper internet connection and try again later."}, shown)
        Shut(screen)
    End Sub

    <Fact>
    Public Sub ContactsAndTheirGroupsAreAddedEditedAndDeleted()
        Dim screen As New Contacts
        screen.Show()
        For Each contact In {({"Asha", "9845011111"}), ({"Ravi", "9845000001"})}
            screen.txtname.Text = contact(0)
            screen.txtcontact.Text = contact(1)
            screen.cmbGroup.Text = "Gold"
            Dialogs.Press(screen.cmdadd)
        Next
        Assert.Equal(2L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM CONTACTLIST WHERE ConGroup = 'Gold'")))
        Assert.Equal({"Gold"}, screen.cmbGroup.Items.Cast(Of Object)().Select(Function(g) g.ToString()).ToArray())

        ClickButtonCell(screen.dgpat, 0, 0)
        screen.cmbGroup.Text = "Silver"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Silver", TestDb.Scalar(Db, "SELECT ConGroup FROM CONTACTLIST WHERE Name = 'Asha'"))

        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgpat, 1, 1))
        Assert.Equal({"Delete|Are you sure want to delete this contact?"}, shown)
        Assert.Equal("Asha", TestDb.Scalar(Db, "SELECT GROUP_CONCAT(Name) FROM CONTACTLIST"))
        Assert.Equal({"Silver"}, screen.cmbGroup.Items.Cast(Of Object)().Select(Function(g) g.ToString()).ToArray())
        Shut(screen)
    End Sub

    <Fact>
    Public Sub OnlyTheContactDeletedOrEditedIsTouched()
        ' A name with _ in it is a name like any other, and Edit saves over the contact it was pressed on.
        For Each name In {"Ravi_K", "RaviAK", "Asha"}
            TestDb.Execute(Db, "INSERT INTO CONTACTLIST(Name,ContactNumber,ConGroup) VALUES('" & name & "','9845000001','Gold')")
        Next
        Dim screen As New Contacts
        screen.Show()
        Dim rowOf = Function(name As String) screen.dgpat.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = name).Index
        Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgpat, rowOf("Ravi_K"), 1))
        Assert.Equal(1L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM CONTACTLIST WHERE Name = 'RaviAK'")))

        ' Edit on Asha; a look at RaviAK's row before saving.
        ClickButtonCell(screen.dgpat, rowOf("Asha"), 0)
        ClickButtonCell(screen.dgpat, rowOf("RaviAK"), 2)
        screen.txtname.Text = "Asha M"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Asha M,RaviAK", TestDb.Scalar(Db, "SELECT GROUP_CONCAT(Name) FROM (SELECT Name FROM CONTACTLIST ORDER BY Name)"))
        Shut(screen)
    End Sub

    <Fact>
    Public Sub BulkSMSTakesContactsAndAGroupAndReportsThatSendingFailed()
        TestDb.Execute(Db, "INSERT INTO CONTACTLIST(Name,ContactNumber,ConGroup) VALUES('Asha','9845011111','Gold')")
        TestDb.Execute(Db, "INSERT INTO CONTACTLIST(Name,ContactNumber,ConGroup) VALUES('Ravi','9845000001','Gold')")
        TestDb.Execute(Db, "INSERT INTO CONTACTLIST(Name,ContactNumber,ConGroup) VALUES('Mohan','9845033333','Silver')")
        Dim screen = PELDEVO_PROFIT.My.MyProject.Forms.SMSBulk
        screen.Show()
        Dialogs.Tick(screen.dgContacts, 1, 0)
        Dialogs.Press(screen.cmdAddSelected)
        screen.cmbGroup.Text = "Gold"
        Dialogs.Press(screen.cmdAddGroup)
        Assert.Equal({"Mohan", "Asha", "Ravi"}, screen.dgSendList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
        screen.txtText.Text = "Dear @name, our sale starts today."
        ' The cross-thread check on, as .NET has it: the worker leaves the screen to the screen's own thread.
        Control.CheckForIllegalCrossThreadCalls = True
        Dim waited = Stopwatch.StartNew()
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSend))
        Assert.True(Control.CheckForIllegalCrossThreadCalls)
        Control.CheckForIllegalCrossThreadCalls = False
        Assert.True(waited.ElapsedMilliseconds < 10000)
        Assert.Single(shown)
        Assert.StartsWith("SMS Sending Failed|", shown(0))
        Assert.Empty(Application.OpenForms.OfType(Of SMSSending)())
        Shut(screen)
    End Sub
End Class
