' Wraps the embedded layout LAB07Report.rpt in a typed Crystal Reports class and pairs it with a
' component that a caching report source uses to obtain new instances. Five read-only properties
' map section names to fixed positions 0 through 4 in the loaded definition. Every setting in both
' classes returns a constant and ignores writes, so behaviour can change only through subclasses
' overriding the Overridable members.
Option Explicit On
Option Strict Off

Imports Cylelix.BRA.Nichijou
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Namespace Global.Cylelix.BRA
    
    Public Class LAB07Report
        Inherits ReportClass
        
        ''' <summary>
        ''' Fixed name of the embedded .rpt; assignments through the setter leave the returned value
        ''' unchanged.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                Return "LAB07Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        ''' <summary>
        ''' Always True; the empty setter keeps any instance from turning it off.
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
                ' Must stay "Cylelix.BRA." plus ResourceName. The setter ignores writes, so the
                ' name cannot be redirected at run time.
                Return "Cylelix.BRA.LAB07Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Position 0 in the layout's section order; nothing here matches the section by
                ' name, so reordering sections in the .rpt changes what each property returns.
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
        Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Index 3, the same position that LAB05Report and LAB08Report call
                ' DetailSection24; the names only mean something relative to this layout.
                Return Me.ReportDefinition.Sections(3)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' The highest index read here is 4, so a layout with fewer than five sections
                ' leaves Section5 pointing past the end of the collection.
                Return Me.ReportDefinition.Sections(4)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Component exposing LAB07Report through ICachedReport so that a report source can create and
    ''' cache it; the bitmap attribute only sets its toolbox icon.
    ''' </summary>
    <ToolboxBitmapAttribute(GetType(ExportOptions),"report.bmp")>  _
    Public Class CachedLAB07Report
        Inherits Component
        Implements ICachedReport
        
        ''' <summary>
        ''' Caching is always allowed; the ignored setter means only an override can disable it.
        ''' </summary>
        Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
            Get
                Return true
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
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
                Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
            Dim rpt As LAB07Report = new LAB07Report
            ' The new report takes this component's Site, so it shares the component's container
            ' context, or has none when the component is unsited.
            rpt.Site = Me.Site
            Return rpt
        End Function
        
        Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            ' Returning Nothing adds no request-specific part to the cache key.
            Return Nothing
        End Function
    End Class
End Namespace
