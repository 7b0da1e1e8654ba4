Imports PELDEVO_PROFIT

' Shared by the report screens' tests: a fresh company database holding one small set of known
' documents, written as the document screens write them (InvoiceTax.SavingNewBill, PurchaseEntry.SavingNewBill,
' ReturnSales.SavingNewReturn, ReturnPurchase.SavingNewBill, Estimate.Saving, OrderSales.Saving, OrderPurchase.Saving,
' TransferOut.PrintAndSave, TransferIn.SaveAndUpdate, Production.Saving, Expense.Saving, receipts, Payments, Bank, Cash,
' StockLoss, StockAdjustment), all in March 2026:
'   Invoice 2026000001 (10 Mar, Ravi, B2B): 2 Pen at 50 + 12% and 1 Book at 200 + 5%: VAT 22, total 322, cash 200, bank 100.
'   Invoice 2026000002 (10 Mar, Cash Sale): 1 Pen at 50 + 12%: VAT 6, total 56, cash.
'   Purchase 2026000001 (5 Mar, Supplier A, bill SA-77): 10 Pen at 40 + 12%: VAT 48, total 448, cash 248.
'   Sales return (12 Mar, Ravi): 1 Pen, 56.  Purchase return (12 Mar, Supplier A): 1 Pen, 44.80.
'   Estimate: 4 Pen, 224.  Sales order: 3 Pen, 168.  Purchase order: 2 Book, 315.
'   Stock loss (11 Mar): 2 Pen, 80.  Adjustment (11 Mar): Book +3.
'   Transfer out (13 Mar): 5 Pen.  Transfer in (13 Mar): 4 Book.  Production (14 Mar): 5 Book from 5 Pen.
'   Expense (15 Mar, Power Co): 100 + 18%, 118 cash.  Receipt (16 Mar) from Ravi: 12 cash.
'   Payment (16 Mar) to Supplier A: 100 cash.  Bank deposit (17 Mar): 500.  Cash capital (1 Mar): 1000.
' Items: Pen P1 (12%, buys 40, sells 50, stock 100, opening 20 at 40), Book B1 (5%, 150/200, stock 50, opening 10 at 150).
Friend Module ReportData
    Friend Const Db As String = "PROFITSTORAGE"
    Friend ReadOnly March1 As New Date(2026, 3, 1)
    Friend ReadOnly March31 As New Date(2026, 3, 31)

    Private ReadOnly Documents() As String = {
        "INSERT INTO CLIENTS VALUES('Ravi','9845000001','MG Road','29ABCDE1234F1Z5','City','Retail','','')",
        "INSERT INTO DISTRIBUTOR VALUES('Supplier A','29XYZAB1234C1Z2','9845000002','Market Road','City')",
        "INSERT INTO ITEMS VALUES('P1','Pen','Blue','Stationery','9608','Nos',12,0,40,50,60,0,100,20,40,5,1,'','',45,0,'')",
        "INSERT INTO ITEMS VALUES('B1','Book','A4','Stationery','4820','Nos',5,0,150,200,220,0,50,10,150,5,1,'','',190,0,'')",
        "INSERT INTO UNITS VALUES('P1','Nos',1,40,50,60,45)",
        "INSERT INTO UNITS VALUES('B1','Nos',1,150,200,220,190)",
        "INSERT INTO TAXINVOICE VALUES('2026000001','2026-03-10 10:00:00','Ravi','9845000001','MG Road','',0,22,0,322,1,0,'29ABCDE1234F1Z5',200,100,'','','','','',0,1,'City',0,'INV','29-Karnataka','')",
        "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',2,'Nos',50,60,0,0,12,12,0,0,112,2,80,'Priced')",
        "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','B1','Book','A4','','4820',1,'Nos',200,220,0,0,5,10,0,0,210,1,150,'Priced')",
        "INSERT INTO TAXINVOICE VALUES('2026000002','2026-03-10 11:00:00','Cash Sale','','','',0,6,0,56,1,0,'',56,0,'','','','','',0,1,'City',0,'INV','29-Karnataka','')",
        "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000002','P1','Pen','Blue','','9608',1,'Nos',50,60,0,0,12,6,0,0,56,1,40,'Priced')",
        "INSERT INTO PURCHASE VALUES('2026000001','SA-77','2026-03-05 00:00:00','Supplier A','29XYZAB1234C1Z2','9845000002','Market Road',0,48,0,448,1,0,248,0,'','',1,'City',0,0,'29-Karnataka',0,'')",
        "INSERT INTO PURCHASEITEMS(PurchaseNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus,ItemGroup) VALUES('2026000001','P1','Pen','Blue','','9608',10,'Nos',40,50,60,0,0,12,48,0,0,448,10,'Priced','Stationery')",
        "INSERT INTO RETURNSALES VALUES('2026000001','2026-03-12 00:00:00','Ravi','9845000001','MG Road',0,6,0,56,1,0,'29ABCDE1234F1Z5',56,0,'','','',0,1,'City','',0,'SR','29-Karnataka','2026000001','')",
        "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',1,'Nos',50,60,0,0,12,6,0,0,56,1,40,'Priced')",
        "INSERT INTO RETURNPURCHASE VALUES('2026000001','2026-03-12 00:00:00','Supplier A','29XYZAB1234C1Z2','9845000002','Market Road',0,4.8,0,44.8,1,0,44.8,0,'','',1,'City','SA-77',0,0,'29-Karnataka')",
        "INSERT INTO RETURNPURCHASEITEMS(ReturnPurchaseNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',1,'Nos',40,0,0,12,4.8,0,0,44.8,1,'Priced')",
        "INSERT INTO ESTIMATE VALUES('2026000001','2026-03-10 00:00:00','Ravi','','9845000001','MG Road',0,24,0,224,1,0,'',1,'City',0,'EST','29-Karnataka')",
        "INSERT INTO ESTIMATEITEMS(EstNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',4,'Nos',50,60,0,0,12,24,0,0,224,4,160,'Priced')",
        "INSERT INTO SALESORDER VALUES('2026000001','2026-03-10 00:00:00','Ravi','','9845000001','MG Road',0,18,0,168,1,0,'',1,'City',0,'SO','29-Karnataka')",
        "INSERT INTO SALESORDERITEMS(SONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','P1','Pen','Blue','','9608',3,'Nos',50,60,0,0,12,18,0,0,168,3,120,'Priced')",
        "INSERT INTO PURCHASEORDER VALUES('2026000001','2026-03-10 00:00:00','Supplier A','29XYZAB1234C1Z2','9845000002','Market Road',0,15,0,315,1,0,1,'City',0,0,'PO','29-Karnataka')",
        "INSERT INTO PURCHASEORDERITEMS(PONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus) VALUES('2026000001','B1','Book','A4','','4820',2,'Nos',150,200,220,0,0,5,15,0,0,315,2,'Priced')",
        "INSERT INTO STOCKLOSS VALUES('2026-03-11 00:00:00','Pen','Damaged',2,'Nos',80,2,1,'P1','Blue','')",
        "INSERT INTO STOCKADJUST VALUES('2026-03-11 00:00:00','Book','Add',3,'Nos',3,1,'B1','A4','Count','')",
        "INSERT INTO TRANSFEROUT VALUES('2026000001','2026-03-13 00:00:00','Branch 2','','','City','TO',1,1)",
        "INSERT INTO TRANSFEROUTITEMS(TfrNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,VATPercent,CessPercent,UnitValue) VALUES('2026000001','P1','Pen','Blue','','9608',5,'Nos',40,50,60,12,0,5)",
        "INSERT INTO TRANSFERIN VALUES('2026000001','2026-03-13 00:00:00','TO23000009','Branch 2','','','City',1,1)",
        "INSERT INTO TRANSFERINITEMS(TfrNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,VATPercent,CessPercent,UnitValue) VALUES('2026000001','B1','Book','A4','','4820',4,'Nos',150,200,220,5,0,4)",
        "INSERT INTO PRODUCTION VALUES('2026000001','2026-03-14 00:00:00','B1','Book','A4','',5,'Nos',1,'PR',1,1,'Started',0)",
        "INSERT INTO PRODUCTIONITEMS(ProNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,UnitValue) VALUES('2026000001','P1','Pen','Blue','','9608',5,'Nos',5)",
        "INSERT INTO EXPENSE VALUES('2026000001','2026-03-15 00:00:00','Power Co','','','29-Karnataka','','City','E-9',0,18,0,118,1,0,0,118,0,'',0)",
        "INSERT INTO EXPENSEITEMS(ExpNumber,Category,ItemSpec,HSN,Qty,Unit,Rate,DiscountPercent,Discount,VATPercent,VAT,Amount) VALUES('2026000001','Electricity','March','',1,'Nos',100,0,0,18,18,118)",
        "INSERT INTO RECEIPT VALUES('Ravi','2026-03-16 00:00:00',12,'Cash','','Debit','2025000001','RC','2026000001')",
        "INSERT INTO PAYMENT(DistributorName,PaymentDate,Amount,Mode,BankNote,CrDr,EntryNumber,Prefix,BillNumber) VALUES('Supplier A','2026-03-16 00:00:00',100,'Cash','','Credit','2025000001','PY','')",
        "INSERT INTO BANK(BankDate,TransType,Amount,ID,BankNote) VALUES('2026-03-17 00:00:00','Deposit',500,1,'Counter')",
        "INSERT INTO CASH VALUES('2026-03-01 00:00:00','Capital',1000,1,'Opening')"}

    ''' <summary>A fresh database with the documents above, and the globals that front and MDIMain set.</summary>
    Friend Sub Fresh()
        TestDb.Fresh(GetType(InvoiceTax), Db)
        ServerName = "LocalHost"
        DBName = Db
        UserName = "Admin"
        For Each statement In Documents
            TestDb.Execute(Db, statement)
        Next
    End Sub

    ''' <summary>Shows a report screen, sets its date range (the From Date is left where it is when from is Nothing; a
    ''' screen without a To Date has none set)
    ''' and presses its Generate button.</summary>
    Friend Function Open(Of T As Form)(screen As T, Optional from As Date? = Nothing, Optional upTo As Date? = Nothing,
                                      Optional generate As String = "cmdGen") As T
        screen.Show()
        Application.DoEvents()
        If from.HasValue Then Find(Of DateTimePicker)(screen, "dtFrom").Value = from.Value
        For Each picker In screen.Controls.Find("dtTo", True)
            CType(picker, DateTimePicker).Value = If(upTo, March31)
        Next
        If generate <> "" Then Dialogs.Press(Find(Of Control)(screen, generate))
        Return screen
    End Function

    Friend Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>The texts of the totals footer under a grid, left to right (the newest footer where Load made two).</summary>
    Friend Function Footer(screen As Form, Optional grid As String = "dgacc") As String()
        Dim g = Find(Of DataGridView)(screen, grid)
        Dim f = g.Parent.Controls.OfType(Of DGVfooter_Basic.DGVfooter.DGVfooter_Basic)().First()
        Return f.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value)).ToArray()
    End Function

    ''' <summary>Whether a click anywhere on a control reaches it: nothing lies over any of its corners.</summary>
    Friend Function Uncovered(c As Control) As Boolean
        Return {New Drawing.Point(c.Left + 1, c.Top + 1), New Drawing.Point(c.Right - 2, c.Top + 1), New Drawing.Point(c.Left + 1, c.Bottom - 2),
                New Drawing.Point(c.Right - 2, c.Bottom - 2)}.All(Function(p) c.Parent.GetChildAtPoint(p) Is c)
    End Function

    ''' <summary>The texts of one grid column, top to bottom.</summary>
    Friend Function Column(screen As Form, col As Integer, Optional grid As String = "dgacc") As String()
        Dim g = Find(Of DataGridView)(screen, grid)
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(col).FormattedValue)).ToArray()
    End Function

    ''' <summary>The texts of one grid row, left to right.</summary>
    Friend Function Row(screen As Form, index As Integer, Optional grid As String = "dgacc") As String()
        Dim g = Find(Of DataGridView)(screen, grid)
        Return g.Rows(index).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)).ToArray()
    End Function

    ''' <summary>Presses a screen's Print button and returns the text that the report viewer (PrintBill) showed,
    ''' closing the viewer as a user would.</summary>
    Friend Function Printed(screen As Form, Optional button As String = "cmdprint") As String
        Return Viewed(Sub() Dialogs.Press(Find(Of Control)(screen, button)))
    End Function
End Module
