Imports System.Reflection
Imports PELDEVO_PROFIT

' Transaction > Invoice (F1): the tax invoice screen.
Public Class InvoiceTaxTests
    Const Db = "PROFITSTORAGE"

    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), Db)
        ServerName = "LocalHost" : DBName = Db : UserName = "Admin"
        SalesDocs.Seed()
    End Sub

    <Fact>
    Public Sub BillsACustomerSeveralItemsAndLowersTheStock()
        Dim screen As New InvoiceTax
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        Assert.Equal(2, screen.dgbill.Rows.Count)
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No', H1='PELDEVO STORES'")
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick())
        Assert.Empty(shown)
        Assert.Equal(97.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        Assert.Equal(38.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='2'")))
        Assert.Equal(2L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM TAXINVOICEITEMS")))
        ' 3 x 10 + 18% = 35.40, 2 x 50 + 12% = 112.00: 147.40, rounded off to 147.
        Assert.Equal(147.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM TAXINVOICE")))
        Assert.Equal(-0.4, CDbl(TestDb.Scalar(Db, "SELECT RoundOff FROM TAXINVOICE")), 2)
        Dim bill = SalesDocs.LastPrinted()
        Assert.Contains("PELDEVO STORES", bill)
        Assert.Contains("One Hundred Forty Seven Rupees", bill)
        screen.Close()
    End Sub
End Class
