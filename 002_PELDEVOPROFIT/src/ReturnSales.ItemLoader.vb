' Fills the return form's item picker grid (dgItem) from three searches on the same text: the
' lines of the current invoice, stock items, and charges. Invoice lines come first and keep their
' billed figures. Stock items get rates worked out from the chosen price mode and VAT method.
' Charges are shaded light blue, and if nothing matches, a single light green placeholder row is
' added. After the invoice and stock rows are in, UnitAdder fills each row's unit list, one row at
' a time and each with its own connection.
Imports System.Data.SqlClient

Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

#Region "loader"
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)

        Dim cnt As SqlConnection = New SqlConnection
        Dim ctmpdr As SqlCommand
        Dim tdr As SqlDataReader
        Dim sqry As String

        Dim MRP As Double
        Dim SRate As Double
        Dim GrossPu As Double
        Dim AVat As Double = 0
        Dim ACess As Double = 0
        Dim Discount As Double
        Dim TotDscnt As Double
        Dim GrssAmt As Double
        Dim VATAmt As Double
        Dim SCessAmt As Double
        Dim NetAmt As Double
        Dim NetPuRte As Double
        Dim uName As String
        Dim cll As DataGridViewComboBoxCell
        Dim i As Int32

        ' Under COT, tax and cess are locked and stay at zero for every row, because the per-item
        ' VAT and Cess values are read only when the method is not COT.
        If (cmbVATMethod.Text <> "COT") Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False

        Else
            colItemTax.ReadOnly = True
            AVat = 0
            colItemCess.ReadOnly = True
            ACess = 0
        End If
        cnt.ConnectionString = "Server=(" & PublicModule.ServerName & ");" & _
            "Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;" & _
            "Database=" & PublicModule.DBName & ";" & _
            "User Id=UserPeldevoProfit;" & _
            "Password='YOUR_DB_PASSWORD'"

        'Connection
        cnt.Open()
        ' Create Command object
        ctmpdr = cnt.CreateCommand
        ' Both parameters are added once and serve all three queries below. A Nothing value
        ' becomes an empty string, which LIKE matches only against empty values.
        ctmpdr.Parameters.AddWithValue("@InvNum", If(invNum, ""))
        ctmpdr.Parameters.AddWithValue("@ItemName", If(ItemName, ""))

        ' SNoLoader runs before the grid is cleared, so it still sees the previous picker rows.
        SNoLoader()
        dgItem.Rows.Clear()
        ' Matches the typed text anywhere in "Category ItemSpec", or as a pattern on ItemCode. The
        ' lines are limited to the bill held in invNum.
        ctmpdr.CommandText = "SELECT * FROM TAXINVOICEITEMS WHERE BillNumber LIKE @InvNum AND ((Category + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName) ORDER BY (Category+ItemSpec) ASC"

        tdr = ctmpdr.ExecuteReader
        ctmpdr.Dispose()

        While tdr.Read
            ' Amount less Cess and VAT gives the taxable value, e.g. 118 - 0 - 18 = 100. The row takes the
            ' shape the bill's own lines get (dgbill_CellDoubleClick): units, free flag and rates per unit.
            dgItem.Rows.Add("Add", tdr("ItemCode").ToString, tdr("Category").ToString, tdr("ItemSpec").ToString, tdr("Batch").ToString, tdr("HSN").ToString, FormatNumber(tdr("Qty"), QtyDecimal), _
            "", FormatNumber(tdr("Rate"), SRD), FormatNumber(tdr("MRP"), SRD), FormatNumber(tdr("DiscountPercent"), 2), FormatNumber(tdr("Discount"), SRD), _
            FormatNumber(tdr("Amount") - tdr("Cess") - tdr("VAT"), SRD), FormatNumber(tdr("VATPercent"), SRD), FormatNumber(tdr("VAT"), SRD), FormatNumber(tdr("CessPercent"), SRD), _
            FormatNumber(tdr("Cess"), SRD), FormatNumber(tdr("Amount"), SRD), tdr("UnitValue") / tdr("Qty"), FormatNumber(tdr("ProductAmount"), SRD), If(tdr("PStatus") = "Free", 1, 0), _
            "0.00", FormatNumber(tdr("ProductAmount") / tdr("Qty") * If(optInputVat = 0, 100 / (100 + tdr("VATPercent")), 1), SRD), FormatNumber(tdr("Rate"), SRD))
            ' The new cell is discarded at once. Column 7 must already hold combo box cells for
            ' this assignment to work. The unit is added to Items before it becomes Value, so the
            ' value is one of the listed choices.
            cll = New DataGridViewComboBoxCell
            cll = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            cll.Items.Add(tdr("Unit"))
            cll.Value = tdr("Unit")
        End While
        tdr.Close()

        If chkShowZeroStock.Checked = True Then
            sqry = ""
        Else
            ' With the zero-stock box unchecked, items are kept only when Stock plus OStock is not
            ' zero.
            sqry = " AND (Stock+OStock)<>0 "
        End If

        ' Items whose name starts with the typed text sort first (rank 1), the rest after (rank
        ' 2), and each group is alphabetical. Names listed in INVDLT and items not marked Present
        ' are left out.
        ctmpdr.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" & sqry & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        tdr = ctmpdr.ExecuteReader
        ctmpdr.Dispose()
        ' Read Items
        Dim AWSP As Double
        While tdr.Read

            ' AWSP is the sales price, except in the wholesale branch below, where it becomes
            ' WSPrice. It fills the last column.
            AWSP = tdr("SalesPrice")

            If (cmbPriceMode.Text.Trim = "MRP") Then

                SRate = tdr("MRP")

            ElseIf (cmbPriceMode.Text.Trim = "S. Rate") Then

                SRate = tdr("SalesPrice")

            Else

                SRate = tdr("WSPrice")
                AWSP = tdr("WSPrice")

            End If

            If Not cmbVATMethod.Text = "COT" Then
                AVat = tdr("VAT")
                ACess = tdr("Cess")
            End If


            ' MRP here holds the price picked by the price mode before VAT is taken out. It goes
            ' to column 8, while the item's real MRP goes to column 9.
            MRP = SRate
            If cmbVATMethod.Text = "Inclusive" Then

                ' Worked example: a price of 118 with 18% VAT becomes 100. A 10% discount then
                ' gives Discount 10, TotDscnt 90, VATAmt 16.2 and, with no cess, NetAmt 106.2.
                SRate = (100 * SRate) / (100 + AVat)
                Discount = ((SRate * tdr("DiscountPercent")) / 100)
            Else
                Discount = ((SRate * tdr("DiscountPercent")) / 100)
            End If

            TotDscnt = SRate - Discount

            VATAmt = (TotDscnt * AVat) / 100
            SCessAmt = (TotDscnt * ACess) / 100
            NetAmt = TotDscnt + VATAmt + SCessAmt

            ' When optInputVat is 0, VAT is added onto the purchase price. For example, 100 at 18%
            ' gives 118. Otherwise the stored price is used as is.
            If optInputVat = 0 Then
                NetPuRte = (tdr("PurchasePrice") * (100 + AVat)) / 100
            Else
                NetPuRte = tdr("PurchasePrice")
            End If

            dgItem.Rows.Add("Add", tdr("ItemCode").ToString, tdr("Name").ToString, tdr("ItemSpec").ToString, tdr("Batch").ToString, tdr("HSN").ToString, _
               FormatNumber(1, QtyDecimal), "", FormatNumber(MRP, SRD), FormatNumber(tdr("MRP"), SRD), FormatNumber(tdr("DiscountPercent"), 2), FormatNumber(Discount, SRD), _
               FormatNumber(TotDscnt, SRD), FormatNumber(AVat, SRD), FormatNumber(VATAmt, SRD), FormatNumber(ACess, SRD), FormatNumber(SCessAmt, SRD), FormatNumber(NetAmt, SRD), "1", FormatNumber(NetPuRte, SRD), 0, tdr("DiscountPercent"), tdr("PurchasePrice"), AWSP)
            cll = New DataGridViewComboBoxCell
            cll = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            cll.Items.Add(tdr("Unit"))
            cll.Value = tdr("Unit")

        End While
        tdr.Close()
        ' Runs over the invoice and stock rows only, since charges and the placeholder are added
        ' later. Cell 1 holds the item code as text.
        For i = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next

        'Charges Loading
        ctmpdr.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @ItemName + '%' ORDER BY Name ASC"
        tdr = ctmpdr.ExecuteReader
        ctmpdr.Dispose()

        While tdr.Read
            ' Charges have no discount or cess, so the taxable value is the rate itself. Under
            ' Inclusive it is the rate with VAT removed, for example 118 at 18% gives 100.
            SRate = tdr("Rate")
            MRP = SRate
            If Not cmbVATMethod.Text = "COT" Then
                AVat = tdr("VAT")
            End If

            TotDscnt = SRate
            If cmbVATMethod.Text = "Inclusive" Then
                TotDscnt = (100 * TotDscnt) / (100 + AVat)
            End If
            VATAmt = (TotDscnt * AVat) / 100
            NetAmt = TotDscnt + VATAmt

            NetPuRte = 0
            dgItem.Rows.Add("Add", "", tdr("Name").ToString, "", "", tdr("HSN").ToString, _
                FormatNumber(1, QtyDecimal), tdr("Unit"), FormatNumber(MRP, SRD), "0.00", "0.00", "0.00", FormatNumber(TotDscnt), FormatNumber(AVat, SRD), FormatNumber(VATAmt, SRD), _
                "0.00", "0.00", FormatNumber(NetAmt, SRD), "0", "0.00", 0, "0.00", "0.00", tdr("Rate"))
            cll = New DataGridViewComboBoxCell
            cll = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            cll.Items.Add(tdr("Unit"))
            cll.Value = tdr("Unit")

            Dim dr As System.Windows.Forms.DataGridViewRow
            dr = dgItem.Rows(dgItem.RowCount - 1)
            Dim ik As Int32
            ' Cells 0 to 19 are shaded so charge rows stand out from item rows.
            For ik = 0 To 19
                dr.Cells(ik).Style.BackColor = Color.LightSkyBlue
            Next
            dr = Nothing

        End While
        tdr.Close()
        cnt.Close()


        ' The placeholder row echoes the search text between dashes. It also guarantees that
        ' Rows(0) exists for the focus step below.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" & ItemName & "-", "", "", "", _
           FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00", "0", "0.00", 0, "0.00", "0.00", "0.00")
            cll = New DataGridViewComboBoxCell
            cll = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            cll.Items.Add("-")
            cll.Value = "-"

            Dim dr As System.Windows.Forms.DataGridViewRow
            dr = dgItem.Rows(dgItem.RowCount - 1)
            Dim ik As Int32
            For ik = 0 To 19
                dr.Cells(ik).Style.BackColor = Color.LightGreen
            Next
            dr = Nothing

        End If

        ' When the call did not come from typing, focus moves into the grid. The first row's cell
        ' 6 is selected, or cell 14 when BoolQtyOnRate is set.
        If Typed = False Then
            dgItem.Focus()
            If BoolQtyOnRate = False Then
                dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                dgItem.CurrentCell = dgItem.Rows(0).Cells(14)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Appends every unit listed in UNITS for the given item code to the unit combo of row id, in
    ''' alphabetical order. These come after the unit loader already placed there, which stays as
    ''' the selected value.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Int32)
        Dim cnt As New SqlConnection
        Dim ctmpdr As SqlCommand
        Dim tdr As SqlDataReader
        Dim cll As New DataGridViewComboBoxCell

        ' Column 7 of the row must be a combo box cell, or this assignment fails.
        cll = dgItem.Rows(id).Cells(7)

        cnt.ConnectionString = "Server=(" & PublicModule.ServerName & ");" & _
            "Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;" & _
            "Database=" & PublicModule.DBName & ";" & _
            "User Id=UserPeldevoProfit;" & _
            "Password='YOUR_DB_PASSWORD'"

        'Connection
        cnt.Open()

        ' Create Command object
        ctmpdr = cnt.CreateCommand

        ctmpdr.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        ctmpdr.Parameters.AddWithValue("@ItemCode", If(iCode, ""))

        tdr = ctmpdr.ExecuteReader
        ctmpdr.Dispose()

        ' Read Items
        While tdr.Read
            cll.Items.Add(tdr("Unit"))
        End While
        tdr.Close()

        cnt.Close()
    End Sub
#End Region


    ''' <summary>
    ''' Renumbers column 0 of dgbill as 1, 2, 3 and so on, by row position, skipping rows whose cell
    ''' is Nothing. rwCnt ends as the number of the last row that got a number. This runs only when
    ''' the picker has exactly one row and that row's first cell is not "Add".
    ''' </summary>
    Private Sub SNoLoader()
        If dgItem.Rows.Count = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                Dim i As Int32
                For i = 0 To dgbill.Rows.Count - 1
                    If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                        dgbill.Rows(i).Cells(0).Value = i + 1
                        rwCnt = i + 1
                    End If
                Next
            End If
        End If
    End Sub
End Class
