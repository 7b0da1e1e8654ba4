Imports PELDEVO_DOCTOR
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class Purchase
    Dim AutoAmountCash As Boolean = False

    ''' <summary>
    ''' Controls exist only after InitializeComponent runs, so any setup touching them must follow
    ''' it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This method is required by the Windows Form Designer.
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

End Class
