Imports PELDEVO_PROFIT

' Edit > Customers Detail (client, Ctrl+F1): the customer list that the bills and receipts pick from.
Public Class CustomersTests
    ''' <summary>
    ''' ReportData.Fresh sets up the data these tests rely on, including an existing customer with
    ''' an invoice of their own.
    ''' </summary>
    Public Sub New()
        ReportData.Fresh()
    End Sub

    ''' <summary>
    ''' Reads column 2, the name, of every grid row in display order; the asserts compare whole
    ''' arrays, so both order and count matter.
    ''' </summary>
    Private Function Names(screen As client) As String()
        Return screen.dgpat.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray()
    End Function

    <Fact>
    Public Sub AddsEditsSearchesExportsAndDeletesCustomers()
        Dim screen As New client
        screen.Show()
        screen.txtname.Text = "Asha"
        screen.txtcontact.Text = "9845011111"
        screen.txtadd.Text = "Hill Road"
        screen.cmbArea.Text = "Town"
        screen.btnMRP.PerformClick()
        Dialogs.Press(screen.cmdadd)
        ' The concatenated query reads the four saved fields at once; PriceMode is MRP because
        ' btnMRP was clicked before the add.
        Assert.Equal("9845011111|Hill Road|Town|MRP", TestDb.Scalar(Db, "SELECT ContactNumber||'|'||Address||'|'||Area||'|'||PriceMode FROM CLIENTS WHERE Name = 'Asha'"))
        Assert.Equal({"Asha", "Ravi"}, Names(screen))

        ' Editing Ravi (not MRP) after Asha takes his own price mode, not the one last used.
        ClickButtonCell(screen.dgpat, 1, 0)
        ' Pressing cmdadd with row 1 loaded saves it as an edit, and the assert shows it keeps its
        ' own price mode, not the MRP still chosen from the add.
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("S. Rate", TestDb.Scalar(Db, "SELECT PriceMode FROM CLIENTS WHERE Name = 'Ravi'"))

        ' Column 0 is the edit button: it loads the row into the fields and relabels cmdadd to
        ' Save Edit, so the next press updates instead of inserting.
        ClickButtonCell(screen.dgpat, 0, 0)
        Assert.Equal("Save Edit", screen.cmdadd.Text)
        screen.txtcontact.Text = "9845022222"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("9845022222", TestDb.Scalar(Db, "SELECT ContactNumber FROM CLIENTS WHERE Name = 'Asha'"))

        screen.txtSearch.Text = "Hill"
        screen.txtSearch.Focus()
        ' Enter in the search box filters the grid; the search text matches only the address just
        ' saved, so one name remains.
        Dialogs.Key(screen.txtSearch, ChrW(13))
        Assert.Equal({"Asha"}, Names(screen))

        ' A folder with a new GUID in its name keeps files from earlier runs out of the check.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "customers-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        screen.FolderExport.SelectedPath = folder
        ' ChooseFolder confirms the folder dialog so the export lands in SelectedPath; only the
        ' success message box is returned.
        Dim shown = ChooseFolder(Sub() Dialogs.Press(screen.cmdExportCSV))
        Assert.Equal({"Exported|CSV exported successfully."}, shown)
        Dim csv = IO.File.ReadAllLines(IO.Path.Combine(folder, "CustomerList.csv"))
        ' A header plus one data row, whose third field is the contact number saved by the edit.
        Assert.Equal(2, csv.Length)
        Assert.StartsWith("Asha,,9845022222,,Asha,", csv(1))

        ' Column 1 is the delete button; answering Yes to its confirmation removes the row from
        ' CLIENTS.
        shown = Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgpat, 0, 1))
        Assert.Equal({"Delete Record|Are you sure want to delete this record?"}, shown)
        Assert.Equal(0L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM CLIENTS WHERE Name = 'Asha'")))
        Shut(screen)
    End Sub

    <Fact>
    Public Sub ANameWithAnUnderscoreTouchesOnlyThatCustomer()
        ' Ravi (and his invoice) are already there; "Rav_" is another customer.
        Dim screen As New client
        screen.Show()
        ' An underscore matches any single character in a SQL LIKE pattern, so this name sits
        ' beside an existing customer whose name it would match.
        screen.txtname.Text = "Rav_"
        screen.txtcontact.Text = "9845077777"
        ' Empty means the add showed no message box.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd)))
        ' The row index is looked up by name, so the test does not depend on where the new
        ' customer sorts.
        ClickButtonCell(screen.dgpat, Array.IndexOf(Names(screen), "Rav_"), 0)
        screen.txtcontact.Text = "9845088888"
        ' With ChkUpdateTrans checked the edit also reaches transaction rows; the asserts show the
        ' other customer's client and invoice contact numbers are unchanged.
        screen.ChkUpdateTrans.Checked = True
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("9845000001", TestDb.Scalar(Db, "SELECT ContactNumber FROM CLIENTS WHERE Name = 'Ravi'"))
        Assert.Equal("9845000001", TestDb.Scalar(Db, "SELECT ContactNumber FROM TAXINVOICE WHERE Name = 'Ravi'"))

        ' Deleting the underscore name leaves only the seeded customer in CLIENTS.
        Dialogs.Answer(DialogResult.Yes, Sub() ClickButtonCell(screen.dgpat, Array.IndexOf(Names(screen), "Rav_"), 1))
        Assert.Equal("Ravi", TestDb.Scalar(Db, "SELECT GROUP_CONCAT(Name) FROM CLIENTS"))
        Shut(screen)
    End Sub

    <Fact>
    Public Sub AWholesaleCustomerKeepsTheWholesaleRate()
        Dim screen As New client
        screen.Show()
        screen.txtname.Text = "Asha"
        ' RadioButton1 picks the wholesale rate, stored as WS. Rate and shown in grid column 8.
        screen.RadioButton1.PerformClick()
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("WS. Rate", TestDb.Scalar(Db, "SELECT PriceMode FROM CLIENTS WHERE Name = 'Asha'"))
        Assert.Equal("WS. Rate", screen.dgpat.Rows(0).Cells(8).Value)

        ' Editing her after S. Rate was last used takes her own rate.
        screen.btnSalesRate.PerformClick()
        ' S. Rate was clicked just before, so this shows that loading the row restores its own
        ' rate into the form rather than keeping the last button used.
        ClickButtonCell(screen.dgpat, 0, 0)
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("WS. Rate", TestDb.Scalar(Db, "SELECT PriceMode FROM CLIENTS WHERE Name = 'Asha'"))
        Shut(screen)
    End Sub

    <Fact>
    Public Sub SaveEditAfterASearchReplacesOnlyTheEditedRow()
        Dim screen As New client
        screen.Show()
        screen.txtname.Text = "Asha"
        Dialogs.Press(screen.cmdadd)

        ' Asha (row 0) is edited, then a search lists only Ravi, who is now row 0.
        ClickButtonCell(screen.dgpat, 0, 0)
        ' The search runs while an edit is open, so the edited customer is no longer row 0 of the
        ' filtered grid, yet saving must update the customer that was loaded.
        screen.txtSearch.Text = "Ravi"
        screen.txtSearch.Focus()
        Dialogs.Key(screen.txtSearch, ChrW(13))
        screen.txtcontact.Text = "9845033333"
        Dialogs.Press(screen.cmdadd)
        ' After saving an edit begun before the search, the grid shows the full list again.
        Assert.Equal({"Asha", "Ravi"}, Names(screen))
        Assert.Equal("9845033333", TestDb.Scalar(Db, "SELECT ContactNumber FROM CLIENTS WHERE Name = 'Asha'"))

        ' Ravi (row 1) is edited, then the same search leaves a single row.
        ClickButtonCell(screen.dgpat, 1, 0)
        ' The search text is unchanged, so Enter reapplies the same filter; after saving, the grid
        ' keeps that single row.
        Dialogs.Key(screen.txtSearch, ChrW(13))
        screen.txtcontact.Text = "9845044444"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal({"Ravi"}, Names(screen))
        Assert.Equal("9845044444", TestDb.Scalar(Db, "SELECT ContactNumber FROM CLIENTS WHERE Name = 'Ravi'"))
        Shut(screen)
    End Sub

    ''' <summary>Runs a step that asks for a folder, accepting the folder the dialog opens on, and answers the
    ''' message boxes that follow.</summary>
    Private Function ChooseFolder(stepToRun As Action) As List(Of String)
        ' A WinForms timer ticks on the UI thread, so it can press buttons while the folder dialog
        ' runs its own message loop.
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                ' ToList copies the open forms first, because clicking OK can close a form while
                ' the collection is being walked.
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' Message boxes are skipped here and left to Dialogs.Answer; any other open
                    ' form with an OK button, such as the folder dialog, is confirmed.
                    For Each b In AllControls(box).OfType(Of Button)().Where(Function(x) x.Text = "OK" AndAlso box.GetType().Name <> "MessageBoxForm")
                        b.PerformClick()
                    Next
                Next
            End Sub
        watcher.Start()
        Try
            Return Dialogs.Answer(DialogResult.OK, stepToRun)
        Finally
            watcher.Stop()
            watcher.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Yields controls depth-first, each parent before its children, so buttons nested inside
    ''' panels are found too.
    ''' </summary>
    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In AllControls(c)
                Yield d
            Next
        Next
    End Function
End Class
