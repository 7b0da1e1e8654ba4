Imports MySql.Data.MySqlClient
Imports DGVfooter_Basic.DGVfooter

Partial Public Class Production

    Dim updt As Integer = 0
    Dim QtyDecimal As Integer 'maximum number of numbers accept after decimal point.
    Dim jItemRow As Integer
    Dim ProNum As String
    Dim ItemDesc, strBillHeader, strBillType, strBillSize, strGstVat, cur As String
    Dim strPrefix, InputTaxMethod, OutputTaxMethod, OrgUnit As String
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic  'For Footer
    Dim boolItemEdit As Boolean = False
    Dim StockAlert As Boolean = False
    Dim rwCnt As Integer = 0
    Dim TypeAndSearch As Boolean
    Dim BC As Integer = 0
    Dim barcodePress As Boolean = False
    Dim SpecListClick As Boolean = False
    Dim BoolCompleted As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first; until it does, every control declared in the designer
    ''' file is Nothing and any access to it throws.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

End Class
