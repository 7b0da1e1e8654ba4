' Declares the controls and private state of a Windows Forms form marked as designer-generated:
' labels, tab controls and pages, combo boxes, buttons, check boxes, data grids and a picture box,
' plus integer, string, numeric, date and camera-device fields. Every control field is declared
' WithEvents, so methods in the class can handle its events through Handles clauses. These lines
' only declare fields; none creates a control or assigns a value.
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System
Imports System.ComponentModel
Imports AForge

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one detaches Handles-clause
    ''' handlers from the old instance and attaches them to the new one. Being Friend, they are also
    ''' reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblpid As System.Windows.Forms.Label
    Friend WithEvents cmdObsAdd As System.Windows.Forms.Button
    Friend WithEvents cmbObsValue As System.Windows.Forms.ComboBox
    Friend WithEvents cmbObsReg As System.Windows.Forms.ComboBox
    Friend WithEvents dgObserve As System.Windows.Forms.DataGridView
    Friend WithEvents cmdTrtDoneAdd As System.Windows.Forms.Button
    Friend WithEvents cmbTrtDone As System.Windows.Forms.ComboBox
    Friend WithEvents dgTrtDone As System.Windows.Forms.DataGridView
    Friend WithEvents cmdTrtPlanAdd As System.Windows.Forms.Button
    Friend WithEvents cmbTrtPlan As System.Windows.Forms.ComboBox
    Friend WithEvents dgTrtPlan As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' tbCheckup and TabTab are separate TabControl fields. These declarations do not tie any
    ''' TabPage field to either control; a page belongs to a control only once it is added to that
    ''' control's TabPages collection.
    ''' </summary>
    Friend WithEvents tbCheckup As System.Windows.Forms.TabControl
    Friend WithEvents TabObs As System.Windows.Forms.TabPage
    Friend WithEvents TabDia As System.Windows.Forms.TabPage
    Friend WithEvents TabCase As System.Windows.Forms.TabPage
    Friend WithEvents TabTrt As System.Windows.Forms.TabPage
    Friend WithEvents TabInvest As System.Windows.Forms.TabPage
    Friend WithEvents TabFees As System.Windows.Forms.TabPage
    Friend WithEvents cmdFeesAdd As System.Windows.Forms.Button
    Friend WithEvents dgFees As System.Windows.Forms.DataGridView
    Friend WithEvents cmbFeesParticulars As System.Windows.Forms.ComboBox
    Friend WithEvents txtFeesAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents dgDiagnosis As System.Windows.Forms.DataGridView
    Friend WithEvents TabOther As System.Windows.Forms.TabPage
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents cmdDiaAdd As System.Windows.Forms.Button
    Friend WithEvents cmbDiaValue As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDiaReg As System.Windows.Forms.ComboBox
    Friend WithEvents TabTab As System.Windows.Forms.TabControl
    Friend WithEvents TabPatient As System.Windows.Forms.TabPage
    Friend WithEvents picPat As System.Windows.Forms.PictureBox
    Friend WithEvents TabReview As System.Windows.Forms.TabPage
    Friend WithEvents dgInvest As System.Windows.Forms.DataGridView
    Friend WithEvents chkObsAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvestAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiaAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtherAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrtPlanAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrtDoneAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdSavePrint As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level declares Private fields. Until assigned, Integer fields hold 0, so code
    ''' that reads updt or EnAlt before setting them sees 0.
    ''' </summary>
    Dim j As Integer
    Dim updt As Integer
    Dim EnAlt As Integer
    Dim CamUse As Integer
    Dim AppUPLocalID As Integer
    ''' <summary>
    ''' String fields stay Nothing until assigned. Calling an instance method such as Trim on one
    ''' before then throws a NullReferenceException.
    ''' </summary>
    Dim RepLink As String
    Dim ChkNum As String
    Dim cr As String
    Dim DocType As String
    Dim Obs1 As String
    Dim Obs2 As String
    Dim Dia1 As String
    Dim Dia2 As String
    Dim TrtData1 As String
    Dim TrtData2 As String
    Dim TrtData3 As String
    Dim TrtData4 As String
    Dim AppUPLocalDate As String
    Dim CaseNumber As String
    ''' <summary>
    ''' MedRate starts at 0.0, so any amount multiplied by it before assignment yields 0.
    ''' </summary>
    Dim MedRate As Double
    Dim certiDate As Date
    ''' <summary>
    ''' FilterInfoCollection is AForge's DirectShow list of filters of a chosen category. The field
    ''' stays Nothing until a collection is constructed and assigned.
    ''' </summary>
    Dim CaptureDevice As FilterInfoCollection
    ''' <summary>
    ''' fRate starts as False until code sets it.
    ''' </summary>
    Dim fRate As Boolean
End Class
