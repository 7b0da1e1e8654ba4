' Stand-in for Crystal Reports' report engine (CrystalDecisions.CrystalReports.Engine), which cannot be had here.
' A report keeps the table and the parameter values that the code gives it and renders them as plain text
' (report name, paper, parameters, then the table's rows). The viewer (CrystalReportViewer) shows that text,
' ExportToDisk writes it to the file given, PrintToPrinter writes it to the print spool folder "Printed"
' beside the program. No layout (.rpt) is read.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        ''' <summary>
        ''' Pages here are fixed slices of 60 text lines, whereas the library paginates by the
        ''' report's layout, so page counts and page ranges differ from it.
        ''' </summary>
        Friend Const LinesPerPage As Integer = 60

        Private _table As DataTable
        Private _dataDefinition As DataDefinition

        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        Public ReadOnly Property FormatEngine As FormatEngine
            Get
                Return New FormatEngine(Me)
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                If _dataDefinition Is Nothing Then _dataDefinition = New DataDefinition(Me)
                Return _dataDefinition
            End Get
        End Property

        ''' <summary>Releases the report's table; the report is not used after this.</summary>
        Public Sub Close()
            _table = Nothing
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            _table = dataTable.Copy()
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            ' The library throws for a parameter name the report does not define; here Find adds a
            ' new field under that name instead.
            Dim f = DataDefinition.ParameterFields.Find(name)
            f.Value = val
            f.HasValue = True
        End Sub

        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            ' Whatever format is asked for, the file holds the plain text lines, not the PDF the
            ' library writes for PortableDocFormat.
            If Path.DirectorySeparatorChar <> "\"c Then fileName = fileName.Replace("\"c, Path.DirectorySeparatorChar)
            File.WriteAllText(fileName, String.Join(Environment.NewLine, PlainLines()))
        End Sub

        ' Pages startPageN to endPageN (0 = first/last), nCopies times, go to one file in the spool folder.
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim all = Pages()
            Dim first = Math.Max(startPageN, 1)
            Dim last = If(endPageN <= 0, all.Count, Math.Min(endPageN, all.Count))
            Dim chosen = all.Skip(first - 1).Take(Math.Max(last - first + 1, 0)).ToList()
            Dim printed As New List(Of String)
            If collated Then
                For copy = 1 To nCopies : printed.AddRange(chosen) : Next
            Else
                For Each p In chosen
                    For copy = 1 To nCopies : printed.Add(p) : Next
                Next
            End If
            Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
            Directory.CreateDirectory(folder)
            Dim file = Path.Combine(folder, Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Me.GetType().Name & ".txt")
            IO.File.WriteAllText(file, String.Join(ChrW(12) & Environment.NewLine, printed))
        End Sub

        Friend Function PlainLines() As List(Of String)
            Dim lines As New List(Of String)
            lines.Add(Me.GetType().Name)
            Dim paper = "Paper: " & PrintOptions.PaperSize.ToString()
            If PrintOptions.MarginsApplied Then
                Dim m = PrintOptions.Margins
                paper &= String.Format("  Margins (twips) top {0} bottom {1} left {2} right {3}", m.topMargin, m.bottomMargin, m.leftMargin, m.rightMargin)
            End If
            lines.Add(paper)
            lines.Add("")
            For Each f In DataDefinition.ParameterFields.Fields
                If f.HasValue Then lines.Add(f.Name & " = " & String.Join(Environment.NewLine & "    ", ValueLines(f.Value)))
            Next
            If _table IsNot Nothing Then
                lines.Add("")
                lines.Add(String.Join(" | ", _table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r As DataRow In _table.Rows
                    lines.Add(String.Join(" | ", r.ItemArray.Select(Function(v) String.Join(" / ", ValueLines(v)))))
                Next
            End If
            Return String.Join(Environment.NewLine, lines).Split(New String() {Environment.NewLine}, StringSplitOptions.None).ToList()
        End Function

        Friend Function Pages() As List(Of String)
            Dim lines = PlainLines()
            Dim result As New List(Of String)
            For i = 0 To lines.Count - 1 Step LinesPerPage
                result.Add(String.Join(Environment.NewLine, lines.Skip(i).Take(LinesPerPage)))
            Next
            Return result
        End Function

        Private Shared Function ValueLines(ByVal v As Object) As String()
            Return Convert.ToString(v).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
        End Function
    End Class

    ' Base of the generated report classes, which override the three names below.
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class PrintOptions
        Friend Margins As PageMargins
        Friend MarginsApplied As Boolean

        Public Property PaperSize As PaperSize

        Public Sub ApplyPageMargins(ByVal margins As PageMargins)
            Me.Margins = margins
            MarginsApplied = True
        End Sub
    End Class

    Public Class FormatEngine
        Private ReadOnly _report As ReportDocument

        Friend Sub New(ByVal report As ReportDocument)
            _report = report
        End Sub

        ''' <summary>
        ''' The request context is ignored; the count comes from the 60-line text pages.
        ''' </summary>
        Public Function GetLastPageNumber(ByVal reqContext As ReportPageRequestContext) As Integer
            Return _report.Pages().Count
        End Function
    End Class

    Public Class Section
        Friend Sub New()
        End Sub
    End Class

    ' No layout is read, so a section is there for every position asked for.
    Public Class Sections
        Private ReadOnly _list As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                While _list.Count <= index
                    _list.Add(New Section)
                End While
                Return _list(index)
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Friend Value As Object
        Friend HasValue As Boolean

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String Implements IParameterField.Name
    End Class

    Public Class ParameterFieldDefinitions
        Friend ReadOnly Fields As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                ' Where the library's collection fails for an index past its end, this stub pads
                ' with unnamed fields, so any index gives a field.
                While Fields.Count <= index
                    Fields.Add(New ParameterFieldDefinition(""))
                End While
                Return Fields(index)
            End Get
        End Property

        Friend Function Find(ByVal name As String) As ParameterFieldDefinition
            Dim f = Fields.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If f Is Nothing Then
                f = New ParameterFieldDefinition(name)
                Fields.Add(f)
            End If
            Return f
        End Function
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions

        ' A generated report class names its parameters in order: Parameter_<name> reads ParameterFields(i).
        Friend Sub New(ByVal report As ReportDocument)
            For Each p In report.GetType().GetProperties()
                If p.Name.StartsWith("Parameter_") AndAlso p.PropertyType Is GetType(IParameterField) Then ParameterFields.Fields.Add(New ParameterFieldDefinition(p.Name.Substring(10)))
            Next
        End Sub
    End Class

End Namespace
