' Typed class over the embedded crStockMovement Crystal report. ReportClass loads the compiled
' .rpt named by the two resource properties. The read-only properties then return its five
' sections and ten parameter fields by position. CachedcrStockMovement creates instances of this
' class for the report cache, so each property depends on the .rpt keeping its sections and
' parameters in the order assumed here.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Public Class crStockMovement
	Inherits ReportClass

	Public Sub New()
		MyBase.New()
	End Sub

	Public Overrides Property ResourceName() As String
		Get
			' File name of the embedded report. The empty setter means assignments have no effect,
			' as with the other overridden properties.
			Return "crStockMovement.rpt"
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
			' Full manifest name, including the namespace prefix. If the .rpt's embedded name
			' differs, ReportClass cannot find the resource when the report loads.
			Return "PELDEVO_PROFIT.crStockMovement.rpt"
		End Get
		Set
		End Set
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section1 to Section5 map to zero-based indexes 0 to 4 of ReportDefinition.Sections.
			' Adding or moving a section in the designer shifts these mappings. A report with
			' fewer sections makes the missing indexes throw when read.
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
			' Parameter fields are fetched by index, not by name, so Parameter_line1 is whatever
			' parameter comes first in the report. The first six fields (0 to 5) line up with
			' CrStockOpening.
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
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_DebitTotal() As CrystalDecisions.Shared.IParameterField
		Get
			' From field 6 on, this report diverges from CrStockOpening. Here fields 6 and 7 are
			' DebitTotal and CreditTotal, where CrStockOpening has cur and ValueTotal.
			Return Me.DataDefinition.ParameterFields(6)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_CreditTotal() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(7)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_Item() As CrystalDecisions.Shared.IParameterField
		Get
			' Field 8 is Item here, whereas the same index is TotalQty in CrStockOpening.
			Return Me.DataDefinition.ParameterFields(8)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_InStock() As CrystalDecisions.Shared.IParameterField
		Get
			' Field 9 is the last and highest index, so the .rpt must define at least ten
			' parameters. Inserting one earlier in the list would shift every later property onto
			' the wrong field.
			Return Me.DataDefinition.ParameterFields(9)
		End Get
	End Property

End Class
