' Drives the Excel import screen with a comma-separated workbook written into the fresh database's
' folder. Import fills the screen's grid from the file, and then one menu turns those rows into
' items with stock, a purchase or a debit note. Each menu's work is awaited by pumping messages
' until PanMain is enabled again, capped at 20 seconds. The outcome is then read back from the
' database or from the entry screen that opened.
Imports PELDEVO_PROFIT

' Edit > Import from MS-Excel (Ctrl+F8): items read from a workbook (columns A to R) become items with their stock.
Public Class ItemsExcelTests
    Private ReadOnly Folder As String

    Public Sub New()
        ' The fresh database's folder, where each test writes its own workbook.
        Folder = TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin"
    End Sub

    <Fact>
    Public Sub ImportsItemsWithTheirStock()
        Dim book = IO.Path.Combine(Folder, "items.csv")
        ' Each row has eighteen fields, columns A to R. The asserts below tie column F to HSN, J
        ' to purchase price, K to sales price and N to opening stock: for P1 these are 9608, 10
        ' and 25, and B1's column K is 55.
        IO.File.WriteAllText(book, "P1,Pen,Blue,,STAT,9608,NOS,18,0,10,15,20,0,25,P1,14,Finished,Gel" & vbCrLf &
                                   "B1,Book,Ruled,,STAT,4820,NOS,12,0,40,55,60,0,8,B1,50,Finished,A4" & vbCrLf)
        ' Under a shown MDI parent, as in the program, the column letters are set up in Load's second run (Mono).
        Dim main = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        main.Show()
        Dim screen As New ItemsExcel
        screen.Show()
        main.Hide()
        screen.lblExcelLoc.Text = book
        Dialogs.Press(screen.btnImport)
        Assert.Equal(2, screen.dgitem.Rows.Count)
        ' Answer wraps the wait as well as the click, so the message shown when the work ends is
        ' answered and returned.
        Dim shown = Dialogs.Answer(DialogResult.OK,
            Sub()
                screen.menuCreatewithStock.PerformClick()
                Dim until = Now.AddSeconds(20)
                ' An enabled panel marks the end of the work; the 20 second cap keeps a hung
                ' import from stalling the run.
                While Not screen.PanMain.Enabled AndAlso Now < until
                    Application.DoEvents()
                End While
            End Sub)
        Assert.Equal({"Items imported|2 Item/s are created or updated."}, shown)
        Assert.Equal("25.0|10.0", TestDb.Scalar("PROFITSTORAGE", "SELECT OStock || '|' || PurchasePrice FROM ITEMS WHERE ItemCode = 'P1'"))
        Assert.Equal(55.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT SalesPrice FROM ITEMS WHERE ItemCode = 'B1'")))
        Assert.Equal("9608", TestDb.Scalar("PROFITSTORAGE", "SELECT HSN FROM INVDEF WHERE Name = 'Pen'"))
    End Sub

    <Fact>
    Public Sub ImportsASheetIntoAPurchase()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        Dim book = IO.Path.Combine(Folder, "bill.csv")
        IO.File.WriteAllText(book, "P1,Pen,Blue,,,9608,NOS,18,0,10,15,20,0,5,P1,15,Finished,Gel" & vbCrLf)
        Dim screen As New ItemsExcel
        screen.Show()
        screen.lblExcelLoc.Text = book
        Dialogs.Press(screen.btnImport)
        screen.menuPurchaseEntry.PerformClick()
        Dim until = Now.AddSeconds(20)
        While Not screen.PanMain.Enabled AndAlso Now < until
            Application.DoEvents()
        End While
        Dim purchase = Opened(Of PurchaseEntry)()
        Assert.Equal("P1", purchase.dgbill.Rows(0).Cells(1).Value)
        purchase.cmbname.Text = "Asha Traders"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() purchase.menuSave.PerformClick())
        Assert.Equal({"Saved|Entry saved successfully."}, shown)
        ' Five are bought (column N) at 10 (column J) with 18% tax (column H), so the row is 50 +
        ' 9 = 59; the stock ends at 15.
        Assert.Equal(15.0, Stockroom.Stock("P1"))
        Assert.Equal(59.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM PURCHASEITEMS WHERE ItemCode = 'P1'")), 2)
    End Sub

    <Fact>
    Public Sub ImportsASheetIntoADebitNote()
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        Dim book = IO.Path.Combine(Folder, "return.csv")
        IO.File.WriteAllText(book, "P1,Pen,Blue,,,9608,NOS,18,0,10,15,20,0,3,P1,15,Finished,Gel" & vbCrLf)
        Dim screen As New ItemsExcel
        screen.Show()
        screen.lblExcelLoc.Text = book
        Dialogs.Press(screen.btnImport)
        screen.menuDebitNote.PerformClick()
        Dim until = Now.AddSeconds(20)
        While Not screen.PanMain.Enabled AndAlso Now < until
            Application.DoEvents()
        End While
        Dim debit = Opened(Of ReturnPurchase)()
        debit.cmbname.Text = "Asha Traders"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() debit.menuSave.PerformClick())
        Assert.Equal({"Saved|Entry saved successfully."}, shown)
        ' Three are returned (column N), leaving 7, where the five bought in the purchase test
        ' gave 15.
        Assert.Equal(7.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub RefusesAnImportWithNoWorkbook()
        Dim screen As New ItemsExcel
        screen.Show()
        ' With no file set in lblExcelLoc, Import shows only the alert.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.btnImport))
        Assert.Equal({"Alert|Please select a file to be imported."}, shown)
    End Sub
End Class
