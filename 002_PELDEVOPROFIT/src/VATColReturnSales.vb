' Lists credit notes (return sales) for a date range in a grid, one row per note or one per day
' when grouping is on. Value columns are built at run time for services, exempt sales and each VAT
' rate, with column totals shown in a footer grid and a Crystal report for printing. On load, the
' footer is built first, then the currency label is read, then the grid is filled. The date
' pickers set fromDate and toDate for the queries and the report. The grid fill sets cr, the
' currency text, and InvNo, the hidden note-number column, which printing and the View click then
' rely on.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Public Class VATColReturnSales
    ''' <summary>
    ''' Start and end of the report range. Only the date pickers' ValueChanged handlers assign them,
    ''' and they keep fromDate no later than toDate.
    ''' </summary>
    Private fromDate As Date
    Private toDate As Date
    Private tempDate As Date
    ''' <summary>
    ''' Currency text read from the FORMAT table. It is used in the footer label, the Amount column
    ''' header and the report's "cur" parameter.
    ''' </summary>
    Private cr As String
    ''' <summary>
    ''' Index of the hidden InvNumber column, the last grid column. The Amount column always sits at
    ''' InvNo - 1, and allTotal is sized to InvNo.
    ''' </summary>
    Private InvNo As Integer

    ''' <summary>
    ''' Second grid tied to dgacc that shows one row of column totals. Its cells are filled by hand
    ''' because AutoCalc is turned off.
    ''' </summary>
    Private footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Escape closes the form and Ctrl+P prints. The modifier test needs Control alone, so
    ''' Ctrl+Shift+P does nothing.
    ''' </summary>
    Private Sub VATColReturnSales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If

        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Puts the window back to Normal state as the form closes, so it is not left maximized or
    ''' minimized.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' The order matters: currncy writes into footer cell 2, so InitializeFooter must run before
    ''' it. IncomeDisplayer uses cr in the Amount header, so it must come after currncy.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer

        InitializeFooter()
        currncy()
        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Reads the first FORMAT row's Currency value into cr and writes the footer's "Total(...)"
    ''' label. If the table has no row, cr keeps its earlier value.
    ''' </summary>
    Private Sub currncy()
        Dim co As New SqlConnection
        co.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=<user id>;Password='<password>'"
        co.Open()
        Dim cmd As SqlCommand = co.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim dr As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If dr.Read = True Then
            cr = dr.Item("Currency").ToString
        End If
        dr.Close()
        co.Close()
        footer.Rows(0).Cells(2).Value = "Total(" + cr + ") :"
    End Sub

    ''' <summary>
    ''' Builds the totals footer over dgacc with light-yellow text on dark grey. It blanks the seven
    ''' fixed cells and hides column 0, just as the grid's Type column is hidden.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(Me.dgacc)
        footer.AutoCalc = False
        footer.Font = Me.lblDgFont.Font
        footer.ForeColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        footer.DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        footer.Rows(0).Cells(0).Value = ""
        footer.Columns(0).Visible = False
        footer.Rows(0).Cells(1).Value = ""
        footer.Rows(0).Cells(2).Value = ""
        footer.Rows(0).Cells(3).Value = ""
        footer.Rows(0).Cells(4).Value = ""
        footer.Rows(0).Cells(5).Value = ""
        footer.Rows(0).Cells(6).Value = ""
        footer.Height = 40
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's columns and rows for the current range. ItemName is either the marker
    ''' "AllItemsList..." for every note or search text. Search text that parses as a number also
    ''' matches notes containing that VAT rate. The method runs three probe queries to decide which
    ''' value columns exist, then one data query whose rows are merged per note. Running totals feed
    ''' the footer. There is no Catch, so a database error passes to the caller once the Finally
    ''' block closes the reader and connection.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim connection As New SqlConnection
        Dim rowno As Integer = 1
        Dim command As SqlCommand
        Dim reader As SqlDataReader
        ' Running totals indexed by grid column index; resized to cover every column once the
        ' columns are built.
        Dim allTotal(20) As Double
        Dim curColCount As Integer
        Dim pronoteComp As String

        ' curColCount holds the index of the last grid column. The seven fixed columns 0 to 6 are
        ' Type, View, row number, note reference, date, name and TIN.
        curColCount = 6

        connection.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=<user id>;Password='<password>'"
        Try
        connection.Open()
        command = connection.CreateCommand
        command.Parameters.AddWithValue("@FromDate", fromDate.Date)
        ' The upper bound is compared with <, so it is midnight one day past the to-date, to keep
        ' notes billed later on the to-date.
        command.Parameters.AddWithValue("@ToDate", toDate.Date.AddDays(1))

        ' First probe: does any live note in the range have a service line, meaning VAT 0 and unit
        ' value 0? The inner and outer GROUP BY reduce the result to distinct rates, so one row is
        ' enough to add the column.
        command.CommandText = "SELECT VATPercent FROM (SELECT I.VATPercent AS VATPercent FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE I.VATPercent=0 AND I.UnitValue=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent)X GROUP BY VATPercent ORDER BY VATPercent"
        reader = command.ExecuteReader
        command.Dispose()
        ' Drops the value columns from the last run and keeps only the seven fixed columns before
        ' new ones are added.
        While dgacc.Columns.Count > 7
            dgacc.Columns.RemoveAt(7)
        End While
        If reader.Read = True Then
            curColCount = curColCount + 1
            dgacc.Columns.Add("ColumnServ", "Services")
            dgacc.Columns(curColCount).Width = 80
            dgacc.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The footer has to carry a column at each new index as soon as the grid gets one.
            ' Width and alignment are copied so the totals line up under the values.
            footer.Columns(curColCount).Width = 80
            footer.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        reader.Close()

        ' Second probe: VAT 0 lines with a non-zero unit value get the single "S/R Exempted"
        ' column.
        command.CommandText = "SELECT VATPercent FROM (SELECT I.VATPercent AS VATPercent FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE I.VATPercent=0 AND I.UnitValue!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent)X GROUP BY VATPercent ORDER BY VATPercent"
        reader = command.ExecuteReader
        command.Dispose()
        If reader.Read = True Then
            curColCount = curColCount + 1
            dgacc.Columns.Add("ColumnVatRate0", "S/R Exempted")
            dgacc.Columns(curColCount).Width = 80
            dgacc.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(curColCount).Width = 80
            footer.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        reader.Close()


        ' Third probe: each distinct non-zero rate, in ascending order, gets a pair of columns for
        ' net value and tax.
        command.CommandText = "SELECT VATPercent FROM (SELECT I.VATPercent AS VATPercent FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE I.VATPercent!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent)X GROUP BY VATPercent ORDER BY VATPercent"
        reader = command.ExecuteReader
        command.Dispose()

        While reader.Read = True
            curColCount = curColCount + 1
            ' Column names are built as "ColumnVatRate" plus the rate value. The row loop finds
            ' cells by rebuilding the same string from the data query, so both must give the same
            ' text for a rate. For example, a rate of 5 gives ColumnVatRate5 ("S/R @ 5%") and
            ' ColumnVatAmount5 ("Tax O/P - 5%").
            dgacc.Columns.Add("ColumnVatRate" & reader.Item("VATPercent"), "S/R @ " & reader.Item("VATPercent") & "%")
            dgacc.Columns(curColCount).Width = 80
            dgacc.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(curColCount).Width = 80
            footer.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            curColCount = curColCount + 1
            dgacc.Columns.Add("ColumnVatAmount" & reader.Item("VATPercent"), "Tax O/P - " & reader.Item("VATPercent") & "%")
            dgacc.Columns(curColCount).Width = 80
            dgacc.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(curColCount).Width = 80
            footer.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End While
        reader.Close()

        ' Amount and the hidden InvNumber always come last, after all value columns. For example,
        ' with services and one 5% rate, the columns are 7 Services, 8 and 9 for the 5% pair, 10
        ' Amount and 11 InvNumber, so InvNo is 11.
        curColCount = curColCount + 1
        dgacc.Columns.Add("ColumnAmount", "Amount(" & cr & ")")
        dgacc.Columns(curColCount).Width = 80
        dgacc.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Columns(curColCount).Width = 80
        footer.Columns(curColCount).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        curColCount = curColCount + 1
        dgacc.Columns.Add("ColumnInvNum", "InvNumber")
        dgacc.Columns(curColCount).Visible = False
        footer.Columns(curColCount).Visible = False
        InvNo = curColCount
        ' Without Preserve, ReDim gives a fresh zeroed array with indexes 0 to InvNo, which covers
        ' every column.
        ReDim allTotal(InvNo)


        ' Group mode sums by calendar day. The inner query groups per note, rate and service flag,
        ' and the outer one adds those up per day. TNumber is the date, Type is "-" and the name
        ' is fixed, so each day becomes one grid row.
        If chkGroup.Checked Then
            command.CommandText = "SELECT TNumber, Type, BillTime, Name, TIN, VATPercent, UnitValue, ISNULL(SUM(Rate),0) AS Rate, ISNULL(SUM(VATAmount),0) AS VATAmount, ISNULL(SUM(Amount),0) AS Amount FROM " & _
                                  "(SELECT CONVERT(DATE,T.BillTime) AS TNumber, '-' AS Type, CONVERT(DATE,T.BillTime) AS BillTime, 'Sundry Customer' AS Name, '-' AS TIN, I.VATPercent AS VATPercent, " & _
                                  "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount " & _
                                  "FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE T.BillTime >=@FromDate AND " & _
                                  "T.BillTime <@ToDate AND T.Present=1 GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, " & _
                                  "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END))X GROUP BY TNumber, Type, BillTime, Name, TIN, VATPercent, UnitValue ORDER BY TNumber ASC"


        Else
            ' Outside group mode, each result row is one note, one VAT rate and one service flag.
            ' The UnitValue flag is 1 when the unit value is positive and 0 otherwise. Rate is the
            ' net value: rate times quantity, minus discount. All rows come ordered by TNumber.
            If ItemName <> "AllItemsList..." Then
                ' A numeric search matches the name by substring or the VAT rate exactly. Any
                ' other text matches the name only.
                If IsNumeric(ItemName) Then
                    command.CommandText = "SELECT TNumber, Type, BillTime, Name, TIN, VATPercent, Rate, UnitValue, VATAmount, Amount FROM " & _
                                          "(SELECT T.ReturnSalesNumber TNumber, 'SR' AS Type, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, " & _
                                          "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNSALESITEMS I " & _
                                          "INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber " & _
                                          "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 " & _
                                         "AND (T.Name LIKE '%' + @ItemName + '%' OR I.VATPercent=@ItemValue) GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, " & _
                                         "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END))X ORDER BY TNumber"
                    command.Parameters.AddWithValue("@ItemName", ItemName)
                    command.Parameters.AddWithValue("@ItemValue", CDbl(ItemName))
                Else
                    command.CommandText = "SELECT TNumber, Type, BillTime, Name, TIN, VATPercent, Rate, UnitValue, VATAmount, Amount FROM " & _
                                          "(SELECT T.ReturnSalesNumber TNumber, 'SR' AS Type, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, " & _
                                          "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, " & _
                                          "SUM(I.Amount) AS Amount FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE " & _
                                          "T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 " & _
                                          "AND T.Name LIKE '%' + @ItemName + '%' GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, " & _
                                          "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END))X ORDER BY TNumber"
                    command.Parameters.AddWithValue("@ItemName", ItemName)
                End If
            Else
                command.CommandText = "SELECT TNumber, Type, BillTime, Name, TIN, VATPercent, UnitValue, Rate, VATAmount, Amount FROM " & _
                                      "(SELECT T.ReturnSalesNumber TNumber, 'SR' AS Type, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, " & _
                                      "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNSALESITEMS I " & _
                                      "INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber " & _
                                      "WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 " & _
                                     "GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, " & _
                                     "(CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END))X ORDER BY TNumber"
            End If
        End If

        reader = command.ExecuteReader
        command.Dispose()
        dgacc.Rows.Clear()

        ' Rows for the same note or day arrive next to each other, so each one either merges into
        ' the last grid row or starts a new row. rowno is one more than the number of rows added,
        ' so rowno - 2 is the last row and, after Add, rowno - 1 is the new one.
        While reader.Read = True
            ' A row merges when its TNumber text matches the hidden InvNumber of the last row.
            ' Cell text is turned back into numbers by removing the thousands commas, and the sum
            ' is formatted again to 2 decimals. For example, note 12 first adds a 5% line worth
            ' 100 with tax 5. A later service line worth 50 then sets Services to 50 and Amount to
            ' 155.00.
            If dgacc.Rows.Count > 0 AndAlso dgacc.Rows(rowno - 2).Cells(InvNo).Value.ToString = reader.Item("TNumber").ToString Then
                If reader.Item("VATPercent") = 0 Then
                    If reader.Item("UnitValue") = 0 Then
                        dgacc.Rows(rowno - 2).Cells("ColumnServ").Value = FormatNumber(Val(dgacc.Rows(rowno - 2).Cells("ColumnServ").Value.ToString.Replace(",", "")) + Val(reader.Item("Rate")), 2)
                        allTotal(dgacc.Columns("ColumnServ").Index) = allTotal(dgacc.Columns("ColumnServ").Index) + reader.Item("Rate")
                    Else
                        dgacc.Rows(rowno - 2).Cells("ColumnVatRate0").Value = FormatNumber(Val(dgacc.Rows(rowno - 2).Cells("ColumnVatRate0").Value.ToString.Replace(",", "")) + Val(reader.Item("Rate")), 2)
                        allTotal(dgacc.Columns("ColumnVatRate0").Index) = allTotal(dgacc.Columns("ColumnVatRate0").Index) + reader.Item("Rate")
                    End If
                Else
                    dgacc.Rows(rowno - 2).Cells("ColumnVatRate" & reader.Item("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(rowno - 2).Cells("ColumnVatRate" & reader.Item("VATPercent")).Value.ToString.Replace(",", "")) + Val(reader.Item("Rate")), 2)
                    allTotal(dgacc.Columns("ColumnVatRate" & reader.Item("VATPercent")).Index) = allTotal(dgacc.Columns("ColumnVatRate" & reader.Item("VATPercent")).Index) + reader.Item("Rate")
                    dgacc.Rows(rowno - 2).Cells("ColumnVatAmount" & reader.Item("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(rowno - 2).Cells("ColumnVatAmount" & reader.Item("VATPercent")).Value.ToString.Replace(",", "")) + Val(reader.Item("VatAmount")), 2)
                    allTotal(dgacc.Columns("ColumnVatAmount" & reader.Item("VATPercent")).Index) = allTotal(dgacc.Columns("ColumnVatAmount" & reader.Item("VATPercent")).Index) + reader.Item("VATAmount")
                End If
                ' Amount holds the note's full amount over every line, so it adds up across all
                ' merged rows.
                dgacc.Rows(rowno - 2).Cells(InvNo - 1).Value = FormatNumber(Val(reader.Item("Amount")) + Val(dgacc.Rows(rowno - 2).Cells(InvNo - 1).Value.ToString.Replace(",", "")), 2)
                allTotal(InvNo - 1) = allTotal(InvNo - 1) + reader.Item("Amount")
            Else
                ' Outside group mode, the reference shows the last 8 characters of the note number
                ' with its type, such as "...[SR]". In group mode it is "-", which the View click
                ' checks to refuse opening a note.
                If chkGroup.Checked Then
                    pronoteComp = "-"
                Else
                    pronoteComp = Microsoft.VisualBasic.Right(reader.Item("TNumber").ToString, 8) & "[" & reader.Item("Type").ToString & "]"
                End If
                dgacc.Rows.Add(reader.Item("Type").ToString, "View", rowno, pronoteComp, Date.Parse(reader.Item("BillTime").ToString).ToString("dd-MMM-yyyy"), reader.Item("Name").ToString, reader.Item("TIN").ToString)
                ' Sets every value column before Amount to an empty string, so the merge step and
                ' printing can call ToString on cells this row never fills.
                For emptyloop = 7 To InvNo - 2
                    dgacc.Rows(rowno - 1).Cells(emptyloop).Value = ""
                Next
                If reader.Item("VATPercent") = 0 Then
                    If reader.Item("UnitValue") = 0 Then
                        dgacc.Rows(rowno - 1).Cells("ColumnServ").Value = FormatNumber(Val(reader.Item("Rate")), 2)
                        allTotal(dgacc.Columns("ColumnServ").Index) = allTotal(dgacc.Columns("ColumnServ").Index) + reader.Item("Rate")
                    Else
                        dgacc.Rows(rowno - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(reader.Item("Rate")), 2)
                        allTotal(dgacc.Columns("ColumnVatRate0").Index) = allTotal(dgacc.Columns("ColumnVatRate0").Index) + reader.Item("Rate")
                    End If
                Else
                    dgacc.Rows(rowno - 1).Cells("ColumnVatRate" & reader.Item("VATPercent")).Value = FormatNumber(Val(reader.Item("Rate")), 2)
                    allTotal(dgacc.Columns("ColumnVatRate" & reader.Item("VATPercent")).Index) = allTotal(dgacc.Columns("ColumnVatRate" & reader.Item("VATPercent")).Index) + reader.Item("Rate")
                    dgacc.Rows(rowno - 1).Cells("ColumnVatAmount" & reader.Item("VATPercent")).Value = FormatNumber(Val(reader.Item("VatAmount")), 2)
                    allTotal(dgacc.Columns("ColumnVatAmount" & reader.Item("VATPercent")).Index) = allTotal(dgacc.Columns("ColumnVatAmount" & reader.Item("VATPercent")).Index) + reader.Item("VATAmount")
                End If

                dgacc.Rows(rowno - 1).Cells(InvNo - 1).Value = FormatNumber(Val(reader.Item("Amount")), 2)
                allTotal(InvNo - 1) = allTotal(InvNo - 1) + reader.Item("Amount")
                ' Keeps the raw TNumber in the hidden column for the merge test and for opening
                ' the note from the View click.
                dgacc.Rows(rowno - 1).Cells(InvNo).Value = reader.Item("TNumber")
                rowno = rowno + 1
            End If
        End While

        ' Writes every value column's total into the footer, Amount included, at 2 decimals.
        For emptyloop = 7 To InvNo - 1
            footer.Rows(0).Cells(emptyloop).Value = FormatNumber(allTotal(emptyloop), 2)
            footer.Columns(emptyloop).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Next

        footer.Columns(InvNo).Visible = False

        reader.Close()
        connection.Close()
        Finally
            ' Runs whether or not an error occurred. The reader check covers a failure before any
            ' query ran.
            If reader IsNot Nothing Then reader.Close()
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the crVATCol report from the grid and shows it in the PrintBill viewer. Header lines
    ''' and paper size come from the first FORMATPRINT row. The header lines are blank unless
    ''' HeaderReport is 1.
    ''' </summary>
    Private Sub printer()

        Dim connection As SqlConnection
        Dim ds As New DataTable
        connection = New SqlConnection
        connection.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=<user id>;Password='<password>'"
        connection.Open()
        Dim command As SqlCommand
        Dim reader As SqlDataReader
        command = connection.CreateCommand
        command.CommandText = "SELECT * FROM FORMATPRINT"
        reader = command.ExecuteReader
        command.Dispose()
        reader.Read()
        Dim h1 As String
        Dim h2 As String
        Dim h3 As String
        Dim h4 As String
        Dim h5 As String
        If reader.Item("HeaderReport") = 1 Then
            h1 = reader.Item("H1").ToString
            h2 = reader.Item("H2").ToString
            h3 = reader.Item("H3").ToString
            h4 = reader.Item("H4").ToString
            h5 = reader.Item("H5").ToString
        Else
            h1 = ""
            h2 = ""
            h3 = ""
            h4 = ""
            h5 = ""
        End If
        Dim ReportSize As String = reader.Item("ReportSize")
        reader.Close()
        connection.Close()
        ' Fourteen text columns hold the most any row can supply: the grid's cells 2 up to Amount
        ' when there are 17 grid columns.
        With ds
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
        End With

        ' Each branch copies cells 2 up to Count - 2, from row number through Amount, and leaves
        ' out the hidden InvNumber. Commas are removed from cell 6 onward. For example, 9 columns
        ' copy cells 2 to 7, six values, and each extra column adds one more value.
        For Each dtr As DataGridViewRow In dgacc.Rows
            ' Rows whose Type cell is Nothing are skipped, since they were never filled by
            ' IncomeDisplayer.
            If Not IsNothing(dtr.Cells(0).Value) Then
                If dgacc.Columns.Count = 9 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 10 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 11 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 12 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""), dtr.Cells(10).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 13 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""), dtr.Cells(10).Value.ToString.Replace(",", ""), dtr.Cells(11).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 14 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""), dtr.Cells(10).Value.ToString.Replace(",", ""), dtr.Cells(11).Value.ToString.Replace(",", ""), dtr.Cells(12).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 15 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""), dtr.Cells(10).Value.ToString.Replace(",", ""), dtr.Cells(11).Value.ToString.Replace(",", ""), dtr.Cells(12).Value.ToString.Replace(",", ""), dtr.Cells(13).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 16 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""), dtr.Cells(10).Value.ToString.Replace(",", ""), dtr.Cells(11).Value.ToString.Replace(",", ""), dtr.Cells(12).Value.ToString.Replace(",", ""), dtr.Cells(13).Value.ToString.Replace(",", ""), dtr.Cells(14).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 17 Then
                    ds.Rows.Add(dtr.Cells(2).Value.ToString, dtr.Cells(3).Value.ToString, dtr.Cells(4).Value.ToString, dtr.Cells(5).Value.ToString, dtr.Cells(6).Value.ToString.Replace(",", ""), dtr.Cells(7).Value.ToString.Replace(",", ""), dtr.Cells(8).Value.ToString.Replace(",", ""), dtr.Cells(9).Value.ToString.Replace(",", ""), dtr.Cells(10).Value.ToString.Replace(",", ""), dtr.Cells(11).Value.ToString.Replace(",", ""), dtr.Cells(12).Value.ToString.Replace(",", ""), dtr.Cells(13).Value.ToString.Replace(",", ""), dtr.Cells(14).Value.ToString.Replace(",", ""), dtr.Cells(15).Value.ToString.Replace(",", ""))
                End If
            End If
        Next

        Dim rpt As New crVATCol
        rpt.SetDataSource(ds)
        rpt.SetParameterValue("line1", h1)
        rpt.SetParameterValue("line2", h2)
        rpt.SetParameterValue("line3", h3)
        rpt.SetParameterValue("line4", h4)
        rpt.SetParameterValue("line5", h5)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("InvoiceEntry", "Entry No.")
        rpt.SetParameterValue("BillType", lblhead.Text.Trim)
        ' Fills VatCol and TotCol parameters from grid column 7 onward, with headers from the grid
        ' and totals from the footer. For example, 12 columns fill VatCol1 to VatCol4 from columns
        ' 7 to 10, the last being Amount. The next loop blanks VatCol5 to VatCol9, so parameters 1
        ' to 9 get a value on every print.
        For i = 9 To dgacc.Columns.Count
            rpt.SetParameterValue("VatCol" & i - 8, dgacc.Columns(i - 2).HeaderText)
            rpt.SetParameterValue("TotCol" & i - 8, footer.Rows(0).Cells(i - 2).Value.ToString.Replace(",", ""))
        Next

        For j = dgacc.Columns.Count + 1 To 17
            rpt.SetParameterValue("VatCol" & j - 8, "")
            rpt.SetParameterValue("TotCol" & j - 8, "")
        Next

        ' Maps the stored size name to a paper size. "A6" uses the C6 envelope size, and any other
        ' name leaves the report's own setting.
        If ReportSize = "A4" Then
            rpt.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf ReportSize = "A5" Then
            rpt.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf ReportSize = "A6" Then
            rpt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
        ElseIf ReportSize = "B5" Then
            rpt.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf ReportSize = "Default" Then
            rpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If

        ' The viewer opens modally, so the report is closed and disposed only after the user shuts
        ' it.
        PrintBill.crvbill.ReportSource = rpt
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        rpt.Close()
        rpt.Dispose()

    End Sub


    ''' <summary>
    ''' printer has one branch for each column count from 9 to 17, which sets the limit checked
    ''' here.
    ''' </summary>
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' The limit is 17 columns, as many as printer fills. That is 8 dynamic value columns besides Amount.
        If dgacc.Columns.Count <= 17 Then
            printer()

        Else
            MsgBox("Report cannot be printed as it exceeds the column counts.", MsgBoxStyle.Exclamation, "Alert")
        End If
    End Sub

    ''' <summary>
    ''' Resets the search box to its placeholder and reloads every note for the current range.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date instead of being passed to the picker.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Whichever picker changes, the earlier date goes to fromDate. For example, From on the 10th
    ''' and To on the 3rd give fromDate the 3rd and toDate the 10th. The pickers themselves keep
    ''' what was entered.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    ''' <summary>
    ''' Enter in the end date builds the report, just as the Generate button does.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub


    ''' <summary>
    ''' "Search..." is placeholder text. It is cleared when the box gets focus and put back when the
    ''' box is left empty.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs the search, or loads every note when the box holds only the placeholder or
    ''' nothing. While typing, square brackets are refused with a beep, since T-SQL LIKE reads them
    ''' as a character range, and an apostrophe is swapped for a backtick. Only typed keys pass
    ''' through this filter.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        Else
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
    ''' Same as Refresh: clears the search and reloads the grid for the chosen dates.
    ''' </summary>
    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Opens the note behind a row's View cell. Users whose TransPerm is 4 or more are refused. The
    ''' note number goes to FrAcNum before the form opens, and the Type cell decides which form to
    ''' show, "TX" opening InvoiceTax and anything else opening ReturnSales.
    ''' </summary>
    Private Sub dgacc_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view Credit note.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If

        Dim ag As InvoiceTax
        Dim ags As ReturnSales
        Try
            ' The test uses the current cell, not the event's column, and it needs a value in
            ' column 1, which every filled row gets as "View".
            If dgacc.CurrentCell.ColumnIndex = 1 And Not IsNothing(dgacc.CurrentRow.Cells(1).Value) Then
                ' A "-" reference marks a group-by-date row, which has no single note to open.
                If dgacc.CurrentRow.Cells(3).Value.ToString <> "-" Then
                    FrAcNum = dgacc.CurrentRow.Cells(InvNo).Value.ToString
                    If dgacc.CurrentRow.Cells(0).Value.ToString = "TX" Then
                        ag = New InvoiceTax
                        ag.Show()
                    Else
                        ags = New ReturnSales
                        ags.Show()
                    End If

                Else
                    MsgBox("You cannot view any Credit Notes when 'Group Date' Option is on.", MsgBoxStyle.Exclamation, "Alert")
                End If
            End If
        Catch ex As Exception
            ' Errors are reported only for clicks on data rows. Header clicks, where RowIndex is
            ' -1, fail without a message.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")

        End Try
    End Sub


End Class
