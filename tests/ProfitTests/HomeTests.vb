Imports PELDEVO_PROFIT

' The home screen "Stock in hand" that the main window opens: the list and its search, the zero-stock switch,
' an item's specifications (MainSub), the items under their minimum quantity (MainStock) and Switch User.
Public Class HomeTests
    Private ReadOnly Home As Main

    Public Sub New()
        TestDb.Fresh(GetType(Main), "PROFITSTORAGE")
        ServerName = "LocalHost"
        DBName = "PROFITSTORAGE"
        UserName = "Admin"
        ' Three items are seeded. SOAP has two specs: 100 G with stock 5 and minimum 2, and 200 G
        ' with stock 0, opening stock 1 and minimum 10. PASTE has nothing in stock.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,Stock,OStock,MOQ,Present,Batch) VALUES('1','SOAP','100 G','G',5,0,2,1,''),('2','SOAP','200 G','G',0,1,10,1,''),('3','PASTE','50 G','G',0,0,0,1,'')")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO INVDEF VALUES('SOAP','3401',20,25,30,'NOS',18,0,0),('PASTE','3306',40,45,50,'NOS',18,0,0)")
        ' Showing the main window opens the home screen, which is then found among the open forms.
        PELDEVO_PROFIT.My.MyProject.Forms.MDIMain.Show()
        Home = Application.OpenForms.OfType(Of Main)().Single()
    End Sub

    Private Shared Sub CloseWindow()
        SignOut = 1
        PELDEVO_PROFIT.My.MyProject.Forms.MDIMain.Close()
    End Sub

    <Fact>
    Public Sub ListsSearchesAndLeavesOutZeroStock()
        ' Names are expected once each and in sorted order, PASTE before SOAP.
        Assert.Equal({"SOAP", "PASTE"}.OrderBy(Function(n) n), Home.dgitem.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
        ' SOAP's quantity adds stock and opening stock over both specs: 5 + 0 + 0 + 1 = 6.000.
        Assert.Equal("6.000", Home.dgitem.Rows(1).Cells(2).Value)
        Home.txtSearch.Text = "oa"
        ' Enter runs the search, and "oa" matches SOAP but not PASTE.
        Dialogs.Key(Home.txtSearch, ChrW(Keys.Enter))
        Assert.Equal({"SOAP"}, Home.dgitem.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
        Home.chkShowZeroStock.Checked = False
        Dialogs.Press(Home.cmdRefresh)
        ' With zero stock hidden, PASTE stays out, since it is 0 in both stock columns.
        Assert.Equal({"SOAP"}, Home.dgitem.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
        CloseWindow()
    End Sub

    <Fact>
    Public Sub ShowsTheSpecificationsAndTheItemsBelowTheirMinimum()
        ' Cell 11 of the SOAP row opens its specifications, one row per ItemSpec.
        Dialogs.ClickCell(Home.dgitem, 1, 11)
        Dim specs = Application.OpenForms.OfType(Of MainSub)().Single()
        Assert.Equal("ITEM SPECIFICATIONS - SOAP", specs.lblhead.Text)
        Assert.Equal({"100 G", "200 G"}, specs.dgSub.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)))

        Dialogs.Press(Home.cmdMinimum)
        Dim minimum = Application.OpenForms.OfType(Of MainStock)().Single()
        ' Only 200 G is under its minimum, 0 + 1 = 1 against 10. 100 G has 5 against 2, and
        ' PASTE's minimum is 0.
        Assert.Equal({"200 G"}, minimum.dgMinimumStock.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)))
        CloseWindow()
    End Sub

    <Fact>
    Public Sub SwitchUserReturnsToTheLogin()
        ' Yes confirms the switch. The main window closes, SignOut stays 0, and the login screen
        ' is left open for the test to close.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(Home.lblSignOut))
        Assert.Equal({"switch User|Are you sure want to switch user?"}, shown)
        Assert.Empty(Application.OpenForms.OfType(Of MDIMain)())
        Assert.Equal(0, SignOut)
        Dim login = Application.OpenForms.OfType(Of front)().Single()
        login.Close()
    End Sub
End Class
