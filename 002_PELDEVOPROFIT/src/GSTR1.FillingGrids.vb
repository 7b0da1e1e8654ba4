' Fills the GSTR1 form's return grids from the sales and sales-return tables for the period
' fromDate to toDate, and keeps running totals for each grid in the form's fields. IncomeDisplayer
' opens one connection and runs its queries in turn, filling B2B and B2CL, then CDNR and CDNUR,
' then B2CS, EXEMP and HSN. Each reader is closed before the next query runs on the same
' connection. The totals fields are zeroed at the start of each run, so they describe only the
' latest fill. Distinct counts the different TINs shown in the B2B grid.
Imports System.Data.SqlClient
Partial Public Class GSTR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The report period: IncomeDisplayer reads both dates, so they must be set before it is
    ''' called.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date
    ''' <summary>
    ''' Running totals for each grid. IncomeDisplayer zeroes them and then adds to them row by row.
    ''' </summary>
    Dim b2clAmount As Double
    Dim b2clGross As Double
    Dim b2clCess As Double
    Dim b2bAmount As Double
    Dim b2bGross As Double
    Dim b2bCess As Double
    Dim b2csGross As Double
    Dim b2csCess As Double
    Dim hsnAmount As Double
    Dim hsnGross As Double
    Dim hsnIGST As Double
    Dim hsnCGST As Double
    Dim hsnSGST As Double
    Dim hsnCess As Double
    Dim b2clInvoiceCount As Int32
    Dim b2clTIN As Int32
    Dim b2bInvoiceCount As Int32
    Dim b2bTIN As Int32
    Dim cdnrAmount As Double
    Dim cdnrGross As Double
    Dim cdnrCess As Double
    Dim cdnurAmount As Double
    Dim cdnurGross As Double
    Dim cdnurCess As Double

    Private Sub IncomeDisplayer()
        Dim Con As New SqlConnection
        Dim Cmd As SqlCommand
        Dim Reader As SqlDataReader
        Dim InvoiceNumber As String
        Dim OldInvoiceNumber As String = ""
        Dim Gross As Double

        ' Zeroing first keeps a second run from adding onto the totals of the one before.
        b2clAmount = 0
        b2clGross = 0
        b2clCess = 0
        b2bAmount = 0
        b2bGross = 0
        b2bCess = 0
        b2csGross = 0
        b2csCess = 0
        hsnAmount = 0
        hsnGross = 0
        hsnIGST = 0
        hsnCGST = 0
        hsnSGST = 0
        hsnCess = 0
        b2clInvoiceCount = 0
        b2clTIN = 0
        b2bInvoiceCount = 0
        b2bTIN = 0
        cdnrAmount = 0
        cdnrGross = 0
        cdnrCess = 0
        cdnurAmount = 0
        cdnurGross = 0
        cdnurCess = 0

        Con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        Con.Open()
        Cmd = Con.CreateCommand
        ' These two parameters stay on Cmd, so every later query that reuses Cmd with new text can
        ' refer to @FromDate and @ToDate.
        Cmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' The end is exclusive and one day later, so a toDate at midnight takes in that whole day:
        ' a toDate of 31-Mar 00:00 becomes "< 01-Apr 00:00".
        Cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
        ' Returns one row per invoice and tax rate, and only for taxed items. Gross is the taxable
        ' value, Amount minus Cess and VAT, while Amount is the invoice Total, repeated on each of
        ' the invoice's rows. ORDER BY keeps an invoice's rows adjacent, which the
        ' once-per-invoice check below depends on.
        Cmd.CommandText = "SELECT T.BillNumber AS TNumber, T.Name AS Name, T.Prefix AS Prefix, T.RefNumber AS RefNumber, T.InterState AS InterState, T.POS AS POS, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS TaxPercent, ISNULL(SUM(I.Amount-I.Cess-I.VAT),0) AS Gross, ISNULL(SUM(I.Cess),0) AS CessAmount, T.Total AS Amount " &
                           "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                           "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND (T.TIN<>'' OR (T.InterState=1 AND T.Total>250000)) AND I.VATPercent<>0 AND T.Present=1 " &
                           "GROUP BY T.BillNumber, I.VATPercent, T.Prefix, T.RefNumber, T.InterState, T.POS, T.BillTime, T.Name, T.TIN, T.Total, I.Cess " &
                           "ORDER BY T.BillNumber"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        dgB2B.Rows.Clear()
        dgB2CL.Rows.Clear()
        Do While Reader.Read
            Gross = Reader("Gross")
            ' The displayed number is Prefix followed by at most the last 8 characters of the bill
            ' number. For example, Prefix "A/" and bill 123 give "A/123".
            InvoiceNumber = Reader("Prefix") & Microsoft.VisualBasic.Right(Reader("TNumber"), 8)
            ' A non-empty RefNumber replaces the built number completely.
            If Reader("RefNumber") <> "" Then InvoiceNumber = Reader("RefNumber")
            ' An inter-state row with an empty TIN whose invoice Total exceeds 250000 goes to the
            ' B2CL grid. Every other row from this query, all with a non-empty TIN, goes to B2B.
            If Reader("TIN").ToString = "" And Reader("InterState") = True And Reader("Amount") > 250000 Then
                ' The last cell holds the raw bill number. Gross here omits TriState.False, so it
                ' is formatted with digit grouping (1,234.50), while the other amounts are not
                ' grouped (1234.50).
                dgB2CL.Rows.Add("View", InvoiceNumber, Date.Parse(Reader("BillTime").ToString).ToString("dd-MMM-yyyy"), FormatNumber(Reader("Amount"), 2, , , TriState.False), Reader("POS").ToString, FormatNumber(Reader("TaxPercent"), 2, , , TriState.False), FormatNumber(Gross, 2), FormatNumber(Reader("CessAmount"), 2, , , TriState.False), "", Reader("TNumber"))
                b2clGross += Gross
                b2clCess += Reader("CessAmount")
                ' Gross and Cess are added for every rate row, but the invoice Total and the count
                ' are added only once per invoice. The branch depends only on invoice-level
                ' fields, so all of an invoice's rows fall in the same branch.
                If Reader("TNumber") <> OldInvoiceNumber Then
                    OldInvoiceNumber = Reader("TNumber")
                    b2clAmount += Reader("Amount")
                    b2clInvoiceCount += 1
                End If
            Else
                dgB2B.Rows.Add("View", Reader("TIN").ToString, Reader("Name"), InvoiceNumber, Date.Parse(Reader("BillTime").ToString).ToString("dd-MMM-yyyy"), FormatNumber(Reader("Amount"), 2, , , TriState.False), Reader("POS").ToString, "N", "Regular", "", FormatNumber(Reader("TaxPercent"), 2, , , TriState.False), FormatNumber(Gross, 2, , , TriState.False), FormatNumber(Reader("CessAmount"), 2, , , TriState.False), Reader("TNumber"))
                b2bGross += Gross
                b2bCess += Reader("CessAmount")
                If Reader("TNumber") <> OldInvoiceNumber Then
                    OldInvoiceNumber = Reader("TNumber")
                    b2bAmount += Reader("Amount")
                    b2bInvoiceCount += 1
                End If
            End If
        Loop
        Reader.Close()
        ' Column 1 of dgB2B is the TIN. Rows with TINs A, A and B give 2.
        b2bTIN = Distinct(dgB2B, 1)

        ' Same shape as the sales query, but over returns and without a TIN filter. There is no
        ' ORDER BY, so row order is whatever the server returns.
        Cmd.CommandText = "SELECT T.ReturnSalesNumber AS TNumber, T.Prefix AS Prefix, T.RefNumber AS RefNumber, T.InterState AS InterState, T.POS AS POS, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS TaxPercent, ISNULL(SUM(I.Amount-I.Cess-I.VAT),0) AS Gross, ISNULL(SUM(I.VAT),0) AS TaxAmount, ISNULL(SUM(I.Cess),0) AS CessAmount, T.Total AS Amount " &
                           "FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber " &
                           "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND I.VATPercent<>0 AND T.Present=1 " &
                           "GROUP BY T.ReturnSalesNumber, I.VATPercent, T.Prefix, T.RefNumber, T.InterState, T.POS, T.BillTime, T.Name, T.TIN, T.Total, I.Cess"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        dgCDNR.Rows.Clear()
        dgCDNUR.Rows.Clear()
        ' Reset so the first return row is never taken as a repeat of the last sales invoice.
        OldInvoiceNumber = ""
        Do While Reader.Read
            ' A credit note to a buyer with a GSTIN goes to CDNR, any other to CDNUR; its number is shown as
            ' an invoice's is, and RefNumber is the invoice it returns.
            Gross = Reader("Gross")
            InvoiceNumber = Reader("Prefix") & Microsoft.VisualBasic.Right(Reader("TNumber"), 8)
            If Reader("TIN") <> "" Then
                dgCDNR.Rows.Add("View", Reader("TIN").ToString, Reader("Name"), Reader("RefNumber").ToString, "", InvoiceNumber, Date.Parse(Reader("BillTime").ToString).ToString("dd-MMM-yyyy"), "C", "01-Sales Return", Reader("POS").ToString, FormatNumber(Reader("Amount"), 2, , , TriState.False), FormatNumber(Reader("TaxPercent"), 2, , , TriState.False), FormatNumber(Gross, 2, , , TriState.False), FormatNumber(Reader("CessAmount"), 2, , , TriState.False), "N", Reader("TNumber"))
                cdnrGross += Gross
                cdnrCess += Reader("CessAmount")
                ' The Total is added only when the bill number differs from the row just before. A
                ' note whose rate rows arrive apart would be added more than once.
                If Reader("TNumber") <> OldInvoiceNumber Then cdnrAmount += Reader("Amount")
            Else
                dgCDNUR.Rows.Add("View", "B2CL", InvoiceNumber, Date.Parse(Reader("BillTime").ToString).ToString("dd-MMM-yyyy"), "C", Reader("RefNumber").ToString, "", "01-Sales Return", Reader("POS").ToString, FormatNumber(Reader("Amount"), 2, , , TriState.False), FormatNumber(Reader("TaxPercent"), 2, , , TriState.False), FormatNumber(Gross, 2, , , TriState.False), FormatNumber(Reader("CessAmount"), 2, , , TriState.False), "N", Reader("TNumber"))
                cdnurGross += Gross
                cdnurCess += Reader("CessAmount")
                If Reader("TNumber") <> OldInvoiceNumber Then cdnurAmount += Reader("Amount")
            End If
            ' Updated after either branch, so the repeat check works across both grids.
            OldInvoiceNumber = Reader("TNumber")
        Loop
        Reader.Close()
        ' The date of the invoice returned (the cell after RefNumber): the invoice whose number as shown, its
        ' RefNumber or else Prefix and the last 8 of its number, is the credit note's RefNumber.
        Dim RefCmd As SqlCommand = Con.CreateCommand
        RefCmd.CommandText = "SELECT BillTime FROM TAXINVOICE WHERE (RefNumber<>'' AND RefNumber=@RefNumber) OR (RefNumber='' AND Prefix+RIGHT(BillNumber,8)=@RefNumber)"
        RefCmd.Parameters.AddWithValue("@RefNumber", "")
        For Each Row As DataGridViewRow In dgCDNR.Rows.Cast(Of DataGridViewRow).Concat(dgCDNUR.Rows.Cast(Of DataGridViewRow))
            ' RefNumber sits at index 3 in dgCDNR and at index 5 in dgCDNUR. The returned
            ' invoice's date goes in the empty cell just after it.
            Dim RefCell As Integer = If(Row.DataGridView Is dgCDNR, 3, 5)
            RefCmd.Parameters("@RefNumber").Value = Row.Cells(RefCell).Value.ToString
            Reader = RefCmd.ExecuteReader
            ' If no invoice matches, the cell keeps the empty string it was added with. If several
            ' match, the first row read is used.
            If Reader.Read Then Row.Cells(RefCell + 1).Value = Date.Parse(Reader("BillTime").ToString).ToString("dd-MMM-yyyy")
            Reader.Close()
        Next
        RefCmd.Dispose()

        ' B2CS covers sales with an empty TIN, except taxed inter-state invoices over 250000, which
        ' go to B2CL. Intra- and inter-state sums are unioned and then
        ' regrouped, so each POS and rate pair appears once.
        Cmd.CommandText = "SELECT POS, TaxPercent, ISNULL(SUM(Gross),0) AS Gross, ISNULL(SUM(CessAmount),0) AS CessAmount FROM " &
                          "(SELECT T.POS AS POS, I.VATPercent AS TaxPercent, ISNULL(SUM(I.Amount-I.Cess-I.VAT),0) AS Gross, ISNULL(SUM(I.Cess),0) AS CessAmount " &
                          "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.TIN='' AND T.InterState=0 AND T.Present=1 " &
                          "GROUP BY  T.POS, I.VATPercent " &
                          "UNION ALL " &
                          "SELECT T.POS AS POS, I.VATPercent AS TaxPercent, ISNULL(SUM(I.Amount-I.Cess-I.VAT),0) AS Gross, ISNULL(SUM(I.Cess),0) AS CessAmount " &
                          "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.TIN='' AND T.InterState=1 AND T.Present=1 AND (T.Total<=250000 OR I.VATPercent=0) " &
                          "GROUP BY T.POS, I.VATPercent)X " &
                          "GROUP BY POS, TaxPercent"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        dgB2CS.Rows.Clear()
        Do While Reader.Read
            ' Every B2CS row is given the type "OE". The last cell is left empty.
            dgB2CS.Rows.Add("OE", Reader("POS").ToString, FormatNumber(Reader("TaxPercent"), 2, , , TriState.False), FormatNumber(Reader("Gross"), 2, , , TriState.False), FormatNumber(Reader("CessAmount"), 2, , , TriState.False), "")
            b2csGross += Reader("Gross")
            b2csCess += Reader("CessAmount")
        Loop
        Reader.Close()

        dgEXEMP.Rows.Clear()
        ' The four EXEMP rows are added in a fixed order, and each query writes to the row at its
        ' index (0 to 3). Reordering these blocks would put the sums into the wrong rows.
        dgEXEMP.Rows.Add("Inter-State supplies to registered persons", "", "", "")
        ' Sums the full line Amount of zero-rated items only, for this row's pairing of registered
        ' buyer and inter-state sale.
        Cmd.CommandText = "SELECT ISNULL(SUM(I.Amount),0) AS Gross " &
                          "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND I.VATPercent=0 AND T.Present=1 AND T.TIN<>'' AND T.InterState=1"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        ' SUM with ISNULL always returns a single row, so Read succeeds and an empty period shows
        ' 0.00 rather than a blank.
        If Reader.Read Then dgEXEMP.Rows(0).Cells(2).Value = FormatNumber(Reader("Gross"), 2, , , TriState.False)
        Reader.Close()

        dgEXEMP.Rows.Add("Intra-State supplies to registered persons", "", "", "")
        Cmd.CommandText = "SELECT ISNULL(SUM(I.Amount),0) AS Gross " &
                          "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND I.VATPercent=0 AND T.Present=1 AND T.TIN<>'' AND T.InterState=0"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        If Reader.Read Then dgEXEMP.Rows(1).Cells(2).Value = FormatNumber(Reader("Gross"), 2, , , TriState.False)
        Reader.Close()

        dgEXEMP.Rows.Add("Inter-State supplies to unregistered persons", "", "", "")
        Cmd.CommandText = "SELECT ISNULL(SUM(I.Amount),0) AS Gross " &
                          "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND I.VATPercent=0 AND T.Present=1 AND T.TIN='' AND T.InterState=1"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        If Reader.Read Then dgEXEMP.Rows(2).Cells(2).Value = FormatNumber(Reader("Gross"), 2, , , TriState.False)
        Reader.Close()

        dgEXEMP.Rows.Add("Intra-State supplies to unregistered persons", "", "", "")
        Cmd.CommandText = "SELECT ISNULL(SUM(I.Amount),0) AS Gross " &
                          "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND I.VATPercent=0 AND T.Present=1 AND T.TIN='' AND T.InterState=0"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        If Reader.Read Then dgEXEMP.Rows(3).Cells(2).Value = FormatNumber(Reader("Gross"), 2, , , TriState.False)
        Reader.Close()

        dgHSN.Rows.Clear()
        ' Inter-state VAT is reported as IGST. Intra-state VAT is split in half between CGST and
        ' SGST, so VAT 18 gives CGST 9 and SGST 9. The outer GROUP BY merges an item sold both
        ' ways into one row, which carries IGST as well as CGST and SGST.
        Cmd.CommandText = "SELECT HSN, Category, ItemSpec, Unit, ISNULL(SUM(QtyTot),0) AS QtyTot, ISNULL(SUM(Gross),0) AS Gross, ISNULL(SUM(Amount),0) AS Amount, ISNULL(SUM(IGST),0) AS IGST, ISNULL(SUM(CGST),0) AS CGST, ISNULL(SUM(SGST),0) AS SGST, ISNULL(SUM(Cess),0) AS Cess FROM " &
                              "(SELECT I.HSN AS HSN, I.Category AS Category, I.ItemSpec AS ItemSpec, I.Unit AS Unit, ISNULL(SUM(I.Qty),0) AS QtyTot, ISNULL(SUM(I.Amount-I.Cess-I.VAT),0) AS Gross, ISNULL(SUM(I.Amount),0) AS Amount, ISNULL(SUM(I.VAT),0) AS IGST, 0 AS CGST, 0 AS SGST, ISNULL(SUM(I.Cess),0) AS Cess " &
                              "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                              "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.InterState=1 " &
                              "GROUP BY I.HSN, I.Category, I.ItemSpec, I.Unit " &
                              "UNION ALL " &
                              "SELECT I.HSN AS HSN, I.Category AS Category, I.ItemSpec AS ItemSpec, I.Unit AS Unit, ISNULL(SUM(I.Qty),0) AS QtyTot, ISNULL(SUM(I.Amount-I.Cess-I.VAT),0) AS Gross, ISNULL(SUM(I.Amount),0) AS Amount, 0 AS IGST, ISNULL(SUM(I.VAT/2),0) AS CGST, ISNULL(SUM(I.VAT/2),0) AS SGST, ISNULL(SUM(I.Cess),0) AS Cess " &
                              "FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber " &
                              "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.InterState=0 " &
                              "GROUP BY I.HSN, I.Category, I.ItemSpec, I.Unit)X " &
                              "GROUP BY HSN, Category, ItemSpec, Unit " &
                              "ORDER BY HSN, Category, ItemSpec"
        Reader = Cmd.ExecuteReader
        Cmd.Dispose()
        Do While Reader.Read
            ' Category and ItemSpec are trimmed and joined with a space to make the description.
            ' These amounts use the default grouped format.
            dgHSN.Rows.Add(Reader("HSN"), Reader("Category").ToString.Trim & " " & Reader("ItemSpec").ToString.Trim, Reader("Unit"), FormatNumber(Reader("QtyTot"), 2), FormatNumber(Reader("Amount"), 2), FormatNumber(Reader("Gross"), 2), FormatNumber(Reader("IGST"), 2), FormatNumber(Reader("CGST"), 2), FormatNumber(Reader("SGST"), 2), FormatNumber(Reader("Cess"), 2))
            hsnGross += Reader("Gross")
            hsnAmount += Reader("Amount")
            hsnIGST += Reader("IGST")
            hsnCGST += Reader("CGST")
            hsnSGST += Reader("SGST")
            hsnCess += Reader("Cess")
        Loop
        Reader.Close()

        ' Every reader has been closed by this point, and closing the connection releases it.
        Con.Close()
    End Sub

    ''' <summary>How many different texts, blanks left out, a grid holds in column col.</summary>
    Private Function Distinct(ByVal grid As DataGridView, ByVal col As Integer) As Integer
        ' Blank cells are dropped before counting. For example, the values "X", "", "X" and "Y"
        ' give 2.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(col).Value.ToString).Where(Function(v) v <> "").Distinct.Count
    End Function

End Class
