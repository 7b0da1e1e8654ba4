<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseAcc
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
        Me.lblhead.Text = "PURCHASE REPORT - OVERALL VIEW"
        '
        'PurchaseAcc
        '
        Me.Name = "PurchaseAcc"
        Me.Text = "PURCHASE REPORT - OVERALL VIEW"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
