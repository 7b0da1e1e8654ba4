' Looks up items for a production entry form. A barcode typed in txtBarCode fills the item fields.
' Choosing a name in cmbcat loads its units and a list of its present variants. The search box
' either fills the dgItem grid with matches or, in Fast modes, puts a single exact match straight
' onto the dgbill bill grid. Every lookup opens its own SQL Server connection from ServerName and
' DBName and closes it when done. The handlers share form-level state (BC, barcodePress, OrgUnit,
' rwCnt and the footer totals), and loaderBarcode falls back to loader whenever a code does not
' match exactly one item.
Imports System.Data.SqlClient

Partial Public Class Production
    Inherits System.Windows.Forms.Form

    Private Sub txtBarCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarCode.KeyPress

        ' BC is reset on every key press, so it holds 1 only right after an Enter lookup that
        ' found an item.
        BC = 0

        If e.KeyChar = Chr(13) Then
            ' barcodePress is True only while this Enter lookup runs and is cleared before the key
            ' is marked handled.
            barcodePress = True

            ' cmbcat is left empty before the lookup, so a failed lookup leaves the name box blank
            ' for manual entry.
            cmbcat.Text = "TRS"
            cmbcat.Text = ""

            If txtBarCode.Text.Trim <> "" Then
                Dim SQLcon As New SqlConnection
                SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
                SQLcon.Open()

                Dim SQLcmd As SqlCommand = SQLcon.CreateCommand
                ' Only letters and digits get past the key filter below, so with no wildcards
                ' added this LIKE normally acts as an exact code match, limited to present items.
                SQLcmd.CommandText = "SELECT Name, ItemSpec, PurchasePrice, Batch, Note FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Present=1"
                SQLcmd.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
                Dim SQLreader As SqlDataReader = SQLcmd.ExecuteReader
                SQLcmd.Dispose()

                ' Only the first matching row is used.
                If SQLreader.Read() Then
                    ' If this assignment raises cmbcat_SelectedIndexChanged, that handler clears
                    ' the spec and batch fields, so they are written afterwards. BC is still 0
                    ' here, so the handler keeps txtBarCode.
                    cmbcat.Text = SQLreader("Name").ToString
                    cmbItemSpec.Text = SQLreader("ItemSpec").ToString

                    lblBatch.Text = SQLreader("Batch").ToString
                    txtNote.Text = SQLreader("Note").ToString
                    ' With BC at 1, the next name change in cmbcat_SelectedIndexChanged clears the
                    ' barcode box.
                    BC = 1
                Else
                    txtBarCode.Text = ""
                    cmbcat.Focus()
                End If

                SQLreader.Close()
                SQLcon.Close()
            Else
                cmbcat.Focus()
            End If

            barcodePress = False
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Removes the "Search..." placeholder on entry; cmbSearch_LostFocus puts it back when the box
    ''' is left empty.
    ''' </summary>
    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub

    Private Sub cmbcat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcat.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbcat.Text <> "" Then
                cmbItemSpec.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is swapped for a backtick (Chr 96), and the substituted character is
            ' still typed.
            e.KeyChar = Chr(96)
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' The first query only fetches the base unit from the first row with this name, present or
    ''' not. The fields are then reset, and a second query fills listSpec with the present rows
    ''' only.
    ''' </summary>
    Private Sub cmbcat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbcat.SelectedIndexChanged
        'Loading Specifications according to item type...

        Dim SQLcon As New SqlConnection
        Dim SQLrw As Integer = 0
        SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        SQLcon.Open()

        Dim SQLcmd As SqlCommand = SQLcon.CreateCommand
        SQLcmd.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name"
        SQLcmd.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
        Dim SQLreader As SqlDataReader = SQLcmd.ExecuteReader
        SQLcmd.Dispose()

        ' Clears a barcode left over from a barcode lookup, so the code box never disagrees with a
        ' newly chosen name.
        If BC = 1 Then
            BC = 0
            txtBarCode.Text = ""
        End If
        txtQty.Text = ""
        cmbUnit.Items.Clear()
        txtValue.Text = ""

        cmbItemSpec.Text = ""
        lblBatch.Text = ""

        listSpec.Items.Clear()

        If SQLreader.Read() Then
            ' OrgUnit goes first in cmbUnit and becomes the selected unit; UnitAdderMain appends
            ' the extra units after it.
            OrgUnit = SQLreader("Unit")
            cmbUnit.Items.Add(OrgUnit)
            cmbUnit.Text = OrgUnit

            ' UnitAdderMain looks units up by the current txtBarCode text, not by name, so extra
            ' units appear only while the code box still holds an item code.
            UnitAdderMain()
            txtValue.Text = "1"

            ' The reader must be closed before the command runs again on the same connection. The
            ' existing @Name parameter is reused with its value refreshed.
            SQLreader.Close()
            SQLcmd.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name AND Present=1 ORDER BY ItemSpec ASC"
            SQLcmd.Parameters("@Name").Value = cmbcat.Text.Trim
            SQLreader = SQLcmd.ExecuteReader
            SQLcmd.Dispose()

            Do While SQLreader.Read
                listSpec.Items.Add(SQLreader("ItemCode").ToString)
                ' SubItems are reached by index, and SQLrw matches the newest row because listSpec
                ' was cleared above and SQLrw starts at 0.
                listSpec.Items(SQLrw).SubItems.Add(SQLreader("ItemSpec").ToString)
                listSpec.Items(SQLrw).SubItems.Add(SQLreader("Batch").ToString)
                listSpec.Items(SQLrw).SubItems.Add(FormatNumber(SQLreader("PurchasePrice"), 2, , , ))
                ' Stock and OStock are shown as one figure; for example, 5 + 2.5 with QtyDecimal 3
                ' shows "7.500".
                listSpec.Items(SQLrw).SubItems.Add(FormatNumber(SQLreader("Stock") + SQLreader("OStock"), QtyDecimal, , , ))
                listSpec.Items(SQLrw).SubItems.Add(SQLreader("Note").ToString)

                SQLrw = SQLrw + 1
            Loop
        End If

        SQLreader.Close()
        SQLcon.Close()
    End Sub

    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' In Fast modes, Enter adds the item by code. Otherwise, with TypeAndSearch the grid
            ' is assumed to be filled already, so Enter only moves to column 6 (quantity) of the
            ' first row.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loaderBarcode(cmbSearch.Text.Trim)
                End If
            Else
                If TypeAndSearch = True Then
                    dgItem.Focus()
                    If dgItem.Rows.Count > 0 Then dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                Else
                    If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                        loader(cmbSearch.Text.Trim, False)
                    End If
                End If
            End If

            e.Handled = True
        ElseIf cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
            ' Fast modes apply the same letters, digits and backspace filter as txtBarCode, since
            ' input there is treated as a code.
            If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                If e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' Without setting Handled, the backtick replaces the apostrophe in the text.
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub

    Private Sub UnitAdderMain()
        Dim SQLcon As New SqlConnection
        SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        SQLcon.Open()

        Dim SQLcmd As SqlCommand = SQLcon.CreateCommand
        SQLcmd.CommandText = "SELECT * FROM UNITS WHERE ItemCode LIKE @ItemCode"
        SQLcmd.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
        Dim SQLreader As SqlDataReader = SQLcmd.ExecuteReader
        SQLcmd.Dispose()

        Do While SQLreader.Read
            cmbUnit.Items.Add(SQLreader("Unit").ToString)
        Loop

        SQLreader.Close()
        SQLcon.Close()
    End Sub


    ''' <summary>
    ''' Fills dgItem with items matching ItemName and selects the first row's quantity cell.
    ''' SNoLoader runs before the grid is cleared because it inspects the old dgItem contents.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)
        Dim SQLcon As New SqlConnection
        SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        SQLcon.Open()

        Dim SQLcmd As SqlCommand = SQLcon.CreateCommand

        SNoLoader()
        dgItem.Rows.Clear()

        Dim show As String
        ' When zero stock is hidden, rows whose Stock+OStock equals 0 are filtered out.
        If chkShowZeroStock.Checked = True Then
            show = ""
        Else
            show = " AND (Stock+OStock)<>0 "
        End If

        ' A row matches when "Name ItemSpec" contains the text or when ItemCode or BarCode matches
        ' it. Rows whose Name+ItemSpec starts with the text sort first, then everything sorts
        ' alphabetically; for "Sug", "Sugar 1kg" ranks above "Brown Sugar".
        SQLcmd.CommandText = "SELECT * FROM ITEMS WHERE GoodsType=0 AND Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" & show & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        SQLcmd.Parameters.AddWithValue("@ItemName", ItemName)
        Dim SQLreader As SqlDataReader = SQLcmd.ExecuteReader
        SQLcmd.Dispose()

        Do While SQLreader.Read           'List Adding...
            With dgItem.Rows
                ' Column 0 holds "Add", column 6 a quantity of 1 formatted to QtyDecimal, and
                ' column 7 starts empty.
                .Add("Add", SQLreader("ItemCode").ToString, SQLreader("Name").ToString, SQLreader("ItemSpec").ToString, SQLreader("Batch").ToString, SQLreader("HSN").ToString, FormatNumber(1, QtyDecimal, , , ), "", 1)

                Dim SQLcomboitem As New DataGridViewComboBoxCell
                ' Column 7 is a combo cell. It receives the item's base unit as both its first
                ' entry and its value before UnitAdder appends more.
                SQLcomboitem = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)

                SQLcomboitem.Items.Add(SQLreader("Unit"))
                SQLcomboitem.Value = SQLreader("Unit")
            End With
        Loop

        SQLreader.Close()


        Dim i As Integer
        ' Extra units are added in a second pass after the reader is closed; UnitAdder opens its
        ' own connection per row.
        For i = 0 To dgItem.Rows.Count - 1
            Call UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next

        SQLcon.Close()

        ' Both callers in this file pass False, so the first row's quantity cell gets focus
        ' whenever results exist.
        If Typed = False And dgItem.Rows.Count > 0 Then
            dgItem.Focus()
            dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
        End If
    End Sub

    ''' <summary>
    ''' Appends every UNITS entry for iCode, in ascending order, to the unit combo of row id.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim SQLcomboitem As New DataGridViewComboBoxCell
        Dim SQLcon As New SqlConnection

        SQLcomboitem = dgItem.Rows(id).Cells(7)

        SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        SQLcon.Open()

        'Unit ComboBox Filling...
        Dim SQLcmd As SqlCommand = SQLcon.CreateCommand

        SQLcmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        SQLcmd.Parameters.AddWithValue("@ItemCode", iCode)
        Dim SQLreader As SqlDataReader = SQLcmd.ExecuteReader
        SQLcmd.Dispose()

        Do While SQLreader.Read
            SQLcomboitem.Items.Add(SQLreader("Unit"))
        Loop

        SQLreader.Close()
        SQLcon.Close()
    End Sub

    ''' <summary>
    ''' Acts only when dgItem holds exactly one row that is not an "Add" row. It then renumbers
    ''' every non-empty dgbill row consecutively and leaves rwCnt at the last number; for rows 0–2
    ''' filled, serials become 1, 2, 3 and rwCnt becomes 3.
    ''' </summary>
    Private Sub SNoLoader()
        'SNo decrement..
        If dgItem.Rows.Count = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                Dim i As Integer
                For i = 0 To dgbill.Rows.Count - 1
                    If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                        dgbill.Rows(i).Cells(0).Value = i + 1
                        rwCnt = i + 1
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub loaderBarcode(ByVal ItemName As String)
        ' Text that equals an entry in cmbSearch's list goes straight to the grid search.
        If cmbSearch.Items.Contains(ItemName) = True Then
            Call loader(ItemName, False)
        Else
            Dim SQLcon As New SqlConnection
            Dim rsltdt As New DataTable
            SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"

            SQLcon.Open()

            Dim SQLcmd As SqlCommand = SQLcon.CreateCommand
            SQLcmd.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            SQLcmd.Parameters.AddWithValue("@ItemName", ItemName)
            Dim SQLreader As SqlDataReader = SQLcmd.ExecuteReader

            ' Loading into a DataTable only counts the matches. It consumes the reader, so the
            ' command is executed again below to read the row.
            rsltdt.Load(SQLreader) 'reads only first table
            'Loading is useful to understand no. of rows in SQLreader


            SQLreader.Close()
            ' Exactly one match is billed directly; zero or several matches fall back to the grid
            ' search.
            If rsltdt.Rows.Count = 1 Then
                SQLreader = SQLcmd.ExecuteReader
                SQLcmd.Dispose()

                If SQLreader.Read() Then

                    Dim purc, sale As Double
                    purc = SQLreader("PurchasePrice")
                    sale = SQLreader("SalesPrice")

                    ' Exclusive prices are grossed up by VAT; for example, 100 with VAT 12 becomes
                    ' 112.
                    If InputTaxMethod = "Exclusive" Then purc = purc * (100 + SQLreader("VAT")) / 100
                    If OutputTaxMethod = "Exclusive" Then sale = sale * (100 + SQLreader("VAT")) / 100

                    ' The row is billed only when StockCheck returns a non-zero value for quantity
                    ' 1.
                    If StockCheck(SQLreader("Name").ToString.Trim, SQLreader("ItemCode").ToString.Trim, SQLreader("Batch").ToString.Trim, SQLreader("Unit").ToString.Trim, 1, 1) <> 0 Then
                        dgAdd.Rows.Add(SQLreader("ItemCode").ToString, SQLreader("Batch").ToString, 1)
                        ' The serial number is rwCnt+1. The two final columns hold the
                        ' tax-inclusive purchase and sale prices computed above.
                        dgbill.Rows.Add(rwCnt + 1, SQLreader("ItemCode").ToString, SQLreader("Name").ToString, SQLreader("ItemSpec").ToString, SQLreader("Batch").ToString, SQLreader("HSN").ToString, FormatNumber(1, QtyDecimal, , , ), SQLreader("Unit"), FormatNumber(SQLreader("PurchasePrice"), 2, , , ), FormatNumber(SQLreader("SalesPrice"), 2, , , ), FormatNumber(SQLreader("MRP"), 2, , , ), FormatNumber(SQLreader("VAT"), 2, , , ), FormatNumber(SQLreader("Cess"), 2, , , ), 1, FormatNumber(purc, 2, , , ), FormatNumber(sale, 2, , , ))
                        rwCnt = rwCnt + 1

                        ' Totals are stored as formatted text, so commas are stripped before Val;
                        ' "1,234.50" plus 112 becomes "1,346.50".
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + 1, QtyDecimal, , , ) 'Total Qty
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) + purc, 2, , , ) 'Total Gross
                        footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Replace(",", "")) + sale, 2, , , ) 'Total Gross
                    End If

                    ' txtDesc is filled even when StockCheck refused the item.
                    txtDesc.Text = ItemDesc

                    If cmbBillMode.Text = "Fast2" Then
                        txtDesc.Focus()
                    End If
                Else
                    ' This is reached only if the second execution returns no row, even though the
                    ' count just before was 1.
                    MsgBox("No Items found with the entered Item Code.", vbExclamation, "Alert")

                    Call loader(ItemName, False)
                End If
            Else
                rsltdt.Rows.Clear()
                Call loader(ItemName, False)
            End If
            SQLreader.Close()
            SQLcon.Close()

            ' The search box is cleared so the next code can be scanned straight away.
            cmbSearch.Text = ""
        End If
    End Sub
End Class
