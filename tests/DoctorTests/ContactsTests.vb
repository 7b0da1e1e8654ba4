Imports PELDEVO_DOCTOR

' SMS > Contacts: the phone book of names, numbers and groups that messages are sent to.
Public Class ContactsTests
    Inherits ClinicTest

    <Fact>
    Public Sub AnEditSavedAfterASearchReplacesTheEditedContactOnly()
        Dim screen = Clinic.Open(New Contacts)
        For Each c In {({"Anil Shah", "9845000011", "Lab"}), ({"Bina Rao", "9845000022", "Lab"})}
            screen.txtname.Text = c(0) : screen.txtcontact.Text = c(1) : screen.cmbGroup.Text = c(2)
            screen.cmdadd.PerformClick()
        Next

        ' Edit on Anil's row, then a search that lists only Bina, then the new number saved.
        Dialogs.ClickCell(screen.dgpat, 0, 0)
        screen.txtSearch.Text = "Bina"
        Dialogs.Key(screen.txtSearch, ChrW(13))
        screen.txtcontact.Text = "9845000099"
        screen.cmdadd.PerformClick()

        Assert.Equal("Anil Shah:9845000099,Bina Rao:9845000022", TestDb.Scalar(Clinic.Db, "SELECT group_concat(Name||':'||ContactNumber) FROM (SELECT * FROM CONTACTLIST ORDER BY Name)"))
    End Sub
End Class
