Imports PELDEVO_DOCTOR

' Edit > Fees Structure (Ctrl+F4): the fee names and rates the Checkup screen's Fees tab offers.
Public Class FeesDetailTests
    Inherits ClinicTest

    ''' <summary>
    ''' Empty fields are refused, then a fee is added, its rate changed through Edit, and deleted
    ''' through Delete.
    ''' </summary>
    <Fact>
    Public Sub AddsEditsAndDeletesAFee()
        Dim screen = Clinic.Open(New FeesDetail)
        ' The validation message comes before anything is written.
        Assert.Equal({"Validation|*Don't leave necessory fields blank."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdadd.PerformClick()))
        screen.cmbCat.Text = "Consultation" : screen.txtRate.Text = "300"
        screen.cmdadd.PerformClick()
        ' Rate is read back as a real number, so 300 shows as 300.0.
        Assert.Equal("Consultation|300.0", TestDb.Scalar(Clinic.Db, "SELECT Name||'|'||Rate FROM FEES"))

        ' Column 0 is the Edit cell; it loads the row so cmdadd saves the change instead of adding
        ' a row.
        Dialogs.ClickCell(screen.dgdoc, 0, 0)
        screen.txtRate.Text = "350"
        screen.cmdadd.PerformClick()
        Assert.Equal("Consultation|350.0", TestDb.Scalar(Clinic.Db, "SELECT Name||'|'||Rate FROM FEES"))

        ' Column 1 is the Delete cell; Yes confirms.
        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgdoc, 0, 1))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM FEES"))
    End Sub

    ''' <summary>
    ''' "%" matches any run of characters in SQL LIKE, so with both names present an edit or delete
    ''' of "Review 50%" must leave "Review 50% child" untouched.
    ''' </summary>
    <Fact>
    Public Sub AFeeWhoseNameHoldsAPercentSignIsSavedEditedAndDeletedOnItsOwn()
        Dim screen = Clinic.Open(New FeesDetail)
        For Each fee In {"Review 50% child", "Review 50%"}
            screen.cmbCat.Text = fee : screen.txtRate.Text = "100"
            ' No message for either add: the second name is not refused as a duplicate of the
            ' first.
            Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() screen.cmdadd.PerformClick()))
        Next
        ' Rows are found by the name in column 2, as the grid's order is not fixed here.
        Dim rowOf = Function(name As String) screen.dgdoc.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = name).Index
        Const Fees = "SELECT group_concat(Name||':'||Rate) FROM (SELECT * FROM FEES ORDER BY Name)"

        Dialogs.ClickCell(screen.dgdoc, rowOf("Review 50%"), 0)
        screen.txtRate.Text = "150"
        screen.cmdadd.PerformClick()
        ' Only the exact fee changed from 100 to 150.
        Assert.Equal("Review 50%:150.0,Review 50% child:100.0", TestDb.Scalar(Clinic.Db, Fees))

        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgdoc, rowOf("Review 50%"), 1))
        ' Only the exact fee was deleted.
        Assert.Equal("Review 50% child:100.0", TestDb.Scalar(Clinic.Db, Fees))
    End Sub
End Class
