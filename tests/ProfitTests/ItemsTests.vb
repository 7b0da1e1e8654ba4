' Exercises the item screens: the items list, its sub-items, default values, renaming, unit
' conversions, the list of entries an item appears in, and removing and restoring items and
' sub-items. Each test starts on a fresh database. Screens learn which item they serve from the
' globals ItemNameSub, ItemCodeSub and ItemSpecSub, so each test sets these before showing a
' screen. Several tests add a look-alike name or code, one whose underscore becomes another
' character. This checks that removing, restoring, editing or deleting touches only the exact row.
Imports PELDEVO_PROFIT

' Edit > Items Detail (Ctrl+F4): items, their sub-items (codes, specifications, batches) and default values;
' removing an item to the removed list and restoring it.
Public Class ItemsTests
    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ' The Sub globals are cleared so a screen does not start on an item left by an earlier
        ' test.
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : ItemNameSub = "" : ItemCodeSub = ""
    End Sub

    <Fact>
    Public Sub DefinesAnItemWithASubItemAndItsDefaults()
        Dim window = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        window.Show()
        window.EditItemsMenu.PerformClick()
        ' A click on column 12 of the list's first row opens the sub-items screen; Single fails if
        ' it opened none or two.
        ClickCell(Application.OpenForms.OfType(Of Items)().Single().dgitem, 0, 12)
        Dim subItems = Application.OpenForms.OfType(Of ItemsSub)().Single()
        subItems.txtItemCode.Text = "P1"
        subItems.cmbName.Text = "Pen"
        subItems.cmbSpec.Text = "Blue"
        subItems.cmbUnit.Text = "NOS"
        subItems.txtPurchasePrice.Text = "10"
        subItems.txtOpStock.Text = "25"
        Dialogs.Press(subItems.cmdadd)
        ' A finished good (Product, 3) with its opening stock in stock once.
        Assert.Equal("Blue|25.0|10.0|3", TestDb.Scalar("PROFITSTORAGE", "SELECT ItemSpec || '|' || OStock || '|' || PurchasePrice || '|' || GoodsType FROM ITEMS WHERE ItemCode = 'P1'"))
        Assert.Equal("25.000", subItems.dgitem.Rows(0).Cells(11).Value)
        ' 5 sold (what an invoice leaves in ITEMS), then Edit raises Op. Stock to 27: In Stock is 22 at once.
        TestDb.Execute("PROFITSTORAGE", "UPDATE ITEMS SET Stock = -5 WHERE ItemCode = 'P1'")
        ' Refresh reloads the grid so the edit starts from the row with the sold stock.
        Dialogs.Press(subItems.cmdRefresh)
        ClickCell(subItems.dgitem, 0, 0)
        subItems.txtOpStock.Text = "27"
        Dialogs.Press(subItems.cmdadd)
        Assert.Equal(22.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT OStock + Stock FROM ITEMS WHERE ItemCode = 'P1'")))
        Assert.Equal("22.000", subItems.dgitem.Rows(0).Cells(11).Value)
        ' Closed with Esc: under Mono a first window the screen left behind was painted after the close, which
        ' ended the program. That exception is let out here (screens of earlier tests, whose main window was
        ' not shown, still leave theirs).
        Dim fault As Threading.ThreadExceptionEventHandler = Sub(sender, e) If e.Exception.Message.Contains("ItemsSub") Then Throw e.Exception
        ' Only exceptions whose message names ItemsSub are rethrown, so a fault from this screen's
        ' leftover window fails the test while others pass as before.
        AddHandler Application.ThreadException, fault
        Try
            KeyDown(subItems, Keys.Escape)
            ' Twenty rounds of messages, 20 ms apart, give a leftover window time to paint and
            ' fault.
            For i = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(20) : Next
        Finally
            ' Removed in Finally so the rethrowing handler cannot reach later tests.
            RemoveHandler Application.ThreadException, fault
        End Try

        Dim list As New Items
        list.Show()
        Assert.Equal("Pen", list.dgitem.Rows(1).Cells(1).Value)
        ' ItemDef edits the defaults of the item named here.
        ItemNameSub = "Pen"
        Dim defaults As New ItemDef
        defaults.Show()
        defaults.txtSalesPrice.Text = "15"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(defaults.cmdSave))
        Assert.Equal({"Updated|Updates saved successfully."}, shown)
        Assert.Equal(15.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT SalesPrice FROM INVDEF WHERE Name = 'Pen'")))
        ' As in the exit tests, SignOut = 1 lets Close dispose the main window without asking
        ' about a backup.
        SignOut = 1 : window.Close()
    End Sub

    <Fact>
    Public Sub RemovesAnItemAndRestoresIt()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        ' The Pen's default values, which the list needs in order to show the item in row 1.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO INVDEF VALUES('Pen','9608',10,15,20,'NOS',18,0,0)")
        Dim list As New Items
        list.Show()
        ' Column 0 of the item's row is Remove. Yes confirms it, and the name moves to INVDLT.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(list.dgitem, 1, 0))
        Assert.Equal({"Remove|Are you sure want to move this Item to removed list?"}, shown)
        Assert.Equal("Pen", TestDb.Scalar("PROFITSTORAGE", "SELECT Name FROM INVDLT"))

        Dim removed As New ItemsRemoved
        removed.Show()
        ' Restoring takes the name out of INVDLT again.
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(removed.dgOld, 0, 0))
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM INVDLT")))
    End Sub

    <Fact>
    Public Sub RestoringAnItemLeavesAnotherRemovedItemRemoved()
        ' The two names differ only where one has an underscore, which is the single-character
        ' wildcard of SQL LIKE. Restoring the first must match it exactly and leave the second in
        ' place.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO INVDLT VALUES('Pipe_20mm'),('Pipe-20mm')")
        Dim removed As New ItemsRemoved
        removed.Show()
        ' The row is found by its name in column 1 rather than by position in the grid.
        Dim row = removed.dgOld.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value) = "Pipe_20mm").Index
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(removed.dgOld, row, 0))
        Assert.Equal("Pipe-20mm", TestDb.Scalar("PROFITSTORAGE", "SELECT Name FROM INVDLT"))
    End Sub

    <Fact>
    Public Sub RetiresASubItemInUseAndRestoresIt()
        Stockroom.Item("P_1", "Pen", 10, 18, 0)
        Stockroom.Item("PX1", "Pen", 10, 18, 0)
        ' PX1 starts out removed: Present = 0.
        TestDb.Execute("PROFITSTORAGE", "UPDATE ITEMS SET Present = 0 WHERE ItemCode = 'PX1'")
        ' A stock-loss entry for P_1 puts it in a transaction, so Remove retires it by clearing
        ' Present instead of deleting the row.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO STOCKLOSS VALUES('2026-12-01 00:00:00','Pen','Damaged',1,'NOS',10,1,1,'P_1','Blue','')")
        ItemNameSub = "Pen"
        Dim subItems As New ItemsSub
        subItems.Show()
        Assert.Equal("P_1", subItems.dgitem.Rows(0).Cells(2).Value)
        ' Column 1 of a sub-item row is Remove; the message warns that the code is in use.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(subItems.dgitem, 0, 1))
        Assert.Equal({"Remove Item|This Item Code is present in some transactions. Are you sure want to move this Item to removed list?"}, shown)
        Assert.False(CBool(TestDb.Scalar("PROFITSTORAGE", "SELECT Present FROM ITEMS WHERE ItemCode = 'P_1'")))

        ' Restoring P_1 leaves the removed look-alike PX1 removed.
        Dim removed As New ItemsSubRemoved
        removed.Show()
        ' The removed list is searched for P_1 by its code in column 2.
        Dim row = removed.dgOld.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(2).Value) = "P_1").Index
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(removed.dgOld, row, 0))
        Assert.True(CBool(TestDb.Scalar("PROFITSTORAGE", "SELECT Present FROM ITEMS WHERE ItemCode = 'P_1'")))
        ' Only P_1 comes back; PX1, which the underscore would also match as a pattern, stays at
        ' Present = 0.
        Assert.Equal("PX1", TestDb.Scalar("PROFITSTORAGE", "SELECT group_concat(ItemCode) FROM ITEMS WHERE Present = 0"))
    End Sub

    <Fact>
    Public Sub RemovingASubItemInNoEntryDeletesItAndLeavesALookAlikeCodeAlone()
        Stockroom.Item("P_1", "Pen", 10, 18, 0)
        Stockroom.Item("PX1", "Pen", 10, 18, 0)
        ItemNameSub = "Pen"
        Dim subItems As New ItemsSub
        subItems.Show()
        ' P_1 is in no entry, so Remove deletes it for good.
        Dim row = subItems.dgitem.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(2).Value) = "P_1").Index
        ' With no entry holding P_1, Yes deletes its ITEMS row, and only PX1 remains.
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(subItems.dgitem, row, 1))
        Assert.Equal("PX1", TestDb.Scalar("PROFITSTORAGE", "SELECT group_concat(ItemCode) FROM ITEMS"))
    End Sub

    <Fact>
    Public Sub RenamesAnItemAndAddsAUnitConversion()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        ' As the sub-items list opens them (ItemsSub.FieldKeyHandling.vb): the code handed over, the item row given.
        ItemCodeSub = "P1"
        Dim rename As New ItemRename
        rename.Show()
        Assert.Equal("Pen", rename.txtItem.Text)
        rename.txtItem.Text = "Gel Pen"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(rename.cmdRename))
        Assert.Equal({"Rename Successful|The Item is successfully Renamed."}, shown)
        Assert.Equal("Gel Pen", TestDb.Scalar("PROFITSTORAGE", "SELECT Name FROM ITEMS WHERE ItemCode = 'P1'"))

        Dim units As New UnitConversion
        ' The item row is added before Show, as the sub-items list hands it over.
        units.dgItem.Rows.Add("P1", "Gel Pen", "Blue", "NOS")
        units.Show()
        units.cmbUnit.Text = "BOX"
        units.txtValue.Text = "10"
        units.txtPPrice.Text = "95"
        Dialogs.Press(units.cmdadd)
        ' The conversion is saved per item and unit: one BOX is 10 of the base unit, bought at 95.
        Assert.Equal("10.0|95.0", TestDb.Scalar("PROFITSTORAGE", "SELECT UnitValue || '|' || PurchasePrice FROM UNITS WHERE ItemCode = 'P1' AND Unit = 'BOX'"))
    End Sub

    <Fact>
    Public Sub EditingOrDeletingAUnitLeavesALookAlikeUnitAlone()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        ' BOX and B_X are look-alike units for the same item; only B_X is edited and then deleted.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO UNITS VALUES('P1','BOX',12,100,120,130,110),('P1','B_X',6,50,60,65,55)")
        Dim units As New UnitConversion
        units.dgItem.Rows.Add("P1", "Pen", "Blue", "NOS")
        units.Show()
        ' A function, because the grid reloads after each save and B_X's index is looked up again
        ' each time.
        Dim row = Function() units.dgUnit.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(2).Value) = "B_X").Index
        ClickCell(units.dgUnit, row(), 0)
        units.txtValue.Text = "5"
        Dialogs.Press(units.cmdadd)
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(units.dgUnit, row(), 1))
        ' BOX keeps its value of 12 through both the edit and the delete of B_X.
        Assert.Equal("BOX|12.0", TestDb.Scalar("PROFITSTORAGE", "SELECT group_concat(Unit || '|' || UnitValue) FROM UNITS"))
    End Sub

    <Fact>
    Public Sub ShowsTheEntriesAnItemIsPresentIn()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        Dim purchase As New PurchaseEntry
        purchase.Show()
        purchase.cmbname.Text = "Asha Traders"
        ' Two Pens are bought and saved, so the item appears in one purchase entry.
        Stockroom.Buy(purchase.cmbSearch, purchase.dgItem, "Pen", 2, 0)
        Dialogs.Answer(DialogResult.OK, Sub() purchase.menuSave.PerformClick())

        ' Code, name and spec together identify the item for ItemsPresent, which joins them in its
        ' label.
        ItemCodeSub = "P1" : ItemNameSub = "Pen" : ItemSpecSub = "Blue"
        Dim present As New ItemsPresent
        present.Show()
        Assert.Equal("P1 - Pen - Blue", present.lblItem.Text)
        ' Column 3 of the purchase grid shows the party of the entry.
        Assert.Equal("Asha Traders", present.dgPurchase.Rows(0).Cells(3).Value)
    End Sub

    <Fact>
    Public Sub ViewOnASalesOrderOrAnEstimateOpensIt()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        ' A sales order and an estimate, each with one P1 row, so both lists in ItemsPresent have
        ' a row to view.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO SALESORDER VALUES('2026000001','2026-03-10 00:00:00','Ravi','','9845000001','MG Road',0,18,0,168,1,0,'',0,'City',0,'SO','29-Karnataka')")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO SALESORDERITEMS(SONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',3,'Nos',50,60,0,0,12,18,0,0,168,3,120,'Priced')")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO ESTIMATE VALUES('2026000001','2026-03-10 00:00:00','Asha','','9845000002','MG Road',0,24,0,224,1,0,'',0,'City',0,'EST','29-Karnataka')")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO ESTIMATEITEMS(EstNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',4,'Nos',50,60,0,0,12,24,0,0,224,4,160,'Priced')")
        ItemCodeSub = "P1" : ItemNameSub = "Pen" : ItemSpecSub = "Blue"
        Dim present As New ItemsPresent
        present.Show()
        ' Column 0 is View; the opened entry screen shows the party of the order, and then of the
        ' estimate.
        ClickCell(present.dgSO, 0, 0)
        Assert.Equal("Ravi", Opened(Of OrderSales)().cmbname.Text)
        ClickCell(present.dgEst, 0, 0)
        Assert.Equal("Asha", Opened(Of Estimate)().cmbname.Text)
    End Sub

    <Fact>
    Public Sub EditingAnItemSavesTheBatchTypedIntoIt()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        ItemNameSub = "Pen"
        Dim subItems As New ItemsSub
        subItems.Show()
        ' A click on column 0 of the first row loads it for editing, so cmdadd saves over it.
        ClickCell(subItems.dgitem, 0, 0)
        subItems.txtBatch.Text = "B1"
        subItems.txtSalesPrice.Text = "20"
        Dialogs.Press(subItems.cmdadd)
        Assert.Equal("B1|20.0", TestDb.Scalar("PROFITSTORAGE", "SELECT Batch || '|' || SalesPrice FROM ITEMS WHERE ItemCode = 'P1'"))
    End Sub

    <Fact>
    Public Sub RefusesARemovedNameAndAnExistingCode()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        ' Ink is in the removed list, so a new item under that name is refused.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO INVDLT VALUES('Ink')")
        Dim subItems As New ItemsSub
        subItems.Show()
        subItems.txtItemCode.Text = "I1" : subItems.cmbName.Text = "Ink" : subItems.cmbSpec.Text = "Blue" : subItems.cmbUnit.Text = "NOS"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(subItems.cmdadd))
        Assert.Equal({"Non Exisitng Name|This Item Name is in the removed list. Hence cannot be created."}, shown)

        ' Code P1 with name Pen, plus the Blue spec and NOS unit still in the fields, repeats the
        ' existing item.
        subItems.txtItemCode.Text = "P1" : subItems.cmbName.Text = "Pen"
        shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(subItems.cmdadd))
        Assert.Equal({"Existing Item|This Item detail is existing."}, shown)
        Assert.Equal(1L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM ITEMS")))

        ' The same batch typed with a space after it (the space is not saved) is the existing batch too.
        TestDb.Execute("PROFITSTORAGE", "UPDATE ITEMS SET Batch = 'B1'")
        ' The trailing space is trimmed before the comparison, so B1 with a space still matches
        ' the stored batch B1.
        subItems.txtBatch.Text = "B1 "
        shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(subItems.cmdadd))
        Assert.Equal({"Existing Item|This Item detail is existing."}, shown)
        Assert.Equal(1L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM ITEMS")))
    End Sub

    <Fact>
    Public Sub RefusesASubItemWithNoSpecification()
        Dim subItems As New ItemsSub
        subItems.Show()
        subItems.txtItemCode.Text = "P1"
        subItems.cmbName.Text = "Pen"
        ' The code and name are filled but the spec is blank, so the item is refused and no row is
        ' written.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(subItems.cmdadd))
        Assert.Equal({"Validation|*Don't leave the Specification field blank."}, shown)
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM ITEMS")))
    End Sub
End Class
