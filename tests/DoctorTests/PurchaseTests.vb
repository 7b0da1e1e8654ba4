Imports PELDEVO_DOCTOR

' Transaction > Purchase Entry (F2): medicines bought from a distributor raise their stock; the entry prints.
Public Class PurchaseTests
    Inherits ClinicTest

    Public Sub New()
        Clinic.PatientWithAppointment()
    End Sub

    <Fact>
    Public Sub SavesAPurchaseThatRaisesTheStockAndPrintsIt()
        ' The shared purchase number is emptied before the screen opens, so the screen starts a
        ' new entry instead of loading an earlier one.
        subPurchaseNumber = ""
        Dim screen = Clinic.Open(New Purchase)
        screen.cmbSearch.Text = "Croc"
        ' Enter in the search box adds the matching medicine as the grid's first row; cells 2 and
        ' 7 then take quantity 20 and tax 12 percent, as the saved item row later shows.
        Dialogs.Key(screen.cmbSearch, ChrW(13))
        screen.dgItem.Rows(0).Cells(2).Value = "20"
        screen.dgItem.Rows(0).Cells(7).Value = "12"
        Dialogs.ClickCell(screen.dgItem, 0, 0)
        ' The 50.00 total is the amount that is saved, and the tax stored with it is 5.36, which
        ' is 50 × 12 / 112.
        Assert.Equal("50.00", screen.lblTotal.Text)

        ' Saving without a distributor is refused with one message; the save succeeds only once
        ' the distributor and bill number are filled.
        Assert.Equal({"Empty Field|Please do not leave the Distributor Name field blank."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdSaveInvoice.PerformClick()))
        screen.cmbname.Text = "Medi Dist"
        screen.txtBillNumber.Text = "B-9"
        Assert.Equal({"Saved|Entry saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdSaveInvoice.PerformClick()))
        Assert.Equal("B-9|Medi Dist|5.36|50.0", TestDb.Scalar(Clinic.Db, "SELECT BillNumber||'|'||Name||'|'||Tax||'|'||Total FROM PURCHASE"))
        Assert.Equal("Crocin|20.0|12.0|50.0", TestDb.Scalar(Clinic.Db, "SELECT Item||'|'||Qty||'|'||TaxPercent||'|'||Amount FROM PURCHASEITEMS"))
        ' The bought quantity of 20 raises the medicine's stock to 120.
        Assert.Equal(120.0, TestDb.Scalar(Clinic.Db, "SELECT Stock FROM MEDICINE"))

        Dim printed = Dialogs.Viewed(Sub() screen.cmdPrintInvoice.PerformClick())
        Assert.Contains("1 | Crocin | 20.00 | - | 2.23 | 0.00 | 12.00 | 50.00 |", printed)
        Assert.Contains("name = Medi Dist", printed)
        ' Printing only shows the entry: stock stays at 120, so the print does not post the
        ' purchase again.
        Assert.Equal(120.0, TestDb.Scalar(Clinic.Db, "SELECT Stock FROM MEDICINE"))
    End Sub
End Class
