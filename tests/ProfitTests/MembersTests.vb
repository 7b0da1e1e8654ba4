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

        ClickCell(screen.dgMembers, 0, screen.ColumnEdit.Index)
        screen.txtPointRatio.Text = "2"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Asha|9845011111|2.0|" & Today.AddYears(-30).ToString("yyyy-MM-dd"), TestDb.Scalar(Db, "SELECT Name||'|'||Mobile||'|'||PointRatio||'|'||substr(DOB,1,10) FROM MEMBERS WHERE CardNumber = 'M-101'"))
        Assert.Equal(1, screen.dgMembers.Rows.Count)
        Shut(screen)

        Dim wishes As New MembersWishReminder
        wishes.Show()
        Assert.Equal({"1", "Asha", "9845011111", "Birthday"}, wishes.dgWish.Rows(0).Cells.Cast(Of DataGridViewCell)().Take(4).Select(Function(c) CStr(c.Value)).ToArray())
        Assert.Equal("1 wish(es) on " & Today.ToString("dd MMMM"), wishes.lblCount.Text)
        Shut(wishes)
    End Sub
End Class
