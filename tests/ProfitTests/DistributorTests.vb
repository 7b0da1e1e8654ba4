Imports PELDEVO_PROFIT

' Edit > Distributors Detail (Ctrl+F2): the distributors' list.
Public Class DistributorTests
    ''' <summary>
    ''' Each test gets a fresh data copy and the connection globals the screen reads, so the
    ''' distributor table starts empty.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin"
    End Sub

    <Fact>
    Public Sub AddsEditsAndDeletesADistributor()
        Dim screen As New Distributor
        screen.Show()
        screen.txtname.Text = "Asha Traders"
        screen.txtph.Text = "9845000001"
        screen.txtadd.Text = "MG Road"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("MG Road", TestDb.Scalar("PROFITSTORAGE", "SELECT Address FROM DISTRIBUTOR WHERE Name = 'Asha Traders'"))

        ' Clicking column 0 loads the row for editing, so the next press of cmdadd updates that
        ' record instead of adding another.
        ClickCell(screen.dgdoc, 0, 0)
        screen.txtadd.Text = "Brigade Road"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Brigade Road", TestDb.Scalar("PROFITSTORAGE", "SELECT Address FROM DISTRIBUTOR WHERE Name = 'Asha Traders'"))

        ' Column 1 deletes the row once the confirmation is answered Yes.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(screen.dgdoc, 0, 1))
        Assert.Equal({"Delete Record|Are you sure want to delete this record?"}, shown)
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM DISTRIBUTOR")))
    End Sub

    <Fact>
    Public Sub RefusesTheSameNameTwice()
        Dim screen As New Distributor
        screen.Show()
        screen.txtname.Text = "Asha Traders"
        Dialogs.Press(screen.cmdadd)
        ' Only the letter case differs, yet the screen reports the name as existing and the count
        ' stays at 1.
        screen.txtname.Text = "asha traders"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd))
        Assert.Equal({"Existing Distributor Detail|This distributor detail is existing."}, shown)
        Assert.Equal(1L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM DISTRIBUTOR")))
    End Sub

    <Fact>
    Public Sub RefusesAnEmptyName()
        Dim screen As New Distributor
        screen.Show()
        ' With every field blank, pressing add shows the validation message.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd))
        Assert.Equal({"Validation|*Don't leave necessory fields blank."}, shown)
    End Sub
End Class
