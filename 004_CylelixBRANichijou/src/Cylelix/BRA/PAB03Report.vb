Imports Cylelix.BRA.Nichijou
Namespace Global.Cylelix.BRA
''' <summary>
''' Typed wrapper around the embedded report file. Every section property below is bound by position
''' in the report's section list, not by name. The layout in the .rpt file and this class must
''' change together.
''' </summary>
Public Class PAB03Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ' All state lives in the ReportClass base. This class adds three overridden properties
        ' that return literals and 53 read-only getters that index into the base's
        ' ReportDefinition, so a fresh instance answers all of them the same way with no further
        ' setup.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Report file name without the namespace. The setter discards its value, so the getter always
    ''' yields this fixed name, whatever a caller or designer assigns.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' The setter is empty, so assigning a different name raises no error and changes
            ' nothing. A read made right after such an assignment still returns this literal.
            Return "PAB03Report.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always True. Assignments are dropped, as with the other overridden properties in this class.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' No backing field exists, so the value cannot differ between instances or change over
            ' an instance's life. Each read evaluates this literal anew.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified name used to find the report among the assembly's embedded resources. If
    ''' the namespace or the .rpt file is renamed and this string is not, the report cannot be
    ''' loaded.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Keep in step with the Namespace declaration and ResourceName: "Cylelix.BRA" plus
            ' "PAB03Report.rpt".
            Return "Cylelix.BRA.PAB03Report.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid and from designer serialization, so the designer neither shows
    ''' nor writes code for these read-only section handles.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 0 is the first section in the report's own order. There is no bounds check in
            ' any accessor, so each index must exist in the loaded definition.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    ''' <summary>
    ''' Section2 carries the same two attributes as Section1. Like every getter in the class it has
    ''' no setter, so any change to a section goes through the returned Section object rather than
    ''' through this property.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 1 is the second entry. With index 0 it makes up the two sections that come
            ' before the group header, which is why GroupHeaderSection1 lands at index 2.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' This is the only group header getter in the class, against 47 group footer getters. Headers
    ''' and footers here are not matched one to one, either by name or by count.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The first group header sits at index 2, after two sections. Inserting any section
            ' ahead of it shifts this index and every later one.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Index 3 is the last of the four leading sections, indices 0 to 3. The first group footer
    ''' follows directly at index 4.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section3 comes after the group header at index 3, so the number in a SectionN name
            ' does not equal its index.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' GroupFooterSection1 is the single footer outside the numbered run from 49 to 94, and the N -
    ''' 44 rule does not apply to it: 1 - 44 gives -43, not 4.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' From here through index 50 the properties are group footers. The trailing number in
            ' a name is not the index: GroupFooterSection1 is index 4, and the next footer,
            ' GroupFooterSection49, is index 5.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection49() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Names jump from 1 to 49 while the index only moves from 4 to 5. For
            ' GroupFooterSectionN, with N from 49 to 94, the index is N - 44. For example, 49 - 44
            ' = 5 and 60 - 44 = 16.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    ''' <summary>
    ''' No property named GroupFooterSection2 through GroupFooterSection48 exists here. Applying N -
    ''' 44 to 48 would give 4, which belongs to GroupFooterSection1, so the rule holds only for
    ''' names from 49 upward.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection50() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 50 - 44 = 6. Index 6 is the seventh entry of the zero-based collection, and the
            ' third group footer when GroupFooterSection1 is counted.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection51() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 51 - 44 = 7. To go the other way, from an index to the getter that returns it, add
            ' 44: 7 + 44 = 51. This works only for indices 5 to 50.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection52() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 52 - 44 = 8. Its place within the numbered run is N - 48, here 52 - 48 = 4, since
            ' the run begins at GroupFooterSection49.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection53() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 53 - 44 = 9. Each getter re-reads ReportDefinition.Sections on every call and
            ' nothing is stored in this class, so the result reflects the definition as it stands
            ' at the time of the call.
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection54() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 54 - 44 = 10. Six footers come before this one, at indices 4 to 9:
            ' GroupFooterSection1 and the numbered ones from 49 to 53.
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection55() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 55 - 44 = 11. If one section were inserted at index 8, the old entry at 10 would
            ' move to 11. Unless this index were raised to 12, this getter would then return what
            ' used to be GroupFooterSection54.
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection56() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 56 - 44 = 12. The getter selects by position alone, and nothing here checks that the
            ' section at index 12 is a group footer. A shifted layout therefore hands back a
            ' different kind of section without complaint.
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection57() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 57 - 44 = 13, the fourteenth entry in the collection and the ninth in the numbered
            ' run (57 - 48 = 9).
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection58() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 58 - 44 = 14. Ten footers precede it, at indices 4 to 13.
            Return Me.ReportDefinition.Sections(14)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection59() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 59 - 44 = 15. Eleven footers precede it, at indices 4 to 14.
            Return Me.ReportDefinition.Sections(15)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection60() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Still N - 44: 60 - 44 = 16. A section removed in the designer would break this
            ' pattern for every footer after it.
            Return Me.ReportDefinition.Sections(16)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection61() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 61 - 44 = 17. The offset stays at 44 because both the name and the index grow by
            ' exactly one from each footer getter to the next in the run.
            Return Me.ReportDefinition.Sections(17)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection62() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 62 - 44 = 18. Its place in the numbered run is 62 - 48 = 14.
            Return Me.ReportDefinition.Sections(18)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection63() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 63 - 44 = 19. Index 19 is the twentieth entry of the zero-based collection.
            Return Me.ReportDefinition.Sections(19)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection64() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 64 - 44 = 20. Counting from the last footer index, 50 - 20 = 30 footers still follow
            ' this one.
            Return Me.ReportDefinition.Sections(20)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection65() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 65 - 44 = 21.
            Return Me.ReportDefinition.Sections(21)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection66() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 66 - 44 = 22. Counting from the last footer index, 50 - 22 = 28 footers follow this
            ' one.
            Return Me.ReportDefinition.Sections(22)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection67() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 67 - 44 = 23. Its place in the numbered run is 67 - 48 = 19.
            Return Me.ReportDefinition.Sections(23)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection68() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(24)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection69() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 69 - 44 = 25.
            Return Me.ReportDefinition.Sections(25)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection70() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(26)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection71() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 71 - 44 = 27, the middle of the footer range 4 to 50. There are 23 footers before it
            ' (indices 4 to 26) and 23 after it (indices 28 to 50).
            Return Me.ReportDefinition.Sections(27)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection72() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(28)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection73() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 73 - 44 = 29. Its place in the numbered run is 73 - 48 = 25.
            Return Me.ReportDefinition.Sections(29)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection74() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(30)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection75() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 75 - 44 = 31. Twenty-seven footers precede it, at indices 4 to 30.
            Return Me.ReportDefinition.Sections(31)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection76() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(32)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection77() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 77 - 44 = 33.
            Return Me.ReportDefinition.Sections(33)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection78() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(34)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection79() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 79 - 44 = 35. Counting from the last footer index, 50 - 35 = 15 footers follow this
            ' one.
            Return Me.ReportDefinition.Sections(35)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection80() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(36)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection81() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 81 - 44 = 37. Its place in the numbered run is 81 - 48 = 33.
            Return Me.ReportDefinition.Sections(37)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection82() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(38)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection83() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 83 - 44 = 39.
            Return Me.ReportDefinition.Sections(39)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection84() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(40)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection85() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 85 - 44 = 41. Nine footers remain after this one, at indices 42 to 50.
            Return Me.ReportDefinition.Sections(41)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection86() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(42)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection87() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(43)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection88() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 88 - 44 = 44. This is the one getter whose index equals the offset itself.
            Return Me.ReportDefinition.Sections(44)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection89() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(45)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection90() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 90 - 44 = 46. Its place in the numbered run is 90 - 48 = 42.
            Return Me.ReportDefinition.Sections(46)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection91() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(47)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection92() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 92 - 44 = 48. Two footers remain after this one, at indices 49 and 50.
            Return Me.ReportDefinition.Sections(48)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection93() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' 93 - 44 = 49. The index happens to equal the first name number of the run, but that
            ' is only an effect of the offset. It ties this getter to nothing else.
            Return Me.ReportDefinition.Sections(49)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection94() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Last group footer, index 94 - 44 = 50. The 46 footers numbered 49 to 94 fill indices
            ' 5 through 50 with no gaps.
            Return Me.ReportDefinition.Sections(50)
        End Get
    End Property

    ''' <summary>
    ''' Full tally of the sections read here: four leading ones at 0 to 3, 47 group footers at 4 to
    ''' 50, and the two trailing ones at 51 and 52, giving 4 + 47 + 2 = 53.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section4 and Section5 follow all group footers, at indices 51 and 52. Adding a group
            ' to the report moves these two, as well as every footer after the insertion point.
            Return Me.ReportDefinition.Sections(51)
        End Get
    End Property

    ''' <summary>
    ''' Section5 closes the class. Its number continues the SectionN series from Section3 and
    ''' Section4 and bears no relation to its index of 52.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The highest index used is 52, so the report definition must hold at least 53
            ' sections for every accessor here to work.
            Return Me.ReportDefinition.Sections(52)
        End Get
    End Property

End Class
End Namespace
