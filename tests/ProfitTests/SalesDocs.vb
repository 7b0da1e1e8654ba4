Imports System.Reflection
Imports PELDEVO_PROFIT

' Shared by the sales document tests: the items and customer they bill, and the user's steps on a
' document screen (type in the search box and press Enter, then click "Add" on the found row).
Friend Module SalesDocs
    Const Db = "PROFITSTORAGE"

    Friend Sub Seed()
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,HSN,Unit,VAT,Cess,PurchasePrice,SalesPrice,MRP,DiscountPercent,Stock,OStock,ORate,MOQ,Present,Batch,BarCode,WSPrice,GoodsType,Note) VALUES('1','Pen','','','9608','Nos',18,0,8,10,12,0,100,0,8,0,1,'','1',9,0,'')")
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,HSN,Unit,VAT,Cess,PurchasePrice,SalesPrice,MRP,DiscountPercent,Stock,OStock,ORate,MOQ,Present,Batch,BarCode,WSPrice,GoodsType,Note) VALUES('2','Notebook','','','4820','Nos',12,0,30,50,55,0,40,0,30,0,1,'','2',45,0,'')")
        TestDb.Execute(Db, "INSERT INTO CLIENTS VALUES('Ravi Traders','9845012345','MG Road','29ABCDE1234F1Z5','Bangalore','S. Rate','','')")
    End Sub

    ''' <summary>The text of the newest page in the Crystal stand-in's print spool folder.</summary>
    Friend Function LastPrinted() As String
        Dim spool = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
        Return IO.File.ReadAllText(IO.Directory.GetFiles(spool).OrderBy(Function(p) IO.File.GetLastWriteTimeUtc(p)).Last())
    End Function

    ''' <summary>Runs a step that asks for a folder (the dialog opens on the one given) and answers OK.</summary>
    Friend Sub ChooseFolder(dialog As FolderBrowserDialog, folder As String, stepToRun As Action)
        dialog.SelectedPath = folder
        Dialogs.Answer(DialogResult.OK, stepToRun)
    End Sub

    Friend Sub AddItem(screen As Form, search As ComboBox, found As DataGridView, name As String, qty As Double)
        search.Text = name
        Key(search, ChrW(13))
        found.Rows(0).Cells(6).Value = qty.ToString()
        found.CurrentCell = found.Rows(0).Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(found, {New DataGridViewCellEventArgs(0, 0)})
    End Sub
    ''' <summary>Bolt 01 to Bolt 35 and the sheet layout (Roll Max, size A4): a bill too long for one page.</summary>
    Friend Sub SeedLongBill()
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,HSN,Unit,VAT,Cess,PurchasePrice,SalesPrice,MRP,DiscountPercent,Stock,OStock,ORate,MOQ,Present,Batch,BarCode,WSPrice,GoodsType,Note) VALUES" & String.Join(",", Enumerable.Range(1, 35).Select(Function(k) "('B" & k & "','Bolt " & k.ToString("00") & "','','','7318','Nos',18,0,8,10,12,0,100,0,8,0,1,'','B" & k & "',9,0,'')")))
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET Attributes='Roll Max', BillSize='A4'")
    End Sub

    ''' <summary>Adds Bolt 01 to Bolt 35 to the screen and saves and prints it three times: as it is, stopped after its
    ''' first page (Cancel in the printing dialog), and on roll size L. Returns the page counts of the first and the
    ''' last print.</summary>
    Friend Function PagesOfALongBill(screen As Form, search As ComboBox, found As DataGridView, bill As Drawing.Printing.PrintDocument, saveAndPrint As ToolStripMenuItem) As Integer()
        For k = 1 To 35
            AddItem(screen, search, found, "Bolt " & k.ToString("00"), 1)
        Next
        Dim pages As New Drawing.Printing.PreviewPrintController
        bill.PrintController = pages
        Dialogs.Answer(DialogResult.OK, Sub() saveAndPrint.PerformClick())
        Dim first = pages.GetPreviewPageInfo().Length
        Dim cancel As Drawing.Printing.PrintPageEventHandler = Sub(s, e) e.Cancel = True
        AddHandler bill.PrintPage, cancel
        Dialogs.Answer(DialogResult.OK, Sub() saveAndPrint.PerformClick())
        RemoveHandler bill.PrintPage, cancel
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET BillSize='L'")
        Dialogs.Answer(DialogResult.OK, Sub() saveAndPrint.PerformClick())
        Return {first, pages.GetPreviewPageInfo().Length}
    End Function
End Module
