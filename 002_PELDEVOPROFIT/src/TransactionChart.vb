' Charts monthly totals of purchases, purchase returns, sales and sales returns for the year
' picked in dtDate. Load sets the date to now and the chart type text to "Column", then calls
' Displayer. Displayer clears the four designer series, runs one grouped query and adds a point
' for each particular and month it returns. The generate button reruns Displayer for the chosen
' year, while the chart-type combo only restyles the four series without querying. Escape closes
' the form.
Imports System.Data.SqlClient
Public Class TransactionChart
    Dim cr As String
    Dim DebtorsMode As String
    Private Sub PurchasePayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key code 27 is Escape.
        If e.KeyCode = 27 Then
            Me.Close()
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub PurchasePayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load assigns the MDI parent again, unlike the constructor, without checking
        ' MDIMain.Visible.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Only the year of this date is used as a filter; its day and month are ignored.
        dtDate.Value = Now
        cmbChartType.Text = "Column"
        Displayer()
    End Sub
    Private Sub Displayer()
        Dim MyConn As SqlConnection
        MyConn = New SqlConnection
        Dim Iteration As Integer = 1

        ' Clearing all four series first keeps a rerun for another year from adding its points to
        ' the previous year's.
        ChartView.Series("Sales").Points.Clear()
        ChartView.Series("Purchase").Points.Clear()
        ChartView.Series("Purchase Return").Points.Clear()
        ChartView.Series("Sales Return").Points.Clear()

        MyConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName &
            ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        Dim MyReader As SqlDataReader = Nothing
        Try
        MyConn.Open()
        Dim command As SqlCommand = MyConn.CreateCommand
        Dim sql As String
        Dim Puncursive, PuRticursive, Sancursive, SaRticursive As String

        sql = "SELECT Particular, MonthYear, SUM(Total) AS Total FROM("
        Puncursive = "SELECT 'Purchase' AS Particular, Month(BillTime) AS MonthYear, Total " & _
                     "FROM PURCHASE WHERE Present=1 AND Year(BillTime)=@Year UNION ALL "
        PuRticursive = "SELECT 'Purchase Return' AS Particular, Month(BillTime) AS MonthYear, Total " & _
                       "FROM RETURNPURCHASE WHERE Present=1 AND Year(BillTime)=@Year UNION ALL "
        Sancursive = "SELECT 'Sales' AS Particular, Month(BillTime) AS MonthYear, Total " & _
                     "FROM TAXINVOICE WHERE Present=1 AND Year(BillTime)=@Year UNION ALL "
        SaRticursive = "SELECT 'Sales Return' AS Particular, Month(BillTime) AS MonthYear, Total " & _
                       "FROM RETURNSALES WHERE Present=1 AND Year(BillTime)=@Year)X GROUP BY Particular, MonthYear ORDER BY MonthYear"
        command.CommandText = sql & Puncursive & PuRticursive & Sancursive & SaRticursive
        ' All four selects share this one @Year parameter.
        command.Parameters.AddWithValue("@Year", dtDate.Value.Year)
        MyReader = command.ExecuteReader
        command.Dispose()

        While MyReader.Read
            ' Each Particular literal in the query must match a designer series name exactly, or
            ' the lookup fails. The month number is the X value and MonthName turns month 3 into
            ' the "March" axis label. A month with no rows gets no point, and rows arrive ordered by month.
            Dim Points = ChartView.Series.Item(MyReader("Particular")).Points
            Points(Points.AddXY(MyReader("MonthYear"), MyReader("Total"))).AxisLabel = MonthName(MyReader("MonthYear"))
        End While
        Finally
            ' Reader and connection are closed even if opening, querying or a series lookup
            ' throws. The exception still reaches the caller.
            If MyReader IsNot Nothing Then MyReader.Close()
            MyConn.Close()
        End Try
    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Displayer()
    End Sub

    Private Sub cmbChartType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChartType.SelectedIndexChanged
        ' Only the exact texts "Bar", "Column" and "Line" change the series. Any other text leaves
        ' them as they were. Existing points are kept, only their rendering changes.
        If cmbChartType.Text = "Bar" Then
            ChartView.Series.Item("Sales").ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartView.Series.Item("Sales Return").ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartView.Series.Item("Purchase").ChartType = DataVisualization.Charting.SeriesChartType.Bar
            ChartView.Series.Item("Purchase Return").ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf cmbChartType.Text = "Column" Then
            ChartView.Series.Item("Sales").ChartType = DataVisualization.Charting.SeriesChartType.Column
            ChartView.Series.Item("Sales Return").ChartType = DataVisualization.Charting.SeriesChartType.Column
            ChartView.Series.Item("Purchase").ChartType = DataVisualization.Charting.SeriesChartType.Column
            ChartView.Series.Item("Purchase Return").ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf cmbChartType.Text = "Line" Then
            ChartView.Series.Item("Sales").ChartType = DataVisualization.Charting.SeriesChartType.Line
            ChartView.Series.Item("Sales Return").ChartType = DataVisualization.Charting.SeriesChartType.Line
            ChartView.Series.Item("Purchase").ChartType = DataVisualization.Charting.SeriesChartType.Line
            ChartView.Series.Item("Purchase Return").ChartType = DataVisualization.Charting.SeriesChartType.Line
        End If
    End Sub
End Class
