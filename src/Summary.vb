' Wraps an embedded report layout as a typed report whose sections and parameters are reached by
' position, and provides a component that builds that report on request for caching.
' CachedSummary.CreateReport constructs a Summary, passes it this component's Site and returns it;
' the report then finds its layout through ResourceName and FullResourceName. Every section and
' parameter property indexes ReportDefinition or DataDefinition directly, so they depend on the
' layout keeping its present order.
Option Strict On
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Public Class Summary
	Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' The setter does nothing, so the fixed resource name is returned whatever is assigned.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "Summary.rpt"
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
			Return "MibeZo.Summary.rpt"
		End Get
		Set

		End Set
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Sections are zero-based, so Section1 is index 0 and Section5 is index 4; the later
			' properties rely on the layout having at least five sections.
			Return ReportDefinition.Sections(0)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(1)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(4)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_BeginDate() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameters are matched by position: BeginDate is 0, EndDate is 1 and MachineId is 2.
			' Reordering parameters in the layout would swap the values these properties reach.
			Return DataDefinition.ParameterFields(0)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_EndDate() As CrystalDecisions.Shared.IParameterField
		Get
			Return DataDefinition.ParameterFields(1)
		End Get
	End Property

	<Browsable(False),  _
	 DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_MachineId() As CrystalDecisions.Shared.IParameterField
		Get
			Return DataDefinition.ParameterFields(2)
		End Get
	End Property
End Class

<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")>  _
Public Class CachedSummary
	Inherits Component
	Implements ICachedReport

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Returns True on every read; assignments are ignored.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set

		End Set
	End Property

	''' <summary>
	''' Always False, and assignments are ignored.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set

		End Set
	End Property

	Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' The timeout is the library's default constant, not a per-report value.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set

		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim rpt As Summary = New Summary()
		' Only Site is carried over, so the new report shares this component's container context.
		rpt.Site = Site
		Return rpt
	End Function

	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		' Nothing from the request is read, so every call returns Nothing.
		Dim key As String = Nothing
		Return key
	End Function

End Class
