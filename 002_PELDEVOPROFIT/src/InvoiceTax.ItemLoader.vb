' Fills the item picker grid dgItem with rows that match a search text. Stock items from ITEMS
' come first, then fee entries from FEES, and a single placeholder row is added if nothing
' matched. Each row gets a taxable rate, discount, VAT, cess and net price worked out from the
' chosen price mode and VAT method. UnitAdder then adds each stock item's extra units to the unit
' combo in column 7. SNoLoader renumbers the bill grid before dgItem is cleared, and both queries
' reuse one command and its @Item parameter on one connection, so the first reader is closed
' before the second query runs.
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.Conversion
Imports Microsoft.VisualBasic.FileSystem
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ItemName is matched against name plus spec, item code and barcode. Typed chooses prefix or
    ''' contains matching for fees and decides whether focus moves into the grid.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        Dim Rate, VATRate, OutputVAT, InputVAT, Price, CessRate, OutputCess, PurchaseRate, Zero, SPrice, NetPrice As Double
        Dim StockCheck As String

        ' Under COT the tax and cess columns are locked, and both rates stay zero for every row
        ' because the per-row reads below are skipped.
        If cmbVATMethod.Text <> "COT" Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        Else
            colItemTax.ReadOnly = True
            VATRate = 0
            colItemCess.ReadOnly = True
            CessRate = 0
        End If

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        cn.Open()
        cmd = cn.CreateCommand
        Call SNoLoader()
        dgItem.Rows.Clear()

        ' The clause is appended as raw SQL, so it begins with a space and AND.
        If chkShowZeroStock.Checked = True Then
            StockCheck = ""
        Else
            StockCheck = " AND (Stock+OStock)<>0 "
        End If

        cmd.Parameters.AddWithValue("@Item", ItemName)
        ' Items listed in INVDLT or not marked Present are left out. Names starting with the
        ' search text sort ahead of names that only contain it, then alphabetically.
        cmd.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @Item + '%' OR ItemCode LIKE @Item OR BarCode LIKE @Item)" & StockCheck & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @Item + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        While dr.Read
            SPrice = dr("SalesPrice")
            ' Any mode other than MRP or S. Rate takes the wholesale price and also overwrites
            ' SPrice with it.
            If cmbPriceMode.Text.Trim = "MRP" Then
                Rate = dr("MRP")
            ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                Rate = dr("SalesPrice")
            Else
                Rate = dr("WSPrice")
                SPrice = dr("WSPrice")
            End If
            If cmbVATMethod.Text <> "COT" Then
                VATRate = dr("VAT")
                CessRate = dr("Cess")
            End If
            Price = Rate
            ' Inclusive mode first strips VAT out of the rate, not cess. Example: rate 118 at 18%
            ' VAT becomes 100, a 5% discount makes Zero 5 and PurchaseRate 95, VAT is 17.1 and the
            ' net price is 112.1 before cess.
            If cmbVATMethod.Text = "Inclusive" Then
                Rate = (100 * Rate) / (100 + VATRate)
                Zero = (Rate * dr("DiscountPercent")) / 100
            Else
                Zero = (Rate * dr("DiscountPercent")) / 100
            End If
            PurchaseRate = Rate - Zero
            OutputVAT = (PurchaseRate * VATRate) / 100
            OutputCess = (PurchaseRate * CessRate) / 100
            NetPrice = PurchaseRate + OutputVAT + OutputCess
            ' When optInputVat is 0, the purchase price is grossed up by the item's stored VAT
            ' (100 at 5% becomes 105). Otherwise it is used as it is.
            If optInputVat = 0 Then
                InputVAT = dr("PurchasePrice") * (100 + dr("VAT")) / 100
            Else
                InputVAT = dr("PurchasePrice")
            End If

            ' Columns are positional: 6 is quantity, 7 unit, 8 price, 12 taxable rate and 17 net
            ' price. Stock rows put "1" in column 18 where fee rows put "0", and the trailing
            ' values carry the raw discount percent, purchase price, sales price and VAT.
            dgItem.Rows.Add("Add", dr.Item("ItemCode").ToString, dr.Item("Name").ToString, dr.Item("ItemSpec").ToString, dr.Item("Batch").ToString, dr.Item("HSN").ToString,
                            FormatNumber(1, QtyDecimal), "", FormatNumber(Price, SRD), FormatNumber(dr("MRP"), SRD), FormatNumber(dr("DiscountPercent"), 2), FormatNumber(Zero, SRD),
                            FormatNumber(PurchaseRate, SRD), FormatNumber(VATRate, SRD), FormatNumber(OutputVAT, SRD), FormatNumber(CessRate, SRD), FormatNumber(OutputCess, SRD), FormatNumber(NetPrice, SRD),
                            "1", FormatNumber(InputVAT, SRD), 0, dr("DiscountPercent"), dr("PurchasePrice"), SPrice, dr("VAT"))

            Dim UnitGrid As New DataGridViewComboBoxCell
            ' The new row's unit cell is treated as a combo box and seeded with the item's own
            ' unit, which also becomes its selected value.
            UnitGrid = Me.dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            UnitGrid.Items.Add(dr("Unit"))
            UnitGrid.Value = dr("Unit")
        End While
        dr.Close()

        ' Each item row's code in column 1 drives a separate unit lookup. This runs before fee
        ' rows exist, because their code cell is empty.
        For i As Integer = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next

        ' The @Item parameter added for the item query is still on the command and is reused here.
        If Typed = True Then
            cmd.CommandText = "SELECT * FROM FEES WHERE Name LIKE @Item + '%' ORDER BY Name ASC"
        Else
            cmd.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @Item + '%' ORDER BY Name ASC"
        End If
        dr = cmd.ExecuteReader
        cmd.Dispose()

        While dr.Read
            Rate = dr("Rate")
            Price = Rate
            If cmbVATMethod.Text <> "COT" Then
                VATRate = dr("VAT")
            End If
            ' For fees, Zero holds the taxable amount, not a discount, and Price is rebuilt as
            ' taxable plus VAT with no discount or cess. Example: exclusive rate 100 at 18% gives
            ' Price 118.
            Zero = Rate
            If cmbVATMethod.Text = "Inclusive" Then
                Zero = (100 * Zero) / (100 + VATRate)
            End If
            OutputVAT = (Zero * VATRate) / 100
            Price = Zero + OutputVAT
            InputVAT = 0

            dgItem.Rows.Add("Add", "", dr.Item("Name").ToString, "", "", dr.Item("HSN").ToString,
                            FormatNumber(1, QtyDecimal), dr("Unit"), FormatNumber(Rate, SRD), "0.00", "0.00", "0.00",
                                FormatNumber(Zero, -1), FormatNumber(VATRate, SRD), FormatNumber(OutputVAT, SRD), "0.00", "0.00", FormatNumber(Price, SRD),
                                        "0", "0.00", 0, "0.00", "0.00", dr("Rate"), dr("VAT"))


            Dim UnitGrid As New DataGridViewComboBoxCell
            UnitGrid = Me.dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            UnitGrid.Items.Add(dr("Unit"))
            UnitGrid.Value = dr("Unit")
            ' Fee rows are tinted sky blue across the first 20 columns so they stand apart from
            ' stock items.
            With dgItem.Rows(dgItem.RowCount - 1)
                For i As Integer = 0 To 19
                    .Cells(i).Style.BackColor = Color.LightSkyBlue
                Next
            End With
        End While
        dr.Close()
        cn.Close()

        ' When nothing matched, a placeholder row shows the search text between dashes, zero
        ' amounts and a "-" unit, tinted green.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" & ItemName & "-", "", "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0.00", 0, "0.00", "0.00", "0.00", "0.00")
            Dim UnitGrid As New DataGridViewComboBoxCell
            UnitGrid = Me.dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            UnitGrid.Items.Add("-")
            UnitGrid.Value = "-"
            With dgItem.Rows(dgItem.RowCount - 1)
                For i As Integer = 0 To 19
                    .Cells(i).Style.BackColor = Color.LightGreen
                Next
            End With
        End If

        ' Row 0 always exists here, because an empty result adds the placeholder. Focus lands on
        ' quantity, or on net price when BoolQtyOnRate is set.
        If Typed = False Then
            dgItem.Focus()
            If BoolQtyOnRate = False Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                dgItem.CurrentCell = dgItem.Rows(0).Cells(17)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends every unit in UNITS for the item code to row id's combo cell, after the unit loader
    ''' already seeded, so that unit can appear twice. It opens its own connection because loader's
    ''' connection is closed before this runs.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim UnitGrid As New DataGridViewComboBoxCell
        UnitGrid = Me.dgItem.Rows(id).Cells(7)
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        cn.Open()
        cmd = cn.CreateCommand
        cmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        cmd.Parameters.AddWithValue("@ItemCode", iCode)
        dr = cmd.ExecuteReader
        cmd.Dispose()
        While dr.Read
            UnitGrid.Items.Add(dr("Unit"))
        End While
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Runs only when dgItem holds exactly one row whose first cell is not "Add". It numbers the
    ''' bill rows from 1 by position, skips empty rows, and leaves rwCnt at the last numbered row.
    ''' </summary>
    Private Sub SNoLoader()
        If dgItem.Rows.Count = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                For i As Integer = 0 To dgbill.Rows.Count - 1
                    If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                        dgbill.Rows(i).Cells(0).Value = i + 1
                        rwCnt = i + 1
                    End If
                Next
            End If
        End If
    End Sub


End Class
