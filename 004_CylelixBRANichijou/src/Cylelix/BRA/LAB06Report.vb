' Wraps the embedded layout LAB06Report.rpt in a typed Crystal Reports class with five index-based
' section properties, and pairs it with a component that creates a fresh instance each time a
' caching report source asks. The resource names and generator flag are fixed, and both classes
' drop writes to their settings. The section properties assume that the layout's section order
' matches indexes 0 through 4.
Option Explicit On
Option Strict Off

Imports Cylelix.BRA.Nichijou
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Namespace Global.Cylelix.BRA
    
    Public Class LAB06Report
        Inherits ReportClass
        
        ''' <summary>
        ''' Fixed resource name; the setter ignores assignments, so changing the layout file means
        ''' editing this literal and FullResourceName together.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                Return "LAB06Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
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
                ' Must equal "Cylelix.BRA." plus ResourceName, or the embedded layout is not
                ' found under this name.
                Return "Cylelix.BRA.LAB06Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Each section property reads ReportDefinition.Sections by position on every
                ' access, starting at index 0 for Section1.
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
                ' In this five-section layout, Section4 is index 3, whereas in LAB05Report and
                ' LAB08Report the same name sits at index 26 after the detail run.
                Return Me.ReportDefinition.Sections(3)
            End Get
        End Property
        
        <Browsable(false),  _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
        Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
            Get
                ' Index 4 is the highest read here, so the layout needs at least five sections for
                ' every property to resolve.
                Return Me.ReportDefinition.Sections(4)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Supplies LAB06Report instances to a report source through ICachedReport, with caching turned
    ''' on, no shared database logon and the default timeout.
    ''' </summary>
    <ToolboxBitmapAttribute(GetType(ExportOptions),"report.bmp")>  _
    Public Class CachedLAB06Report
        Inherits Component
        Implements ICachedReport
        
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
            Dim rpt As LAB06Report = new LAB06Report
            ' Passes on this component's Site, which is Nothing when the component is not sited;
            ' the new report is not kept here.
            rpt.Site = Me.Site
            Return rpt
        End Function
        
        Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            ' No customized key, so the request context adds nothing to how this report is cached.
            Return Nothing
        End Function
    End Class
End Namespace
