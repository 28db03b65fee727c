Namespace Common
''' <summary>
''' One row of a grouped report with seven fixed columns. Each column N has four slots:
''' ColumnNHeader, ColumnN, ColumnNKamokuFooter and ColumnNFooter.
''' </summary>
Public Class PAB05Data

    ''' <summary>
    ''' False until set.
    ''' </summary>
    Private _HasSubRows As Boolean
    ''' <summary>
    ''' Accepts any Integer without a range check, and is 0 until set.
    ''' </summary>
    Private _ColumnHeaderGrouping As Integer

    ''' <summary>
    ''' Like ColumnHeaderGrouping, this is 0 until set and accepts any Integer.
    ''' </summary>
    Private _KamokuGrouping As Integer

    ''' <summary>
    ''' These titles belong to the Kamoku group as a whole, not to any single column.
    ''' </summary>
    Private _KamokuGroupHeaderTitle As String
    ''' <summary>
    ''' The group footer title is stored apart from the header title, so setting one leaves the
    ''' other unchanged, and a caller that wants both must assign both.
    ''' </summary>
    Private _KamokuGroupFooterTitle As String
    ''' <summary>
    ''' KamokuTitle is a third independent slot; nothing in this class ties its value to
    ''' KamokuGrouping or to either group title.
    ''' </summary>
    Private _KamokuTitle As String

    ''' <summary>
    ''' Column 1's four slots start here, and columns 2 through 7 repeat the same layout; no slot is
    ''' shared between two columns.
    ''' </summary>
    Private _Column1Header As String
    Private _Column1 As String
    Private _Column1KamokuFooter As String
    Private _Column1Footer As String

    ''' <summary>
    ''' Column 2 follows the column 1 pattern, with each field read and written by exactly one
    ''' property.
    ''' </summary>
    Private _Column2Header As String
    Private _Column2 As String
    Private _Column2KamokuFooter As String
    Private _Column2Footer As String

    Private _Column3Header As String
    Private _Column3 As String
    Private _Column3KamokuFooter As String
    Private _Column3Footer As String

    ''' <summary>
    ''' Columns 4 to 7 continue the same layout, so a caller that fills a whole row touches four
    ''' properties per column, 28 in all for seven columns, plus the six grouping and title
    ''' properties.
    ''' </summary>
    Private _Column4Header As String
    Private _Column4 As String
    Private _Column4KamokuFooter As String
    Private _Column4Footer As String

    Private _Column5Header As String
    Private _Column5 As String
    Private _Column5KamokuFooter As String
    Private _Column5Footer As String

    Private _Column6Header As String
    Private _Column6 As String
    Private _Column6KamokuFooter As String
    Private _Column6Footer As String

    Private _Column7Header As String
    Private _Column7 As String
    Private _Column7KamokuFooter As String
    Private _Column7Footer As String

    ''' <summary>
    ''' The getter returns the stored flag as it is; the class never looks at column data to decide
    ''' whether sub-rows exist, so the caller must keep the flag consistent.
    ''' </summary>
    Public Property HasSubRows() As Boolean
        Get
            Return _HasSubRows
        End Get
        Set(ByVal value As Boolean)
            _HasSubRows = value
        End Set
    End Property

    ''' <summary>
    ''' The stored value comes back unchanged, so zero or a negative number is read back exactly,
    ''' and a value of zero cannot be told apart from one that was never set.
    ''' </summary>
    Public Property ColumnHeaderGrouping() As Integer
        Get
            Return _ColumnHeaderGrouping
        End Get
        Set(ByVal value As Integer)
            _ColumnHeaderGrouping = value
        End Set
    End Property

    ''' <summary>
    ''' KamokuGrouping and ColumnHeaderGrouping are stored separately; changing one never updates
    ''' the other, and they may be set in any order.
    ''' </summary>
    Public Property KamokuGrouping() As Integer
        Get
            Return _KamokuGrouping
        End Get
        Set(ByVal value As Integer)
            _KamokuGrouping = value
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps whatever reference it receives, including Nothing; because String is
    ''' immutable, a caller that later reassigns its own variable does not change the stored title.
    ''' </summary>
    Public Property KamokuGroupHeaderTitle() As String
        Get
            Return _KamokuGroupHeaderTitle
        End Get
        Set(ByVal value As String)
            _KamokuGroupHeaderTitle = value
        End Set
    End Property

    ''' <summary>
    ''' The footer title is returned exactly as stored; no default text replaces it when it is
    ''' Nothing or empty.
    ''' </summary>
    Public Property KamokuGroupFooterTitle() As String
        Get
            Return _KamokuGroupFooterTitle
        End Get
        Set(ByVal value As String)
            _KamokuGroupFooterTitle = value
        End Set
    End Property

    ''' <summary>
    ''' KamokuTitle can be read before any assignment and then returns Nothing, the same as the two
    ''' group titles.
    ''' </summary>
    Public Property KamokuTitle() As String
        Get
            Return _KamokuTitle
        End Get
        Set(ByVal value As String)
            _KamokuTitle = value
        End Set
    End Property

    ''' <summary>
    ''' The column properties are plain slots. A column left unset reads Nothing, not an empty
    ''' string.
    ''' </summary>
    Public Property Column1Header() As String
        Get
            Return _Column1Header
        End Get
        Set(ByVal value As String)
            _Column1Header = value
        End Set
    End Property

    ''' <summary>
    ''' Column1 is the body value between the header and the two footers; an empty string stored
    ''' here stays empty, distinct from Nothing, so code that tests for a blank cell must check
    ''' both.
    ''' </summary>
    Public Property Column1() As String
        Get
            Return _Column1
        End Get
        Set(ByVal value As String)
            _Column1 = value
        End Set
    End Property

    ''' <summary>
    ''' The Kamoku footer and the plain footer of a column are separate slots; the class sums
    ''' nothing, so any total shown in them is whatever the caller stored.
    ''' </summary>
    Public Property Column1KamokuFooter() As String
        Get
            Return _Column1KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column1KamokuFooter = value
        End Set
    End Property

    ''' <summary>
    ''' Reading the footer never falls back to the Kamoku footer or the header; an unset footer
    ''' stays unset even when the other slots of column 1 hold text.
    ''' </summary>
    Public Property Column1Footer() As String
        Get
            Return _Column1Footer
        End Get
        Set(ByVal value As String)
            _Column1Footer = value
        End Set
    End Property

    Public Property Column2Header() As String
        Get
            Return _Column2Header
        End Get
        Set(ByVal value As String)
            _Column2Header = value
        End Set
    End Property

    Public Property Column2() As String
        Get
            Return _Column2
        End Get
        Set(ByVal value As String)
            _Column2 = value
        End Set
    End Property

    Public Property Column2KamokuFooter() As String
        Get
            Return _Column2KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column2KamokuFooter = value
        End Set
    End Property

    Public Property Column2Footer() As String
        Get
            Return _Column2Footer
        End Get
        Set(ByVal value As String)
            _Column2Footer = value
        End Set
    End Property

    ''' <summary>
    ''' Column 3 repeats the column 1 shape; the only difference between columns is which backing
    ''' field each property uses, so when editing one, check that the field name matches the column
    ''' number.
    ''' </summary>
    Public Property Column3Header() As String
        Get
            Return _Column3Header
        End Get
        Set(ByVal value As String)
            _Column3Header = value
        End Set
    End Property

    Public Property Column3() As String
        Get
            Return _Column3
        End Get
        Set(ByVal value As String)
            _Column3 = value
        End Set
    End Property

    Public Property Column3KamokuFooter() As String
        Get
            Return _Column3KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column3KamokuFooter = value
        End Set
    End Property

    Public Property Column3Footer() As String
        Get
            Return _Column3Footer
        End Get
        Set(ByVal value As String)
            _Column3Footer = value
        End Set
    End Property

    ''' <summary>
    ''' Column 4 begins here; like every column property, its setter accepts any string with no
    ''' length or format limit.
    ''' </summary>
    Public Property Column4Header() As String
        Get
            Return _Column4Header
        End Get
        Set(ByVal value As String)
            _Column4Header = value
        End Set
    End Property

    Public Property Column4() As String
        Get
            Return _Column4
        End Get
        Set(ByVal value As String)
            _Column4 = value
        End Set
    End Property

    Public Property Column4KamokuFooter() As String
        Get
            Return _Column4KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column4KamokuFooter = value
        End Set
    End Property

    Public Property Column4Footer() As String
        Get
            Return _Column4Footer
        End Get
        Set(ByVal value As String)
            _Column4Footer = value
        End Set
    End Property

    Public Property Column5Header() As String
        Get
            Return _Column5Header
        End Get
        Set(ByVal value As String)
            _Column5Header = value
        End Set
    End Property

    Public Property Column5() As String
        Get
            Return _Column5
        End Get
        Set(ByVal value As String)
            _Column5 = value
        End Set
    End Property

    Public Property Column5KamokuFooter() As String
        Get
            Return _Column5KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column5KamokuFooter = value
        End Set
    End Property

    Public Property Column5Footer() As String
        Get
            Return _Column5Footer
        End Get
        Set(ByVal value As String)
            _Column5Footer = value
        End Set
    End Property

    Public Property Column6Header() As String
        Get
            Return _Column6Header
        End Get
        Set(ByVal value As String)
            _Column6Header = value
        End Set
    End Property

    Public Property Column6() As String
        Get
            Return _Column6
        End Get
        Set(ByVal value As String)
            _Column6 = value
        End Set
    End Property

    Public Property Column6KamokuFooter() As String
        Get
            Return _Column6KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column6KamokuFooter = value
        End Set
    End Property

    Public Property Column6Footer() As String
        Get
            Return _Column6Footer
        End Get
        Set(ByVal value As String)
            _Column6Footer = value
        End Set
    End Property

    ''' <summary>
    ''' Column 7 is the last column; there is no indexer or array over the columns, so code that
    ''' walks all seven must name each property.
    ''' </summary>
    Public Property Column7Header() As String
        Get
            Return _Column7Header
        End Get
        Set(ByVal value As String)
            _Column7Header = value
        End Set
    End Property

    Public Property Column7() As String
        Get
            Return _Column7
        End Get
        Set(ByVal value As String)
            _Column7 = value
        End Set
    End Property

    ''' <summary>
    ''' Column7KamokuFooter sits between Column7 and Column7Footer, in the same order as every other
    ''' column's slots.
    ''' </summary>
    Public Property Column7KamokuFooter() As String
        Get
            Return _Column7KamokuFooter
        End Get
        Set(ByVal value As String)
            _Column7KamokuFooter = value
        End Set
    End Property

    ''' <summary>
    ''' After Copy, assigning a new value to Column7Footer on either object leaves the other
    ''' object's value unchanged, because each object holds its own field.
    ''' </summary>
    Public Property Column7Footer() As String
        Get
            Return _Column7Footer
        End Get
        Set(ByVal value As String)
            _Column7Footer = value
        End Set
    End Property

    ''' <summary>
    ''' Adding an eighth column means adding its four fields and four properties. Copy picks them up
    ''' without any change.
    ''' </summary>
    Public Function Copy() As PAB05Data
        ' This is a shallow copy. Every field is a String, Integer or Boolean, so the copy shares
        ' no mutable state with the original.
        Return CType(Me.MemberwiseClone(), PAB05Data)
    End Function

End Class
End Namespace
