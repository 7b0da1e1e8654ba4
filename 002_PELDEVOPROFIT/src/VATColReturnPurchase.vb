' Builds an on-screen register of purchase returns (debit notes) for a date range, with one column
' per VAT treatment found in that range, and can send it to a printed report. IncomeDisplayer
' rebuilds the grid's columns from what the database holds and then fills the rows, merging
' consecutive reader rows for the same return or, in grouped mode, the same date. While it fills
' the rows it sums each value column into an array, and those sums are written to a footer grid
' that mirrors dgacc column by column. The date pickers keep fromDate and toDate in order, and the
' search box, refresh and generate buttons all call IncomeDisplayer. printer copies the visible
' grid and footer into a fixed-width DataTable and report parameters, and a row's View cell opens
' the selected return in its own form.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared

''' <summary>
''' The form carries six fixed grid columns (View, serial, number, date, name, TIN), which
''' IncomeDisplayer keeps, and a variable tail of value columns that it rebuilds on each run.
''' </summary>
Public Class VATColReturnPurchase
    ''' <summary>
    ''' fromDate and toDate are set only by the two ValueChanged handlers, which keep fromDate not
    ''' later than toDate.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date
    Dim tempDate As Date
    ''' <summary>
    ''' Currency text read by currncy and used in the footer label, the Amount column header and the
    ''' report's cur parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Index of the hidden column holding the full return number (or the date in grouped mode). The
    ''' Amount column always sits at InvNo - 1.
    ''' </summary>
    Dim InvNo As Integer

    ''' <summary>
    ''' Footer grid bound to dgacc. The code reaches footer.Columns(n) straight after adding column
    ''' n to dgacc, so it relies on the footer gaining a column each time dgacc does.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Escape closes the form and Ctrl+P runs the same path as the print button, including its
    ''' column-count check.
    ''' </summary>
    Private Sub VATColReturnPurchase_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Puts the window back to normal size as the form closes, so a maximized MDI child does not
    ''' carry that state.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters here: the footer must exist before currncy writes its label cell, and cr must
    ''' be read before IncomeDisplayer builds the Amount header from it.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer

        ''selecting currency from settings
        InitializeFooter()
        ' Reads the currency and fills the footer label. It must run after InitializeFooter.
        currncy()

        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Takes the Currency value from the first FORMAT row only. If the table is empty, cr keeps its
    ''' old value, which is Nothing on first load, and the label becomes "Total() :".
    ''' </summary>
    Private Sub currncy()
        ''retrieving currency from database
        Dim connection As New SqlConnection()
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & (DBName) & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        connection.Open()
        Dim command As SqlCommand
        command = connection.CreateCommand()
        command.CommandText = "SELECT * FROM FORMAT"
        Dim M As SqlDataReader
        M = command.ExecuteReader()
        command.Dispose()
        If M.Read() Then
            cr = M("Currency").ToString()
        End If
        M.Close()

        connection.Close()

        ' Cell 2 is the Number column, so the label sits to the left of the totals that start at
        ' column 6.
        footer.Rows(0).Cells(2).Value = "Total(" & cr & ") :"
    End Sub

    ''' <summary>
    ''' AutoCalc is turned off because IncomeDisplayer computes and writes every total itself. The
    ''' six blank cells cover the fixed columns, which have no totals.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgacc)
        footer.AutoCalc = False
        footer.Font = lblDgFont.Font
        footer.ForeColor = Color.FromArgb(255, 255, 192)
        footer.DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
        footer.Rows(0).Cells(0).Value = ""
        footer.Rows(0).Cells(1).Value = ""
        footer.Rows(0).Cells(2).Value = ""
        footer.Rows(0).Cells(3).Value = ""
        footer.Rows(0).Cells(4).Value = ""
        footer.Rows(0).Cells(5).Value = ""

        footer.Height = 40
    End Sub

    ''' <summary>
    ''' Rebuilds the grid in two passes over one command: three probe queries decide which value
    ''' columns exist, and then one data query fills the rows. ItemName "AllItemsList..." means no
    ''' filter, a numeric text also matches a VAT rate, and any other text matches part of the party
    ''' name.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        ''retrieving all the items to be displayed
        Dim connection As New SqlConnection()
        Dim sno As Integer = 1
        Dim command As SqlCommand
        Dim M As SqlDataReader
        ' Totals are indexed by grid column index, resized to every column once they are added.
        ' Slots 0 to 5 belong to the fixed columns and stay unused.
        Dim mul(20) As Double
        ' Index of the last column added. It starts at 5, the last fixed column, so each increment
        ' before Columns.Add equals the new column's index.
        Dim VatColNo As Integer = 5
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & (DBName) & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        connection.Open()
        command = connection.CreateCommand()
        ' Only the date part of fromDate is used, so the lower bound is that midnight and is
        ' inclusive.
        command.Parameters.AddWithValue("@FromDate", fromDate.Date)
        ' The upper bound is exclusive, so it is moved to midnight one day past toDate. For
        ' example, 14 Sep 15:08 becomes a bound of 15 Sep 00:00.
        command.Parameters.AddWithValue("@ToDate", toDate.Date.AddDays(1))

        ' Checks only whether any item in range has zero VAT and zero unit value. If one does, a
        ' single Services column is added.
        command.CommandText = "SELECT I.VATPercent AS VATPercent FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE I.VATPercent=0 AND I.UnitValue=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent"
        M = command.ExecuteReader()
        command.Dispose()

        ' Drops the value columns left by the previous run and keeps the six fixed ones, so that
        ' the column indexes computed below start again at 6.
        While dgacc.Columns.Count > 6
            dgacc.Columns.RemoveAt(6)
        End While

        Dim i As Integer

        If M.Read = True Then
            VatColNo += 1
            dgacc.Columns.Add("ColumnServ", "Services")
            dgacc.Columns(VatColNo).Width = 80
            dgacc.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(VatColNo).Width = 80
            footer.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        M.Close()

        ' Zero-VAT items with a non-zero unit value get a single P/R Exempted column, placed after
        ' Services when both exist.
        command.CommandText = "SELECT I.VATPercent AS VATPercent FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE I.VATPercent=0 AND I.UnitValue!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent"
        M = command.ExecuteReader()
        command.Dispose()

        If M.Read = True Then
            VatColNo += 1
            dgacc.Columns.Add("ColumnVatRate0", "P/R Exempted")
            dgacc.Columns(VatColNo).Width = 80
            dgacc.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(VatColNo).Width = 80
            footer.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        M.Close()

        ' Each distinct non-zero rate, in ascending order, adds a pair of columns: purchase return
        ' value, then tax. Their names embed the rate so rows can find them by name.
        command.CommandText = "SELECT I.VATPercent AS VATPercent FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE I.VATPercent!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent ASC"
        M = command.ExecuteReader()
        command.Dispose()
        While M.Read()
            VatColNo += 1
            ' For a 5% rate this adds ColumnVatRate5 headed "P/R @ 5%" and, below,
            ' ColumnVatAmount5 headed "Tax O/P - 5%".
            dgacc.Columns.Add("ColumnVatRate" & M("VATPercent"), "P/R @ " & M("VATPercent") & "%")
            dgacc.Columns(VatColNo).Width = 80
            dgacc.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(VatColNo).Width = 80
            footer.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            VatColNo += 1
            dgacc.Columns.Add("ColumnVatAmount" & M("VATPercent"), "Tax O/P - " & M("VATPercent") & "%")
            dgacc.Columns(VatColNo).Width = 80
            dgacc.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns(VatColNo).Width = 80
            footer.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End While
        M.Close()

        ' Amount is always added, so it always lands at InvNo - 1.
        VatColNo += 1
        dgacc.Columns.Add("ColumnAmount", "Amount(" & cr & ")")
        dgacc.Columns(VatColNo).Width = 80
        dgacc.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Columns(VatColNo).Width = 80
        footer.Columns(VatColNo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        VatColNo += 1
        ' Hidden column holding the full return number. The merge test and the View click both
        ' read it, and the footer hides its copy as well.
        dgacc.Columns.Add("ColumnInvNum", "InvNumber")
        dgacc.Columns(VatColNo).Visible = False
        footer.Columns(VatColNo).Visible = False
        ' Example: Services, Exempted and rates 5 and 12 give columns 6 to 11, Amount at 12 and
        ' InvNumber at 13, so InvNo is 13 and the grid has 14 columns.
        InvNo = VatColNo
        ' ReDim without Preserve zeroes the totals and sizes the array to InvNo + 1 slots, so
        ' every value column index up to Amount can be summed.
        ReDim mul(InvNo)
        ' Grouped mode ignores the search text. TNumber and BillTime both carry the bill date, the
        ' name is a fixed label and TIN is "-", so the loop below merges all rows sharing a date
        ' into one grid row.
        If chkGroup.Checked = True Then
            command.CommandText = "SELECT CONVERT(DATE,T.BillTime) AS TNumber, CONVERT(DATE,T.BillTime) AS BillTime, 'Sundry Distributor' AS Name, '-' AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY CONVERT(DATE,T.BillTime), T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY CONVERT(DATE,T.BillTime) ASC"
        Else

            If ItemName <> "AllItemsList..." Then

                ' A numeric search such as "5" keeps item groups whose party name contains "5" or
                ' whose VAT rate is 5. Because the filter applies per item group, a return whose
                ' name does not match shows only its 5% items.
                If IsNumeric(ItemName) Then
                    command.Parameters.AddWithValue("@ItemName", ItemName)
                    command.Parameters.AddWithValue("@VatPercent", Val(ItemName))
                    command.CommandText = "SELECT T.ReturnPurchaseNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND (T.Name LIKE '%' + @ItemName + '%' OR I.VATPercent=@VatPercent) GROUP BY T.ReturnPurchaseNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.ReturnPurchaseNumber ASC"
                Else
                    ' Text search compares against part of the name through a parameter, so the
                    ' text is sent as a value and not spliced into the SQL.
                    command.Parameters.AddWithValue("@ItemName", ItemName)
                    command.CommandText = "SELECT T.ReturnPurchaseNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.Name LIKE '%' + @ItemName + '%' GROUP BY T.ReturnPurchaseNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.ReturnPurchaseNumber ASC"
                End If
            Else
                ' Each reader row is one return and one treatment: VAT rate plus a 0/1 flag for
                ' non-zero unit value, with net rate (rate times quantity less discount), VAT and
                ' amount summed. Ordering by return number keeps each return's rows adjacent for
                ' the merge below.
                command.CommandText = "SELECT T.ReturnPurchaseNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY T.ReturnPurchaseNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.ReturnPurchaseNumber ASC"
            End If
        End If
        M = command.ExecuteReader()
        command.Dispose()
        ' Rows are cleared only after the columns are rebuilt, so sno restarts at 1 and each new
        ' row index is sno - 1.
        dgacc.Rows.Clear()
        ' A reader row either merges into the last grid row, when its TNumber matches that row's
        ' hidden number, or starts a new grid row. Either way its values are also added to mul at
        ' the target column's index.
        While M.Read()
            Dim invNum As String
            If dgacc.Rows.Count > 0 Then

                ' sno is the next serial, so sno - 2 is the last row added. For example, after two
                ' rows sno is 3 and row 1 is compared. Matching only the previous row works
                ' because the data query orders by return number or by date.
                If dgacc.Rows(sno - 2).Cells(InvNo).Value.ToString = M("TNumber").ToString Then
                    If M("VATPercent") = 0 Then
                        If M("UnitValue") = 0 Then

                            ' Cells hold formatted text, so the thousands separators are removed
                            ' before Val. For example, "1,250.00" plus a rate of 300 becomes
                            ' "1,550.00".
                            dgacc.Rows(sno - 2).Cells("ColumnServ").Value = FormatNumber(Val(dgacc.Rows(sno - 2).Cells("ColumnServ").Value.ToString.Replace(",", "")) + Val(M("Rate")), 2)
                            mul(dgacc.Columns("ColumnServ").Index) += M("Rate")
                        Else
                            dgacc.Rows(sno - 2).Cells("ColumnVatRate0").Value = FormatNumber(Val(dgacc.Rows(sno - 2).Cells("ColumnVatRate0").Value.ToString.Replace(",", "")) + Val(M("Rate")), 2)
                            mul(dgacc.Columns("ColumnVatRate0").Index) += M("Rate")
                        End If
                    Else
                        dgacc.Rows(sno - 2).Cells("ColumnVatRate" & M("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(sno - 2).Cells("ColumnVatRate" & M("VATPercent")).Value.ToString.Replace(",", "")) + Val(M("Rate")), 2)
                        mul(dgacc.Columns("ColumnVatRate" & M("VATPercent")).Index) += M("Rate")
                        dgacc.Rows(sno - 2).Cells("ColumnVatAmount" & M("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(sno - 2).Cells("ColumnVatAmount" & M("VATPercent")).Value.ToString.Replace(",", "")) + Val(M("VatAmount")), 2)
                        mul(dgacc.Columns("ColumnVatAmount" & M("VATPercent")).Index) += M("VATAmount")
                    End If
                    ' A return's Amount cell is the sum of the Amount of every reader row merged
                    ' into it.
                    dgacc.Rows(sno - 2).Cells(InvNo - 1).Value = FormatNumber(Val(M("Amount")) + Val(dgacc.Rows(sno - 2).Cells(InvNo - 1).Value.ToString.Replace(",", "")), 2)
                    mul(InvNo - 1) += M("Amount")
                Else
                    ' In grouped mode the Number column shows "-", and the View click uses that
                    ' value to refuse opening a return.
                    If chkGroup.Checked = True Then
                        invNum = "-"
                    Else
                        ' Only the last eight characters of the return number are shown. The full
                        ' value goes into the hidden column.
                        invNum = Strings.Right(M("TNumber").ToString, 8)
                    End If
                    ' BillTime is turned into text and parsed back, then shown as dd-MMM-yyyy. In
                    ' grouped mode it is already a date with no time.
                    dgacc.Rows.Add("View", sno, invNum, Date.Parse(M("BillTime").ToString).ToString("dd-MMM-yyyy"), M("Name").ToString, M("TIN").ToString)
                    ' Blanks every value cell except Amount so that later merges and printing can
                    ' call Value.ToString without meeting Nothing. Val("") gives 0 when a cell is
                    ' added to.
                    For i = 6 To InvNo - 2
                        dgacc.Rows(sno - 1).Cells(i).Value = ""
                    Next
                    If M("VATPercent") = 0 Then
                        If M("UnitValue") = 0 Then
                            dgacc.Rows(sno - 1).Cells("ColumnServ").Value = FormatNumber(Val(M("Rate")), 2)
                            mul(dgacc.Columns("ColumnServ").Index) += M("Rate")
                        Else
                            dgacc.Rows(sno - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(M("Rate")), 2)
                            mul(dgacc.Columns("ColumnVatRate0").Index) += M("Rate")
                        End If
                    Else
                        dgacc.Rows(sno - 1).Cells("ColumnVatRate" & M("VATPercent")).Value = FormatNumber(Val(M("Rate")), 2)
                        mul(dgacc.Columns("ColumnVatRate" & M("VATPercent")).Index) += M("Rate")
                        dgacc.Rows(sno - 1).Cells("ColumnVatAmount" & M("VATPercent")).Value = FormatNumber(Val(M("VatAmount")), 2)
                        mul(dgacc.Columns("ColumnVatAmount" & M("VATPercent")).Index) += M("VATAmount")
                    End If

                    dgacc.Rows(sno - 1).Cells(InvNo - 1).Value = FormatNumber(Val(M("Amount")), 2)
                    mul(InvNo - 1) += M("Amount")
                    ' Stores the full TNumber, which the next reader row compares against and the
                    ' View click passes on.
                    dgacc.Rows(sno - 1).Cells(InvNo).Value = M("TNumber")
                    sno += 1
                End If

            Else
                ' First reader row: the grid is empty, so there is nothing to merge with and a row
                ' is always started.
                If chkGroup.Checked = True Then
                    invNum = "-"
                Else
                    invNum = Strings.Right(M("TNumber").ToString, 8)
                End If
                dgacc.Rows.Add("View", sno, invNum, Date.Parse(M("BillTime").ToString).ToString("dd-MMM-yyyy"), M("Name").ToString, M("TIN").ToString)
                For i = 6 To InvNo - 2
                    dgacc.Rows(sno - 1).Cells(i).Value = ""
                Next

                If M("VATPercent") = 0 Then
                    If M("UnitValue") = 0 Then
                        dgacc.Rows(sno - 1).Cells("ColumnServ").Value = FormatNumber(Val(M("Rate")), 2)
                        mul(dgacc.Columns("ColumnServ").Index) += M("Rate")
                    Else
                        dgacc.Rows(sno - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(M("Rate")), 2)
                        mul(dgacc.Columns("ColumnVatRate0").Index) += M("Rate")
                    End If
                Else
                    dgacc.Rows(sno - 1).Cells("ColumnVatRate" & M("VATPercent")).Value = FormatNumber(Val(M("Rate")), 2)
                    mul(dgacc.Columns("ColumnVatRate" & M("VATPercent")).Index) += M("Rate")
                    dgacc.Rows(sno - 1).Cells("ColumnVatAmount" & M("VATPercent")).Value = FormatNumber(Val(M("VatAmount")), 2)
                    mul(dgacc.Columns("ColumnVatAmount" & M("VATPercent")).Index) += M("VATAmount")
                End If

                dgacc.Rows(sno - 1).Cells(InvNo - 1).Value = FormatNumber(Val(M("Amount")), 2)
                mul(InvNo - 1) += M("Amount")
                dgacc.Rows(sno - 1).Cells(InvNo).Value = M("TNumber")
                sno += 1
            End If

        End While

        ' Writes a total for each value column from 6 through Amount. When no VAT columns exist
        ' this loop covers only the Amount column.
        For i = 6 To InvNo - 1
            footer.Rows(0).Cells(i).Value = FormatNumber(mul(i), 2)
            footer.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Next

        footer.Columns(InvNo).Visible = False

        M.Close()
        connection.Close()
    End Sub

    ''' <summary>
    ''' Loads print settings, copies the grid into a 14-column DataTable and passes the headers and
    ''' footer totals of the value columns as report parameters. The report then opens in a modal
    ''' viewer.
    ''' </summary>
    Private Sub printer()
        'creating datatable which is to be fed in the report
        Dim dt As New DataTable()
        'retrieving all the settings for printout
        Dim connection As New SqlConnection()
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & (DBName) & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        connection.Open()
        Dim command As SqlCommand
        command = connection.CreateCommand()
        command.CommandText = "SELECT * FROM FORMATPRINT"
        Dim M As SqlDataReader
        M = command.ExecuteReader()
        command.Dispose()

        ' Only the first FORMATPRINT row is used. The five header lines are filled only when
        ' HeaderReport is 1.
        M.Read()
        Dim Line1 As String
        Dim Line2 As String
        Dim Line3 As String
        Dim Line4 As String
        Dim Line5 As String
        If M("HeaderReport") = 1 Then
            Line1 = M("H1").ToString
            Line2 = M("H2").ToString
            Line3 = M("H3").ToString
            Line4 = M("H4").ToString
            Line5 = M("H5").ToString
        Else
            Line1 = ""
            Line2 = ""
            Line3 = ""
            Line4 = ""
            Line5 = ""
        End If

        Dim Reportsize As String
        Reportsize = M("ReportSize")
        M.Close()

        connection.Close()

        ' Col0 to Col13 fit the widest grid the print button allows: 16 columns, less View and the
        ' hidden number.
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
        End With
        ' Each row copies cells 1 through Count - 2: serial, number, date, name and TIN, then the
        ' value columns up to Amount. View and the hidden number are left out. Count is at least 8
        ' because Amount and InvNumber are always added.
        For Each r As DataGridViewRow In dgacc.Rows
            ' Rows with no View value, such as an empty trailing row, are skipped.
            If IsNothing(r.Cells(0).Value) = False Then
                ' Count 8 means no VAT columns exist, so the only value passed is Amount from cell
                ' 6. Each further column adds one more value.
                If dgacc.Columns.Count = 8 Then
                    ' Commas are stripped so the report receives plain numeric text.
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 9 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 10 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 11 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""), r.Cells(9).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 12 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""), r.Cells(9).Value.ToString.Replace(",", ""), r.Cells(10).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 13 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""), r.Cells(9).Value.ToString.Replace(",", ""), r.Cells(10).Value.ToString.Replace(",", ""), r.Cells(11).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 14 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""), r.Cells(9).Value.ToString.Replace(",", ""), r.Cells(10).Value.ToString.Replace(",", ""), r.Cells(11).Value.ToString.Replace(",", ""), r.Cells(12).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 15 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""), r.Cells(9).Value.ToString.Replace(",", ""), r.Cells(10).Value.ToString.Replace(",", ""), r.Cells(11).Value.ToString.Replace(",", ""), r.Cells(12).Value.ToString.Replace(",", ""), r.Cells(13).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 16 Then
                    dt.Rows.Add(r.Cells(1).Value.ToString(), r.Cells(2).Value.ToString(), r.Cells(3).Value.ToString(), r.Cells(4).Value.ToString(), r.Cells(5).Value.ToString(), r.Cells(6).Value.ToString.Replace(",", ""), r.Cells(7).Value.ToString.Replace(",", ""), r.Cells(8).Value.ToString.Replace(",", ""), r.Cells(9).Value.ToString.Replace(",", ""), r.Cells(10).Value.ToString.Replace(",", ""), r.Cells(11).Value.ToString.Replace(",", ""), r.Cells(12).Value.ToString.Replace(",", ""), r.Cells(13).Value.ToString.Replace(",", ""), r.Cells(14).Value.ToString.Replace(",", ""))
                End If
            End If
        Next

        'printing through report
        Dim rptStockDetail = New crVATCol()
        rptStockDetail.SetDataSource(dt)
        rptStockDetail.SetParameterValue("line1", Line1)
        rptStockDetail.SetParameterValue("line2", Line2)
        rptStockDetail.SetParameterValue("line3", Line3)
        rptStockDetail.SetParameterValue("line4", Line4)
        rptStockDetail.SetParameterValue("line5", Line5)
        rptStockDetail.SetParameterValue("cur", cr)
        ' The report shows the dates as full month names, while the grid uses the short
        ' dd-MMM-yyyy form.
        rptStockDetail.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        rptStockDetail.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        rptStockDetail.SetParameterValue("InvoiceEntry", "Entry No.")
        rptStockDetail.SetParameterValue("BillType", lblhead.Text.Trim)
        Dim i As Integer
        ' VatColN takes the header and TotColN the footer total of grid column N + 5. For example,
        ' 10 columns give VatCol1 to VatCol3 from columns 6 to 8, the last being Amount.
        For i = 8 To dgacc.Columns.Count
            rptStockDetail.SetParameterValue("VatCol" & i - 7, dgacc.Columns(i - 2).HeaderText)
            rptStockDetail.SetParameterValue("TotCol" & i - 7, footer.Rows(0).Cells(i - 2).Value.ToString.Replace(",", ""))
        Next

        ' Blanks the remaining parameters up to VatCol9 and TotCol9, so the report always gets all
        ' nine. At 16 columns this loop does not run.
        For i = dgacc.Columns.Count + 1 To 16
            rptStockDetail.SetParameterValue("VatCol" & i - 7, "")
            rptStockDetail.SetParameterValue("TotCol" & i - 7, "")
        Next

        ' Any ReportSize text other than these five leaves the report's own paper size unchanged.
        If Reportsize = "A4" Then
            rptStockDetail.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf Reportsize = "A5" Then
            rptStockDetail.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf Reportsize = "A6" Then
            ' The A6 setting maps to the C6 envelope size.
            rptStockDetail.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
        ElseIf Reportsize = "B5" Then
            rptStockDetail.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf Reportsize = "Default" Then
            rptStockDetail.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If
        ' ShowDialog blocks until the viewer closes, and only then are the viewer and report
        ' disposed.
        PrintBill.crvbill.ReportSource = rptStockDetail
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        rptStockDetail.Close()
        rptStockDetail.Dispose()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' Grids wider than 16 columns are refused. At 16 columns, 14 values reach the report.
        If dgacc.Columns.Count <= 16 Then
            printer()
        Else
            ' Style 48 is the exclamation icon with an OK button only.
            MsgBox("Report cannot be printed as it exceeds the column counts.", 48 + 0, "Alert")
        End If
    End Sub

    ''' <summary>
    ''' Refresh resets the search box to its placeholder and reloads without a filter.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Enter in the From picker moves focus to the To picker instead of being handled as a key.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Whichever picker is earlier becomes fromDate, so a reversed range still gives a valid query.
    ''' For example, From 20 Sep and To 10 Sep give 10 Sep to 20 Sep.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        If dtTo.Value < dtFrom.Value = True Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    ''' <summary>
    ''' Enter in the To picker regenerates the grid, as the Generate button does.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same ordering rule as dtFrom_ValueChanged, so either picker can change first.
    ''' </summary>
    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value = True Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    ''' <summary>
    ''' Clears the "Search..." placeholder on focus so the user types into an empty box.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the search, and an empty box or the placeholder loads everything.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then

            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If

            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            ' Square brackets are blocked because SQL Server's LIKE reads them as a character set,
            ' which would stop the search from being a plain substring match.
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe typed in the box is replaced with a backtick.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Puts the placeholder back when the box is left empty, which is the text the Enter handler
    ''' treats as no filter.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    ''' <summary>
    ''' Generate uses the current dates and drops any search text.
    ''' </summary>
    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Opens the selected return in a ReturnPurchase form, but only for users whose TransPerm is 3
    ''' or lower.
    ''' </summary>
    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        If TransPerm <= 3 Then
            Try
                ' Only clicks on the View column of a row that has a View value act.
                If dgacc.CurrentCell.ColumnIndex = 0 And IsNothing(dgacc.CurrentRow.Cells(0).Value) = False Then
                    ' A "-" number means the grid is grouped by date, so there is no single return
                    ' to open.
                    If dgacc.CurrentRow.Cells(2).Value.ToString <> "-" Then
                        ' The return form is told which return to show through FrAcNum, taken from
                        ' the hidden full number and not from the shortened one on screen.
                        FrAcNum = dgacc.CurrentRow.Cells(InvNo).Value.ToString
                        Dim invForm As New ReturnPurchase()
                        invForm.Show()
                    Else
                        MsgBox("You cannot view any Debit Notes when 'Group Date' Option is on.", 48 + 0, "Alert")
                    End If
                End If
            Catch ex As Exception
                ' Errors are shown only for clicks on data rows. Header clicks have a negative
                ' RowIndex and pass silently.
                If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
            End Try
        Else
            MsgBox("You don't have the privilege to view Debit note.", 48 + 0, "Alert")
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim opts As New CrystalDecisions.Shared.ExcelFormatOptions
    End Sub
End Class
