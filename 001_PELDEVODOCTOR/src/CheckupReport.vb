Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Checkup Report: the checkups of a date range, either all of them with their case, or one part of
''' them (prescription, diagnosis, observation, ...) picked in "Search In". View opens the checkup on the
''' tab of that part (ChkFrm, Checkup.ShortcutsAndLoad.vb).
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class CheckupReport
    Inherits DoctorReport

    ''' <summary>"Search In item|column header|table|its text|ChkFrm"</summary>
    Dim Parts() As String = {"All Checkups|Case||B.CaseTopic|", "Prescription|Medicine|PRESCRIPTION|X.Medicine|prec", _
        "Diagnosis|Diagnosis|DIAGNOSIS|X.Region+' : '+X.Value|dia", "Observation|Observation|OBSERVATION|X.Region+' : '+X.Value|obs", _
        "Investigation|Investigation|INVESTIGATION|X.Invest|inv", "Treatment Plan|Treatment Plan|TREATMENTPLAN|X.Treatment|trtP", _
        "Treatment Done|Treatment Done|TREATMENTDONE|X.Treatment|trtDn", _
        "Treatment Data|Treatment Data|TREATMENTDATA|X.TrtData1+' '+X.TrtData2+' '+X.TrtData3+' '+X.TrtData4|trtDt", _
        "Instruction|Instruction|INSTRUCTION|X.Instruct|inst", "Other Details|Other Details|OTHERDETAILS|X.OtherDetail|ODet"}

    Protected Overrides Sub Setup()
        lblhead.Text = "CHECKUP REPORT"
        Cols = {"CTime|Date", "ChkNo|Checkup No.", "PID|Patient ID", "Name|Patient Name", "Detail|Case"}
        KeyCol = "ChkNo"
        PatCol = "PID"
        If cmbIn.Items.Count = 0 Then
            For Each p As String In Parts
                cmbIn.Items.Add(p.Split("|")(0))
            Next
            cmbIn.SelectedIndex = 0
        End If
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crCheckupReport
    End Function

    Private Sub cmbIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIn.SelectedIndexChanged
        Dim p() As String = Parts(cmbIn.SelectedIndex).Split("|")
        ChkForm = p(4)
        If p(2) = "" Then
            Sql = "SELECT C.CTime AS CTime, C.CheckupNumber AS ChkNo, P.PatientID AS PID, P.Name AS Name, B.CaseTopic AS Detail " & _
                  "FROM CHECKUP C INNER JOIN PATIENT P ON P.PatientID=C.PatientID LEFT JOIN BASECASE B ON B.CaseNumber=C.CaseNumber "
        Else
            Sql = "SELECT C.CTime AS CTime, C.CheckupNumber AS ChkNo, P.PatientID AS PID, P.Name AS Name, " & p(3) & " AS Detail " & _
                  "FROM " & p(2) & " X INNER JOIN CHECKUP C ON C.CheckupNumber=X.CheckupNumber INNER JOIN PATIENT P ON " & _
                  "P.PatientID=C.PatientID "
        End If
        Sql &= "WHERE C.CTime>=@FromDate AND C.CTime<@ToDate AND (P.Name LIKE @Search OR P.PatientID LIKE @Search OR " & p(3) & _
               " LIKE @Search) ORDER BY C.CTime, C.CheckupNumber"
        ' Setup picks the first item before the grid has its columns; the screen's Load fills it then.
        If dgacc.Columns.Count > 0 Then
            dgacc.Columns(dgacc.Columns.Count - 1).HeaderText = p(1)
            Generate()
        End If
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbIn = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'cmbIn
        '
        Me.cmbIn.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmbIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbIn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIn.Location = New System.Drawing.Point(12, 44)
        Me.cmbIn.Name = "cmbIn"
        Me.cmbIn.Size = New System.Drawing.Size(158, 27)
        Me.cmbIn.TabIndex = 10
        Me.cmbIn.TabStop = False
        '
        'CheckupReport
        '
        Me.Controls.Add(Me.cmbIn)
        Me.Name = "CheckupReport"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbIn As System.Windows.Forms.ComboBox
End Class
