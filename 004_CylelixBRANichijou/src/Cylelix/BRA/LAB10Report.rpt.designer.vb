Imports Cylelix.BRA.Nichijou
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


Namespace Global.Cylelix.BRA
Public Class LAB10Report
  Inherits ReportClass

  Public Overrides Property ResourceName() As String
    Get
      Return "LAB10Report.rpt"
    End Get
	 Set(ByVal value As String)
        ' Do nothing
    End Set
  End Property 

  Public Overrides Property NewGenerator() As Boolean
    Get
      Return true
    End Get
	 Set(ByVal value As Boolean)
        ' Do nothing
    End Set
  End Property 

  Public Overrides Property FullResourceName() As String
    Get
      Return "Cylelix.BRA.LAB10Report.rpt"
    End Get
	 Set(ByVal value As String)
        ' Do nothing
    End Set
  End Property 


  <Browsable(False),  _
   DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
   Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(6)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(7)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection6() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(8)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection8() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(9)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property DetailSection7() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(10)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(11)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection24() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(12)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection25() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(13)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection26() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(14)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection27() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(15)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection28() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(16)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection29() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(17)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection30() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(18)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection31() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(19)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection32() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(20)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection33() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(21)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection34() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(22)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection35() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(23)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection36() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(24)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection37() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(25)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection38() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(26)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection39() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(27)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection40() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(28)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection41() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(29)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection42() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(30)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection43() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(31)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection44() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(32)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property GroupFooterSection45() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(33)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(34)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(35)
    End Get
  End Property
  
  <Browsable(False),  _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(36)
    End Get
  End Property
  

End Class

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")>   _
Public class CachedLAB10Report
    Inherits Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable 
        Get
            Return true
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt as LAB10Report = new LAB10Report()
        rpt.Site = Site
        CreateReport = rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(request as RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function

End Class
End Namespace
