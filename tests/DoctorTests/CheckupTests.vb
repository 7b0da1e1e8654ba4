Imports PELDEVO_DOCTOR

' A checkup from an appointment (Main's Checkup column): entered, saved, printed, reopened.
Public Class CheckupTests
    Inherits ClinicTest

    ''' <summary>
    ''' Saves a whole visit through the Checkup screen, checks each table it writes, then reopens
    ''' that checkup the way the Income report does and checks every tab shows the saved entries
    ''' again.
    ''' </summary>
    <Fact>
    Public Sub SavesTheCheckupOfAnAppointmentAndShowsItAgain()
        ' Seeds one patient with today's pending appointment, a medicine with 100 in stock at 2.5
        ' each and a 300 consultation fee, fills every tab and answers Yes to the save question.
        Clinic.SavedCheckup()
        ' The checkup number is read back rather than assumed, so the invoice and the reopened
        ' history row can be matched to it.
        Dim num = CStr(TestDb.Scalar(Clinic.Db, "SELECT CheckupNumber FROM CHECKUP"))
        ' Period 1-0-1 means 2 a day, so 5 days give Qty 10, and at 2.5 each the Rate column holds
        ' the line amount 25.0.
        Assert.Equal("Crocin|1-0-1 After Food x 5 Days|10.0|25.0", TestDb.Scalar(Clinic.Db, "SELECT Medicine||'|'||Period||'|'||Qty||'|'||Rate FROM PRESCRIPTION"))
        ' The stored invoice Total holds only the fee rows, 300, not 300 plus the 25 of medicine
        ' that the printed invoice adds.
        Assert.Equal("Asha Rao|300.0", TestDb.Scalar(Clinic.Db, "SELECT Name||'|'||Total FROM INVOICE WHERE CheckupNumber='" & num & "'"))
        Assert.Equal("Fever", TestDb.Scalar(Clinic.Db, "SELECT Complaint FROM CHIEFCOMPLAINT"))
        ' Saving draws the prescribed quantity from stock: 100 - 10 = 90.
        Assert.Equal(90.0, TestDb.Scalar(Clinic.Db, "SELECT Stock FROM MEDICINE"))
        ' The seeded appointment was Pending; saving its checkup marks it Over.
        Assert.Equal("Over", TestDb.Scalar(Clinic.Db, "SELECT Status FROM APPOINTMENT"))

        ' Globals as the Income report sets them: ChkRep carries the checkup number, and AppUPID 0
        ' with an empty AppUPDate means the screen is not tied to an appointment.
        ChkRep = num : ChkFrm = "Income" : PatID = Clinic.Pid : AppUPID = 0 : AppUPDate = ""
        Dim again = Clinic.Open(New Checkup)
        ' Opened from Income, the screen starts on the Fees tab.
        Assert.Same(again.TabFees, again.tbCheckup.SelectedTab)
        Assert.Equal("Consultation", again.dgFees.Rows(0).Cells(1).Value)
        Assert.Equal("300.00", again.lblFeesTotal.Text)
        Assert.Equal("Crocin", again.dgPrescribe.Rows(0).Cells(1).Value)
        ' Column 1 of each grid's first row holds the first field entered: the observation and
        ' diagnosis names rather than their values, the investigation rather than its note.
        Assert.Equal({"Temperature", "Throat", "CBC", "Rest", "Drink water", "Fever"},
                     {again.dgObserve.Rows(0).Cells(1).Value, again.dgDiagnosis.Rows(0).Cells(1).Value, again.dgInvest.Rows(0).Cells(1).Value,
                      again.dgTrtPlan.Rows(0).Cells(1).Value, again.dgInstruct.Rows(0).Cells(1).Value, again.dgComplaint.Rows(0).Cells(1).Value})
        ' The visit history grid lists the reopened checkup under its number.
        Assert.Equal(num, again.dgDateTime.Rows(0).Cells(1).Value)
    End Sub

    ''' <summary>
    ''' Save and Print saves and sends the prescription to the spool; Print Invoice prints fees and
    ''' medicine together; the certificate button opens a certificate dated today.
    ''' </summary>
    <Fact>
    Public Sub SaveAndPrintPrintsThePrescriptionAndPrintPrintsTheInvoice()
        Clinic.PatientWithAppointment()
        Dim c = Clinic.CheckupFromAppointment()
        c.tbCheckup.SelectTab(c.TabPresc) : c.cmbMed.Text = "Crocin" : c.cmdMedAdd.PerformClick()
        c.tbCheckup.SelectTab(c.TabFees) : c.cmbFeesParticulars.Text = "Consultation" : c.cmdFeesAdd.PerformClick()
        ' With preview off the report goes straight to the spool folder that Clinic.Printed reads.
        c.chkPPreview.Checked = False

        ' Printed returns the text of only the files that appear in the spool during the click.
        Dim prescription = Clinic.Printed(Sub() c.cmdSavePrint.PerformClick())
        Assert.StartsWith("crReport", prescription)
        ' Carriage returns are dropped so the test holds whichever line ending the spool file
        ' uses; the period sits on the line after the numbered medicine.
        Assert.Contains("1)" & vbTab & vbTab & "Crocin" & vbLf & vbTab & vbTab & vbTab & vbTab & vbTab & "1-0-1 After Food x 5 Days", prescription.Replace(vbCr, ""))
        ' Save and Print also saved the visit: exactly one prescription row.
        Assert.Equal(1L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM PRESCRIPTION"))

        ' Print Invoice prints from the same open screen; nothing is saved a second time.
        Dim invoice = Clinic.Printed(Sub() c.cmdPrintInvoice.PerformClick())
        Assert.Contains("1 | Consultation | 300.00", invoice)
        Assert.Contains("2 | Medicine | 25.00", invoice)
        ' Fee rows come first, then the medicine line: 300 + 25 = 325.
        Assert.Contains("total = 325.00", invoice)

        c.cmdMedCerti.PerformClick()
        Assert.Equal(Today, Application.OpenForms.OfType(Of MedCerti).Last().DtFromDate.Value.Date)
    End Sub

    ''' <summary>
    ''' A failed print must not lose the visit: one message reports it, and the stock and complaint
    ''' are saved anyway.
    ''' </summary>
    <Fact>
    Public Sub WhenThePrinterFailsSaveAndPrintSaysSoAndStillSavesTheWholeVisit()
        Clinic.PatientWithAppointment()
        Dim c = Clinic.CheckupFromAppointment()
        c.tbCheckup.SelectTab(c.TabComplaint) : c.cmbComplaint.Text = "Fever" : c.cmdComplaintAdd.PerformClick()
        c.tbCheckup.SelectTab(c.TabPresc) : c.cmbMed.Text = "Crocin" : c.cmdMedAdd.PerformClick()
        c.chkPPreview.Checked = False
        ' The printer is unavailable: its spool cannot take the job.
        Dim spool = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
        ' Any spool folder left by earlier tests is removed so a plain file can take its name.
        If IO.Directory.Exists(spool) Then IO.Directory.Delete(spool, True)
        ' A file named like the spool folder makes writing a print job into it fail.
        IO.File.WriteAllText(spool, "")
        Dim shown As List(Of String)
        Try
            ' Dialogs.Answer returns each message box shown as title|text and answers it OK.
            shown = Dialogs.Answer(DialogResult.OK, Sub() c.cmdSavePrint.PerformClick())
        Finally
            ' The file is removed even if the click throws, because Printed's
            ' Directory.CreateDirectory fails while a file holds that path.
            IO.File.Delete(spool)
        End Try
        ' Single also proves no other message, such as the save question, was shown.
        Assert.StartsWith("Print|The checkup could not be printed.", shown.Single())
        ' Stock 100 - 10 = 90 shows the prescription was saved despite the failed print.
        Assert.Equal(90.0, TestDb.Scalar(Clinic.Db, "SELECT Stock FROM MEDICINE"))
        Assert.Equal("Fever", TestDb.Scalar(Clinic.Db, "SELECT Complaint FROM CHIEFCOMPLAINT"))
    End Sub

    ''' <summary>
    ''' Save and Appoint saves the visit, closes the screen and hands the patient to Main's
    ''' appointment book.
    ''' </summary>
    <Fact>
    Public Sub SaveAndAppointSavesAndHandsThePatientToTheAppointmentBook()
        Clinic.PatientWithAppointment()
        Dim c = Clinic.CheckupFromAppointment()
        c.tbCheckup.SelectTab(c.TabComplaint) : c.cmbComplaint.Text = "Fever" : c.cmdComplaintAdd.PerformClick()
        Dialogs.Answer(DialogResult.Yes, Sub() c.cmdSaveApp.PerformClick())
        ' The screen closes itself after handing over.
        Assert.True(c.IsDisposed)
        ' Main's lblPID receiving the patient ID is the hand-over.
        Assert.Equal(Clinic.Pid, PELDEVO_DOCTOR.My.MyProject.Forms.Main.lblPID.Text)
        Assert.Equal(1L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM CHECKUP"))
    End Sub

    ''' <summary>
    ''' After a save, New starts a second visit on the same case; the history grid lists both and
    ''' View brings back the first visit's entries.
    ''' </summary>
    <Fact>
    Public Sub ANewVisitListsTheEarlierCheckupWhichViewShowsAgain()
        Dim c = Clinic.SavedCheckup()
        ' New clears the entries for another visit but keeps the patient and case.
        c.cmdNew.PerformClick()
        c.tbCheckup.SelectTab(c.TabFees)
        c.cmbFeesParticulars.Text = "Dressing" : c.txtFeesAmount.Text = "150" : c.cmdFeesAdd.PerformClick()
        Dialogs.Answer(DialogResult.Yes, Sub() c.cmdSave.PerformClick())
        ' Two checkups but one distinct case number: the second visit joined the first visit's
        ' case.
        Assert.Equal("2|1", TestDb.Scalar(Clinic.Db, "SELECT COUNT(*)||'|'||COUNT(DISTINCT CaseNumber) FROM CHECKUP"))
        Assert.Equal(2, c.dgDateTime.Rows.Count)

        ' The first checkup is numbered by the year followed by 000001; its row is found by that
        ' number, not by its position in the grid.
        Dim earlier = c.dgDateTime.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = Year(Now) & "000001").Index
        ' Column 2 is the View cell of the history row.
        Dialogs.ClickCell(c.dgDateTime, earlier, 2)
        ' Single shows the second visit's Dressing fee is gone and only the first visit's fee is
        ' loaded.
        Assert.Equal("Consultation", c.dgFees.Rows.Cast(Of DataGridViewRow).Single().Cells(1).Value)
        Assert.Equal("Crocin", c.dgPrescribe.Rows(0).Cells(1).Value)
    End Sub

    ''' <summary>
    ''' Answering No leaves the database as the seeding left it.
    ''' </summary>
    <Fact>
    Public Sub AnsweringNoToTheSaveQuestionSavesNothing()
        Clinic.PatientWithAppointment()
        Dim c = Clinic.CheckupFromAppointment()
        c.tbCheckup.SelectTab(c.TabComplaint) : c.cmbComplaint.Text = "Fever" : c.cmdComplaintAdd.PerformClick()
        c.tbCheckup.SelectTab(c.TabPresc) : c.cmbMed.Text = "Crocin" : c.cmdMedAdd.PerformClick()
        ' The save question is the only message; No ends the save before anything else happens.
        Assert.Equal({"Save|Are you sure want to save this checkup?"}, Dialogs.Answer(DialogResult.No, Sub() c.cmdSave.PerformClick()))
        ' Stock is still the seeded 100, so no quantity was drawn.
        Assert.Equal(100.0, TestDb.Scalar(Clinic.Db, "SELECT Stock FROM MEDICINE"))
        ' Neither the checkup, its case nor its complaint was written.
        Assert.Equal("0|0|0", TestDb.Scalar(Clinic.Db, "SELECT (SELECT COUNT(*) FROM CHECKUP)||'|'||(SELECT COUNT(*) FROM BASECASE)||'|'||(SELECT COUNT(*) FROM CHIEFCOMPLAINT)"))
    End Sub

    ''' <summary>
    ''' Two medicines whose names differ only at the underscore, a one-character wildcard in SQL
    ''' LIKE, check that prescribing B_12 reads and debits B_12 alone.
    ''' </summary>
    <Fact>
    Public Sub APrescribedMedicineTakesItsOwnRateAndStockOnly()
        Clinic.PatientWithAppointment()
        ' Columns as MedicineDetail's test reads them: category, generic, name, frequency,
        ' after/before food, duration, rate (9 here), then stock 50.
        TestDb.Execute(Clinic.Db, "INSERT INTO MEDICINE VALUES('Tablet','Cyanocobalamin','BX12','1-0-1','AF','5',9,NULL,0,50)")
        ' Same stock of 50 but rate 4, so a wrong match shows up in both Rate and Stock.
        TestDb.Execute(Clinic.Db, "INSERT INTO MEDICINE VALUES('Tablet','Cyanocobalamin','B_12','1-0-1','AF','5',4,NULL,0,50)")
        Dim c = Clinic.CheckupFromAppointment()
        c.tbCheckup.SelectTab(c.TabPresc) : c.cmbMed.Text = "B_12" : c.cmdMedAdd.PerformClick()
        Dialogs.Answer(DialogResult.Yes, Sub() c.cmdSave.PerformClick())
        ' Qty 10 at B_12's rate of 4 gives 40.0; BX12's rate would have given 90.
        Assert.Equal("B_12|10.0|40.0", TestDb.Scalar(Clinic.Db, "SELECT Medicine||'|'||Qty||'|'||Rate FROM PRESCRIPTION"))
        ' Only B_12 drops from 50 to 40; BX12 and the seeded medicine keep their stock.
        Assert.Equal("B_12 40.0,BX12 50.0,Crocin 100.0", TestDb.Scalar(Clinic.Db, "SELECT group_concat(Name||' '||Stock) FROM (SELECT Name, Stock FROM MEDICINE ORDER BY Name)"))
    End Sub

    ''' <summary>
    ''' Age is whole years with the birthday counted only once reached, on the Checkup screen and in
    ''' the appointment list.
    ''' </summary>
    <Fact>
    Public Sub TheAgeCountsTheBirthdaysPassed()
        Clinic.PatientWithAppointment()
        ' The 30th birthday is tomorrow.
        TestDb.Execute(Clinic.Db, "UPDATE PATIENT SET DOB='" & Today.AddDays(1).AddYears(-30).ToString("yyyy-MM-dd") & " 00:00:00'")
        Dim c = Clinic.CheckupFromAppointment()
        ' A birthday tomorrow means 29, not the 30 that subtracting years alone would give.
        Assert.Equal("29", c.txtage.Text)

        ' PatientStatus "App" makes AllAppList list appointments; its column 5 carries the same
        ' age.
        PatientStatus = "App"
        Dim list = Clinic.Open(New AllAppList)
        Assert.Equal("29", CStr(list.dgdoc.Rows(0).Cells(5).Value))
    End Sub

    ''' <summary>
    ''' Enter on a case's Delete cell asks, then deletes that case even though the grid has moved on
    ''' to the next row.
    ''' </summary>
    <Fact>
    Public Sub EnterOnACaseDeleteCellDeletesThatCase()
        Clinic.PatientWithAppointment()
        ' Case numbers follow the same year-plus-sequence form as patient IDs.
        TestDb.Execute(Clinic.Db, "INSERT INTO BASECASE VALUES('" & Year(Now) & "000001','" & Clinic.Pid & "','Fever','','Admin')")
        TestDb.Execute(Clinic.Db, "INSERT INTO BASECASE VALUES('" & Year(Now) & "000002','" & Clinic.Pid & "','Cough','','Admin')")
        Dim c = Clinic.CheckupFromAppointment()
        Dim grid = c.dgCaseList
        ' Column 2 holds the case topic; the grid shows an empty first row, then the cases in
        ' insertion order.
        Assert.Equal({"", "Fever", "Cough"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
        ' Enter on the Delete cell of the Fever case: the grid moves down to the next row as the key goes down.
        grid.CurrentCell = grid.Rows(1).Cells(0)
        ' Yes answers the delete confirmation shown during the key press.
        Dim shown = Dialogs.Answer(DialogResult.Yes,
                                   Sub()
                                       ' KeyDown moves the grid to the Cough row; the Enter
                                       ' character that follows is what triggers the delete, as a
                                       ' real key press sends both.
                                       Dialogs.KeyDown(grid, Keys.Enter)
                                       Dialogs.Key(grid, ChrW(13))
                                   End Sub)
        ' The last message is the success text after the confirmation; Split keeps the text after
        ' the title.
        Assert.Equal("Case " & Year(Now) & "000001 deleted successfully.", shown.Last().Split("|"c)(1))
        ' Only the Cough case is left, so the row where Enter went down was deleted.
        Assert.Equal("Cough", TestDb.Scalar(Clinic.Db, "SELECT group_concat(CaseTopic) FROM BASECASE"))
    End Sub
End Class
