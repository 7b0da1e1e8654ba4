' Fills the purchase-return form's item-picker grid from the ITEMS and FEES tables, and adds items
' found by exact code or barcode straight to the bill. loader searches items and fees by text,
' works out per-unit discount, tax and cess for the chosen VAT method, and fills each row's unit
' drop-down through UnitAdder. loaderBarcode adds a single code or barcode match to dgbill, dgAdd
' and the footer totals, and hands the text to loader when it matches a search entry, no item or
' several items. SNoLoader renumbers bill rows and sets rwCnt, which loaderBarcode reads right
' after calling it. RateInclusive derives a per-unit price from the current picker row.
Imports System.Data.SqlClient
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgItem from scratch: matching items first, then matching fees, then a single
    ''' placeholder row if nothing matched; when Typed is False, focus moves into the grid.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)
        Dim DiscountPercent As Double
        Dim DiscountAmount, Rate, PurchasePriceWOVat, PurchasePrice, Total, Tax, VAT, Cess, Total1, Tax1, Cess1, DisAmount As Double

        ' Under COT no tax is entered or computed: VAT and Cess are never read from the row, so
        ' they keep their initial 0.
        If cmbVATMethod.Text = "COT" Then
            colItemTax.ReadOnly = True
            Tax = 0
        Else
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        End If
        Dim cnInvItems As New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'") 'Connection
        cnInvItems.Open()
        Dim cmdItems As SqlCommand 'Command
        cmdItems = cnInvItems.CreateCommand

        ' Runs before dgItem is cleared, so it still sees the previous search's rows.
        SNoLoader()

        Dim myReaderItems As SqlDataReader
        dgItem.Rows.Clear()

        Dim ShowStock As String
        ' With the box unchecked, items whose Stock plus OStock sums to zero are left out.
        If chkShowZeroStock.Checked = True Then
            ShowStock = ""
        Else
            ShowStock = " AND (Stock+OStock)<>0 "
        End If

        ' Name plus spec is a substring match, but ItemCode and BarCode get no added wildcards, so
        ' they match the whole value unless the typed text holds wildcards itself. Names starting
        ' with the text sort first.
        cmdItems.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" & ShowStock & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC" 'SQL COMMAND
        ' A null name becomes empty, and the pattern '%' + '' + '%' then matches every name.
        cmdItems.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
        myReaderItems = cmdItems.ExecuteReader
        cmdItems.Dispose()

        While myReaderItems.Read

            PurchasePrice = myReaderItems.Item("PurchasePrice")
            If cmbVATMethod.Text <> "COT" Then
                VAT = myReaderItems.Item("VAT")
                Cess = myReaderItems.Item("Cess")
            End If
            Rate = PurchasePrice
            ' Inclusive strips VAT out of the stored price first: price 118 with VAT 18 gives 100,
            ' a 10 percent discount gives 10, net 90, tax 16.2, cess at 1 percent 0.9, total
            ' 107.1. Cess is not stripped.
            If cmbVATMethod.Text = "Inclusive" Then
                PurchasePrice = (100 * PurchasePrice) / (100 + VAT)
                DiscountPercent = (PurchasePrice * myReaderItems.Item("DiscountPercent")) / 100
            Else
                DiscountPercent = (PurchasePrice * myReaderItems.Item("DiscountPercent")) / 100
            End If
            PurchasePriceWOVat = PurchasePrice - DiscountPercent
            Tax1 = (PurchasePriceWOVat * VAT) / 100
            Cess1 = (PurchasePriceWOVat * Cess) / 100
            Total1 = PurchasePriceWOVat + Tax1 + Cess1

            ' Columns: 6 quantity, 7 unit, 8 the stored price (118 in the example, before VAT
            ' removal), 10 discount amount, 11 net, 13 tax, 15 cess, 16 total; 19 and 20 keep the
            ' raw discount percent and price.
            dgItem.Rows.Add("Add", myReaderItems.Item("ItemCode").ToString, myReaderItems.Item("Name").ToString, myReaderItems.Item("ItemSpec").ToString, myReaderItems.Item("Batch").ToString, myReaderItems.Item("HSN").ToString, FormatNumber(1, QtyDecimal), "", FormatNumber(Rate, PRD), FormatNumber(myReaderItems.Item("DiscountPercent"), 2), FormatNumber(DiscountPercent, PRD), FormatNumber(PurchasePriceWOVat, PRD), FormatNumber(VAT, 2), FormatNumber(Tax1, PRD), FormatNumber(Cess, 2), FormatNumber(Cess1, PRD), FormatNumber(Total1, PRD), "1", 0, myReaderItems.Item("DiscountPercent"), myReaderItems.Item("PurchasePrice")) 'GRID TO ABOVE
            ' Column 7 is a combo cell; it starts with only the item's own unit, and UnitAdder
            ' adds the rest below.
            Dim cb As New DataGridViewComboBoxCell
            cb = Me.dgItem.Rows(Me.dgItem.Rows.Count - 1).Cells(7)
            cb.Items.Add(myReaderItems.Item("Unit"))
            cb.Value = myReaderItems.Item("Unit")

        End While
        myReaderItems.Close()

        ' At this point only item rows exist, so column 1 always holds an item code.
        For rwItemCount As Integer = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(rwItemCount).Cells(1).Value.ToString, rwItemCount)
        Next
        ' The same command is reused, so the @ItemName parameter added above still applies.
        cmdItems.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @ItemName + '%' ORDER BY Name ASC" 'SQL COMMAND
        myReaderItems = cmdItems.ExecuteReader
        cmdItems.Dispose()


        ' Declared outside the loop, so under COT VatP stays 0 for every fee.
        Dim TotalP As Double
        Dim VatP As Double
        Dim TotalWOVat1 As Double
        Dim Total2 As Double
        Dim Tax2 As Double

        While myReaderItems.Read

            Rate = myReaderItems.Item("Rate")
            PurchasePrice = myReaderItems.Item("Rate")
            If cmbVATMethod.Text <> "COT" Then
                VatP = myReaderItems.Item("VAT")
            End If
            TotalP = PurchasePrice
            ' A fee rate of 118 at 18 percent VAT gives 100 net and 18 tax, total 118. Fees get no
            ' discount or cess.
            If cmbVATMethod.Text = "Inclusive" Then
                TotalP = (100 * TotalP) / (100 + VatP)
            End If
            Tax2 = (TotalP * VatP) / 100
            Total = TotalP + Tax2


            ' Fee rows have an empty item code and "0" in column 17 where items have "1"; column
            ' 11 is formatted with default digits.
            dgItem.Rows.Add("Add", "", myReaderItems.Item("Name").ToString, "", "", myReaderItems.Item("HSN").ToString, FormatNumber(1, QtyDecimal), myReaderItems.Item("Unit"), FormatNumber(PurchasePrice, PRD), "0.00", "0.00", FormatNumber(Total - Tax2, -1), FormatNumber(VatP, PRD), FormatNumber(Tax2, PRD), "0.00", "0.00", FormatNumber(Total, PRD), "0", 0, "0.00", myReaderItems.Item("Rate")) 'GRID TO ABOVE
            Dim cb1 As New DataGridViewComboBoxCell
            cb1 = Me.dgItem.Rows(Me.dgItem.Rows.Count - 1).Cells(7)
            cb1.Items.Add(myReaderItems.Item("Unit"))
            cb1.Value = myReaderItems.Item("Unit")

            ' Fee rows are painted light blue across columns 0 to 18 to set them apart from items.
            Dim Row As DataGridViewRow = dgItem.Rows(dgItem.RowCount - 1)
            For k As Integer = 0 To 18
                Row.Cells(k).Style.BackColor = Color.LightSkyBlue
            Next
        End While
        myReaderItems.Close()

        cnInvItems.Close()

        ' The placeholder shows the searched text between dashes, with zero amounts, and is
        ' painted light green.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" & ItemName & "-", "", "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", 0, "0.00", "0.00")
            Dim cb2 As New DataGridViewComboBoxCell
            cb2 = Me.dgItem.Rows(Me.dgItem.Rows.Count - 1).Cells(7)
            cb2.Items.Add("-")
            cb2.Value = "-"
            Dim Row As DataGridViewRow = dgItem.Rows(dgItem.RowCount - 1)
            For k As Integer = 0 To 18
                Row.Cells(k).Style.BackColor = Color.LightGreen
            Next
        End If

        ' Row 0 always exists here because of the placeholder, so the cursor lands on quantity, or
        ' on total when BoolQtyOnRate is set.
        If Typed = False Then
            dgItem.Focus()
            If BoolQtyOnRate = False Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                dgItem.CurrentCell = dgItem.Rows(0).Cells(16)
            End If

        End If


    End Sub
    ''' <summary>
    ''' Appends every UNITS entry for the item code to the unit drop-down of picker row id, using
    ''' its own connection.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim cnInvItems As New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'") 'Connection
        Dim cb As New DataGridViewComboBoxCell
        cb = Me.dgItem.Rows(id).Cells(7)
        cnInvItems.Open()
        Dim cmdItems As SqlCommand 'Command
        cmdItems = cnInvItems.CreateCommand
        Dim myReaderItems As SqlDataReader

        cmdItems.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC" 'SQL COMMAND
        cmdItems.Parameters.AddWithValue("@ItemCode", If(iCode, ""))
        myReaderItems = cmdItems.ExecuteReader
        cmdItems.Dispose()

        While myReaderItems.Read

            cb.Items.Add(myReaderItems.Item("Unit"))


        End While
        myReaderItems.Close()
        cnInvItems.Close()
    End Sub
    ''' <summary>
    ''' Acts only when the picker holds exactly one row whose first cell is not "Add". Each bill row
    ''' with a serial gets its position plus one, and rwCnt ends as the last such number, not a
    ''' count.
    ''' </summary>
    Private Sub SNoLoader()
        If dgItem.Rows.Count = 1 Then

            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                For rwCount As Integer = 0 To dgbill.Rows.Count - 1

                    If IsNothing(dgbill.Rows(rwCount).Cells(0).Value) = False Then
                        dgbill.Rows(rwCount).Cells(0).Value = rwCount + 1
                        rwCnt = rwCount + 1
                    End If

                Next
            End If

        End If

    End Sub
    ''' <summary>
    ''' Adds one item to the bill directly when the text matches exactly one ITEMS row by code or
    ''' barcode; otherwise the text goes to loader.
    ''' </summary>
    Private Sub loaderBarcode(ByVal ItemName As String)
        Dim DiscountPercent As Double
        Dim DiscountAmount, Rate, PurchasePriceWOVat, PurchasePrice, Total, Tax, VAT, Cess, Total1, Tax1, Cess1, DisAmount As Double

        ' Text that matches an entry in the search list is treated as a name search, not a code.
        If cmbSearch.Items.Contains(ItemName) = True Then

            loader(ItemName, False)
        Else


            Dim cnInvItems As New SqlConnection 'Connection
            Dim DT As New DataTable
            Dim Row As DataGridViewRow
            ' Unlike loader, COT here also locks the cess column.
            If cmbVATMethod.Text <> "COT" Then
                colItemTax.ReadOnly = False
                colItemCess.ReadOnly = False
            Else
                colItemTax.ReadOnly = True
                colItemCess.ReadOnly = True
                Tax = 0
                Cess = 0
            End If
            cnInvItems.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'" 'Connection String
            cnInvItems.Open()
            Dim cmdItems As SqlCommand 'Command
            cmdItems = cnInvItems.CreateCommand

            cmdItems.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            cmdItems.Parameters.AddWithValue("@ItemName", If(ItemName, ""))

            Dim myReaderItems As SqlDataReader
            myReaderItems = cmdItems.ExecuteReader

            ' The rows are loaded into a table only to count matches; the query then runs a second
            ' time to read the single row.
            DT.Load(myReaderItems)

            myReaderItems.Close()
            If DT.Rows.Count = 1 Then
                myReaderItems = cmdItems.ExecuteReader
                cmdItems.Dispose()

                If myReaderItems.Read Then
                    ' Same arithmetic as loader, but the rate column below shows
                    ' PurchasePriceWOVat + DiscountPercent, which is the price after VAT removal
                    ' (100 in the loader example, not 118).
                    PurchasePrice = myReaderItems.Item("PurchasePrice")
                    If cmbVATMethod.Text <> "COT" Then
                        VAT = myReaderItems.Item("VAT")
                        Cess = myReaderItems.Item("Cess")
                    End If
                    If cmbVATMethod.Text = "Inclusive" Then
                        PurchasePrice = (100 * PurchasePrice) / (100 + VAT)
                        DiscountPercent = (PurchasePrice * myReaderItems.Item("DiscountPercent")) / 100
                    Else
                        DiscountPercent = (PurchasePrice * myReaderItems.Item("DiscountPercent")) / 100
                    End If

                    PurchasePriceWOVat = PurchasePrice - DiscountPercent
                    Tax1 = (PurchasePriceWOVat * VAT) / 100
                    Cess1 = (PurchasePriceWOVat * Cess) / 100
                    Total1 = PurchasePriceWOVat + Tax1 + Cess1

                    ' dgAdd gets the code, batch and quantity 1 alongside the visible bill row.
                    dgAdd.Rows.Add(myReaderItems.Item("ItemCode").ToString, myReaderItems.Item("Batch").ToString, 1)  'GRID TO BELOW

                    ' Renumbers first so that rwCnt + 1 is the next serial.
                    SNoLoader()

                    ' The spec column joins the item's spec and the current description text on
                    ' two lines.
                    dgbill.Rows.Add(rwCnt + 1, myReaderItems.Item("ItemCode").ToString, myReaderItems.Item("Name").ToString, myReaderItems.Item("ItemSpec").ToString & vbNewLine &
                txtDesc.Text.Trim, myReaderItems.Item("Batch").ToString, myReaderItems.Item("HSN").ToString, FormatNumber(1, QtyDecimal), myReaderItems.Item("Unit"), FormatNumber(PurchasePriceWOVat + DiscountPercent, PRD), FormatNumber(myReaderItems.Item("DiscountPercent"), 2), FormatNumber(DiscountPercent, PRD), FormatNumber(Total1 - Tax1 - Cess1, PRD), FormatNumber(VAT, 2), FormatNumber(Tax1, PRD), FormatNumber(Cess, 2), FormatNumber(Cess1, PRD), FormatNumber(Total1, PRD), "1", "Priced")

                    ' Each footer total is read back by dropping commas before Val (for example
                    ' "1,234.50" reads as 1234.5), the new row's amount is added, and the result
                    ' is reformatted.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + PurchasePriceWOVat + DiscountPercent, PRD)
                    footer.Rows(0).Cells(10).Value = FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Trim.Replace(",", "")) + DiscountPercent, PRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + (Total1 - Tax1 - Cess1), PRD)
                    footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Tax1, PRD)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Cess1, PRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Total1, PRD)

                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Total1, PRD)

                    ' Clears the description back to ItemDesc so the next scanned row does not
                    ' reuse it.
                    txtDesc.Text = ItemDesc

                    If cmbBillMode.Text = "Fast2" Then
                        txtDesc.Focus()
                    End If
                Else
                    ' Reached only if the single row counted above is gone by the second read.
                    MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                    loader(ItemName, False)
                End If
            Else
                ' No match or several matches: the picker list lets the user choose.
                DT.Rows.Clear()
                loader(ItemName, False)
            End If

            myReaderItems.Close()
            cnInvItems.Close()
            ' Clears the search box whichever path was taken.
            cmbSearch.Text = ""
        End If

    End Sub
    Function RateInclusive() As Double
        RateInclusive = 0
        Dim Row As DataGridViewRow = dgItem.Rows(jItemRow)
        ' Per-unit price before discount: net 90 plus discount 10 over quantity 2 gives 50. Val
        ' returns Double, so a zero quantity gives infinity or NaN, not an exception.
        RateInclusive = (Val(Row.Cells(11).Value.ToString.Replace(",", "")) + Val(Row.Cells(10).Value.ToString.Replace(",", ""))) / Val(Row.Cells(6).Value.ToString.Replace(",", ""))

    End Function
End Class
