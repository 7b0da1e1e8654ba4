Imports PELDEVO_PROFIT

' Transaction > Production: raw items go into a product; completing it adds the product to the stock.
Public Class ProductionTests
    ''' <summary>
    ''' Folder that TestDb.Fresh returns for this test's database; the export test points the
    ''' screen's folder picker at it and reads the XML back from it.
    ''' </summary>
    Private ReadOnly Folder As String

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test starts on its own fresh
        ' PROFITSTORAGE database.
        Folder = TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ' FrAcNum stays empty here; the purchase tests set it to a saved number to make a screen
        ' open that entry.
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : FrAcNum = ""
        ' Stockroom.Item gives each item a stock of 10, so Pen and Kit both start at 10.
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        Stockroom.Item("K1", "Kit", 100, 18, 0)
        ' Goods types as Items Detail sets them: 0 raw material, 3 the product made.
        TestDb.Execute("PROFITSTORAGE", "UPDATE ITEMS SET GoodsType = CASE ItemCode WHEN 'K1' THEN 3 ELSE 0 END")
    End Sub

    ' Opens Production and enters 2 Kits (K1, the product) made from 6 Pens (P1, the raw item).
    Private Function TwoKitsOfSixPens() As Production
        Dim screen As New Production
        screen.Show()
        ' Enter on the bar code picks K1 as the product being made; the test below checks that the
        ' category box then reads "Kit".
        screen.txtBarCode.Text = "K1"
        Key(screen.txtBarCode, ChrW(13))
        screen.txtQty.Text = "2"
        screen.cmbUnit.Text = "NOS"
        screen.txtValue.Text = "1"
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        ' Column 6 of the item grid's first row holds the quantity, so 6 Pens are consumed for the
        ' 2 Kits.
        Stockroom.Cell(screen.dgItem, 6, 6)
        ' Enter on the grid takes the Pen row into the production's raw items.
        Key(screen.dgItem, ChrW(13))
        Return screen
    End Function

    <Fact>
    Public Sub CompletingAProductionConsumesTheRawItemsAndAddsTheProduct()
        Dim screen = TwoKitsOfSixPens()
        Assert.Equal("Kit", screen.cmbcat.Text)
        ' Dialogs.Answer presses OK on each dialog the click raises and returns them as
        ' "title|message" texts, in order.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuCompleteProduction.PerformClick())
        Assert.Equal({"Completed|Production completed successfully."}, shown)
        ' Raw stock falls by what was consumed: 10 - 6 = 4 Pens.
        Assert.Equal(4.0, Stockroom.Stock("P1"))
        ' The product's stock rises by the quantity made: 10 + 2 = 12 Kits.
        Assert.Equal(12.0, Stockroom.Stock("K1"))
        Assert.True(CBool(TestDb.Scalar("PROFITSTORAGE", "SELECT Completion FROM PRODUCTION")))
    End Sub

    <Fact>
    Public Sub SaveAndExportWritesTheEntryAsXml()
        Dim screen = TwoKitsOfSixPens()
        ' The export goes to the folder picker's selected path, so the file lands in this test's
        ' folder.
        screen.FolderXML.SelectedPath = Folder
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuExport.PerformClick())
        ' Export reports first, then the combined Save and Export.
        Assert.Equal({"Exported|Production entry exported successfully.", "Saved and Exported|Save and Export completed."}, shown)
        ' Single fails unless exactly one Production_*.xml file was written; the file must name
        ' the raw item P1.
        Assert.Contains("<ItemCode>P1</ItemCode>", IO.File.ReadAllText(IO.Directory.GetFiles(Folder, "Production_*.xml").Single()))
        ' Saving alone still takes the 6 Pens out of stock: 10 - 6 = 4.
        Assert.Equal(4.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub EnterOnASearchThatFindsNothingKeepsTheScreen()
        ' Items Settings: search while typing.
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMAT SET TypeAndSearch = 1")
        Dim screen As New Production
        screen.Show()
        screen.cmbSearch.Text = "Ink"
        ' Enter on "Ink", which matches no item, must leave the item grid empty and the screen
        ' usable.
        Key(screen.cmbSearch, ChrW(13))
        Assert.Equal(0, screen.dgItem.Rows.Count)
    End Sub

    <Fact>
    Public Sub ReportGroupsTheEntriesOfAnItemFoundByName()
        ' Two started entries for K1, on 14 and 15 March, for 2 and 3 Kits.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO PRODUCTION VALUES('2026000001','2026-03-14 00:00:00','K1','Kit','Blue','',2,'NOS',1,'PR',1,0,'Started',0),('2026000002','2026-03-15 00:00:00','K1','Kit','Blue','',3,'NOS',1,'PR',1,0,'Started',0)")
        Dim report As New ProductionAcc
        report.Show()
        report.dtFrom.Value = New Date(2026, 3, 1) : report.dtTo.Value = New Date(2026, 3, 31)
        report.chkGroup.Checked = True
        report.txtSearchCustomer.Text = "Kit"
        Dialogs.Press(report.cmdGen)
        ' With grouping on, both K1 entries fold into one row.
        Assert.Equal(1, report.dgacc.Rows.Count)
        ' Cells 4 to 8 are code, name, spec, an empty cell and the summed quantity: 2 + 3 = 5.000.
        Assert.Equal({"K1", "Kit", "Blue", "", "5.000"}, report.dgacc.Rows(0).Cells.Cast(Of DataGridViewCell)().Skip(4).Take(5).Select(Function(c) CStr(c.Value)).ToArray())
        Assert.Equal("5.00", report.lblTotQty.Text)
    End Sub

    <Fact>
    Public Sub RefusesAProductionWithNoProduct()
        Dim screen As New Production
        screen.Show()
        ' Yes to the empty-list question lets the save go on to validation, which then refuses the
        ' missing item code.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Empty List|The entry contains no particulars in the list. Are you still want to continue?", "Validation|*Don't leave necessory Item Code field blank."}, shown)
    End Sub
End Class
