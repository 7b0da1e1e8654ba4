Imports PELDEVO_DOCTOR

' Edit > References Detail: the referring doctors' list.
Public Class ReferenceDetailTests
    ''' <summary>
    ''' This class does not inherit ClinicTest; each test gets its own fresh DOCTORSTORAGE database
    ''' and sets the server name itself.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(ReferenceDetail), "DOCTORSTORAGE")
        ServerName = "LocalHost"
    End Sub

    <Fact>
    Public Sub AddsAReferenceAndRefusesTheSameNameTwice()
        Dim screen As New ReferenceDetail
        screen.Show()
        screen.txtname.Text = "Dr. Rao"
        screen.txtspcl.Text = "Cardiology"
        screen.txtph.Text = "9845012345"
        screen.txtadd.Text = "MG Road"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Cardiology", TestDb.Scalar("DOCTORSTORAGE", "SELECT Specialist FROM REFERENCE WHERE Name = 'Dr. Rao'"))

        ' The same name in another letter case counts as a duplicate: the add is refused with one
        ' message and the table keeps a single row.
        screen.txtname.Text = "dr. rao"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd))
        Assert.Equal({"Existing Reference Detail|This reference detail is existing."}, shown)
        Assert.Equal(1L, CLng(TestDb.Scalar("DOCTORSTORAGE", "SELECT COUNT(*) FROM REFERENCE")))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SaveEditReplacesTheEditedRowAfterAnotherRowWasClicked()
        Dim screen As New ReferenceDetail
        screen.Show()
        For Each name In {"Dr. Rao", "Dr. Shah"}
            screen.txtname.Text = name
            screen.txtspcl.Text = "Cardiology"
            Dialogs.Press(screen.cmdadd)
        Next
        ' A click on column 0 of the first row starts editing that row. The later click on an
        ' ordinary cell of the second row must not change which row Save Edit replaces, so only
        ' the first row takes the new speciality.
        Dialogs.ClickCell(screen.dgdoc, 0, 0)
        Dialogs.ClickCell(screen.dgdoc, 1, 2)
        screen.txtspcl.Text = "Neurology"
        Dialogs.Press(screen.cmdadd)
        ' Cells 2 and 3 of each grid row hold the name and the speciality.
        Dim rows = screen.dgdoc.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & "|" & r.Cells(3).Value)
        Assert.Equal({"Dr. Rao|Neurology", "Dr. Shah|Cardiology"}, rows)
        screen.Close()
    End Sub
End Class
