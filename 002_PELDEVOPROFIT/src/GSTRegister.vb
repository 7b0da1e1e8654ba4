' Builds a monthly GST register: for the month starting at the chosen date it totals purchases,
' sales returns, tax invoices and purchase returns, grouped by tax percent and by cess percent.
' The results fill two grids, their footer totals and summary labels. Purchases and sales returns
' count as input tax; invoices and purchase returns count as output tax. Printing does not query
' again: it copies the grids, footers and labels, so VATDisplayer must have run first (Load runs
' it). The currency text that currncy reads at load is shared by the headers and the report.
Imports System.Data.SqlClient
Imports DGVfooter_Basic

Public Class GSTRegister
    Dim ExpLoc As String
    ''' <summary>
    ''' Currency text from the first FORMAT row, set by currncy and used in column headers and the
    ''' report's "cur" parameter; it stays Nothing if FORMAT has no rows.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Totals row under dgGST whose cells 1 to 8 match the grid's numeric columns; VATDisplayer
    ''' writes them itself because AutoCalc is turned off.
    ''' </summary>
    Private footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    ''' <summary>
    ''' Totals row under dgCess, cells 1 to 4, filled by the second half of VATDisplayer.
    ''' </summary>
    Private CessFooter As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Escape closes the form and Ctrl+P goes through the print button's handler; the modifier test
    ''' is an exact match, so Ctrl+Shift+P does not print.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters: the footers must exist before VATDisplayer writes totals into them. dtFrom is
    ''' set to day 1 of the current month, so the first display covers exactly the current calendar
    ''' month.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        InitializeFooter()
        currncy()
        dtFrom.Value = "1-" & MonthName(Today.Month, False) & "-" & Year(Today)
        VATDisplayer()
    End Sub
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgGST)
        With footer
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 192) '...REFRESHING PROBS WHEN BOUND TO DATASORCE
            .DefaultCellStyle.ForeColor = Color.Black
            ' Cell 0 is the percent column and stays blank in the totals row; cells 1 to 8 start
            ' at "0.00" so the print path can read them even when no data rows exist.
            .Rows(0).Cells(0).Value = ""
            For f = 1 To 8
                .Rows(0).Cells(f).Value = "0.00"
                .Columns(f).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            .Height = 40
        End With


        CessFooter = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgCess)
        With CessFooter
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 192) '...REFRESHING PROBS WHEN BOUND TO DATASORCE
            .DefaultCellStyle.ForeColor = Color.Black
            .Rows(0).Cells(0).Value = ""
            For f = 1 To 4
                .Rows(0).Cells(f).Value = "0.00"
                .Columns(f).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            .Height = 40
        End With
    End Sub
    ''' <summary>
    ''' Reads only the first FORMAT row for the currency text and writes it into every money column
    ''' header of both grids and the summary labels.
    ''' </summary>
    Private Sub currncy()
        Dim con As New SqlConnection

        '----------connection

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"

        con.Open()
        Dim cmd1 As SqlCommand = con.CreateCommand
        cmd1.CommandText = "SELECT * FROM FORMAT"
        Dim dr1 As SqlDataReader = cmd1.ExecuteReader
        cmd1.Dispose()

        ' If FORMAT is empty, cr keeps its earlier value and the headers show an empty "()".
        If dr1.Read Then
            cr = dr1.Item("Currency").ToString
        End If
        dr1.Close()
        con.Close()
        ' A doubled ampersand shows as one "&" in a WinForms label instead of marking a mnemonic
        ' key.
        lblTotBar2.Text = "Input && Output Total(" & cr & ") :"
        lblTotBar3.Text = "GST Payable(" & cr & ") :"
        dgGSTHead.Columns(1).HeaderText = "INPUT Tax(" & cr & ")"
        dgGSTHead.Columns(2).HeaderText = "OUTPUT Tax(" & cr & ")"
        ' Columns 1 to 4 are the input side (taxable value, IGST, CGST, SGST) and 5 to 8 the
        ' output side; dgCess uses 1 and 2 for input and 3 and 4 for output.
        dgGST.Columns(1).HeaderText = "Taxable Value(" & cr & ")"
        dgGST.Columns(2).HeaderText = "IGST(" & cr & ")"
        dgGST.Columns(3).HeaderText = "CGST(" & cr & ")"
        dgGST.Columns(4).HeaderText = "SGST(" & cr & ")"
        dgGST.Columns(5).HeaderText = "Taxable Value(" & cr & ")"
        dgGST.Columns(6).HeaderText = "IGST(" & cr & ")"
        dgGST.Columns(7).HeaderText = "CGST(" & cr & ")"
        dgGST.Columns(8).HeaderText = "SGST(" & cr & ")"
        dgCessHead.Columns(1).HeaderText = "INPUT Tax(" & cr & ")"
        dgCessHead.Columns(2).HeaderText = "OUTPUT Tax(" & cr & ")"
        dgCess.Columns(1).HeaderText = "Taxable Value(" & cr & ")"
        dgCess.Columns(2).HeaderText = "Cess(" & cr & ")"
        dgCess.Columns(3).HeaderText = "Taxable Value(" & cr & ")"
        dgCess.Columns(4).HeaderText = "Cess(" & cr & ")"

    End Sub
    ''' <summary>
    ''' Runs two grouped queries on one open connection: GST by VATPercent into dgGST and footer,
    ''' then cess by CessPercent into dgCess and CessFooter. Each grid row and footer total is a
    ''' formatted string, but the sums are built from the raw reader values.
    ''' </summary>
    Private Sub VATDisplayer()
        Dim con As New SqlConnection
        Dim inIGST As Double = 0
        Dim inCGST As Double = 0
        Dim inSGST As Double = 0
        Dim outIGST As Double = 0
        Dim outCGST As Double = 0
        Dim outSGST As Double = 0
        Dim inCess As Double = 0
        Dim outCess As Double = 0
        Dim inGSTTot As Double = 0
        Dim outGSTTot As Double = 0
        '----------connection

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"

        con.Open()
        Dim cmd1 As SqlCommand = con.CreateCommand
        ' The range is half-open: BillTime from @from up to but not including one month later.
        ' Picking the 15th of a month covers the 15th up to the 15th of the next month. Both
        ' queries reuse these two parameters.
        cmd1.Parameters.AddWithValue("@from", dtFrom.Value)
        cmd1.Parameters.AddWithValue("@to", dtFrom.Value.AddMonths(1))
        Dim s1 As String
        ' The outer query sums the union of all four document kinds per VATPercent, so one rate
        ' that occurs in both purchases and sales yields one row.
        s1 = "SELECT VATPercent, SUM(inTOT) AS inTOT, SUM(outTOT) AS outTOT, SUM(inIGST) AS inIGST, SUM(inCGST) AS inCGST, SUM(inSGST) AS inSGST, SUM(outIGST) AS outIGST, SUM(outCGST) AS outCGST, SUM(outSGST) AS outSGST FROM("
        ' Every branch returns the same ten columns in the same order so UNION ALL lines them up.
        ' Inter-state lines put the whole VAT into IGST; other lines split it evenly, so 18.00 VAT
        ' becomes CGST 9.00 and SGST 9.00. Only rows with Present=1 are counted.
        Dim t As String = "SELECT P.PurchaseNumber, PI.VATPercent AS VATPercent, (PI.Rate*PI.Qty)-PI.Discount AS inTOT, 0 AS outTOT, (CASE WHEN P.InterState=1 THEN PI.VAT ELSE 0 END) AS inIGST, (CASE WHEN P.InterState=1 THEN 0 ELSE (PI.VAT/2) END) AS inCGST, (CASE WHEN P.InterState=1 THEN 0 ELSE (PI.VAT/2) END) AS inSGST, 0 AS outIGST, 0 AS outCGST, 0 AS outSGST FROM PURCHASEITEMS PI INNER JOIN PURCHASE P ON P.PurchaseNumber=PI.PurchaseNumber WHERE P.BillTime >=@from AND P.BillTime <@to AND P.Present=1 UNION ALL "
        ' Sales returns are counted on the input side, alongside purchases.
        Dim t0 As String = "SELECT SR.ReturnSalesNumber, SRI.VATPercent AS VATPercent, (SRI.Rate*SRI.Qty)-SRI.Discount AS inTOT, 0 AS outTOT, (CASE WHEN SR.InterState=1 THEN SRI.VAT ELSE 0 END) AS inIGST, (CASE WHEN SR.InterState=1 THEN 0 ELSE (SRI.VAT/2) END) AS inCGST, (CASE WHEN SR.InterState=1 THEN 0 ELSE (SRI.VAT/2) END) AS inSGST, 0 AS outIGST, 0 AS outCGST, 0 AS outSGST FROM RETURNSALESITEMS SRI INNER JOIN RETURNSALES SR ON SR.ReturnSalesNumber=SRI.ReturnSalesNumber WHERE SR.BillTime >=@from AND SR.BillTime <@to AND SR.Present=1 UNION ALL "
        Dim t1 As String = "SELECT S.BillNumber, SI.VATPercent AS VATPercent, 0 AS inTOT, (SI.Rate*SI.Qty)-SI.Discount AS outTOT, 0 AS inIGST, 0 AS inCGST, 0 AS inSGST, (CASE WHEN S.InterState=1 THEN SI.VAT ELSE 0 END) AS outIGST, (CASE WHEN S.InterState=1 THEN 0 ELSE (SI.VAT/2) END) AS outCGST, (CASE WHEN S.InterState=1 THEN 0 ELSE (SI.VAT/2) END) AS outSGST FROM TAXINVOICEITEMS SI INNER JOIN TAXINVOICE S ON S.BillNumber=SI.BillNumber WHERE S.BillTime >=@from AND S.BillTime <@to AND S.Present=1 UNION ALL "
        ' Purchase returns are counted on the output side, alongside invoices; this is the last
        ' branch, so it has no trailing UNION ALL.
        Dim t3 As String = "SELECT PR.ReturnPurchaseNumber, PRI.VATPercent AS VATPercent, 0 AS inTOT, (PRI.Rate*PRI.Qty)-PRI.Discount AS outTOT, 0 AS inIGST, 0 AS inCGST, 0 AS inSGST, (CASE WHEN PR.InterState=1 THEN PRI.VAT ELSE 0 END) AS outIGST, (CASE WHEN PR.InterState=1 THEN 0 ELSE (PRI.VAT/2) END) AS outCGST, (CASE WHEN PR.InterState=1 THEN 0 ELSE (PRI.VAT/2) END) AS outSGST FROM RETURNPURCHASEITEMS PRI INNER JOIN RETURNPURCHASE PR ON PR.ReturnPurchaseNumber=PRI.ReturnPurchaseNumber WHERE PR.BillTime >=@from AND PR.BillTime <@to AND PR.Present=1 "
        ' SQL Server requires an alias, here X, on the derived table before it can be grouped.
        Dim t4 As String = ")X GROUP BY VATPercent"

        cmd1.CommandText = s1 & t & t0 & t1 & t3 & t4

        Dim dr1 As SqlDataReader = cmd1.ExecuteReader
        cmd1.Dispose()
        'PREPARING
        'OPERATION
        dgGST.Rows.Clear()
        While dr1.Read
            ' Totals are added from the unformatted reader values, so the rounding done by
            ' FormatNumber for display does not build up in the sums.
            dgGST.Rows.Add(FormatNumber(dr1.Item("VATPercent"), 2), FormatNumber(dr1.Item("inTOT"), 2), FormatNumber(dr1.Item("inIGST"), 2), FormatNumber(dr1.Item("inCGST"), 2), FormatNumber(dr1.Item("inSGST"), 2), FormatNumber(dr1.Item("outTOT"), 2), FormatNumber(dr1.Item("outIGST"), 2), FormatNumber(dr1.Item("outCGST"), 2), FormatNumber(dr1.Item("outSGST"), 2))
            inIGST = inIGST + dr1.Item("inIGST")
            inCGST = inCGST + dr1.Item("inCGST")
            inSGST = inSGST + dr1.Item("inSGST")
            outIGST = outIGST + dr1.Item("outIGST")
            outCGST = outCGST + dr1.Item("outCGST")
            outSGST = outSGST + dr1.Item("outSGST")
            inGSTTot = inGSTTot + dr1.Item("inTOT")
            outGSTTot = outGSTTot + dr1.Item("outTOT")
        End While
        With footer.Rows(0)
            .Cells(1).Value = FormatNumber(inGSTTot, 2)
            .Cells(2).Value = FormatNumber(inIGST, 2)
            .Cells(3).Value = FormatNumber(inCGST, 2)
            .Cells(4).Value = FormatNumber(inSGST, 2)
            .Cells(5).Value = FormatNumber(outGSTTot, 2)
            .Cells(6).Value = FormatNumber(outIGST, 2)
            .Cells(7).Value = FormatNumber(outCGST, 2)
            .Cells(8).Value = FormatNumber(outSGST, 2)
        End With
        ' The difference is output minus input, matching the "GST Payable" label: output 1,800.00
        ' and input 1,200.00 give 600.00, and a negative result means input exceeds output.
        lblInGST.Text = FormatNumber(inIGST + inCGST + inSGST, 2)
        lblOutGST.Text = FormatNumber(outIGST + outCGST + outSGST, 2)
        lblDifference.Text = FormatNumber(outIGST + outCGST + outSGST - (inIGST + inCGST + inSGST), 2)
        ' The first reader must be closed before the second ExecuteReader, because a SqlConnection
        ' without MARS allows only one open reader at a time.
        dr1.Close()

        ' The cess query reads the same four sources, but cess is taken as stored, with no
        ' inter-state split.
        s1 = "SELECT CessPercent, SUM(inTOT) AS inTOT, SUM(outTOT) AS outTOT, SUM(inCess) AS inCess, SUM(outCess) AS outCess FROM("
        t = "SELECT P.PurchaseNumber, PI.CessPercent AS CessPercent, (PI.Rate*PI.Qty)-PI.Discount AS inTOT, 0 AS outTOT, PI.Cess AS inCess, 0 AS outCess FROM PURCHASEITEMS PI INNER JOIN PURCHASE P ON P.PurchaseNumber=PI.PurchaseNumber WHERE P.BillTime >=@from AND P.BillTime <@to AND P.Present=1 UNION ALL "
        t0 = "SELECT SR.ReturnSalesNumber, SRI.CessPercent AS CessPercent, (SRI.Rate*SRI.Qty)-SRI.Discount AS inTOT, 0 AS outTOT, SRI.Cess AS inCess, 0 AS outCess FROM RETURNSALESITEMS SRI INNER JOIN RETURNSALES SR ON SR.ReturnSalesNumber=SRI.ReturnSalesNumber WHERE SR.BillTime >=@from AND SR.BillTime <@to AND SR.Present=1 UNION ALL "
        t1 = "SELECT S.BillNumber, SI.CessPercent AS CessPercent, 0 AS inTOT, (SI.Rate*SI.Qty)-SI.Discount AS outTOT, 0 AS inCess, SI.Cess AS outCess FROM TAXINVOICEITEMS SI INNER JOIN TAXINVOICE S ON S.BillNumber=SI.BillNumber WHERE S.BillTime >=@from AND S.BillTime <@to AND S.Present=1 UNION ALL "
        t3 = "SELECT PR.ReturnPurchaseNumber, PRI.CessPercent AS CessPercent, 0 AS inTOT, (PRI.Rate*PRI.Qty)-PRI.Discount AS outTOT, 0 AS inCess, PRI.Cess AS outCess FROM RETURNPURCHASEITEMS PRI INNER JOIN RETURNPURCHASE PR ON PR.ReturnPurchaseNumber=PRI.ReturnPurchaseNumber WHERE PR.BillTime >=@from AND PR.BillTime <@to AND PR.Present=1 "
        t4 = ")X GROUP BY CessPercent"
        cmd1.CommandText = s1 & t & t0 & t1 & t3 & t4

        dr1 = cmd1.ExecuteReader
        cmd1.Dispose()
        'PREPARING
        'OPERATION
        dgCess.Rows.Clear()
        ' The taxable totals are reused for the cess grid, so they are reset here; inCess and
        ' outCess are still at their initial 0.
        inGSTTot = 0
        outGSTTot = 0
        While dr1.Read
            dgCess.Rows.Add(FormatNumber(dr1.Item("CessPercent"), 2), FormatNumber(dr1.Item("inTOT"), 2), FormatNumber(dr1.Item("inCess"), 2), FormatNumber(dr1.Item("outTOT"), 2), FormatNumber(dr1.Item("outCess"), 2))
            inCess = inCess + dr1.Item("inCess")
            outCess = outCess + dr1.Item("outCess")
            inGSTTot = inGSTTot + dr1.Item("inTOT")
            outGSTTot = outGSTTot + dr1.Item("outTOT")
        End While
        With CessFooter.Rows(0)
            .Cells(1).Value = FormatNumber(inGSTTot, 2)
            .Cells(2).Value = FormatNumber(inCess, 2)
            .Cells(3).Value = FormatNumber(outGSTTot, 2)
            .Cells(4).Value = FormatNumber(outCess, 2)
        End With
        lblCessInTot.Text = FormatNumber(inCess, 2)
        lblCessOutTot.Text = FormatNumber(outCess, 2)
        ' The cess difference is also output minus input and is added to the GST difference when
        ' printing.
        lblcessDifference.Text = FormatNumber(outCess - inCess, 2)
        dr1.Close()
        con.Close()


    End Sub
    ''' <summary>
    ''' Reads print settings from FORMATPRINT, flattens both grids into an 11-column DataTable,
    ''' passes footer and label totals as parameters to crGSTReg, and shows it modally in PrintBill.
    ''' </summary>
    Private Sub printer()

        Dim constr As String = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"

        Dim dt As New DataTable
        Dim con As New SqlConnection
        con.ConnectionString = constr
        Dim l1 As String, l2 As String, l3 As String, l4 As String, l5 As String
        Dim dr As SqlDataReader
        Dim reportsize As String
        Dim cmd As SqlCommand

        con.Open()

        cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' Expects FORMATPRINT to hold at least one row; only the first row is used.
        dr.Read()
        ' Header lines H1 to H5 are printed only when HeaderReport is 1; otherwise the five line
        ' parameters get empty strings.
        If dr.Item("HeaderReport") = 1 Then
            l1 = dr.Item("H1").ToString
            l2 = dr.Item("H2").ToString
            l3 = dr.Item("H3").ToString
            l4 = dr.Item("H4").ToString
            l5 = dr.Item("H5").ToString

        Else
            l1 = ""
            l2 = ""
            l3 = ""
            l4 = ""
            l5 = ""

        End If
        reportsize = dr.Item("ReportSize")

        dr.Close()
        con.Close()

        With dt
            ' GST rows use Field0 for the percent, Field1 to Field4 for input values and Field6 to
            ' Field9 for output values. Cess rows use Field0, Field1 (input taxable), Field5
            ' (input cess), Field6 (output taxable) and Field10 (output cess). Columns unused by a
            ' row kind are filled with "".
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
            .Columns.Add("Field7")
            .Columns.Add("Field8")
            .Columns.Add("Field9")
            .Columns.Add("Field10")
        End With
        For Each row1 As DataGridViewRow In dgGST.Rows
            ' Rows whose first cell is empty are skipped, so only rows added by VATDisplayer reach
            ' the report.
            If Not IsNothing(row1.Cells(0).Value) Then
                dt.Rows.Add(row1.Cells(0).Value.ToString, row1.Cells(1).Value.ToString, row1.Cells(2).Value.ToString, row1.Cells(3).Value.ToString, row1.Cells(4).Value.ToString, "", row1.Cells(5).Value.ToString, row1.Cells(6).Value.ToString, row1.Cells(7).Value.ToString, row1.Cells(8).Value.ToString, "")
            End If
        Next
        ' An empty DataTable row separates the GST block from the cess block.
        If dgCess.Rows.Count > 0 Then
            dt.Rows.Add()
        End If
        For Each row1 As DataGridViewRow In dgCess.Rows
            If Not IsNothing(row1.Cells(0).Value) Then
                dt.Rows.Add(row1.Cells(0).Value.ToString, row1.Cells(1).Value.ToString, "", "", "", row1.Cells(2).Value.ToString, row1.Cells(3).Value.ToString, "", "", "", row1.Cells(4).Value.ToString)
            End If
        Next
        Dim report As New crGSTReg
        report.SetDataSource(dt)
        report.SetParameterValue("line1", l1)
        report.SetParameterValue("line2", l2)
        report.SetParameterValue("line3", l3)
        report.SetParameterValue("line4", l4)
        report.SetParameterValue("line5", l5)
        ' The period is a single month named from dtFrom, so todate is left blank.
        report.SetParameterValue("fromdate", "Period : " & dtFrom.Value.ToString("MMMM yyyy"))
        report.SetParameterValue("todate", "")
        report.SetParameterValue("BillType", lblhead.Text.Trim)

        ' These totals come from the footers as last filled by VATDisplayer; changing dtFrom
        ' without generating again prints the previous period's figures under the new period
        ' title.
        report.SetParameterValue("inGross", footer.Rows(0).Cells(1).Value.ToString)
        report.SetParameterValue("inIGST", footer.Rows(0).Cells(2).Value.ToString)
        report.SetParameterValue("inCGST", footer.Rows(0).Cells(3).Value.ToString)
        report.SetParameterValue("inSGST", footer.Rows(0).Cells(4).Value.ToString)
        report.SetParameterValue("inCess", CessFooter.Rows(0).Cells(2).Value.ToString)
        report.SetParameterValue("outGross", footer.Rows(0).Cells(5).Value.ToString)
        report.SetParameterValue("outIGST", footer.Rows(0).Cells(6).Value.ToString)
        report.SetParameterValue("outCGST", footer.Rows(0).Cells(7).Value.ToString)
        report.SetParameterValue("outSGST", footer.Rows(0).Cells(8).Value.ToString)
        report.SetParameterValue("outCess", CessFooter.Rows(0).Cells(4).Value.ToString)
        report.SetParameterValue("cur", cr)
        ' The labels hold text with thousands separators, and Val stops at the first comma, so
        ' commas are removed first: "1,234.50" would read as 1, but "1234.50" reads as 1234.5.
        report.SetParameterValue("inputTotal", FormatNumber((Val(lblInGST.Text.Trim.Replace(",", "")) + Val(lblCessInTot.Text.Trim.Replace(",", ""))), 2))
        report.SetParameterValue("outputTotal", FormatNumber((Val(lblOutGST.Text.Trim.Replace(",", "")) + Val(lblCessOutTot.Text.Trim.Replace(",", ""))), 2))
        ' The grand payable is the GST difference plus the cess difference, both taken back from
        ' their labels.
        report.SetParameterValue("GSTTotal", FormatNumber((Val(lblDifference.Text.Trim.Replace(",", "")) + Val(lblcessDifference.Text.Trim.Replace(",", ""))), 2))
        ' "A6" maps to the C6 envelope size; any other ReportSize value leaves the report's own
        ' paper size unchanged.
        If reportsize = "A4" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf reportsize = "A5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf reportsize = "A6" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf reportsize = "B5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf reportsize = "Default" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If


        '---------->> REPORT VIEWER
        PrintBill.crvbill.ReportSource = report
        ' ShowDialog blocks until the viewer is closed, so the viewer and report are disposed only
        ' after the user is done with them.
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        report.Close()
        report.Dispose()

    End Sub
    Private Sub cmdprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()


    End Sub

    ''' <summary>
    ''' Pressing Enter in the date picker regenerates the register; Handled stops the key from being
    ''' processed further.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both grids, footers and labels for the month starting at the current dtFrom.
    ''' </summary>
    Private Sub cmdGen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        VATDisplayer()
    End Sub
End Class
