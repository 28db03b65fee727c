' Wraps the embedded layout LAB08Report.rpt in a typed Crystal Reports class and pairs it with a
' component that creates instances for a caching report source. LAB08Report fixes its resource
' names and generator flag with overrides whose setters drop writes, and exposes 28 sections as
' read-only properties tied to positions 0 through 27 of ReportDefinition.Sections. Its section
' layout mirrors LAB05Report: three leading sections, a run of detail sections, then two trailing
' ones. CachedLAB08Report returns a new report on each call, hands over its Site, and reports
' constant caching settings. Any change to the section order in the .rpt has to be matched by the
' indexes here.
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
    ''' Adds no fields to ReportClass, only constant metadata and positional section lookups, so all
    ''' behaviour beyond those comes from the base class and the loaded layout.
    ''' </summary>
    Public Class LAB08Report
        Inherits ReportClass
        
        ''' <summary>
        ''' Constant resource name. An assignment is accepted and discarded, so a later read still
        ''' returns LAB08Report.rpt; retargeting the class means editing this literal along with
        ''' FullResourceName.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                Return "LAB08Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Always True toward the base class; the empty setter prevents changing it per instance.
        ''' </summary>
        Public Overrides Property NewGenerator() As Boolean
            Get
                Return true
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        Public Overrides Property FullResourceName() As String
            Get
                ' Namespace-qualified name of the embedded layout, "Cylelix.BRA." plus
                ' ResourceName. It must change together with the .rpt file name or namespace.
                Return "Cylelix.BRA.LAB08Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Both attributes keep the property out of property grids and out of designer-generated
        ''' code, since the Section is looked up from the definition on each read rather than held;
        ''' the same pair appears on every section property below.
        ''' </summary>
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' First position in the layout's section order; the lookup is purely by index, so
                ' moving sections in the .rpt changes what this returns without any error.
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
                ' Detail properties cover DetailSection24 at index 3 through DetailSection46 at
                ' index 25, each at N − 21; for example, DetailSection35 reads 35 − 21 = 14.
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
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property DetailSection31() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' No Section object is cached; each read indexes ReportDefinition.Sections again.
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
                ' Last of the 23 detail properties (24 through 46); a detail section added to the
                ' layout needs a new property here and new indexes for Section4 and Section5.
                Return Me.ReportDefinition.Sections(25)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Section4 sits at index 26 after the detail run, while the five-section reports
                ' use index 3 for the same name, so property names do not line up across reports.
                Return Me.ReportDefinition.Sections(26)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Index 27 is the highest read, so the layout must have at least 28 sections for
                ' Section5 to resolve.
                Return Me.ReportDefinition.Sections(27)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Component handing out LAB08Report instances through ICachedReport; the attribute takes its
    ''' toolbox icon from the report.bmp resource in the assembly that defines ExportOptions.
    ''' </summary>
    <ToolboxBitmapAttribute(GetType(ExportOptions),"report.bmp")>  _
    Public Class CachedLAB08Report
        Inherits Component
        Implements ICachedReport
        
        ''' <summary>
        ''' Always True, letting ICachedReport consumers cache created reports; because the setter
        ''' drops writes, only an override can disable caching.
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
        ''' Always False, so cached reports do not share database logon information; being
        ''' Overridable, it can change only in a subclass.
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
                ' Takes the library's default timeout constant; writes to CacheTimeOut have no
                ' effect.
                Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
            ' A fresh report on every call; no instance is stored here, so reuse depends entirely
            ' on the consumer's cache.
            Dim rpt As LAB08Report = new LAB08Report
            ' Passes this component's Site into the report so both share a container context; an
            ' unsited component passes Nothing.
            rpt.Site = Me.Site
            Return rpt
        End Function
        
        Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            ' Nothing means no customized key, so request details are not folded into how this
            ' report is cached.
            Return Nothing
        End Function
    End Class
End Namespace
