' Stand-in for Crystal Reports' CrystalDecisions.Shared (SAP Crystal Reports for .NET), which cannot be had here.
' Only the types the programs and their generated report classes use: paper sizes, page margins, request
' contexts, export format and options, and the parameter field interface.
Namespace Global.CrystalDecisions.[Shared]

    Public Enum PaperSize
        DefaultPaperSize
        PaperA4
        PaperA5
        PaperB5
        PaperEnvelopeC6
        PaperLegal
    End Enum

    ' Margins in twips (1/1440 inch), as the callers fill them in.
    Public Structure PageMargins
        Public topMargin As Integer
        Public bottomMargin As Integer
        Public leftMargin As Integer
        Public rightMargin As Integer
    End Structure

    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

    Public Class ExportOptions
    End Class

    Public Class ExcelFormatOptions
    End Class

    Public Class RequestContext
    End Class

    Public Class ReportPageRequestContext
        Inherits RequestContext
    End Class

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

End Namespace
