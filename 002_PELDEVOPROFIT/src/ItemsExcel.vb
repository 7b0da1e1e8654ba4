' Imports a list of items from the first worksheet of a spreadsheet into the grid dgitem, then
' writes those rows to the ITEMS and INVDEF tables or passes them to a purchase or debit note
' form. A one-row grid, dgSelectColumn, maps each of eighteen item fields to a sheet column
' letter, and btnImport reads cells through that mapping, cleaning text and formatting numbers as
' it fills dgitem. Each menu handler first checks the grid with ErrorCheck and then with
' ExistingItem or PurchaseError, and goes on only when they return 0. The create paths then start
' a background worker that counts finished rows in countCreate while TimerItems polls that count
' on the form's thread to move the progress bar and re-enable the panel. PurchaseError must run
' before the purchase and debit note calculations, because it is what loads PVatMethod and
' SVatMethod from the FORMAT table.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Public Class ItemsExcel
    Dim j As Integer
    Dim EnAlt As Integer
    ''' <summary>
    ''' Number of decimal places for quantities, read from FORMAT by currncy at load; used for the
    ''' imported quantity column and for the quantity totals on the purchase forms.
    ''' </summary>
    Dim QtyDecimal As Integer
    Dim ItemStockSub As Double = 0.0
    ''' <summary>
    ''' Row count captured when a run starts; TimerItems treats the run as finished once countCreate
    ''' equals it.
    ''' </summary>
    Dim countItems As Double
    ''' <summary>
    ''' Written by the background worker once per finished row and read by TimerItems on the form's
    ''' thread.
    ''' </summary>
    Dim countCreate As Double
    ''' <summary>
    ''' Suffix of the completion message, "." or " or updated.", so 5 rows give "5 Item/s are
    ''' created." or "5 Item/s are created or updated."
    ''' </summary>
    Dim strUpdated As String = "."
    ''' <summary>
    ''' Both VAT method fields are filled only by PurchaseError from FORMAT and are compared with
    ''' "COT", "Inclusive" and "Exclusive" in the purchase and debit note handlers.
    ''' </summary>
    Dim PVatMethod As String
    Dim SVatMethod As String
    ''' <summary>
    ''' Set only by the purchase entry handler so that TimerItems skips its completion message once
    ''' and then clears the flag again.
    ''' </summary>
    Dim purButton As Boolean = False

    Private Sub Items_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Sets the MDI parent and minimize box from shared globals, fills the column mapping once and
    ''' reads the quantity decimals before the user can import.
    ''' </summary>
    Private Sub fees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the column choices are loaded once.
        If dgSelectColumn.Rows.Count > 0 Then Exit Sub
        ColLoader()
        currncy()

        ' When CBasic is True, the two menus that open purchase forms are disabled, leaving only
        ' the item creation paths available.
        If CBasic = True Then
            menuPurchaseEntry.Enabled = False
            menuDebitNote.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Gives each of the eighteen combo-box columns the letters A to Z (character codes 65 to 90),
    ''' so a field can map only to a single-letter column and columns after Z cannot be chosen.
    ''' </summary>
    Private Sub ColLoader()
        For vl As Integer = 65 To 90
            colSelectItemCode.Items.Add(Chr(vl).ToString)
            colSelectItemName.Items.Add(Chr(vl).ToString)
            colSelectItemSpec.Items.Add(Chr(vl).ToString)
            colSelectItemBatch.Items.Add(Chr(vl).ToString)
            colSelectGroup.Items.Add(Chr(vl).ToString)
            colSelectHSN.Items.Add(Chr(vl).ToString)
            colSelectUnit.Items.Add(Chr(vl).ToString)
            colSelectTax.Items.Add(Chr(vl).ToString)
            colSelectCess.Items.Add(Chr(vl).ToString)
            colSelectPRate.Items.Add(Chr(vl).ToString)
            colSelectSRate.Items.Add(Chr(vl).ToString)
            colSelectMRP.Items.Add(Chr(vl).ToString)
            colSelectDiscount.Items.Add(Chr(vl).ToString)
            colSelectQty.Items.Add(Chr(vl).ToString)
            colSelectBarCode.Items.Add(Chr(vl).ToString)
            colSelectWSPrice.Items.Add(Chr(vl).ToString)
            colSelectGoodsType.Items.Add(Chr(vl).ToString)
            colSelectNote.Items.Add(Chr(vl).ToString)
        Next
        ' The single mapping row starts as A to R, so by default field n is read from the nth
        ' column; its cell k is the letter for field k, in the order btnImport builds each dgitem
        ' row.
        dgSelectColumn.Rows.Add("A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R")
        ' Mono begins editing the first cell as the row is added and stores its still empty box there: the edit is ended and "A" set again.
        dgSelectColumn.CurrentCell = Nothing
        dgSelectColumn.Rows(0).Cells(0).Value = "A"
    End Sub

    ''' <summary>
    ''' Reads QtyDecimal from the first row of FORMAT; the table needs at least one row, since
    ''' reading a field after a Read that returned False throws.
    ''' </summary>
    Private Sub currncy()
        ' Server and database come from the shared globals ServerName and DBName, with the
        ' SQLEXPRESS named instance on that server; every method here builds the same connection
        ' string.
        Dim Cnn As New SqlClient.SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'")
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        Comd.CommandText = "SELECT * FROM FORMAT"
        Dim RsAdd As SqlClient.SqlDataReader
        RsAdd = Comd.ExecuteReader
        RsAdd.Read()
        QtyDecimal = RsAdd("QtyDecimal")
        RsAdd.Close()
        Cnn.Close()
    End Sub

    ''' <summary>
    ''' The dialog opens on the Desktop, and the label is changed only on OK; btnImport takes the
    ''' file path from this label.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        With OpenDoc
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                lblExcelLoc.Text = .FileName
            End If
        End With
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If lblExcelLoc.Text.Trim() = "" Then
            MsgBox("Please select a file to be imported.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        Dim clsid As Guid = New Guid("00024500-0000-0000-C000-000000000046")
        ' Starts a new Excel instance through COM interop, opens the chosen workbook and always
        ' reads its first worksheet.
        Dim oExcel As Excel.Application = New Excel.Application()
        Dim oBooks As Excel.Workbooks = oExcel.Workbooks
        Dim oBook As Excel.Workbook = oBooks.Open((lblExcelLoc.Text.Trim()))
        Dim oSheet As Excel.Worksheet = oBook.Sheets(1)
        ' UsedRange starts at the first used cell, so the letter mapping matches the sheet's own
        ' letters only when the used range begins in column A and row 1.
        Dim oRange As Excel.Range = oSheet.UsedRange
        ' A multi-cell range returns a two-dimensional array with lower bounds of 1, so row i and
        ' the mapped column number index it directly with no offset.
        Dim values As Object(,) = oRange.Value(XlRangeValueDataType.xlRangeValueDefault)
        ' With no values the grid is not cleared, so an empty sheet leaves the rows from any
        ' earlier import in place.
        If Not values Is Nothing Then
            Dim rows As Integer = values.GetUpperBound(0)
            Dim columns As Integer = values.GetUpperBound(1)
            dgitem.Rows.Clear()
            Dim ItemColVal As String
            Dim ItemNameVal As String
            Dim SpecColVal As String
            Dim BatchColVal As String
            Dim GroupColVal As String
            Dim HsnColVal As String
            Dim UnitColVal As String
            Dim TaxColVal As String
            Dim PRateColVal As String
            Dim CessColVal As String
            Dim SRateColVal As String
            Dim MRPColVal As String
            Dim DiscColVal As String
            Dim QtyColVal As String
            Dim BarColVal As String
            Dim WSPriceColVal As String
            Dim GoodsTypeColVal As String
            Dim NoteColVal As String
            Dim xRow As DataGridViewRow
            ' Every used row, including the first, becomes a grid row, so a heading row in the
            ' sheet is imported like data and then checked like any other row.
            For i = 1 To rows
                xRow = dgSelectColumn.Rows(0)
                ' Asc of the mapped letter minus 64 gives the column number: "C" is 67, so it
                ' reads column 3. Under late binding an empty cell, and also a numeric 0, compares
                ' equal to Nothing and yields an empty string, which the numeric fields later turn
                ' back into 0.
                If values(i, Asc(xRow.Cells(0).Value.ToString()) - 64) = Nothing Then
                    ItemColVal = ""
                Else
                    ItemColVal = values(i, Asc(xRow.Cells(0).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(1).Value.ToString().Trim()) - 64) = Nothing Then
                    ItemNameVal = ""
                Else
                    ItemNameVal = values(i, Asc(xRow.Cells(1).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(2).Value.ToString().Trim()) - 64) = Nothing Then
                    SpecColVal = ""
                Else
                    SpecColVal = values(i, Asc(xRow.Cells(2).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(3).Value.ToString().Trim()) - 64) = Nothing Then
                    BatchColVal = ""
                Else
                    BatchColVal = values(i, Asc(xRow.Cells(3).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(4).Value.ToString().Trim()) - 64) = Nothing Then
                    GroupColVal = ""
                Else
                    GroupColVal = values(i, Asc(xRow.Cells(4).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(5).Value.ToString().Trim()) - 64) = Nothing Then
                    HsnColVal = ""
                Else
                    HsnColVal = values(i, Asc(xRow.Cells(5).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(6).Value.ToString().Trim()) - 64) = Nothing Then
                    UnitColVal = ""
                Else
                    UnitColVal = values(i, Asc(xRow.Cells(6).Value.ToString().Trim()) - 64)
                End If

                If values(i, Asc(xRow.Cells(7).Value.ToString()) - 64) = Nothing Then
                    TaxColVal = ""
                Else
                    TaxColVal = values(i, Asc(xRow.Cells(7).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(8).Value.ToString()) - 64) = Nothing Then
                    CessColVal = ""
                Else
                    CessColVal = values(i, Asc(xRow.Cells(8).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(9).Value.ToString()) - 64) = Nothing Then
                    PRateColVal = ""
                Else
                    PRateColVal = values(i, Asc(xRow.Cells(9).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(10).Value.ToString()) - 64) = Nothing Then
                    SRateColVal = ""
                Else
                    SRateColVal = values(i, Asc(xRow.Cells(10).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(11).Value.ToString()) - 64) = Nothing Then
                    MRPColVal = ""
                Else
                    MRPColVal = values(i, Asc(xRow.Cells(11).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(12).Value.ToString()) - 64) = Nothing Then
                    DiscColVal = ""
                Else
                    DiscColVal = values(i, Asc(xRow.Cells(12).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(13).Value.ToString()) - 64) = Nothing Then
                    QtyColVal = ""
                Else
                    QtyColVal = values(i, Asc(xRow.Cells(13).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(14).Value.ToString()) - 64) = Nothing Then
                    BarColVal = ""
                Else
                    BarColVal = values(i, Asc(xRow.Cells(14).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(15).Value.ToString()) - 64) = Nothing Then
                    WSPriceColVal = ""
                Else
                    WSPriceColVal = values(i, Asc(xRow.Cells(15).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(16).Value.ToString()) - 64) = Nothing Then
                    GoodsTypeColVal = ""
                Else
                    GoodsTypeColVal = values(i, Asc(xRow.Cells(16).Value.ToString()) - 64)
                End If

                If values(i, Asc(xRow.Cells(17).Value.ToString()) - 64) = Nothing Then
                    NoteColVal = ""
                Else
                    NoteColVal = values(i, Asc(xRow.Cells(17).Value.ToString()) - 64)
                End If

                ' The cell order here (code, name, spec, batch, group, HSN, unit, tax, cess,
                ' purchase rate, sales rate, MRP, discount, quantity, barcode, wholesale price,
                ' goods type, note) is the index order used by every later method. Text fields
                ' swap apostrophes for backticks, brackets for parentheses and underscores for
                ' spaces, which keeps those characters out of the LIKE lookups on code, name and
                ' batch. Numbers drop commas, go through Val and are rounded: "1,250.456" becomes
                ' 1250.456 and then shows as 1,250.46.
                dgitem.Rows.Add(ItemColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), ItemNameVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), SpecColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), BatchColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), GroupColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), HsnColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), UnitColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), FormatNumber(Val(TaxColVal.Trim().Replace(",", "")), 2), FormatNumber(Val(CessColVal.Trim().Replace(",", "")), 2), FormatNumber(Val(PRateColVal.Trim().Replace(",", "")), 2), FormatNumber(Val(SRateColVal.Trim().Replace(",", "")), 2), FormatNumber(Val(MRPColVal.Trim().Replace(",", "")), 2), FormatNumber(Val(DiscColVal.Trim().Replace(",", "")), 2), FormatNumber(Val(QtyColVal.Trim().Replace(",", "")), QtyDecimal), BarColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), FormatNumber(Val(WSPriceColVal.Trim().Replace(",", "")), 2), GoodsTypeColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "), NoteColVal.Replace("'", "`").Replace("[", "(").Replace("]", ")").Replace("_", " "))
                xRow = Nothing
            Next
        End If

        ' Only the workbook is closed here; the values already copied into the grid do not depend
        ' on it.
        oBook.Close()
    End Sub

    ''' <summary>
    ''' Creates only new items: the grid must have no blank required fields and no code that already
    ''' exists under a different name or spec.
    ''' </summary>
    Private Sub MenuCreateOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCreateOnly.Click
        If dgitem.Rows.Count > 0 Then
            If ErrorCheck(False) = 0 Then
                If ExistingItem() = 0 Then
                    strUpdated = "."
                    countItems = dgitem.Rows.Count
                    ' The progress maximum is set from the same row count the timer later compares
                    ' against, so the bar's value never goes past it.
                    progressItems.Maximum = countItems
                    countCreate = 0.0
                    ' The panel is disabled while the worker runs so that the grid rows it reads
                    ' are not edited during the run.
                    PanMain.Enabled = False
                    grpProgress.Visible = True
                    TimerItems.Start()
                    bgwCreateOnly.RunWorkerAsync()
                End If
            End If
        Else
            MsgBox("The imported list does not have any data. Please add some data and try again.", MsgBoxStyle.Exclamation, "Empty List")
        End If
    End Sub

    ''' <summary>
    ''' Counts blank code, name, spec and unit cells (indices 0, 1, 2 and 6), plus a zero quantity
    ''' when QtyCheck is True, and marks each one with a brown background. For example, two rows
    ''' missing only their unit give 2 and the plural message. Callers go on only when the result is
    ''' 0.
    ''' </summary>
    Function ErrorCheck(ByVal QtyCheck As Boolean) As Integer
        ErrorCheck = 0
        With dgitem
            For i As Integer = 0 To (.Rows.Count - 1)
                ' Rows added by btnImport hold a string in every cell, so ToString here always has
                ' a value to work on for those rows.
                If .Rows.Item(i).Cells(0).Value.ToString = "" Then
                    ErrorCheck += 1
                    .Rows.Item(i).Cells(0).Style.BackColor = Color.FromArgb(145, 85, 45)
                End If
                If .Rows.Item(i).Cells(1).Value.ToString = "" Then
                    ErrorCheck += 1
                    .Rows.Item(i).Cells(1).Style.BackColor = Color.FromArgb(145, 85, 45)
                End If
                If .Rows.Item(i).Cells(2).Value.ToString = "" Then
                    ErrorCheck += 1
                    .Rows.Item(i).Cells(2).Style.BackColor = Color.FromArgb(145, 85, 45)
                End If
                If .Rows.Item(i).Cells(6).Value.ToString = "" Then
                    ErrorCheck += 1
                    .Rows.Item(i).Cells(6).Style.BackColor = Color.FromArgb(145, 85, 45)
                End If
                If QtyCheck = True Then
                    ' Commas are removed before Val, so "1,000" counts as 1000, while text such as
                    ' "abc" gives 0 and is flagged.
                    If Val(.Rows.Item(i).Cells(13).Value.ToString.Replace(",", "")) = 0 Then
                        ErrorCheck += 1
                        .Rows.Item(i).Cells(13).Style.BackColor = Color.FromArgb(145, 85, 45)
                    End If
                End If
            Next
        End With
        If ErrorCheck > 1 Then
            MsgBox("This list has " & ErrorCheck & " errors. Please check.", MsgBoxStyle.Exclamation, "Alert")
        ElseIf ErrorCheck > 0 Then
            MsgBox("This list has " & ErrorCheck & " error. Please check.", MsgBoxStyle.Exclamation, "Alert")
        End If

    End Function

    ''' <summary>
    ''' For each row, looks up ITEMS by code and counts rows whose stored name or spec differs from
    ''' the grid, ignoring case and trailing spaces on the grid value. For example, a stored
    ''' "Pen"/"Blue" matches a grid "PEN"/"blue ", but "Pen"/"Red" counts 1. Codes not found in
    ''' ITEMS pass, and only the first matching row is compared.
    ''' </summary>
    Function ExistingItem() As Integer
        Dim Cnn As New SqlClient.SqlConnection
        ExistingItem = 0
        Cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        With dgitem
            For c As Integer = 0 To (.Rows.Count - 1)
                ' LIKE with the code as the pattern acts as equality unless the code holds a
                ' wildcard; import already turned underscores into spaces.
                Comd.CommandText = "SELECT ItemCode, Name, ItemSpec FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                Comd.Parameters.Clear()
                Comd.Parameters.AddWithValue("@ItemCode", .Rows.Item(c).Cells(0).Value.ToString)
                Dim RsAdd As SqlClient.SqlDataReader
                RsAdd = Comd.ExecuteReader
                Comd.Dispose()
                If RsAdd.Read Then
                    If Not UCase(RsAdd("Name").ToString) = UCase(.Rows.Item(c).Cells(1).Value.ToString.Trim) Or Not UCase(RsAdd("ItemSpec").ToString) = UCase(.Rows.Item(c).Cells(2).Value.ToString.Trim) Then
                        ExistingItem = ExistingItem + 1
                        .Rows.Item(c).Cells(0).Style.BackColor = Color.Coral
                    End If
                End If
                RsAdd.Close()
            Next
            Cnn.Close()
        End With
        If ExistingItem > 1 Then
            MsgBox("This list has " & ExistingItem & " items already exisitng but Mismatching. Please check.", MsgBoxStyle.Exclamation, "Alert")
        ElseIf ExistingItem > 0 Then
            MsgBox("This list has " & ExistingItem & " item already exisitng but Mismatching. Please check.", MsgBoxStyle.Exclamation, "Alert")
        End If
    End Function

    ''' <summary>
    ''' Loads the purchase and sales VAT methods into the shared fields, then checks unit, name and
    ''' spec of each existing code against ITEMS without the UCase used in ExistingItem. Each
    ''' differing field counts and is coloured separately, so one row can add up to 3. Codes not in
    ''' ITEMS pass.
    ''' </summary>
    Function PurchaseError() As Integer
        Dim Cnn As New SqlClient.SqlConnection
        PurchaseError = 0
        Cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        Comd.CommandText = "SELECT InputVatMethod, OutputVatMethod FROM FORMAT"
        Dim RsAdd As SqlClient.SqlDataReader = Comd.ExecuteReader
        Comd.Dispose()
        ' If FORMAT has no row, both VAT method fields keep whatever they held before.
        If RsAdd.Read Then
            PVatMethod = RsAdd("InputVatMethod")
            SVatMethod = RsAdd("OutputVatMethod")
        End If
        RsAdd.Close()
        With dgitem
            For b As Integer = 0 To (.Rows.Count - 1)
                Comd.CommandText = "SELECT Name, ItemSpec, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                Comd.Parameters.Clear()
                Comd.Parameters.AddWithValue("@ItemCode", .Rows.Item(b).Cells(0).Value.ToString)
                RsAdd = Comd.ExecuteReader
                Comd.Dispose()
                If RsAdd.Read Then
                    If RsAdd("Unit") <> .Rows.Item(b).Cells(6).Value.ToString.Trim Then
                        PurchaseError = PurchaseError + 1
                        .Rows.Item(b).Cells(6).Style.BackColor = Color.Coral
                    End If

                    If RsAdd("Name") <> .Rows.Item(b).Cells(1).Value.ToString.Trim Then
                        PurchaseError = PurchaseError + 1
                        .Rows.Item(b).Cells(1).Style.BackColor = Color.Coral
                    End If

                    If RsAdd("ItemSpec") <> .Rows.Item(b).Cells(2).Value.ToString.Trim Then
                        PurchaseError = PurchaseError + 1
                        .Rows.Item(b).Cells(2).Style.BackColor = Color.Coral
                    End If
                End If

                RsAdd.Close()
            Next
            Cnn.Close()
        End With
        If PurchaseError > 1 Then
            MsgBox("This list has " & PurchaseError & " errors that do not match the stock. Please check.", MsgBoxStyle.Exclamation, "Alert")
        ElseIf PurchaseError > 0 Then
            MsgBox("This list has " & PurchaseError & " errors that does not match the stock. Please check.", MsgBoxStyle.Exclamation, "Alert")
        End If
    End Function

    ''' <summary>
    ''' Rebinds every parameter from one grid row by cell position, so a single command can run both
    ''' statements for that row. Numbers go through Val after commas are removed, so "1,200.50"
    ''' binds as 1200.5. VAT and cess are also bound as text for the UPDATE in bgwCreateWithUpdate.
    ''' </summary>
    Private Sub AddRowParameters(ByVal Comd As SqlClient.SqlCommand, ByVal Row As DataGridViewRow)
        Comd.Parameters.Clear()
        Comd.Parameters.AddWithValue("@ItemCode", Row.Cells(0).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@Name", Row.Cells(1).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@ItemSpec", Row.Cells(2).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@Batch", Row.Cells(3).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@ItemGroup", Row.Cells(4).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@HSN", Row.Cells(5).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@Unit", Row.Cells(6).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@VAT", Val(Row.Cells(7).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@Cess", Val(Row.Cells(8).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@PRate", Val(Row.Cells(9).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@SRate", Val(Row.Cells(10).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@MRP", Val(Row.Cells(11).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@Disc", Val(Row.Cells(12).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@Qty", Val(Row.Cells(13).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@Barcode", Row.Cells(14).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@WSPrice", Val(Row.Cells(15).Value.ToString.Trim.Replace(",", "")))
        Comd.Parameters.AddWithValue("@GoodsType", Row.Cells(16).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@Note", Row.Cells(17).Value.ToString.Trim)
        Comd.Parameters.AddWithValue("@VATText", Row.Cells(7).Value.ToString.Trim.Replace(",", ""))
        Comd.Parameters.AddWithValue("@CessText", Row.Cells(8).Value.ToString.Trim.Replace(",", ""))
    End Sub

    ''' <summary>
    ''' Unlike the other create paths this skips ExistingItem, because rows that already exist are
    ''' meant to have their prices overwritten.
    ''' </summary>
    Private Sub MenuCreateWithUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCreateWithUpdate.Click
        If dgitem.Rows.Count > 0 Then
            If ErrorCheck(False) = 0 Then
                strUpdated = " or updated."
                countItems = dgitem.Rows.Count
                progressItems.Maximum = countItems
                countCreate = 0.0
                PanMain.Enabled = False
                grpProgress.Visible = True
                TimerItems.Start()
                bgwCreateWithUpdate.RunWorkerAsync()
            End If
        Else
            MsgBox("The imported list does not have any data. Please add some data and try again.", MsgBoxStyle.Exclamation, "Empty List")
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and reads dgitem row by row. Each row first adds an ITEMS record
    ''' when no record has the same code and batch, then adds an INVDEF record when none has the
    ''' same name. Rows that already exist are left untouched but are still counted.
    ''' </summary>
    Private Sub bgwCreateOnly_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCreateOnly.DoWork
        Dim Cnn As New SqlClient.SqlConnection
        Cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        With dgitem
            For c As Integer = 0 To (.Rows.Count - 1)
                AddRowParameters(Comd, .Rows.Item(c))
                ' The INSERT has no column list, so the 22 values must follow the ITEMS column
                ' order exactly; the fixed 0, 0, @PRate, 0, 1 fill the columns between discount
                ' and batch.
                Comd.CommandText = "IF NOT EXISTS(SELECT ItemCode FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch)INSERT INTO ITEMS VALUES(" _
                    & "@ItemCode,@Name,@ItemSpec,@ItemGroup,@HSN,@Unit,@VAT,@Cess,@PRate,@SRate,@MRP,@Disc,0,0,@PRate,0,1,@Batch,@Barcode,@WSPrice,@GoodsType,@Note)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                ' INVDEF is keyed by name only, so a later row with a new code but an existing
                ' name adds nothing here.
                Comd.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(" _
                            & "@Name,@HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,@Disc)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                countCreate += 1
            Next
        End With
        Cnn.Close()
    End Sub

    ''' <summary>
    ''' Copies countCreate into the progress bar and the counter label, then ends the run once every
    ''' row is done. For 40 rows it stops after the 40th and shows "40 Item/s are created." If a
    ''' worker stops early on an exception, the count never reaches countItems and the panel stays
    ''' disabled.
    ''' </summary>
    Private Sub TimerItems_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerItems.Tick
        progressItems.Value = countCreate
        lblItemsCreate.Text = countCreate
        ' The first tick fires at the designer's interval; after that the timer polls every 100
        ' ms.
        TimerItems.Interval = 100
        If countCreate = countItems Then
            TimerItems.Stop()
            TimerItems.Dispose()
            grpProgress.Visible = False
            PanMain.Enabled = True
            If purButton = True Then purButton = False Else MsgBox(countCreate & " Item/s are created" & strUpdated, MsgBoxStyle.Information, "Items imported")
        End If
    End Sub

    ''' <summary>
    ''' Adds missing items exactly as create-only does, then overwrites tax, cess and all prices on
    ''' the matching code and batch. A freshly inserted row is rewritten with the same values. No
    ''' INVDEF record is written on this path.
    ''' </summary>
    Private Sub bgwCreateWithUpdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCreateWithUpdate.DoWork
        Dim Cnn As New SqlClient.SqlConnection
        Cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        With dgitem
            For c As Integer = 0 To (.Rows.Count - 1)
                AddRowParameters(Comd, .Rows.Item(c))
                Comd.CommandText = "IF NOT EXISTS(SELECT ItemCode FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch)INSERT INTO ITEMS VALUES(" _
                    & "@ItemCode,@Name,@ItemSpec,@ItemGroup,@HSN,@Unit,@VAT,@Cess,@PRate,@SRate,@MRP,@Disc,0,0,@PRate,0,1,@Batch,@Barcode,@WSPrice,@GoodsType,@Note)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                ' The UPDATE matches both code and batch, so for a code with several batches only
                ' the batch on this row changes.
                Comd.CommandText = "UPDATE ITEMS SET " _
                                                & "VAT=@VATText" _
                                                & ", Cess=@CessText" _
                                                & ", PurchasePrice=@PRate" _
                                                & ", SalesPrice=@SRate" _
                                                & ", DiscountPercent=@Disc" _
                                                & ", MRP=@MRP" _
                                                & ", WSPrice=@WSPrice" _
                                                & " WHERE ItemCode LIKE @ItemCode" _
                                                & " AND Batch LIKE @Batch"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                countCreate += 1
            Next
        End With
        Cnn.Close()
    End Sub

    ''' <summary>
    ''' Requires a nonzero quantity on every row (ErrorCheck with True), because these rows set
    ''' opening stock.
    ''' </summary>
    Private Sub MenuCreatewithStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCreatewithStock.Click
        If dgitem.Rows.Count > 0 Then
            If ErrorCheck(True) = 0 Then
                If ExistingItem() = 0 Then
                    strUpdated = " or updated."
                    countItems = dgitem.Rows.Count
                    progressItems.Maximum = countItems
                    countCreate = 0.0
                    PanMain.Enabled = False
                    grpProgress.Visible = True
                    TimerItems.Start()
                    bgwCreateWithStock.RunWorkerAsync()
                End If
            End If
        Else
            MsgBox("The imported list does not have any data. Please add some data and try again.", MsgBoxStyle.Exclamation, "Empty List")
        End If
    End Sub

    Private Sub bgwCreateWithStock_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwCreateWithStock.DoWork
        Dim Cnn As New SqlClient.SqlConnection
        Cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        With dgitem
            For c As Integer = 0 To (.Rows.Count - 1)
                AddRowParameters(Comd, .Rows.Item(c))
                Comd.CommandText = "IF NOT EXISTS(SELECT ItemCode FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch)INSERT INTO ITEMS VALUES(" _
                    & "@ItemCode,@Name,@ItemSpec,@ItemGroup,@HSN,@Unit,@VAT,@Cess,@PRate,@SRate,@MRP,@Disc,0,@Qty,@PRate,0,1,@Batch,@Barcode,@WSPrice,@GoodsType,@Note)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                Comd.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(" _
                            & "@Name,@HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,@Disc)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                countCreate += 1
            Next
        End With
        Cnn.Close()
    End Sub

    ''' <summary>
    ''' Starts bgwPurchase to add any missing items while the form's thread builds the purchase
    ''' form's rows from the same grid. purButton suppresses the timer's message because the
    ''' purchase form opens instead.
    ''' </summary>
    Private Sub menuPurchaseEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPurchaseEntry.Click
        If dgitem.Rows.Count > 0 Then
            If ErrorCheck(True) = 0 Then
                If PurchaseError() = 0 Then
                    strUpdated = "."
                    countItems = dgitem.Rows.Count
                    progressItems.Maximum = countItems
                    countCreate = 0.0
                    PanMain.Enabled = False
                    grpProgress.Visible = True
                    purButton = True
                    TimerItems.Start()
                    bgwPurchase.RunWorkerAsync()
                    Dim PurchaseEntry As New PurchaseEntry
                    Dim VatPers As Double = 0.0
                    Dim CessPers As Double = 0.0
                    Dim Tax As Double
                    Dim Cess As Double
                    Dim Vat As Double
                    Dim Total As Double
                    Dim Desc As Double
                    Dim qty As Double
                    Dim totRate As Double
                    Dim totDesc As Double
                    Dim vate As Double
                    Dim cesse As Double
                    Dim tote As Double
                    Dim resale As Double
                    Dim totResale As Double

                    With dgitem
                        For xt As Integer = 0 To (.Rows.Count - 1)
                            Dim Row As DataGridViewRow = .Rows.Item(xt)
                            ' VatPers and CessPers are declared outside the loop, so under "COT"
                            ' they stay 0 for every row; otherwise each row takes its own tax and
                            ' cess.
                            If PVatMethod <> "COT" Then
                                VatPers = Val(Row.Cells(7).Value.ToString.Trim.Replace(",", ""))
                                CessPers = Val(Row.Cells(8).Value.ToString.Trim.Replace(",", ""))
                            End If
                            Dim TRate As Double = Val(Row.Cells(9).Value.ToString.Trim.Replace(",", ""))
                            Dim PPrice As Double = Val(Row.Cells(9).Value.ToString.Trim.Replace(",", "")) * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                            ' Inclusive treats the rate as already including VAT (cess is not
                            ' backed out). Rate 118, quantity 2, VAT 18, discount 10: PPrice is
                            ' 236, TRate is (100 × 236 / 118) / 2 = 100, Desc is 20, taxable is
                            ' 180, Vat is 32.4 and Total is 212.4. ErrorCheck with True rules out
                            ' a zero quantity, so the division is always defined.
                            If PVatMethod = "Inclusive" Then
                                TRate = (100 * PPrice / (100 + VatPers)) / Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))

                                Desc = TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(Row.Cells(12).Value.ToString.Trim.Replace(",", "")) / 100
                                PPrice = TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                                PPrice = PPrice - Desc
                                Vat = PPrice * VatPers / 100
                                Cess = PPrice * CessPers / 100
                            Else
                                ' Here the rate is net: rate 100, quantity 2, discount 10 and VAT
                                ' 18 give Desc 20, taxable 180, Vat 32.4 and Total 212.4.
                                Desc = TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(Row.Cells(12).Value.ToString.Trim.Replace(",", "")) / 100
                                PPrice = PPrice - Desc
                                Vat = PPrice * VatPers / 100
                                Cess = PPrice * CessPers / 100
                            End If
                            Total = PPrice + Vat + Cess
                            ' Outside the Exclusive method, resale is quantity times sales rate,
                            ' so 2 × 150 gives 300.
                            If SVatMethod = "Exclusive" Then
                                resale = resale * (100 + Val(Row.Cells(7).Value.ToString.Replace(",", ""))) * (100 + Val(Row.Cells(8).Value.ToString.Replace(",", "")))
                            Else
                                resale = Val(Row.Cells(13).Value.ToString.Replace(",", "")) * Val(Row.Cells(10).Value.ToString.Replace(",", ""))
                            End If

                            ' Cells are added by position and must match the purchase form's
                            ' column order: serial, code, name, spec, batch, HSN, quantity, unit,
                            ' net rate, sales rate, MRP, discount %, discount amount, taxable
                            ' (Total − Vat − Cess), VAT %, VAT, cess %, cess, total, raw quantity,
                            ' resale, "Priced", group. dgAdd gets code, batch and quantity.
                            PurchaseEntry.dgbill.Rows.Add(xt + 1, Row.Cells(0).Value.ToString, Row.Cells(1).Value.ToString, Row.Cells(2).Value.ToString, Row.Cells(3).Value.ToString, Row.Cells(5).Value.ToString, FormatNumber(Row.Cells(13).Value.ToString.Trim.Replace(",", ""), 2), Row.Cells(6).Value.ToString, FormatNumber(TRate, 2), FormatNumber(Row.Cells(10).Value.ToString.Trim.Replace(",", ""), 2), FormatNumber(Row.Cells(11).Value.ToString.Trim.Replace(",", ""), 2), FormatNumber(Row.Cells(12).Value.ToString.Trim.Replace(",", ""), 2), FormatNumber(Desc, 2), FormatNumber(Total - Vat - Cess, 2), FormatNumber(VatPers, 2), FormatNumber(Vat, 2), FormatNumber(CessPers, 2), FormatNumber(Cess, 2), FormatNumber(Total, 2), Row.Cells(13).Value.ToString.Trim.Replace(",", ""), FormatNumber(resale, 2), "Priced", Row.Cells(4).Value.ToString.Trim)
                            PurchaseEntry.dgAdd.Rows.Add(Row.Cells(0).Value.ToString, Row.Cells(3).Value.ToString, Row.Cells(13).Value.ToString.Trim.Replace(",", ""))

                            qty += Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                            ' The rate total is the net rate times quantity before discount, so it
                            ' matches the sum of the per-row rate column times each row's
                            ' quantity.
                            totRate += TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                            totDesc += Desc
                            vate += Vat
                            cesse += Cess
                            tote += Total
                            totResale += resale

                            Row = Nothing
                        Next
                        PurchaseEntry.lblQty.Text = FormatNumber(qty, QtyDecimal)
                        PurchaseEntry.lblTotRate.Text = FormatNumber(totRate, 2)
                        PurchaseEntry.lblDiscTotal.Text = FormatNumber(totDesc, 2)
                        PurchaseEntry.lblVat.Text = FormatNumber(vate, 2)
                        PurchaseEntry.lblCess.Text = FormatNumber(cesse, 2)
                        PurchaseEntry.lblTotal.Text = FormatNumber(tote, 2)
                        PurchaseEntry.lblResale.Text = FormatNumber(totResale, 2)
                        FrAcNum = ""
                        PurchaseEntry.Show()
                    End With
                End If
            End If
        Else
            MsgBox("The imported list does not have any data. Please add some data and try again.", MsgBoxStyle.Exclamation, "Empty List")
        End If
    End Sub

    ''' <summary>
    ''' Writes ITEMS and INVDEF exactly as bgwCreateOnly does, with zero quantity, so the purchase
    ''' form refers to items that exist.
    ''' </summary>
    Private Sub bgwPurchase_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwPurchase.DoWork
        Dim Cnn As New SqlClient.SqlConnection
        Cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cnn.Open()
        Dim Comd As SqlClient.SqlCommand = Cnn.CreateCommand
        With dgitem
            For c As Integer = 0 To (.Rows.Count - 1)
                AddRowParameters(Comd, .Rows.Item(c))
                Comd.CommandText = "IF NOT EXISTS(SELECT ItemCode FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch)INSERT INTO ITEMS VALUES(" _
                                        & "@ItemCode,@Name,@ItemSpec,@ItemGroup,@HSN,@Unit,@VAT,@Cess,@PRate,@SRate,@MRP,@Disc,0,0,@PRate,0,1,@Batch,@Barcode,@WSPrice,@GoodsType,@Note)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                Comd.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(" _
                            & "@Name,@HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,@Disc)"
                Comd.ExecuteNonQuery()
                Comd.Dispose()
                countCreate += 1
            Next
        End With
        Cnn.Close()
    End Sub

    ''' <summary>
    ''' Builds the debit note from the grid with the same tax calculation as the purchase entry, but
    ''' starts no worker, so no items are created and no progress is shown. Codes missing from ITEMS
    ''' still pass PurchaseError.
    ''' </summary>
    Private Sub menuDebitNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDebitNote.Click
        If dgitem.Rows.Count > 0 Then
            If ErrorCheck(True) = 0 Then
                If PurchaseError() = 0 Then
                    Dim ReturnPurchase As New ReturnPurchase
                    Dim VatPers As Double = 0.0
                    Dim CessPers As Double = 0.0
                    Dim Tax As Double
                    Dim Cess As Double
                    Dim Vat As Double
                    Dim Total As Double
                    Dim Desc As Double
                    Dim qty As Double
                    Dim totRate As Double
                    Dim totDesc As Double
                    Dim vate As Double
                    Dim cesse As Double
                    Dim tote As Double

                    With dgitem
                        For xt As Integer = 0 To (.Rows.Count - 1)
                            Dim Row As DataGridViewRow = .Rows.Item(xt)
                            If PVatMethod <> "COT" Then
                                VatPers = Val(Row.Cells(7).Value.ToString.Trim.Replace(",", ""))
                                CessPers = Val(Row.Cells(8).Value.ToString.Trim.Replace(",", ""))
                            End If
                            Dim TRate As Double = Val(Row.Cells(9).Value.ToString.Trim.Replace(",", ""))
                            Dim PPrice As Double = Val(Row.Cells(9).Value.ToString.Trim.Replace(",", "")) * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                            If PVatMethod = "Inclusive" Then
                                TRate = (100 * PPrice / (100 + VatPers)) / Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))

                                Desc = TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(Row.Cells(12).Value.ToString.Trim.Replace(",", "")) / 100
                                PPrice = TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                                PPrice = PPrice - Desc
                                Vat = PPrice * VatPers / 100
                                Cess = PPrice * CessPers / 100
                            Else
                                Desc = TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(Row.Cells(12).Value.ToString.Trim.Replace(",", "")) / 100
                                PPrice = PPrice - Desc
                                Vat = PPrice * VatPers / 100
                                Cess = PPrice * CessPers / 100
                            End If
                            Total = PPrice + Vat + Cess

                            ' Positional cells must follow the return form's columns: serial,
                            ' code, name, spec, batch, HSN, quantity, unit, net rate, discount %,
                            ' discount amount, taxable, VAT %, VAT, cess %, cess, total, raw
                            ' quantity and "Priced". Sales rate, MRP, resale and group are left
                            ' out.
                            ReturnPurchase.dgbill.Rows.Add(xt + 1, Row.Cells(0).Value.ToString, Row.Cells(1).Value.ToString, Row.Cells(2).Value.ToString, Row.Cells(3).Value.ToString, Row.Cells(5).Value.ToString, FormatNumber(Row.Cells(13).Value.ToString.Trim.Replace(",", ""), 2), Row.Cells(6).Value.ToString, FormatNumber(TRate, 2), FormatNumber(Row.Cells(12).Value.ToString.Trim.Replace(",", ""), 2), FormatNumber(Desc, 2), FormatNumber(Total - Vat - Cess, 2), FormatNumber(VatPers, 2), FormatNumber(Vat, 2), FormatNumber(CessPers, 2), FormatNumber(Cess, 2), FormatNumber(Total, 2), Row.Cells(13).Value.ToString.Trim.Replace(",", ""), "Priced")
                            ReturnPurchase.dgAdd.Rows.Add(Row.Cells(0).Value.ToString, Row.Cells(3).Value.ToString, Row.Cells(13).Value.ToString.Trim.Replace(",", ""))

                            qty += Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                            totRate += TRate * Val(Row.Cells(13).Value.ToString.Trim.Replace(",", ""))
                            totDesc += Desc
                            vate += Vat
                            cesse += Cess
                            tote += Total

                            Row = Nothing
                        Next
                        ' Only quantity uses QtyDecimal; every amount total is shown with two
                        ' decimals.
                        ReturnPurchase.lblQty.Text = FormatNumber(qty, QtyDecimal)
                        ReturnPurchase.lblTotRate.Text = FormatNumber(totRate, 2)
                        ReturnPurchase.lblDiscTotal.Text = FormatNumber(totDesc, 2)
                        ReturnPurchase.lblVat.Text = FormatNumber(vate, 2)
                        ReturnPurchase.lblCess.Text = FormatNumber(cesse, 2)
                        ReturnPurchase.lblTotal.Text = FormatNumber(tote, 2)
                        FrAcNum = ""
                        ReturnPurchase.Show()
                    End With

                End If
            End If
        Else
            MsgBox("The imported list does not have any data. Please add some data and try again.", MsgBoxStyle.Exclamation, "Empty List")
        End If
    End Sub
End Class
