<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemplateEdit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents Referencename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdTrtApp As System.Windows.Forms.Button
    Friend WithEvents dgTrtApp As System.Windows.Forms.DataGridView
    Friend WithEvents cmdTrtPlan As System.Windows.Forms.Button
    Friend WithEvents dgTrtPlan As System.Windows.Forms.DataGridView
    Friend WithEvents cmdTrtDone As System.Windows.Forms.Button
    Friend WithEvents dgTrtDone As System.Windows.Forms.DataGridView
    Friend WithEvents lblFeesTotBar As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTrtDone As System.Windows.Forms.TextBox
    Friend WithEvents txtTrtPlan As System.Windows.Forms.TextBox
    Friend WithEvents txtTrtApp As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents lblObsVal As System.Windows.Forms.Label
    Friend WithEvents cmdObs As System.Windows.Forms.Button
    Friend WithEvents dgObs As System.Windows.Forms.DataGridView
    Friend WithEvents txtDia As System.Windows.Forms.TextBox
    Friend WithEvents lblDiaVal As System.Windows.Forms.Label
    Friend WithEvents cmdDia As System.Windows.Forms.Button
    Friend WithEvents dgDia As System.Windows.Forms.DataGridView
    Friend WithEvents txtObsReg As System.Windows.Forms.TextBox
    Friend WithEvents lblObsReg As System.Windows.Forms.Label
    Friend WithEvents cmdObsReg As System.Windows.Forms.Button
    Friend WithEvents dgObsReg As System.Windows.Forms.DataGridView
    Friend WithEvents txtDiaReg As System.Windows.Forms.TextBox
    Friend WithEvents lblDiaReg As System.Windows.Forms.Label
    Friend WithEvents cmdDiaReg As System.Windows.Forms.Button
    Friend WithEvents dgDiaReg As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents txtInvest As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdInvest As System.Windows.Forms.Button
    Friend WithEvents dgInvest As System.Windows.Forms.DataGridView
    Friend WithEvents txtInstruct As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdInstruct As System.Windows.Forms.Button
    Friend WithEvents dgInstruct As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents txtReview As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdReview As System.Windows.Forms.Button
    Friend WithEvents dgReview As System.Windows.Forms.DataGridView
    Friend WithEvents txtComplaint As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdComplaint As System.Windows.Forms.Button
    Friend WithEvents dgComplaint As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewButtonColumn3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn8 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents txtCase As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdCase As System.Windows.Forms.Button
    Friend WithEvents dgCase As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewButtonColumn11 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdFrequency As System.Windows.Forms.Button
    Friend WithEvents dgFrequency As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewButtonColumn12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdRefresh As System.Windows.Forms.Button
    Friend WithEvents txtTrtAppLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdAddress As System.Windows.Forms.Button
    Friend WithEvents dgAddress As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewButtonColumn13 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn9 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn10 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewButtonColumn5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Obs1 As String
    Private Obs2 As String
    Private Dia1 As String
    Private Dia2 As String
    Private TrtAppRow As Integer
End Class
