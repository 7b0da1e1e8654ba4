Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System
Imports System.ServiceProcess
Imports System.Collections.Generic
Imports CrystalDecisions.Shared


Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Dim updt As Integer = 0
    Dim ContactGen As Boolean = False
    Dim BulkSpecListClick As Boolean = False
    Dim Serv As Boolean = False
    Dim boolItemEdit As Boolean = False
    Dim rdm As New Random()
    Dim allowChrs As Char() = "0123456789".ToCharArray()
    Dim BoolDontAmountPaid As Boolean = False
    Dim BoolQtyOnRate As Boolean = True
    Dim rwCnt As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if disposing the components throws.
        Try
            ' Components are only released on an explicit Dispose; from a finalizer, where
            ' disposing is False, other managed objects may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
