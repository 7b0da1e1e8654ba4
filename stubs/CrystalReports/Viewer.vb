' Stand-in for Crystal Reports' viewer control (CrystalReportViewer).
' It shows the report given as ReportSource as plain text: name, paper, parameter values and the table's rows.
' Declared under CrystalDecisions.WinForms: a CrystalDecisions.Windows namespace would capture the
' "Windows.Forms.DialogResult" of files that import CrystalDecisions (Expense.ReportPrinting.vb).
Namespace Global.CrystalDecisions.WinForms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly _page As New System.Windows.Forms.TextBox
        Private _source As Object

        Public Sub New()
            _page.Multiline = True
            _page.ReadOnly = True
            _page.WordWrap = False
            _page.ScrollBars = System.Windows.Forms.ScrollBars.Both
            _page.Dock = System.Windows.Forms.DockStyle.Fill
            _page.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9.0!)
            AddHandler _page.GotFocus, Sub() _page.Select(0, 0)
            Controls.Add(_page)
        End Sub

        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                Dim report = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                Text = If(report Is Nothing, "", String.Join(Environment.NewLine, report.PlainLines()))
                _page.Text = Text
            End Set
        End Property

        Public Sub Zoom(ByVal zoomFactor As Integer)
            _page.Font = New System.Drawing.Font(_page.Font.FontFamily, 9.0! * zoomFactor / 100)
        End Sub
    End Class

End Namespace
