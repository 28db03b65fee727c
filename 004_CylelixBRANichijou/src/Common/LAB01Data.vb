' String values for the data label of the account subject input: codes, name, romaji and kana
' names, and tax classification. Each is a plain property with no validation and no default beyond
' Nothing.
Namespace Common
''' <summary>
'''  勘定科目入力クラス（データラベルの値用）
''' </summary>
''' <remarks></remarks>
Public Class LAB01Data
    
    ''' <summary>
    ''' Subject and auxiliary codes are held separately as strings, so any leading zeros are kept.
    ''' </summary>
    Private _kmkCd As String
    
    Private _hjkmkCd As String
    
    Private _kmkMei As String

    ''' <summary>
    ''' Not derived from the kana name here; the two are set independently.
    ''' </summary>
    Private _kwdRomanMei As String

    Private _kwdKanaMei As String
    
    ''' <summary>
    ''' Tax classification is kept as text, so any comparison of its code is done by the caller as a
    ''' string.
    ''' </summary>
    Private _zeikubun As String

    ' 科目コード
    Public Property KmkCd() As String
        Get
            Return Me._kmkCd
        End Get
        Set(ByVal value As String)
            Me._kmkCd = value
        End Set
    End Property

    ' 補助科目コード
    Public Property HjkmkCd() As String
        Get
            Return Me._hjkmkCd
        End Get
        Set(ByVal value As String)
            Me._hjkmkCd = value
        End Set
    End Property

    ' 科目名
    Public Property KmkMei() As String
        Get
            Return Me._kmkMei
        End Get
        Set(ByVal value As String)
            Me._kmkMei = value
        End Set
    End Property

    ' ローマ字名
    Public Property KwdRomanMei() As String
        Get
            Return Me._kwdRomanMei
        End Get
        Set(ByVal value As String)
            Me._kwdRomanMei = value
        End Set
    End Property

    ' カナ名
    Public Property KwdKanaMei() As String
        Get
            Return Me._kwdKanaMei
        End Get
        Set(ByVal value As String)
            Me._kwdKanaMei = value
        End Set
    End Property

    ' 税区分
    Public Property ZeiKubun() As String
        Get
            Return Me._zeikubun
        End Get
        Set(ByVal value As String)
            Me._zeikubun = value
        End Set
    End Property

End Class
End Namespace
