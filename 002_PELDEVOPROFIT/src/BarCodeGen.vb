' Lets the user look up stock items into one grid, collect them with per-item label counts in a
' second grid, and print barcode labels either as an A4 sheet through a Crystal report or straight
' to a roll printer. loader fills dgOld; the Add cell or cmdAddAll copies rows into dgPrint and
' adds their stock to lblTotCount, which printer uses to size its label array. currncy must run
' before loading and printing, because it sets cr, ZeroStock and compName, which the query, column
' headers and label text read. Roll printing runs through PrintDocumentBill, with rollNext
' carrying the count of labels already drawn from one page to the next.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Public Class BarCodeGen
    ''' <summary>
    ''' cr holds the currency text and compName the company heading, both read once by currncy and
    ''' reused in grid headers and label text.
    ''' </summary>
    Dim cr, compName As String
    ''' <summary>
    ''' When False, loader leaves out items whose combined Stock and OStock is zero.
    ''' </summary>
    Dim ZeroStock As Boolean
    ''' <summary>
    ''' Number of roll labels already drawn on earlier pages; PrintPage skips that many and sets it
    ''' back to zero after the last page.
    ''' </summary>
    Dim rollNext As Integer
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Refills dgOld from ITEMS. The sentinel text AllItemsList... lists every present item, and
    ''' any other text matches Name or ItemSpec containing it. Each row holds name-spec, code, MRP,
    ''' rate, whole stock, barcode and an Add cell at index 6.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String)
        Using concon As New SqlConnection
        concon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        concon.Open()
        Dim comCon As SqlCommand
        comCon = concon.CreateCommand
        Dim RowCon As SqlDataReader
        Dim str As String = ""
        ' The zero-stock filter goes ahead of the search condition so that both query forms share
        ' it.
        If ZeroStock = False Then str = " AND (Stock+OStock)<>0"
        If ItemName = "AllItemsList..." Then
            comCon.CommandText = "SELECT Name, ItemSpec, ItemCode, BarCode, (Ostock+Stock) AS Stock, MRP, SalesPrice FROM ITEMS WHERE Present=1" & str & " ORDER BY Name ASC"
        Else
            comCon.CommandText = "SELECT Name, ItemSpec, ItemCode, BarCode, (Ostock+Stock) AS Stock, MRP, SalesPrice FROM ITEMS WHERE Present=1" & str & " AND (Name LIKE @ItemName OR ItemSpec LIKE @ItemName) ORDER BY Name ASC"
            ' The search text is passed as a parameter wrapped in % so it matches anywhere, e.g.
            ' shirt becomes %shirt%.
            comCon.Parameters.AddWithValue("@ItemName", "%" & ItemName & "%")
        End If
        RowCon = comCon.ExecuteReader
        dgOld.Rows.Clear()
        While RowCon.Read
            ' Stock is integer-divided to make a whole number, because that column becomes the
            ' default label count when the row is copied into dgPrint.
            dgOld.Rows.Add(RowCon("Name").ToString + " - " + RowCon("ItemSpec").ToString, RowCon("ItemCode").ToString, FormatNumber(RowCon("MRP"), 2), FormatNumber(RowCon("SalesPrice"), 2), RowCon("Stock") \ 1, RowCon("BarCode").ToString, "Add")
        End While
        RowCon.Close()
        concon.Close()
        End Using
    End Sub
    ''' <summary>
    ''' GotFocus and LostFocus swap the Search... placeholder with empty text, and the KeyPress
    ''' handler treats both as a request for the full list.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllItemsList...")
            End If
            e.Handled = True
        Else
            ' Square brackets are refused because SQL Server's LIKE reads them as a character
            ' range, and apostrophes are turned into backticks.
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
    ''' <summary>
    ''' Column 0 is the Delete cell. The row's label count in cell 5 is subtracted from the total
    ''' before the row is removed, and any exception, such as having no current cell, is ignored.
    ''' </summary>
    Private Sub dgPrint_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrint.CellContentClick
        With dgPrint
            Try
                If .CurrentCell.ColumnIndex = 0 Then
                    lblTotCount.Text = Val(lblTotCount.Text) - Val(Convert.ToString(dgPrint.CurrentRow.Cells(5).Value))
                    .Rows.RemoveAt(.CurrentCell.RowIndex)
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub
    Private Sub BarCodeGen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Sets the default label size and media, then calls currncy before loader because loader
    ''' depends on ZeroStock.
    ''' </summary>
    Private Sub ItemsRemoved_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        cmbLabelSize.Text = "65L"
        cmbMedia.Text = "Sheet"
        currncy()
        loader("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Reads the first FORMAT row for the currency and the zero-stock setting, and the first
    ''' FORMATPRINT row for the H1 heading. It then puts the currency into the price headers;
    ''' dgPrint's price columns sit one place to the right because its column 0 is Delete.
    ''' </summary>
    Private Sub currncy()
        Dim concon As New SqlConnection
        concon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        concon.Open()
        Dim comCon As SqlCommand
        comCon = concon.CreateCommand
        Dim RowCon As SqlDataReader
        comCon.CommandText = "SELECT * FROM FORMAT"
        RowCon = comCon.ExecuteReader
        comCon.Dispose()
        If RowCon.Read Then cr = RowCon("Currency").ToString : ZeroStock = RowCon("ShowZeroStock")
        RowCon.Close()
        'Company Name
        comCon.CommandText = "SELECT * FROM FORMATPRINT"
        RowCon = comCon.ExecuteReader
        comCon.Dispose()
        If RowCon.Read Then compName = RowCon("H1").ToString
        RowCon.Close()
        concon.Close()
        dgOld.Columns(2).HeaderText = "MRP(" & cr & ")"
        dgOld.Columns(3).HeaderText = "Rate(" & cr & ")"
        dgPrint.Columns(3).HeaderText = "MRP(" & cr & ")"
        dgPrint.Columns(4).HeaderText = "Rate(" & cr & ")"
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' Roll mode resets rollNext so printing starts at the first label. Sheet mode recounts the
        ' total from the column 5 quantities, which may have been edited in the grid, before
        ' calling printer.
        If cmbMedia.Text = "Roll" Then
            rollNext = 0
            PrintDocumentBill.Print()
        Else
            Dim total, x As Integer
            For x = 0 To dgPrint.Rows.Count - 1
                total += Val(Convert.ToString(dgPrint.Rows(x).Cells(5).Value))
            Next
            lblTotCount.Text = total
            printer()
        End If
    End Sub
    ''' <summary>
    ''' Builds a flat array with three strings per label, header text, code between ! marks and
    ''' price, and lays it out as report rows of 15 cells, five labels across.
    ''' </summary>
    Private Sub printer()
        Dim barCoRe As Integer = 3
        Dim mrp As String = "MRP"
        If RdMRP.Checked = True Then
            mrp = "MRP"
            barCoRe = 3
        Else
            mrp = "Rate"
            barCoRe = 4
        End If
        Dim dt As New DataTable
        With dt
            .Columns.Add("Col0")
            .Columns.Add("Col1")
            .Columns.Add("Col2")
            .Columns.Add("Col3")
            .Columns.Add("Col4")
            .Columns.Add("Col5")
            .Columns.Add("Col6")
            .Columns.Add("Col7")
            .Columns.Add("Col8")
            .Columns.Add("Col9")
            .Columns.Add("Col10")
            .Columns.Add("Col11")
            .Columns.Add("Col12")
            .Columns.Add("Col13")
            .Columns.Add("Col14")
        End With
        Dim temp As Integer = 0
        ' Numeric65.Value - 1 blank labels come first, so a partly used sheet can be continued.
        ' Example: 7 labels starting at position 3 gives tot = 21 + 6 = 27, with entries 0 to 5
        ' left blank.
        Dim tot As Integer = Val(lblTotCount.Text) * 3 + ((Numeric65.Value - 1) * 3)
        Dim arr(tot) As String
        For Y As Integer = 1 To Numeric65.Value - 1
            arr(temp) = ""
            arr(temp + 1) = ""
            arr(temp + 2) = ""
            temp += 3
        Next
        For Each row As DataGridViewRow In dgPrint.Rows
            ' Stops filling once the array is full, because it was sized from lblTotCount and not
            ' from the grid quantities; Exit For leaves only this row's loop.
            For y As Integer = 0 To Val(Convert.ToString(row.Cells(5).Value)) - 1
                If temp >= tot Then Exit For
                ' The first line combines the company heading and the item name according to the
                ' two checkboxes.
                If chkShowCompany.Checked = True And chkShowItem.Checked = True Then
                    arr(temp) = compName & vbCrLf & row.Cells(1).Value.ToString
                ElseIf chkShowCompany.Checked = False And chkShowItem.Checked = True Then
                    arr(temp) = row.Cells(1).Value.ToString
                ElseIf chkShowCompany.Checked = True And chkShowItem.Checked = False Then
                    arr(temp) = compName
                Else
                    arr(temp) = ""
                End If
                ' The 40L layout adds a code line under the heading text.
                If cmbLabelSize.Text = "40L" Then arr(temp) = arr(temp) & vbCrLf & vbCrLf & "Code : " & row.Cells(2).Value.ToString
                arr(temp + 1) = "!" & row.Cells(2).Value.ToString & "!"
                ' barCoRe picks dgPrint column 3 (MRP) or column 4 (rate) to match the radio
                ' choice.
                arr(temp + 2) = mrp & "(" & cr & ") : " & row.Cells(barCoRe).Value.ToString
                temp += 3
            Next
        Next
        ' Cuts the array into rows of 15. With tot = 27, (27/3 - 1) \ 5 = 1, so two rows are made:
        ' row 0 takes entries 0 to 14, and row 1 takes entries 15 to 26 and stops when x reaches
        ' 12.
        For y As Integer = 0 To (tot / 3 - 1) \ 5
            dt.Rows.Add("", "", "", "", "", "", "", "", "", "", "", "", "", "")
            For x As Integer = 0 To 14
                If x + y * 15 > tot - 1 Then Exit For
                dt.Rows(y).Item(x) = arr(x + y * 15)
            Next
        Next
        Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' 65L uses the 65-label report; any other size uses the 40-label one.
        If cmbLabelSize.Text = "65L" Then
            report = New CrBarCode65L
        Else
            report = New CrBarCode40L
        End If
        report.SetDataSource(dt)

        report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' The preview dialog is modal, so the report is closed and disposed only after the user
        ' dismisses it.
        PrintBill.crvbill.ReportSource = report
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        report.Close()
        report.Dispose()
    End Sub

    ''' <summary>
    ''' Column 6 is the Add cell. The row is copied into dgPrint behind a Delete cell, which shifts
    ''' every column by one, so the stock in cell 4 becomes the label count in cell 5 and is added
    ''' to the total.
    ''' </summary>
    Private Sub dgOld_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOld.CellContentClick
        Try
            If dgOld.CurrentCell.ColumnIndex = 6 Then
                dgPrint.Rows.Add("Delete", dgOld.CurrentRow.Cells(0).Value, dgOld.CurrentRow.Cells(1).Value, dgOld.CurrentRow.Cells(2).Value, dgOld.CurrentRow.Cells(3).Value, dgOld.CurrentRow.Cells(4).Value, dgOld.CurrentRow.Cells(5).Value)
                lblTotCount.Text = Val(lblTotCount.Text) + dgOld.CurrentRow.Cells(4).Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds every listed row, each with its stock as its label count.
    ''' </summary>
    Private Sub cmdAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAll.Click
        For x As Integer = 0 To dgOld.Rows.Count - 1
            dgPrint.Rows.Add("Delete", dgOld.Rows(x).Cells(0).Value, dgOld.Rows(x).Cells(1).Value, dgOld.Rows(x).Cells(2).Value, dgOld.Rows(x).Cells(3).Value, dgOld.Rows(x).Cells(4).Value, dgOld.Rows(x).Cells(5).Value)
            lblTotCount.Text = Val(lblTotCount.Text) + dgOld.Rows(x).Cells(4).Value
        Next
    End Sub
    Private Sub cmdRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAll.Click
        dgPrint.Rows.Clear()
        lblTotCount.Text = "0"
    End Sub
    ''' <summary>
    ''' Removing the handler before adding it keeps the reused editing TextBox from collecting one
    ''' more KeyPress handler on every edit.
    ''' </summary>
    Private Sub Dgprint_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgPrint.EditingControlShowing
        RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
        AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_keyPress
    End Sub
    ''' <summary>
    ''' Filters keys per dgPrint column: the item name refuses brackets and &amp; and turns
    ''' apostrophes into backticks, the price columns take digits, backspace and one point, and the
    ''' quantity column takes digits and backspace only.
    ''' </summary>
    Private Sub TextBox_keyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If dgPrint.CurrentCell.ColumnIndex = 1 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        ElseIf dgPrint.CurrentCell.ColumnIndex = 3 Or dgPrint.CurrentCell.ColumnIndex = 4 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            If e.KeyChar = "." Then
                ' A second point is allowed only when the whole text is selected, because typing
                ' then replaces it.
                If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        ElseIf dgPrint.CurrentCell.ColumnIndex = 5 Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each call draws the labels after the first rollNext ones. lblNo counts labels across all
    ''' rows so the skip lines up, and cnt counts only the labels placed on this page.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        Dim cnt As Integer
        Dim barCoRe As Integer = 4
        Dim mrp As String = "Rs. "
        Dim itemName As String
        If RdMRP.Checked = True Then
            mrp = "MRP. "
            barCoRe = 3
        End If
        cnt = 1 'For X co-ordinate data
        Dim lblNo As Integer = 0
        Using txtFont As New Font("Calibri", 10, FontStyle.Regular), barFont As New Font("IDAutomationHC39M", 8, FontStyle.Regular)
        For index As Integer = 0 To dgPrint.Rows.Count - 1
            itemName = dgPrint.Rows(index).Cells(1).Value
            ' Item names are cut to 20 characters to fit the label width.
            If Len(itemName) > 20 Then itemName = Strings.Left(itemName, 20)
            For y As Integer = 0 To Val(Convert.ToString(dgPrint.Rows(index).Cells(5).Value)) - 1
                ' Roll labels go two across, odd counts at x = 5 and even at x = 225, with a row
                ' pitch of 90. Example: cnt 3 and cnt 4 both sit at y = 90 + offset. Labels past
                ' the page bottom continue on the next page.
                lblNo += 1
                If lblNo <= rollNext Then Continue For
                ' Starts a new page when the label's row would end below the page. Example: with a
                ' page height of 1100, cnt 25 gives 24 \ 2 * 90 + 90 = 1170, so that label opens
                ' the next page, while cnt 23 and 24 give 1080 and still fit.
                If cnt > 1 And (cnt - 1) \ 2 * 90 + 90 > e.PageBounds.Height Then
                    ' Stores the labels already drawn so the next PrintPage call resumes with this
                    ' label.
                    rollNext = lblNo - 1
                    e.HasMorePages = True
                    Exit Sub
                End If
                If cnt Mod 2 = 1 Then
                    e.Graphics.DrawString(compName, txtFont, Brushes.Black, 5.0, cnt \ 2 * 90 + 2) 'Company & Item
                    e.Graphics.DrawString(itemName, txtFont, Brushes.Black, 5.0, cnt \ 2 * 90 + 17) 'Company & Item
                    ' The item code is wrapped in asterisks and drawn in the barcode font.
                    e.Graphics.DrawString("*" & dgPrint.Rows(index).Cells(2).Value & "*", barFont, Brushes.Black, 5.0, cnt \ 2 * 90 + 32) 'barcode
                    e.Graphics.DrawString(mrp & dgPrint.Rows(index).Cells(barCoRe).Value, txtFont, Brushes.Black, 5.0, cnt \ 2 * 90 + 72) 'Rate  
                Else
                    e.Graphics.DrawString(compName, txtFont, Brushes.Black, 225.0, (cnt - 1) \ 2 * 90 + 2) 'Company & Item
                    e.Graphics.DrawString(itemName, txtFont, Brushes.Black, 225.0, (cnt - 1) \ 2 * 90 + 18) 'Company & Item
                    e.Graphics.DrawString("*" & dgPrint.Rows(index).Cells(2).Value & "*", barFont, Brushes.Black, 225.0, (cnt - 1) \ 2 * 90 + 32) 'barcode
                    e.Graphics.DrawString(mrp & dgPrint.Rows(index).Cells(barCoRe).Value, txtFont, Brushes.Black, 225.0, (cnt - 1) \ 2 * 90 + 72) 'Rate    
                End If
                cnt += 1
            Next
        Next
        End Using
        ' Reached only after every label is drawn, so the next roll print starts again from the
        ' first label.
        rollNext = 0
    End Sub
End Class
