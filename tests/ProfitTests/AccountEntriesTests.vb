Imports PELDEVO_PROFIT

' Transaction > Receipts Entry, Payments Entry, Bank Entry and Cash Entry, on the shared documents (ReportData):
' Ravi owes 10 on invoice 2026000001 (322, 300 paid on the bill, 12 received), Supplier A is owed 100.
Public Class AccountEntriesTests
    ''' <summary>
    ''' Each test starts from a freshly loaded copy of the shared documents, so entries saved by one
    ''' test never reach another.
    ''' </summary>
    Public Sub New()
        ReportData.Fresh()
    End Sub

    ''' <summary>
    ''' Reads one value from the test database as text, for the asserts below that compare joined
    ''' columns.
    ''' </summary>
    Private Function Q(sql As String) As String
        Return Convert.ToString(TestDb.Scalar(Db, sql))
    End Function

    <Fact>
    Public Sub ReceiptAgainstACustomersBillByBankIsSavedAndPrinted()
        Dim screen As New receipts
        screen.Show()
        ' Clicking the customer's button cell loads their name and their due of 10.00.
        ClickButtonCell(screen.dgNameList, 0, 0)
        Assert.Equal("Ravi", screen.lblCustName.Text)
        Assert.Equal("10.00", screen.DgClient.Rows(0).Cells(3).Value)
        ' Invoice lists the open bills, and the row traces the due: 322 billed, less 200 and 100
        ' paid on the bill, leaves 22, and less the 12 already received leaves 10.
        Dialogs.Press(screen.cmdInvoice)
        Assert.Equal({"Select", "1", "10-Mar-2026 10:00:00 AM", "INV26000001", "322.00", "0.00", "200.00", "100.00", "22.00", "12.00", "10.00", "2026000001"},
                     screen.dgacc.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)).ToArray())
        ' Selecting the bill ties the receipt to it. Paying the full 10 by bank with a note saves
        ' a Debit receipt and brings the due to 0.00.
        ClickButtonCell(screen.dgacc, 0, 0)
        screen.cmbMode.Text = "Bank"
        screen.txtamt.Text = "10"
        screen.txtNr.Text = "NEFT 77"
        Dialogs.Press(screen.cmdAdd)
        Assert.Equal("Ravi|10.0|Bank|NEFT 77|Debit|2026000001", Q("SELECT ClientName||'|'||Amount||'|'||Mode||'|'||BankNote||'|'||CrDr||'|'||BillNumber FROM RECEIPT WHERE EntryNumber = '2026000001'"))
        Assert.Equal("0.00", screen.DgClient.Rows(0).Cells(3).Value)
        ' The payments grid now holds the earlier receipt and the new one.
        Assert.Equal(2, screen.dgPay.Rows.Count)

        ' Column 11 of the new row prints its receipt; entry 2026000001 is shown as receipt number
        ' 26000001.
        Dim report = Viewed(Sub() ClickButtonCell(screen.dgPay, 1, 11))
        Assert.Contains("Billno = Receipt Number : 26000001", report)
        Assert.Contains("Amount = 10.00", report)
        Assert.Contains("ModeOfPayment = Bank", report)
        Shut(screen)
    End Sub

    <Fact>
    Public Sub EditingAReceiptReplacesItWithinItsOwnYear()
        Dim screen As New receipts
        screen.Show()
        ClickButtonCell(screen.dgNameList, 0, 0)
        ' Clicking the receipt's first cell switches Add to Save Edit and limits the date picker
        ' to the April-to-March year that holds the receipt.
        ClickButtonCell(screen.dgPay, 0, 0)
        Assert.Equal("Save Edit", screen.cmdAdd.Text)
        Assert.Equal({New Date(2025, 4, 1), New Date(2026, 3, 31)}, {screen.dtDate.MinDate, screen.dtDate.MaxDate})
        ' Saving 15 replaces the receipt, so a single row remains with its number, date and bill
        ' kept, and the due falls from 22 to 7.
        screen.txtamt.Text = "15"
        Dialogs.Press(screen.cmdAdd)
        Assert.Equal("2025000001|15.0|2026-03-16 00:00:00|2026000001", Q("SELECT GROUP_CONCAT(EntryNumber||'|'||Amount||'|'||ReceiptDate||'|'||BillNumber) FROM RECEIPT"))
        Assert.Equal("7.00", screen.DgClient.Rows(0).Cells(3).Value)
        Shut(screen)
    End Sub

    <Fact>
    Public Sub EditAfterAnEditLoadsAReceiptOfAnotherYear()
        ' With a receipt from an earlier year added, the second row is clicked first and then the
        ' first. The second click must load the older receipt's 5.00 and date, and move the
        ' picker's range to its year.
        TestDb.Execute(Db, "INSERT INTO RECEIPT VALUES('Ravi','2024-05-01 00:00:00',5,'Cash','','Debit','2024000001','RC','')")
        Dim screen As New receipts
        screen.Show()
        ClickButtonCell(screen.dgNameList, 0, 0)
        ClickButtonCell(screen.dgPay, 1, 0)
        ClickButtonCell(screen.dgPay, 0, 0)
        Assert.Equal({"5.00", "01-May-2024"}, {screen.txtamt.Text, screen.dtDate.Value.ToString("dd-MMM-yyyy")})
        Assert.Equal({New Date(2024, 4, 1), New Date(2025, 3, 31)}, {screen.dtDate.MinDate, screen.dtDate.MaxDate})
        Shut(screen)
    End Sub

    <Fact>
    Public Sub PaymentAgainstADistributorsPurchaseIsSavedAndPrinted()
        Dim screen As New Payments
        screen.Show()
        ' The distributor is owed 100. The bill at index 1 of the list is chosen, and paying the
        ' whole 100 in cash saves a Credit payment against it and clears the due.
        ClickButtonCell(screen.dgNameList, 0, 0)
        Assert.Equal("Supplier A", screen.lblDistName.Text)
        Assert.Equal("100.00", screen.lblDue.Text)
        screen.cmbBill.SelectedIndex = 1
        screen.txtamt.Text = "100"
        Dialogs.Press(screen.cmdAdd)
        Assert.Equal("Supplier A|100.0|Cash|Credit|2026000001", Q("SELECT DistributorName||'|'||Amount||'|'||Mode||'|'||CrDr||'|'||BillNumber FROM PAYMENT WHERE EntryNumber = '2026000001'"))
        Assert.Equal("0.00", screen.lblDue.Text)
        ' The print cell is found through the column's own index rather than a fixed number.
        Dim report = Viewed(Sub() ClickButtonCell(screen.dgPay, 1, screen.ColumnPrint.Index))
        Assert.Contains("Billno = Payment Number : 26000001", report)
        Assert.Contains("ReceivedPaidFromTo = Paid to", report)
        Shut(screen)
    End Sub

    <Fact>
    Public Sub BankAndCashEntriesReachTheBankStatementAndTheCashBook()
        ' A 200 withdrawal shows in the bank screen's withdrawal total, and the cash screen later
        ' counts it as money in.
        Dim bank As New Bank
        bank.Show()
        bank.cmbType.Text = "Withdrawal"
        bank.txtamt.Text = "200"
        bank.txtNr.Text = "ATM"
        Dialogs.Press(bank.cmdAdd)
        Assert.Equal("200.00", bank.lblWithdrawal.Text)
        Shut(bank)
        Dim receipt As New receipts
        receipt.Show()
        ' A 5 receipt saved with the screen's default mode ends up in the cash totals below.
        ClickButtonCell(receipt.dgNameList, 0, 0)
        receipt.txtamt.Text = "5"
        Dialogs.Press(receipt.cmdAdd)
        Shut(receipt)
        ' Today's cash expense, saved through Expense Entry with the time of day: 100 + 5% = 105; and an 80 cash
        ' expense that was cancelled (Present=0, as Expense's Cancel leaves it).
        TestDb.Execute(Db, "INSERT INTO FEES VALUES('Freight', 'NOS', 100, 5, '9965')")
        ' The shared account number is emptied before Expense opens.
        FrAcNum = ""
        Dim expense As New Expense
        expense.Show()
        expense.cmbname.Text = "City Transport"
        expense.cmbSearch.Text = "Freight"
        ' Enter in the search box adds Freight from FEES, Enter in the grid confirms the row, and
        ' the message shown by Save is answered with OK.
        Key(expense.cmbSearch, ChrW(13))
        Key(expense.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() expense.menuSave.PerformClick())
        Shut(expense)
        TestDb.Execute(Db, "INSERT INTO EXPENSE VALUES('2026000009','" & Today.ToString("yyyy-MM-dd") & " 09:00:00','Power Co','','','29-Karnataka','','City','E-10',0,0,0,80,0,0,0,80,0,'',0)")
        ' Cash in hand today: in 1,517.80 (March's 1,312.80, the withdrawal and the receipt) less out 1,177.00
        ' (March's 1,022.00, the drawing and the expense); an edit to 80 is read again as Refresh reads it.
        Dim cash As New Cash
        ' The balance is in minus out: 1,517.80 − 1,177.00 = 340.80. The cancelled 80 expense is
        ' not part of the out figure.
        cash.Show()
        cash.cmbType.Text = "Drawing"
        cash.txtamt.Text = "50"
        Dialogs.Press(cash.cmdAdd)
        Assert.Equal("Drawing|50.0|1", Q("SELECT TransType||'|'||Amount||'|'||ID FROM CASH WHERE TransType = 'Drawing'"))
        Assert.Equal({"1,517.80", "1,177.00", "340.80"}, {cash.lblInward.Text, cash.lblOutward.Text, cash.lblBalance.Text})
        Assert.Equal({"Received from Ravi", "Paid to City Transport", "Withdrawn from Bank"}, Column(cash, 1, "DgOther"))
        ' Clicking the first passbook row loads the drawing for editing. Saving it as 80 raises
        ' the out figure by 30, so the balance falls from 340.80 to 310.80.
        ClickButtonCell(cash.dgPassBook, 0, 0)
        cash.txtamt.Text = "80"
        Dialogs.Press(cash.cmdAdd)
        Assert.Equal({"0.00", "80.00", "310.80"}, {Row(cash, 0, "dgPassBook")(3), Row(cash, 0, "dgPassBook")(4), cash.lblBalance.Text})
        Shut(cash)

        ' Today's bank statement shows only the withdrawal between the opening and closing
        ' balances, with its ATM note in the row.
        Dim statement = Open(New BankReport, Today, Today)
        Assert.Equal({"Opening Balance", "Withdrawal", "Closing Balance"}, Column(statement, 2, "DgOther"))
        Assert.Contains("ATM", Row(statement, 1, "DgOther"))
        Shut(statement)
        ' The order of the first three cash book rows is fixed, while the last two are compared
        ' after sorting.
        Dim book = Open(New CashBook, Today, Today)
        ' The receipt and the expense carry the time of day they were saved, often the same second.
        Assert.Equal({"Balance B/F", "Withdrawn from Bank", "Drawing", "Paid to City Transport", "Received from Ravi"},
                     Column(book, 2).Take(3).Concat(Column(book, 2).Skip(3).OrderBy(Function(p) p)))
        Shut(book)
    End Sub
End Class
