Imports PELDEVO_PROFIT

' The entry screens refuse an entry whose required field is empty, each with its own message, and save nothing.
Public Class RequiredFieldsTests
    ''' <summary>
    ''' Each test starts from the shared documents, and FrAcNum is cleared. The ReturnSales tests
    ''' show that a set FrAcNum makes a screen open that saved entry, so clearing it leaves every
    ''' screen here on a new, blank entry.
    ''' </summary>
    Public Sub New()
        ReportData.Fresh()
        FrAcNum = ""
    End Sub

    ''' <summary>
    ''' Shows the screen and presses the button while every dialog is answered OK, then closes the
    ''' screen. The captured messages come back joined by line feeds. A single refusal gives exactly
    ''' one "caption|text" string, so any second message would make the equality checks below fail.
    ''' </summary>
    Private Function Refusal(screen As Form, button As Button) As String
        screen.Show()
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(button))
        Shut(screen)
        Return String.Join(vbLf, shown)
    End Function

    <Fact>
    Public Sub EmptyRequiredFieldsAreRefused()
        ' Each screen is a fresh instance, refused and shut in turn; nothing is typed into any of
        ' them, so the first required field each one checks is empty.
        Dim receipt As New receipts
        Assert.Equal("Validation|Select a customer from the list.", Refusal(receipt, receipt.cmdAdd))
        Dim payment As New Payments
        Assert.Equal("Validation|Select a distributor from the list.", Refusal(payment, payment.cmdAdd))
        Dim bank As New Bank
        Assert.Equal("Validation|Don't leave the Amount field blank.", Refusal(bank, bank.cmdAdd))
        Dim cash As New Cash
        Assert.Equal("Validation|Don't leave the Amount field blank.", Refusal(cash, cash.cmdAdd))
        Dim customer As New client
        Assert.Equal("Validation|*Don't leave necessory fields blank.", Refusal(customer, customer.cmdadd))
        Dim reference As New Reference
        Assert.Equal("Validation|*Don't leave necessory fields blank.", Refusal(reference, reference.cmdadd))
        Dim fee As New Fees
        Assert.Equal("Validation|*Don't leave Particular field blank.", Refusal(fee, fee.cmdadd))
        Dim intake As New Service
        ' The intake screen is refused through its Save button, where the other screens use their
        ' Add button.
        Assert.Equal("Validation|Don't leave the Name field blank.", Refusal(intake, intake.cmdSave))
        ' Only the shared documents' one receipt, payment, bank entry, cash entry and customer are there.
        Assert.Equal(5L, CLng(TestDb.Scalar(Db, "SELECT (SELECT COUNT(*) FROM RECEIPT)+(SELECT COUNT(*) FROM PAYMENT)+(SELECT COUNT(*) FROM BANK)+(SELECT COUNT(*) FROM CASH)+(SELECT COUNT(*) FROM CLIENTS)+(SELECT COUNT(*) FROM REFERENCE)+(SELECT COUNT(*) FROM FEES)+(SELECT COUNT(*) FROM SERVICE)")))
    End Sub
End Class
