Imports PELDEVO_DOCTOR
Imports C.DRARIREX.CLS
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
    End Sub

End Class
