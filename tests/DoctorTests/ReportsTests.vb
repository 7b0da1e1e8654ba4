Imports PELDEVO_DOCTOR

' Reports menu: each screen shows today's figures of a checkup saved through the Checkup screen
' (fee 300, Crocin 10 for 25), an expense and a medicine purchase, and prints them.
Public Class ReportsTests
    Inherits ClinicTest

    ''' <summary>
    ''' Each test starts with one checkup saved through the Checkup screen, then writes an expense
    ''' and a purchase straight into the tables, stamped at midnight today, so the daily, monthly
    ''' and yearly views each list one row.
    ''' </summary>
    Public Sub New()
        Clinic.SavedCheckup().Close()
        Dim d = Today.ToString("yyyy-MM-dd") & " 00:00:00"
        TestDb.Execute(Clinic.Db, "INSERT INTO EXPENSE(ExpNumber,BillTime,Name,RefNumber,VAT,Total,Present,AmountPaid,BankPaid) VALUES('E1','" & d & "','Power Co','R-7',18,118,1,100,18)")
        ' The PURCHASE values are positional; the discount 5, tax 12 and total 107 among them are
        ' what the purchase report's totals label is expected to show.
        TestDb.Execute(Clinic.Db, "INSERT INTO PURCHASE VALUES('P1','" & d & "','B-9','Medi Dist','-','-','-',0,5,12,0,107)")
    End Sub

    ''' <summary>
    ''' Each case names a menu item, the totals label it should show and a text that must appear in
    ''' the printout; the checkup report is expected to show an empty totals label.
    ''' </summary>
    <Theory>
    <InlineData("InComeDailyMenu", "Fees (Rs) : 300.00", "Asha Rao")>
    <InlineData("IncomeMonthlyMenu", "Fees (Rs) : 300.00", "Asha Rao")>
    <InlineData("IncomeYearlyMenu", "Fees (Rs) : 300.00", "Asha Rao")>
    <InlineData("IncomeCompleteView", "Amount (Rs) : 300.00", "Consultation")>
    <InlineData("SalesDailyMenu", "Amount (Rs) : 25.00", "Crocin")>
    <InlineData("SalesMonthlyMenu", "Amount (Rs) : 25.00", "Crocin")>
    <InlineData("SalesYearlyMenu", "Amount (Rs) : 25.00", "Crocin")>
    <InlineData("ExpensesReport", "Tax (Rs) : 18.00   Total (Rs) : 118.00   Paid (Rs) : 118.00", "Power Co")>
    <InlineData("PurchaseReportMenu", "Discount (Rs) : 5.00   Tax (Rs) : 12.00   Total (Rs) : 107.00", "Medi Dist")>
    <InlineData("Form3CMenu", "Fees Received (Rs) : 300.00", "Consultation")>
    <InlineData("CheckupReportMenu", "", "Asha Rao")>
    Public Sub TheMenuOpensAScreenThatShowsAndPrintsTodaysFigures(menuItem As String, totals As String, entry As String)
        ' The item is looked up by name through the whole menu tree of the main window, and the
        ' screen it opens is taken as the last open DoctorReport.
        FindItem(PELDEVO_DOCTOR.My.MyProject.Forms.MDIMain.MenuStrip1.Items, menuItem).PerformClick()
        Dim screen = Application.OpenForms.OfType(Of DoctorReport).Last()
        Assert.Equal(1, screen.dgacc.Rows.Count)
        Assert.Equal(totals, screen.lblTotal.Text)
        screen.chkPPreview.Checked = False
        ' Preview is turned off so the print goes straight to the captured output, whose total
        ' line repeats the label's text.
        Dim printed = Clinic.Printed(Sub() screen.cmdprint.PerformClick())
        Assert.Contains(entry, printed)
        Assert.Contains("total = " & totals, printed)
    End Sub

    <Fact>
    Public Sub ViewOpensTheCheckupOfARowOnItsTab()
        Dim screen = Clinic.Open(New CheckupReport)
        ' Switching the view to Prescription puts the prescribed medicine in the grid's last
        ' column.
        screen.cmbIn.SelectedItem = "Prescription"
        Assert.Equal("Crocin", screen.dgacc.Rows(0).Cells(screen.dgacc.Columns.Count - 1).Value)
        ' Clicking the row's first cell opens a Checkup form on its prescription tab, with the
        ' same medicine in the prescription grid.
        Dialogs.ClickCell(screen.dgacc, 0, 0)
        Dim chk = Application.OpenForms.OfType(Of Checkup).Last()
        Assert.Same(chk.TabPresc, chk.tbCheckup.SelectedTab)
        Assert.Equal("Crocin", chk.dgPrescribe.Rows(0).Cells(1).Value)
    End Sub

    ''' <summary>
    ''' Depth-first search: an item whose name matches is returned, otherwise its drop-down items
    ''' are searched; Nothing comes back when no item at any level has that name.
    ''' </summary>
    Private Function FindItem(items As ToolStripItemCollection, name As String) As ToolStripMenuItem
        For Each item In items.OfType(Of ToolStripMenuItem)()
            Dim found = If(item.Name = name, item, FindItem(item.DropDownItems, name))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Class
