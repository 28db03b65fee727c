' Wraps the embedded Crystal Reports layout LAB05Report.rpt in a typed report class and pairs it
' with a component that lets a report source create and cache instances of it. LAB05Report names
' its embedded resource through fixed overrides whose setters discard writes. It exposes 28
' sections of the layout as read-only properties, each bound to a fixed index in
' ReportDefinition.Sections. CachedLAB05Report builds a new LAB05Report on each request, hands
' over its own Site, and reports fixed caching settings: cacheable, no shared database logon, the
' library's default timeout and no customized cache key. The section properties stay correct only
' while the section order in the .rpt matches the indexes written here.
Option Explicit On
Option Strict Off

Imports Cylelix.BRA.Nichijou
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Namespace Global.Cylelix.BRA
    
    ''' <summary>
    ''' Typed wrapper over ReportClass that adds fixed metadata and index-based section lookups and
    ''' keeps no fields of its own, so its instances differ only in what the base class loads.
    ''' </summary>
    Public Class LAB05Report
        Inherits ReportClass
        
        ''' <summary>
        ''' Fixed name of the .rpt resource. The setter discards assignments, so after ResourceName
        ''' is set to anything, a read still returns LAB05Report.rpt; pointing at another layout
        ''' means changing this literal together with FullResourceName.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                Return "LAB05Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Always reports True to the base class, and the empty setter means neither code nor the
        ''' designer can switch it off on an instance.
        ''' </summary>
        Public Overrides Property NewGenerator() As Boolean
            Get
                Return true
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Namespace-qualified name of the embedded layout, which is "Cylelix.BRA." plus
        ''' ResourceName. Renaming the .rpt file or the namespace without updating this string means
        ''' the layout is no longer found under this name.
        ''' </summary>
        Public Overrides Property FullResourceName() As String
            Get
                Return "Cylelix.BRA.LAB05Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Hidden from property grids and from designer code serialization, since the value is read
        ''' from the loaded definition on each access rather than stored; every section property
        ''' below carries the same pair of attributes.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Index 0 is the first section in the .rpt's section order. Nothing here checks
                ' the section's name, so reordering sections in the layout silently changes what
                ' this property returns.
                Return Me.ReportDefinition.Sections(0)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(1)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(2)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection24() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' The detail properties run from DetailSection24 at index 3 to DetailSection46 at
                ' index 25, so each DetailSectionN reads Sections(N − 21); for example,
                ' DetailSection30 reads 30 − 21 = 9.
                Return Me.ReportDefinition.Sections(3)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection25() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(4)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection26() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(5)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection27() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(6)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection28() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(7)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection29() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(8)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection30() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(9)
            End Get
        End Property
        
        ''' <summary>
        ''' Like its neighbours, this property holds no cached Section object; every read indexes
        ''' ReportDefinition.Sections again.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(10)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection32() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(11)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection33() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(12)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection34() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(13)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection35() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(14)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection36() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(15)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection37() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(16)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection38() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(17)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection39() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(18)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection40() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(19)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection41() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(20)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection42() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(21)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection43() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(22)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection44() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(23)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection45() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                Return Me.ReportDefinition.Sections(24)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection46() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' DetailSection46 at index 25 closes the run of 23 detail properties (24 through
                ' 46); adding a detail section to the layout means adding a property here and
                ' shifting the indexes of Section4 and Section5.
                Return Me.ReportDefinition.Sections(25)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Section4 follows the detail run at index 26, not index 3 as in the five-section
                ' LAB06Report and LAB07Report, so the same property name points at a different
                ' position in each report.
                Return Me.ReportDefinition.Sections(26)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Index 27 is the highest one read, so this class expects the layout to have at
                ' least 28 sections; with fewer, reading Section5 asks for a position past the end
                ' of the collection.
                Return Me.ReportDefinition.Sections(27)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Component that a report source can hold to obtain LAB05Report instances through
    ''' ICachedReport; its toolbox icon is the report.bmp resource from the assembly that defines
    ''' ExportOptions.
    ''' </summary>
    <ToolboxBitmapAttribute(GetType(ExportOptions),"report.bmp")>  _
    Public Class CachedLAB05Report
        Inherits Component
        Implements ICachedReport
        
        ''' <summary>
        ''' Fixed True, so consumers of ICachedReport may keep the reports this component creates in
        ''' their cache. The setter ignores writes, and only a subclass overriding this property can
        ''' turn caching off.
        ''' </summary>
        Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
            Get
                Return true
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Fixed False, so cached reports do not share database logon details. Like the other
        ''' settings here it is Overridable, which is the only way to change it.
        ''' </summary>
        Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
            Get
                Return false
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        Public Overridable Overloads Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
            Get
                ' Uses the library's default timeout constant rather than a value of its own;
                ' assignments to CacheTimeOut are dropped.
                Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
            ' Each call builds a new report. This class keeps no instance, so any reuse comes from
            ' the cache of the ICachedReport consumer.
            Dim rpt As LAB05Report = new LAB05Report
            ' Hands the component's Site to the report so both sit in the same container context;
            ' when the component is not sited, Site is Nothing and the report receives Nothing
            ' too.
            rpt.Site = Me.Site
            Return rpt
        End Function
        
        Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            ' Returning Nothing supplies no customized key, so the cache does not separate entries
            ' for this report by anything in the request context.
            Return Nothing
        End Function
    End Class
End Namespace
