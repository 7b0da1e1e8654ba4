Imports PELDEVO_PROFIT

' Membership > Card Detail (Members) and Wish Members (MembersWishReminder), opened by the tests themselves since
' the menus ask for the add-on's activation first.
Public Class MembersTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub CardsAreAddedEditedAndListedAndTodaysBirthdaysAreWished()
        Dim screen As New Members
        screen.Show()
        screen.txtCardNumber.Text = "M-101"
        screen.txtName.Text = "Asha"
        screen.txtMobile.Text = "9845011111"
        screen.dtDOB.Value = Today.AddYears(-30)
        screen.dtDOB.Checked = True
        Dialogs.Press(screen.cmdadd)
        screen.txtCardNumber.Text = "M-101"
        screen.txtName.Text = "Ravi"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd))
        Assert.Equal({"Validation|The Card Number M-101 is already given to a member."}, shown)

        ClickButtonCell(screen.dgMembers, 0, screen.ColumnEdit.Index)
        screen.txtPointRatio.Text = "2"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Asha|9845011111|2.0|" & Today.AddYears(-30).ToString("yyyy-MM-dd"), TestDb.Scalar(Db, "SELECT Name||'|'||Mobile||'|'||PointRatio||'|'||substr(DOB,1,10) FROM MEMBERS WHERE CardNumber = 'M-101'"))
        Assert.Equal(1, screen.dgMembers.Rows.Count)
        Shut(screen)

        TestDb.Execute(Db, "INSERT INTO MEMBERS(Name,CardNumber,Mobile,DOA) VALUES('Mohan','M-102','9845033333','" & Today.AddYears(-5).ToString("yyyy-MM-dd") & "')")
        Dim wishes As New MembersWishReminder
        wishes.Show()
        Assert.Equal({"Asha|9845011111|Birthday", "Mohan|9845033333|Anniversary"}, wishes.dgWish.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(1).Value & "|" & r.Cells(2).Value & "|" & r.Cells(3).Value).ToArray())
        Assert.Equal("2 wish(es) on " & Today.ToString("dd MMMM"), wishes.lblCount.Text)
        ' Each wish is shown ticked; Mohan's is unticked, and only Asha goes to Bulk SMS (as with the SMS add-on active).
        Assert.Equal({True, True}, wishes.dgWish.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).FormattedValue).ToArray())
        Dialogs.Tick(wishes.dgWish, 1, 0)
        AllowSMS = True
        Dialogs.Press(wishes.cmdSMS)
        AllowSMS = False
        Dim bulk = PELDEVO_PROFIT.My.MyProject.Forms.SMSBulk
        Assert.Equal({"Asha"}, bulk.dgSendList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
        Shut(bulk)
        Shut(wishes)
    End Sub
End Class
