' Fills the item-search grid of the sales order form with stock items and fee entries that match
' the typed text, and works out each row's discount, tax, cess and total from the chosen price
' mode and VAT method. loader reads matching ITEMS rows, calls UnitAdder on each item row to fill
' its unit dropdown from UNITS, then appends matching FEES rows in blue. If nothing matches, it
' adds one green placeholder row that echoes the search text. SNoLoader runs first because it
' reads the grid before it is cleared, and it renumbers dgbill and updates rwCnt.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    'For Special Functions

    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)
        Dim SalesPriceWOTax As Double 'SalesPrice Without Discount
        Dim SP As Double 'Sales Price
        Dim VAT As Double
        Dim C As Double
        Dim Conn As New SqlConnection
        Dim price As Double
        Dim Disc As Double
        Dim VatAmt As Double
        Dim CessAmt As Double
        Dim TotalWithTax As Double
        Dim PP As Double
        Dim SalesPriceWOTax2 As Double

        ' Under COT the tax and cess columns are locked and both rates stay zero for every row.
        ' Otherwise the rates are read per record.
        If Not cmbVATMethod.Text = "COT" Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        Else
            colItemTax.ReadOnly = True
            VAT = 0.0
            colItemCess.ReadOnly = True
            C = 0.0
        End If

        Conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD_HERE'"
        Dim RET As SqlDataReader = Nothing
        Conn.Open()
        Try
        Dim COM As SqlCommand = Conn.CreateCommand
        ' This must run before the grid is cleared, because SNoLoader checks the grid's current
        ' single row.
        SNoLoader()
        dgItem.Rows.Clear()
        Dim StrEx As String
        If chkShowZeroStock.Checked Then : StrEx = "" : Else : StrEx = " AND (Stock+OStock)<>0 " : End If
        ' Name plus spec matches anywhere in the text, while ItemCode and BarCode use the text as
        ' the whole LIKE pattern. Names listed in INVDLT are excluded. Rows whose name plus spec
        ' starts with the text sort first.
        COM.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @Item + '%' OR ItemCode LIKE @Item OR BarCode LIKE @Item)" & StrEx & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @Item + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        COM.Parameters.AddWithValue("@Item", If(ItemName, ""))
        RET = COM.ExecuteReader
        COM.Dispose()

        Do While RET.Read
            ' Holds the base sales price, or the wholesale price in wholesale mode, and is stored
            ' in the row's last column.
            SalesPriceWOTax2 = RET("SalesPrice")
            If cmbPriceMode.Text.Trim = "MRP" Then
                SP = RET("MRP")
            ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                SP = RET("SalesPrice")
            Else
                SP = RET("WSPrice")
                SalesPriceWOTax2 = RET("WSPrice")
            End If
            If Not cmbVATMethod.Text = "COT" Then
                VAT = RET("VAT")
                C = RET("Cess")
            End If
            ' Keeps the price before any tax is taken out. This is the value shown in column 8.
            SalesPriceWOTax = SP
            If cmbVATMethod.Text = "Inclusive" Then
                ' Takes the tax out of the price first, and the discount applies to the net
                ' figure. Example: SP 118, VAT 18, discount 10%, no cess gives 100, discount 10,
                ' price 90, VAT 16.2 and total 106.2.
                SP = 100 * SP / (100 + VAT)
                Disc = SP * RET("DiscountPercent") / 100
            Else
                Disc = SP * RET("DiscountPercent") / 100
            End If
            price = SP - Disc
            VatAmt = price * VAT / 100
            CessAmt = price * C / 100
            TotalWithTax = price + VatAmt + CessAmt
            ' When optInputVat is 0, the purchase price has VAT added. For example, 50 at 18%
            ' becomes 59.
            If optInputVat = 0 Then
                PP = RET("PurchasePrice") * (100 + VAT) / 100 '----Variation
            Else
                PP = RET("PurchasePrice") '----Variation
            End If
            ' Column 7 is the unit dropdown. The trailing columns keep the raw discount percent,
            ' the purchase price and the base sales price for later recalculation.
            dgItem.Rows.Add("Add", RET("ItemCode").ToString, RET("Name").ToString, RET("ItemSpec").ToString, RET("Batch").ToString, RET("HSN").ToString, FormatNumber(1, QtyDecimal), "", FormatNumber(SalesPriceWOTax, SRD), FormatNumber(RET("MRP"), SRD), FormatNumber(RET("DiscountPercent"), 2), FormatNumber(Disc, SRD), FormatNumber(price, SRD), FormatNumber(VAT, SRD), FormatNumber(VatAmt, SRD), FormatNumber(C, SRD), FormatNumber(CessAmt, SRD), FormatNumber(TotalWithTax, SRD), "1", FormatNumber(PP, SRD), 0, RET("DiscountPercent"), RET("PurchasePrice"), SalesPriceWOTax2)
            Dim unitComboboxAdding As New DataGridViewComboBoxCell
            ' Uses the row's existing unit cell, not the new one, then adds the item's own unit
            ' and selects it.
            unitComboboxAdding = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            unitComboboxAdding.Items.Add(RET("Unit"))
            unitComboboxAdding.Value = RET("Unit")

        Loop
        RET.Close()

        ' Runs after the item reader is closed, and each call opens its own connection. At this
        ' point only item rows exist, and column 1 holds the item code.
        For I As Integer = 0 To dgItem.Rows.Count - 1 Step 1
            UnitAdder(dgItem.Rows(I).Cells(1).Value.ToString, I)
        Next
        With COM
            ' Fees reuse the @Item parameter. They carry no discount or cess, and their price
            ' comes from Rate.
            .CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @Item + '%' ORDER BY Name ASC"
            RET = .ExecuteReader
            .Dispose()
            Do While RET.Read
                SP = RET("Rate")
                SalesPriceWOTax = SP
                If Not cmbVATMethod.Text = "COT" Then VAT = RET("VAT")
                price = SP
                If cmbVATMethod.Text = "Inclusive" Then
                    price = 100 * price / (100 + VAT)
                End If
                VatAmt = price * VAT / 100
                TotalWithTax = price + VatAmt
                PP = 0.00
                dgItem.Rows.Add("Add", "", RET("Name").ToString, "", "", RET("HSN").ToString, FormatNumber(1, QtyDecimal), RET("Unit"), FormatNumber(SalesPriceWOTax, SRD), "0.00", "0.00", "0.00", FormatNumber(price, -1), FormatNumber(VAT, SRD), FormatNumber(VatAmt, SRD), "0.00", "0.00", FormatNumber(TotalWithTax, SRD), "0", "0.00", 0, "0.00", "0.00", RET("Rate"))
                Dim unitComboboxAdding As New DataGridViewComboBoxCell
                unitComboboxAdding = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
                unitComboboxAdding.Items.Add(RET("Unit"))
                unitComboboxAdding.Value = RET("Unit")
                Dim row As DataGridViewRow = dgItem.Rows(dgItem.RowCount - 1)
                ' Colors the first 20 cells light blue to set fee rows apart from stock items.
                For i As Integer = 0 To 19
                    row.Cells(i).Style.BackColor = Color.LightSkyBlue
                Next
                row = Nothing
            Loop
            RET.Close()
            Conn.Close()
        End With
        Finally
            ' Closes the reader and connection even when a query throws.
            If RET IsNot Nothing Then RET.Close()
            Conn.Close()
        End Try

        ' Adds a placeholder row when neither query matched. The search text is wrapped in dashes
        ' and the unit is "-".
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" & ItemName & "-", "", "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0.00", 0, "0.00", "0.00", "0.00")
            Dim unitComboboxAdding As New DataGridViewComboBoxCell
            unitComboboxAdding = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            unitComboboxAdding.Items.Add("-")
            unitComboboxAdding.Value = "-"
            Dim row As DataGridViewRow = dgItem.Rows(dgItem.RowCount - 1)
            For i As Integer = 0 To 19
                row.Cells(i).Style.BackColor = Color.LightGreen
            Next
            row = Nothing
        End If
        ' For non-typed searches, focus moves to the first row. The quantity cell gets focus, or
        ' cell 17 when BoolQtyOnRate is set. Row 0 always exists here because of the placeholder.
        If Typed = False Then
            dgItem.Focus()
            If Not BoolQtyOnRate Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                dgItem.CurrentCell = dgItem.Rows(0).Cells(17)
            End If
        End If
     End Sub
    ''' <summary>
    ''' Appends every UNITS entry for the item code to the unit dropdown of row id. The item's
    ''' default unit is already in the list, so it can appear twice.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim Conn As New SqlConnection
        Dim unitComboboxAdding As New DataGridViewComboBoxCell
        unitComboboxAdding = dgItem.Rows(id).Cells(7)
        Conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD_HERE'"
        Conn.Open()
        Dim COM As SqlCommand = Conn.CreateCommand
        COM.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        COM.Parameters.AddWithValue("@ItemCode", If(iCode, ""))
        Dim RET As SqlDataReader = COM.ExecuteReader
        COM.Dispose()
        Do While RET.Read
            unitComboboxAdding.Items.Add(RET("Unit"))
        Loop
        RET.Close()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Acts only when the grid holds exactly one row whose first cell is not "Add". In that case it
    ''' numbers each non-empty dgbill row from 1 in column 0, and rwCnt ends as the last number
    ''' given.
    ''' </summary>
    Private Sub SNoLoader()
        If dgItem.Rows.Count = 1 Then
            If Not dgItem.Rows(0).Cells(0).Value.ToString = "Add" Then
                For I = 0 To dgbill.Rows.Count - 1 Step 1
                    If Not IsNothing(dgbill.Rows(I).Cells(0).Value) Then
                        dgbill.Rows(I).Cells(0).Value = I + 1
                        rwCnt = I + 1
                    End If
                Next
            End If
        End If
    End Sub

End Class
