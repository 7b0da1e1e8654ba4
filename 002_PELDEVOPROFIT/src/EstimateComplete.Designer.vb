<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstimateComplete
    Inherits ReportView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'lblhead
        '
        Me.lblhead.Text = "ESTIMATE REPORT - COMPLETE VIEW"
        '
        'EstimateComplete
        '
        Me.Name = "EstimateComplete"
        Me.Text = "ESTIMATE REPORT - COMPLETE VIEW"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
