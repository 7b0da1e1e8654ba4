Imports PELDEVO_PROFIT

' Edit > References Detail (Ctrl+F3) and Service Fees Detail (Ctrl+F5).
Public Class ReferencesFeesTests
    Public Sub New()
        ' References and fees are tested on the fresh ReportData database.
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub AddsEditsAndDeletesAReference()
        ' An existing "Dr Rao" with a phone number is the row that must stay untouched.
        TestDb.Execute(Db, "INSERT INTO REFERENCE VALUES('Dr Rao', 'Dealer', '9845012345', '-')")
        Dim screen As New Reference
        screen.Show()
        ' "Dr_Rao" is a reference of its own: adding it is not refused as existing, and editing and deleting it
        ' leave "Dr Rao" as it was.
        screen.txtname.Text = "Dr_Rao"
        screen.txtspcl.Text = "Dealer"
        ' An empty list means the add raised no dialog at all, so there was no "already exists"
        ' refusal.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd)))
        ' The contact number and address, left blank, are saved as "-".
        Assert.Equal("Dealer|-|-", TestDb.Scalar(Db, "SELECT Specialist||'|'||ContactNumber||'|'||Address FROM REFERENCE WHERE Name = 'Dr_Rao'"))

        ' The lambda searches again on each call, so it still finds the Dr_Rao row after the grid
        ' has reloaded.
        Dim added = Function() screen.dgdoc.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "Dr_Rao").Index
        ' Column 0 is the edit button and loads the row into the text boxes; column 1 deletes the
        ' row.
        ClickButtonCell(screen.dgdoc, added(), 0)
        screen.txtph.Text = "9000000000"
        ' Adding while a row is loaded updates that row rather than inserting a second one.
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("9000000000", TestDb.Scalar(Db, "SELECT ContactNumber FROM REFERENCE WHERE Name = 'Dr_Rao'"))
        ' Cell 4 of the grid row holds the contact number.
        Assert.Equal("9000000000", screen.dgdoc.Rows(added()).Cells(4).Value)

        Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgdoc, added(), 1))
        ' Only the original row is left, with its own number.
        Assert.Equal("Dr Rao|9845012345", TestDb.Scalar(Db, "SELECT group_concat(Name||'|'||ContactNumber) FROM REFERENCE"))
        Assert.Equal(1, screen.dgdoc.Rows.Count)
        Shut(screen)
    End Sub

    <Fact>
    Public Sub AddsEditsAndDeletesAServiceFee()
        Dim screen As New Fees
        screen.Show()
        screen.CmbParticular.Text = "Repair"
        screen.cmbUnit.Text = "Nos"
        screen.txtrate.Text = "250"
        screen.cmbVat.Text = "18"
        screen.txtHSN.Text = "9987"
        Dialogs.Press(screen.cmdadd)
        ' Numeric columns read back as 250.0 and 18.0 when joined into the text.
        Assert.Equal("Nos|250.0|18.0|9987", TestDb.Scalar(Db, "SELECT Unit||'|'||Rate||'|'||VAT||'|'||HSN FROM FEES WHERE Name = 'Repair'"))
        ' The new particular is added to the particulars list.
        Assert.Equal({"Repair"}, screen.CmbParticular.Items.Cast(Of String)().ToArray())

        ClickButtonCell(screen.dgitem, 0, 0)
        ' A rate with thousands separators is stored as 1300 and shown again formatted as
        ' 1,300.00.
        screen.txtrate.Text = "1,300.00"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal(1300.0, CDbl(TestDb.Scalar(Db, "SELECT Rate FROM FEES WHERE Name = 'Repair'")))
        Assert.Equal("1,300.00", screen.dgitem.Rows(0).Cells(5).Value)

        Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgitem, 0, 1))
        ' Yes to the delete question empties the FEES table.
        Assert.Equal(0L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM FEES")))
        Shut(screen)
    End Sub

    <Fact>
    Public Sub KeepsAFeeWhoseNameOnlyLooksAlike()
        ' The existing "Visit Fee" must stay as it is when the look-alike is added and deleted.
        TestDb.Execute(Db, "INSERT INTO FEES VALUES('Visit Fee', 'Nos', 300, 18, '9983')")
        Dim screen As New Fees
        screen.Show()
        ' "Visit_Fee" is a fee of its own: adding it is not refused as existing, and deleting it leaves "Visit Fee".
        screen.CmbParticular.Text = "Visit_Fee"
        screen.txtrate.Text = "500"
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd)))
        Dim added = screen.dgitem.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "Visit_Fee").Index
        Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgitem, added, 1))
        ' The table is left with only the original fee and its rate.
        Assert.Equal("Visit Fee|300.0", TestDb.Scalar(Db, "SELECT group_concat(Name||'|'||Rate) FROM FEES"))
        Shut(screen)
    End Sub
End Class
