Imports System.IO
Imports System.Reflection
Imports PELDEVO_PROFIT

' The File menu of the main window: Restore Bin, companies (create and sign in, import, export), removing the
' licence, and the database backup and recovery.
Public Class FileTests
    ''' <summary>
    ''' Folder of this test's fresh data copy, also used as the backup and export target.
    ''' </summary>
    Private ReadOnly Dir As String
    ''' <summary>
    ''' Main window shown in the constructor; each test closes it through CloseWindow.
    ''' </summary>
    Private ReadOnly Window As MDIMain

    Public Sub New()
        Dir = TestDb.Fresh(GetType(MDIMain), "PROFITSTORAGE")
        ServerName = "LocalHost"
        DBName = "PROFITSTORAGE"
        UserName = "Admin"
        DisplayComp = True
        Window = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        Window.Show()
    End Sub

    Private Sub CloseWindow()
        ' Setting SignOut to 1 before Close lets the window be disposed without the exit prompt;
        ' the IsDisposed check covers tests where it is already gone.
        SignOut = 1
        If Not Window.IsDisposed Then Window.Close()
    End Sub

    <Fact>
    Public Sub BackupDatabaseWritesTheDataAndItsCompanyList()
        Window.FolderBackup.SelectedPath = Dir
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Window.DBBackupMenu.PerformClick())
        Assert.Equal({"Backup Taken|Back up taken successfully."}, shown)
        ' Backups go under a folder named by today's date in dd MMMM yyyy form, with the data file
        ' and List.xml in its Data subfolder.
        Dim data = Path.Combine(Dir, "BACKUP PELDEVO PROFIT", Now.Date.ToString("dd MMMM yyyy"), "Data")
        Assert.True(File.Exists(Path.Combine(data, "PROFITSTORAGE.bak")))
        Assert.Contains("<CompDetails", File.ReadAllText(Path.Combine(data, "List.xml")))
        CloseWindow()
    End Sub

    ''' <summary>
    ''' Calls a non-public instance method by name through reflection, for steps that would end the
    ''' program or that no control reaches directly.
    ''' </summary>
    Private Shared Sub Run(target As Object, method As String, ParamArray args As Object())
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    <Fact>
    Public Sub RestoreBinPutsADeletedInvoiceBackAndTakesItsStockAgain()
        ' Item 1 without a batch, then item 1 batch 1 and item 11 without a batch, each with stock
        ' 10.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,Stock,OStock,MOQ,Present,Batch) VALUES('1','SOAP','100 G',10,0,0,1,'')")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,Stock,OStock,MOQ,Present,Batch) VALUES('1','SOAP','100 G',10,0,0,1,'1'),('11','OIL','1 L',10,0,0,1,'')")
        ' Present = 0 marks the invoice as deleted, which is what Restore Bin lists.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO TAXINVOICE(BillNumber,BillTime,Name,Prefix,Present) VALUES('0000000007','2026-12-01 10:00:00','Ravi','INV',0)")
        ' The invoice holds 3 of item 1 without a batch and 2 of item 1 batch 1; restoring takes
        ' them from stock again, 10 - 3 = 7 and 10 - 2 = 8.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Batch,Qty,UnitValue) VALUES('0000000007','1','',3,3)")
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Batch,Qty,UnitValue) VALUES('0000000007','1','1',2,2)")
        Window.RestoreBinMenu.PerformClick()
        Dim bin = Application.OpenForms.OfType(Of restore)().Single()
        ' The bin shows the prefix followed by the ten-digit bill number cut to eight digits.
        Assert.Equal("INV00000007", bin.dgadmit.Rows(0).Cells(1).Value)
        bin.dgadmit.CurrentCell = bin.dgadmit.Rows(0).Cells(0)
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() Run(bin, "dgadmit_CellContentClick", bin.dgadmit, New DataGridViewCellEventArgs(0, 0)))
        Assert.Equal({"Restore Record|Are you sure want to restore this record?"}, shown)
        Assert.True(CBool(TestDb.Scalar("PROFITSTORAGE", "SELECT Present FROM TAXINVOICE")))
        ' The unbatched item 1 goes from 10 to 7.
        Assert.Equal(7.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Stock FROM ITEMS")))
        ' Item 1 batch 1 and item 11 with no batch join to the same text "11"; only the first is on the invoice.
        Assert.Equal("8,10", TestDb.Scalar("PROFITSTORAGE", "SELECT CAST(MIN(Stock) AS INT) || ',' || CAST(MAX(Stock) AS INT) FROM ITEMS WHERE ItemCode+Batch='11'"))
        ' The restored invoice leaves the bin grid.
        Assert.Equal(0, bin.dgadmit.Rows.Count)
        ' Row -1 is the header row; clicking it shows no message.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() Run(bin, "dgadmit_CellContentClick", bin.dgadmit, New DataGridViewCellEventArgs(0, -1))))
        CloseWindow()
    End Sub

    ' Create Company ends the program with End once the company is made, so the test runs its steps up to there
    ' (the COMPANY row and CompanyCreation), then signs in to the new company as the next start does.
    <Fact>
    Public Sub ACreatedCompanyCanBeSignedInTo()
        ' Two letters taken from the clock keep names apart between runs; for example, millisecond
        ' 3 gives Chr(68), D, and second 0 gives A.
        Dim name = "SHOP " & Chr(65 + Now.Millisecond Mod 26) & Chr(65 + Now.Second Mod 26)
        ' The company's folder is its name with spaces replaced by underscores.
        Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Company", name.Replace(" ", "_"))
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        ' A template copy is put in place first because another test deletes CreateCompany.bak.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pristine", "CreateCompany.bak"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CreateCompany.bak"), True)
        Window.CreateCompanyMenu.PerformClick()
        Dim create = Application.OpenForms.OfType(Of CompanyCreate)().Single()
        ' Using the name of the existing database brings the invalid-company message after the
        ' confirmation is answered Yes.
        create.txtCompanyName.Text = "PROFITSTORAGE"
        Assert.Equal({"Create Company|Once the company is created, it cannot be deleted. Are you sure want to create a new company?", "Invalid Company|This company name is invalid. Therefore the company cannot be created."},
                     Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(create.cmdCreate)))
        create.txtCompanyName.Text = name
        ' The COMPANY row is written directly, then CompanyCreation runs through reflection, as
        ' the menu does before End.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO COMPANY VALUES(1,'" & name & "',1)")
        Run(create, "CompanyCreation")
        CloseWindow()

        ' The login form lists Default first and the new company second; selecting the new company
        ' sets DBName to its folder name.
        Dim login As New front
        login.Show()
        Assert.Equal({"Default", name}, login.cmbComp.Items.Cast(Of String)())
        login.cmbComp.SelectedIndex = 1
        Assert.Equal(name.Replace(" ", "_"), DBName)
        login.cmbuser.Text = "Admin"
        login.txtpss.Text = "admin"
        ' Sign-in shows no message and opens a main window titled with the company.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(login.cmdin)))
        Dim opened = Application.OpenForms.OfType(Of MDIMain)().Single()
        Assert.Equal("PELDEVO PROFIT - " & name, opened.Text)
        Assert.True(opened.ExportCompanyMenu.Enabled)
        Assert.Equal("18.31", TestDb.Scalar(name.Replace(" ", "_"), "SELECT VersionCount FROM VERSION"))
        SignOut = 1
        opened.Close()
        Directory.Delete(folder, True)
    End Sub

    ' A company whose database cannot be made (here the program folder lacks the template CreateCompany.bak) is
    ' not left in the company list, so it can be created once the cause is put right.
    <Fact>
    Public Sub ACompanyWhoseDatabaseCannotBeMadeIsNotListed()
        ' Without the template the database step fails, and the create must then leave no COMPANY
        ' row.
        Dim template = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CreateCompany.bak")
        If File.Exists(template) Then File.Delete(template)
        Window.CreateCompanyMenu.PerformClick()
        Dim create = Application.OpenForms.OfType(Of CompanyCreate)().Single()
        create.txtCompanyName.Text = "NEW SHOP"
        Dim failed As Exception = Nothing
        ' Yes confirms the create; the exception it throws is caught so the test can check that it
        ' happened and what was left behind.
        Dialogs.Answer(DialogResult.Yes, Sub()
                                             Try
                                                 Dialogs.Press(create.cmdCreate)
                                             Catch ex As Exception
                                                 failed = ex
                                             End Try
                                         End Sub)
        Assert.NotNull(failed)
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM COMPANY")))
        CloseWindow()
        ' The company folder exists after the failure, so it is removed here.
        Directory.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Company", "NEW_SHOP"), True)
    End Sub

    ' Export writes the open company's backup; Import restores such a backup as a company (the import ends the
    ' program with End after its message, so its restore step is run directly).
    <Fact>
    Public Sub AnExportedCompanyImportsAsANewCompany()
        ' A marker row in INVDEF shows that the imported company carries the exported data.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO INVDEF(Name) VALUES('SOAP')")
        Window.FolderBackup.SelectedPath = Dir
        Assert.Equal({"Export Successfull|Company exported successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Window.ExportCompanyMenu.PerformClick()))
        ' Export writes one file into a folder named by company and today's date; Single fails on
        ' any other count.
        Dim exported = Directory.GetFiles(Path.Combine(Dir, "COMPANY EXPORT PELDEVO PROFIT", "PROFITSTORAGE", Now.Date.ToString("dd MMMM yyyy"))).Single()

        Dim name = "IMPORT " & Chr(65 + Now.Millisecond Mod 26) & Chr(65 + Now.Second Mod 26)
        Window.ImportCompanyMenu.PerformClick()
        Dim import = Application.OpenForms.OfType(Of CompanyImport)().Single()
        import.lblFileLoc.Text = exported
        import.txtCompanyName.Text = name
        ' ImportCompany is called directly with the file path, its file name and True, because the
        ' menu path ends the program after its message.
        Run(import, "ImportCompany", exported, Path.GetFileName(exported), True)
        Assert.Equal(name, TestDb.Scalar("PROFITSTORAGE", "SELECT CompName FROM COMPANY"))
        Assert.Equal("SOAP", TestDb.Scalar(name.Replace(" ", "_"), "SELECT Name FROM INVDEF"))
        CloseWindow()
        Directory.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Company", name.Replace(" ", "_")), True)
    End Sub

    <Fact>
    Public Sub RemovingTheLicenceNeedsTheVendor()
        ' A licence row with a known CD key: a wrong key is refused, and the right one asks for
        ' confirmation and then reports that the internet is needed.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO MASTER VALUES('2026-01-01 00:00:00','PA12345678','SSSSSSSSSSSS',0)")
        Window.RemoveProfitMenu.PerformClick()
        Dim remove = Application.OpenForms.OfType(Of RemoveProfit)().Single()
        remove.txtcd.Text = "PA00000000"
        Assert.Equal({"Invalid|Invalid CD-KEY."}, Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(remove.cmdRemove)))
        remove.txtcd.Text = "PA12345678"
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(remove.cmdRemove))
        Assert.Equal("Remove License|Are you sure want to remove the license of the system for PELDEVO PROFIT?", shown(0))
        Assert.Equal("Internet Connection Needed|Internet connection is needed to remove the licese. Please connect your computer to the internet.", shown(1))
        ' The key stays in MASTER because the removal did not go through.
        Assert.Equal("PA12345678", TestDb.Scalar("PROFITSTORAGE", "SELECT CDKey FROM MASTER"))
        CloseWindow()
    End Sub

    ' Recover ends the program with End after its message, so the test checks the folder the menu takes and runs
    ' its restore step directly.
    <Fact>
    Public Sub RecoverBringsBackTheBackedUpData()
        ' A backup is taken first so there is data to recover, then DemoCount is changed so the
        ' recovery's effect can be seen.
        Window.FolderBackup.SelectedPath = Dir
        Dialogs.Answer(DialogResult.OK, Sub() Window.DBBackupMenu.PerformClick())
        TestDb.Execute("PROFITSTORAGE", "UPDATE DEMO SET DemoCount=9")
        Window.FolderRecover.SelectedPath = Dir
        ' The top folder, not a backup's Data folder, is refused as invalid.
        Assert.Equal({"Invalid Database Folder|Select the valid database folder."}, Dialogs.Answer(DialogResult.OK, Sub() Window.DBRecoverMenu.PerformClick()))
        ' Recover is given the Data folder inside today's backup, and DemoCount returns to 0.
        Run(Window, "Recover", Path.Combine(Dir, "BACKUP PELDEVO PROFIT", Now.Date.ToString("dd MMMM yyyy"), "Data"))
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT DemoCount FROM DEMO")))
        CloseWindow()
    End Sub
End Class
