' Strongly typed class over an embedded Crystal report. ResourceName and FullResourceName tell
' ReportClass which compiled .rpt to load. The read-only Section and Parameter properties hand out
' that report's sections and parameter fields by fixed position rather than by name.
' CachedCrStockOpening creates instances of this class for the report cache, so any change to the
' .rpt layout must stay in step with the indexes used here.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Public Class CrStockOpening
	Inherits ReportClass

	Public Sub New()
		MyBase.New()
	End Sub

	Public Overrides Property ResourceName() As String
		Get
			' Short file name of the .rpt. Like every overridden setter in this class, this one
			' ignores assignments, so the value cannot be changed at run time.
			Return "CrStockOpening.rpt"
		End Get
		Set
		End Set
	End Property

	Public Overrides Property NewGenerator() As Boolean
		Get
			Return True
		End Get
		Set
		End Set
	End Property

	Public Overrides Property FullResourceName() As String
		Get
			' Namespace-qualified name of the embedded resource. It has to match the manifest name
			' the build gives the .rpt file, or loading the report fails.
			Return "PELDEVO_PROFIT.CrStockOpening.rpt"
		End Get
		Set
		End Set
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Sections are indexed from zero: Section1 is index 0 and Section5 is index 4.
			' Reordering sections in the .rpt silently changes what each property returns. A
			' report with fewer than five sections makes the higher properties throw.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_line1() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameters are read by position in the report's parameter list, from Parameter_line1
			' at field 0 to Parameter_TotalQty at field 8. Renaming a parameter in the .rpt does
			' not affect these properties, but reordering parameters does.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_line2() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_line3() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_line4() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_line5() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BillType() As CrystalDecisions.Shared.IParameterField
		Get
			' Field 5 matches BillType in crStockMovement. From field 6 onward, however, the two
			' reports hold different parameters, so code that fills one report cannot reuse the
			' other's indexes.
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_cur() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(6)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_ValueTotal() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(7)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_TotalQty() As CrystalDecisions.Shared.IParameterField
		Get
			' Highest index used here, so the .rpt needs at least nine parameter fields. A
			' parameter inserted before this one would make these properties return the wrong
			' field without raising an error.
			Return Me.DataDefinition.ParameterFields(8)
		End Get
	End Property

End Class
