Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Stock Movement: the quantities of the items searched for (Search by name or code) that came in
''' and went out in the period: purchases, credit notes, transfers in and stock added (in); sales,
''' debit notes, transfers out, losses and stock deducted (out); item by item, with each item's
''' running balance from its stock on the From Date.
''' </summary>
Public Class StockQtyMovement
    Protected Overrides Sub Setup()
        ' Positions matter here: AddRow reads In and Out from indexes 4 and 5 and the item key
        ' from index 6, and Params takes the totals T(4) and T(5).
        Cols = {"TDate|Date", "Particular|Particular", "RefNo|Ref. No.", "Item|Item", "QIn|In~", "QOut|Out~", "K|Balance^"}
        ' Eight sources are stacked with UNION ALL, each row carrying its quantity in QIn or in
        ' QOut, and K is ItemCode+Batch; the period runs from the From Date inclusive to the To
        ' Date exclusive. Sorting by K and then TDate feeds AddRow each item's rows together and
        ' in date order. BeforeRows rewrites this text by exact match on ">=@FromDate", "<@ToDate"
        ' and " ORDER BY K, TDate", so those fragments must stay spelled this way.
        Sql = "SELECT * FROM(SELECT T.BillTime AS TDate, 'Purchase' AS Particular, T.BillNumber AS RefNo, I.Category+' '+I.ItemSpec " & _
              "AS Item, I.UnitValue AS QIn, 0 AS QOut, I.ItemCode+I.Batch AS K FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON " & _
              "T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND " & _
              "(I.Category LIKE @Search OR I.ItemSpec LIKE @Search OR I.ItemCode LIKE @Search) UNION ALL SELECT T.BillTime AS " & _
              "TDate, 'Credit Note' AS Particular, Right(T.ReturnSalesNumber,8) AS RefNo, I.Category+' '+I.ItemSpec AS Item, " & _
              "I.UnitValue AS QIn, 0 AS QOut, I.ItemCode+I.Batch AS K FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON " & _
              "T.ReturnSalesNumber=I.ReturnSalesNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND " & _
              "(I.Category LIKE @Search OR I.ItemSpec LIKE @Search OR I.ItemCode LIKE @Search) UNION ALL SELECT T.BillTime AS " & _
              "TDate, 'Transfer In' AS Particular, Right(T.TfrNumber,8) AS RefNo, I.Category+' '+I.ItemSpec AS Item, " & _
              "I.UnitValue AS QIn, 0 AS QOut, I.ItemCode+I.Batch AS K FROM TRANSFERINITEMS I INNER JOIN TRANSFERIN T ON T.TfrNumber=I.TfrNumber WHERE " & _
              "T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (I.Category LIKE @Search OR I.ItemSpec LIKE " & _
              "@Search OR I.ItemCode LIKE @Search) UNION ALL SELECT T.BillTime AS TDate, 'Sales' AS Particular, " & _
              "T.Prefix+Right(T.BillNumber,8) AS RefNo, I.Category+' '+I.ItemSpec AS Item, 0 AS QIn, I.UnitValue AS QOut, I.ItemCode+I.Batch AS K FROM " & _
              "TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (I.Category LIKE @Search OR I.ItemSpec LIKE @Search OR I.ItemCode LIKE " & _
              "@Search) UNION ALL SELECT T.BillTime AS TDate, 'Debit Note' AS Particular, Right(T.ReturnPurchaseNumber,8) AS " & _
              "RefNo, I.Category+' '+I.ItemSpec AS Item, 0 AS QIn, I.UnitValue AS QOut, I.ItemCode+I.Batch AS K FROM RETURNPURCHASEITEMS I INNER JOIN " & _
              "RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (I.Category LIKE @Search OR I.ItemSpec LIKE @Search OR I.ItemCode LIKE " & _
              "@Search) UNION ALL SELECT T.BillTime AS TDate, 'Transfer Out' AS Particular, Right(T.TfrNumber,8) AS RefNo, " & _
              "I.Category+' '+I.ItemSpec AS Item, 0 AS QIn, I.UnitValue AS QOut, I.ItemCode+I.Batch AS K FROM TRANSFEROUTITEMS I INNER JOIN TRANSFEROUT " & _
              "T ON T.TfrNumber=I.TfrNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (I.Category " & _
              "LIKE @Search OR I.ItemSpec LIKE @Search OR I.ItemCode LIKE @Search) UNION ALL SELECT LossDate AS TDate, 'Loss of Stock' " & _
              "AS Particular, '-' AS RefNo, Category+' '+ItemSpec AS Item, 0 AS QIn, UnitValue AS QOut, ItemCode+Batch AS K FROM STOCKLOSS WHERE " & _
              "LossDate>=@FromDate AND LossDate<@ToDate AND (Category LIKE @Search OR ItemSpec LIKE @Search OR ItemCode LIKE " & _
              "@Search) UNION ALL SELECT AdjustDate AS TDate, 'Stock Adjustment' AS Particular, '-' AS RefNo, Category+' '+ItemSpec " & _
              "AS Item, (CASE WHEN AddDeduct LIKE 'Add' THEN UnitValue ELSE 0 END) AS QIn, (CASE WHEN AddDeduct LIKE 'Deduct' " & _
              "THEN UnitValue ELSE 0 END) AS QOut, ItemCode+Batch AS K FROM STOCKADJUST WHERE AdjustDate>=@FromDate AND AdjustDate<@ToDate AND " & _
              "(Category LIKE @Search OR ItemSpec LIKE @Search OR ItemCode LIKE @Search))X ORDER BY K, TDate"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crStockMovement
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " : " & fromDate.ToString("dd MMMM yyyy") & " - " & toDate.ToString("dd MMMM yyyy"))
        ' The text "Search..." in the box is labelled All Items; any other text is printed as
        ' typed.
        rpt.SetParameterValue("Item", If(txtSearch.Text.Trim = "Search...", "All Items", txtSearch.Text.Trim))
        rpt.SetParameterValue("DebitTotal", T(4))
        rpt.SetParameterValue("CreditTotal", T(5))
        ' InStock sums every final balance, including items loaded in BeforeRows that had no
        ' movement in the period; e.g. item A ending at 12 and an unmoved item B at 4 give 16.
        rpt.SetParameterValue("InStock", FormatNumber(balance.Values.Sum(), QtyDecimal))
    End Sub

    ''' <summary>
    ''' Keys are matched ignoring case, so "ab01" and "AB01" share one running balance.
    ''' </summary>
    Private balance As New Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Each item searched for starts at its stock on the From Date: its opening stock and the same
    ''' movements before that date, keyed by its code and batch (K): a document line's ItemSpec also holds its description.</summary>
    Protected Overrides Sub BeforeRows(ByVal cmd As System.Data.SqlClient.SqlCommand)
        ' Cleared first so a rerun does not start from the previous run's final balances.
        balance.Clear()
        ' @Start becomes the lower bound of the rewritten query, so it takes every movement before
        ' the From Date.
        cmd.Parameters.AddWithValue("@Start", New Date(1900, 1, 1))
        ' The movement query is reused with its window moved to 1 January 1900 up to the From
        ' Date, and its ORDER BY is dropped because SQL Server refuses one in a derived table
        ' without TOP. Its QIn-QOut rows are added to each ITEMS row's OStock and summed per K.
        ' E.g. an opening of 10, a purchase of 6 and a sale of 4 before the period give 12.
        cmd.CommandText = "SELECT K, SUM(Q) AS Q FROM(SELECT ItemCode+Batch AS K, OStock AS Q FROM ITEMS WHERE Name LIKE " & _
                          "@Search OR ItemSpec LIKE @Search OR ItemCode LIKE @Search UNION ALL SELECT K, QIn-QOut AS Q FROM(" & _
                          Sql.Replace(">=@FromDate", ">=@Start").Replace("<@ToDate", "<@FromDate").Replace(" ORDER BY K, TDate", "") & _
                          ")Y)Z GROUP BY K"
        Dim rd As System.Data.SqlClient.SqlDataReader = cmd.ExecuteReader
        While rd.Read
            ' The GROUP BY returns each K once, so plain assignment is enough.
            balance(rd("K").ToString) = rd("Q")
        End While
        ' Closed before returning so the command's connection is free for the next reader.
        rd.Close()
    End Sub

    ''' <summary>The Balance column comes in holding the line's item code and batch (K) and goes out holding
    ''' that item's running balance.</summary>
    Protected Overrides Sub AddRow(ByVal vals() As Object)
        ' Column 6 still holds K here; a key absent from the dictionary leaves q at 0, so that
        ' item's balance starts from zero.
        Dim k As String = vals(6).ToString, q As Double = 0
        balance.TryGetValue(k, q)
        ' E.g. a balance of 12 with In 0 and Out 4 becomes 8, and it is stored back for the item's
        ' next row.
        balance(k) = q + CDbl(vals(4)) - CDbl(vals(5))
        ' The key is replaced by the number, so the Balance column shows the running balance after
        ' this line.
        vals(6) = balance(k)
        MyBase.AddRow(vals)
    End Sub
End Class
