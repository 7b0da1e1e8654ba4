Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Profit and Loss Account: the opening stock, the period's sales, returns, purchases and expenses
''' (net of tax and round-off, TAXINVOICE, RETURNSALES, PURCHASE, RETURNPURCHASE, EXPENSE) and the
''' closing stock, closed by the net profit or net loss. A loss of stock lowers the closing stock.
''' </summary>
Public Class ProfitAndLoss
    Protected Overrides Sub Setup()
        Cols = {"Particular|Particular", "Debit|Debit#", "Credit|Credit#"}
        Sql = "SELECT 'Opening Stock' AS Particular, " & StockValue("@FromDate") & " AS Debit, 0 AS Credit UNION ALL SELECT 'Sales' AS Particular, 0 AS Debit, ISNULL(SUM(Total-VAT-RoundOff),0) AS Credit FROM TAXINVOICE WHERE " & _
              "BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Sales Returns' AS Particular, " & _
              "ISNULL(SUM(Total-VAT-RoundOff),0) AS Debit, 0 AS Credit FROM RETURNSALES WHERE BillTime>=@FromDate AND " & _
              "BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Purchases' AS Particular, ISNULL(SUM(Total-VAT-RoundOff),0) AS " & _
              "Debit, 0 AS Credit FROM PURCHASE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 UNION ALL SELECT " & _
              "'Purchase Returns' AS Particular, 0 AS Debit, ISNULL(SUM(Total-VAT-RoundOff),0) AS Credit FROM RETURNPURCHASE " & _
              "WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Expenses' AS Particular, " & _
              "ISNULL(SUM(Total-VAT-RoundOff),0) AS Debit, 0 AS Credit FROM EXPENSE WHERE BillTime>=@FromDate AND " & _
              "BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Closing Stock' AS Particular, 0 AS Debit, " & StockValue("@ToDate") & " AS Credit"
    End Sub

    ''' <summary>The stock at cost before the date d, as Closing Stock values it: each item's opening stock and
    ''' what came in and went out before d, at the average of its opening and purchase rates.</summary>
    Private Function StockValue(ByVal d As String) As String
        Dim doc As String = "(SELECT ISNULL(SUM(TI.{2}),0) FROM {0}ITEMS TI INNER JOIN {0} T ON T.{1}=TI.{1} WHERE " & _
                            "TI.ItemCode+TI.Batch=I.ItemCode+I.Batch AND TI.UnitValue>0 AND T.Present=1 AND T.BillTime<" & d & ")"
        Dim other As String = "(SELECT ISNULL(SUM(T.UnitValue),0) FROM {0} T WHERE T.ItemCode+T.Batch=I.ItemCode+I.Batch AND " & _
                              "T.UnitValue>0 AND T.{1}<" & d & "{2})"
        Return "(SELECT ISNULL(SUM((O+P+QIn-QOut)*(CASE WHEN O+P=0 THEN PP ELSE (O*R+PV)/(O+P) END)*F),0) FROM(SELECT " & _
               "I.OStock AS O, I.ORate AS R, I.PurchasePrice AS PP, (CASE WHEN (SELECT InputVATMethod FROM FORMAT) LIKE " & _
               "'Inclusive' THEN 100.0/(100+I.VAT+I.Cess) ELSE 1 END) AS F, " & String.Format(doc, "PURCHASE", "PurchaseNumber", _
               "UnitValue") & " AS P, " & String.Format(doc, "PURCHASE", "PurchaseNumber", "Rate*TI.UnitValue") & " AS PV, " & _
               String.Format(doc, "RETURNSALES", "ReturnSalesNumber", "UnitValue") & "+" & String.Format(doc, "TRANSFERIN", _
               "TfrNumber", "UnitValue") & "+" & String.Format(other, "STOCKADJUST", "AdjustDate", " AND T.AddDeduct LIKE 'Add'") & _
               " AS QIn, " & String.Format(doc, "TAXINVOICE", "BillNumber", "UnitValue") & "+" & String.Format(doc, _
               "RETURNPURCHASE", "ReturnPurchaseNumber", "UnitValue") & "+" & String.Format(doc, "TRANSFEROUT", "TfrNumber", _
               "UnitValue") & "+" & String.Format(other, "STOCKLOSS", "LossDate", "") & "+" & String.Format(other, "STOCKADJUST", _
               "AdjustDate", " AND T.AddDeduct LIKE 'Deduct'") & " AS QOut FROM ITEMS I)X)"
    End Function

    Protected Overrides Function NewReport() As ReportClass
        Return New CrProfitStatus
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " : " & fromDate.ToString("dd MMMM yyyy") & " - " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("DebitTotal", T(1))
        rpt.SetParameterValue("CreditTotal", T(2))
    End Sub

    ''' <summary>The difference closes the account: a profit on the debit side, a loss on the credit side.</summary>
    Protected Overrides Sub AfterRows()
        If Tot(2) >= Tot(1) Then
            AddRow({"Net Profit", Tot(2) - Tot(1), 0})
        Else
            AddRow({"Net Loss", 0, Tot(1) - Tot(2)})
        End If
    End Sub
End Class
