Imports PELDEVO_PROFIT

' Transaction > Stock Transfer Entry: stock sent out of one company (Transfer Out, exported as XML) leaves it and
' arrives in another company (Transfer In, importing that XML).
Public Class TransferTests
    Private ReadOnly Folder As String

    Public Sub New()
        Folder = TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : FrAcNum = ""
        Stockroom.Item("P1", "Pen", 10, 18, 0)
    End Sub

    <Fact>
    Public Sub TransferOutLowersTheStock()
        Dim screen As New TransferOut
        screen.Show()
        screen.cmbname.Text = "Branch Two"
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        Stockroom.Cell(screen.dgItem, 6, 4)
        Key(screen.dgItem, ChrW(13))
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Saved|Entry saved successfully."}, shown)
        Assert.Equal(6.0, Stockroom.Stock("P1"))
        Assert.Equal("Branch Two", TestDb.Scalar("PROFITSTORAGE", "SELECT Name FROM TRANSFEROUT"))
    End Sub

    <Fact>
    Public Sub ALineEditedOnANewEntryGoesBackToTheList()
        Dim screen As New TransferOut
        screen.Show()
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        Key(screen.dgItem, ChrW(13))
        ' A line is put on the list, then dropped for a new entry, whose lines are numbered from 1 again.
        Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        screen.cmbname.Text = "Branch Two"
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        Key(screen.dgItem, ChrW(13))
        Assert.Equal("1", screen.dgbill.Rows(0).Cells(0).Value.ToString)
        ' The line taken back for editing: 1 becomes 3.
        screen.dgbill.CurrentCell = screen.dgbill.Rows(0).Cells(2)
        Raise(screen.dgbill, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0))
        Stockroom.Cell(screen.dgItem, 6, 3)
        Key(screen.dgItem, ChrW(13))
        Assert.Equal(1, screen.dgbill.Rows.Count)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal(7.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub StockSentOutArrivesInTheOtherCompany()
        Dim out As New TransferOut
        out.Show()
        out.cmbname.Text = "Branch Two"
        out.cmbSearch.Text = "Pen"
        Key(out.cmbSearch, ChrW(13))
        Stockroom.Cell(out.dgItem, 6, 4)
        Key(out.dgItem, ChrW(13))
        out.FolderXML.SelectedPath = Folder
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Choose(Sub() out.menuExport.PerformClick()))
        Assert.Equal({"Exported|Transfer entry exported successfully.", "Saved and Exported|Save and Export completed."}, shown)
        Assert.Equal(6.0, Stockroom.Stock("P1"))
        Dim xml = IO.Directory.GetFiles(Folder, "Transfer_*.xml").Single()

        ' The other company: its own database, where the pen is not yet an item.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pristine", "Storage.mdf"), IO.Path.Combine(Folder, "Other.mdf"))
        TestDb.Execute("master", "CREATE DATABASE OTHERCOMPANY ON (FILENAME = '" & IO.Path.Combine(Folder, "Other.mdf") & "') FOR ATTACH")
        DBName = "OTHERCOMPANY"
        Dim tin As New TransferIn
        tin.Show()
        tin.cmbname.Text = "Head Office"
        tin.OpenFileImport.FileName = xml
        Dim asked = Dialogs.Answer(DialogResult.Yes, Sub() Choose(Sub() tin.MenuImportXML.PerformClick()))
        Assert.Equal({"New Item|This looks like a new Item to the Stock. Are you sure want to add it?"}, asked)
        ' A line taken back for editing: 4 received become 5.
        tin.dgbill.CurrentCell = tin.dgbill.Rows(0).Cells(2)
        Raise(tin.dgbill, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0))
        Stockroom.Cell(tin.dgItem, 6, 5)
        Key(tin.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() tin.menuSave.PerformClick())
        Assert.Equal(5.0, CDbl(TestDb.Scalar("OTHERCOMPANY", "SELECT Stock FROM ITEMS WHERE ItemCode = 'P1'")))
        Assert.Equal(6.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub CancellingATransferInOfBoxesTakesBackEveryPieceReceived()
        ' A box of the pen holds 10 (the screen looks a unit up only for an item with a cess).
        TestDb.Execute("PROFITSTORAGE", "UPDATE ITEMS SET Cess = 1")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO UNITS VALUES('P1','BOX',10,100,150,200,150)")
        Dim screen As New TransferIn
        screen.Show()
        screen.cmbname.Text = "Head Office"
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        ' The unit is picked from the cell's list; leaving the cell looks it up.
        screen.dgItem.Focus()
        screen.dgItem.CurrentCell = screen.dgItem.Rows(0).Cells(7)
        screen.dgItem.BeginEdit(True)
        CType(screen.dgItem.EditingControl, ComboBox).SelectedItem = "BOX"
        Stockroom.Cell(screen.dgItem, 6, 2)
        screen.dgItem.CurrentCell = screen.dgItem.Rows(0).Cells(0)
        Raise(screen.dgItem, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal(30.0, Stockroom.Stock("P1"))
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuDelete.PerformClick())
        Assert.Equal({"Cancel Confirmation|Are you sure want to cancel this Entry?", "Cancelled|Tax Entry cancelled successfully."}, shown)
        Assert.Equal(10.0, Stockroom.Stock("P1"))
    End Sub
End Class
