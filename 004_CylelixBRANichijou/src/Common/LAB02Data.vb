' Values for the data label of the account subject inquiry: subject and auxiliary codes and names,
' an amount, two term-end balances and the selected grid row. Amounts are held as strings, so
' formatting and parsing are left to the caller.
Namespace Common
''' <summary>
'''  勘定科目照会クラス（データラベルの値用）
''' </summary>
''' <remarks></remarks>
Public Class LAB02Data

    Private _kmkCd As String
    ' 科目
    Private _hjKmkCd As String
    ' 補助科目
    Private _kmkMei As String
    ' 科目名
    Private _hjKmkMei As String
    ' 補助科目名
    Private _kngk As String
    ' 金額
    Private _krktGuki As String
    ' 借貸後期残高
    Private _ksktGuki As String
    ' 貸借後期残高
    Private _rowTag As Integer ' グリッドから複写する場合、どの行が選択されているか

    ''' <summary>科目コード</summary>
    Public Property KmkCd() As String
        Get
            Return Me._kmkCd
        End Get
        Set(ByVal value As String)
            Me._kmkCd = value
        End Set
    End Property

    ' 補助科目コード
    Public Property HjKmkCd() As String
        Get
            Return Me._hjKmkCd
        End Get
        Set(ByVal value As String)
            Me._hjKmkCd = value
        End Set
    End Property

    ''' <summary>
    ''' Names are stored next to the codes with no lookup, so they stay as set even if the codes
    ''' change.
    ''' </summary>
    Public Property KmkMei() As String
        Get
            Return Me._kmkMei
        End Get
        Set(ByVal value As String)
            Me._kmkMei = value
        End Set
    End Property

    Public Property HjKmkMei() As String
        Get
            Return Me._hjKmkMei
        End Get
        Set(ByVal value As String)
            Me._hjKmkMei = value
        End Set
    End Property

    ''' <summary>
    ''' Amount as text with no numeric check, so any string, including an empty one, is accepted.
    ''' </summary>
    Public Property Kngk() As String
        Get
            Return Me._kngk
        End Get
        Set(ByVal value As String)
            Me._kngk = value
        End Set
    End Property

    ''' <summary>
    ''' Both balances are text too; nothing here keeps them consistent with Kngk.
    ''' </summary>
    Public Property KrktGuki() As String
        Get
            Return Me._krktGuki
        End Get
        Set(ByVal value As String)
            Me._krktGuki = value
        End Set
    End Property

    Public Property KsktGuki() As String
        Get
            Return Me._ksktGuki
        End Get
        Set(ByVal value As String)
            Me._ksktGuki = value
        End Set
    End Property

    ''' <summary>
    ''' Holds 0 until set, the same value as the first row index, so 0 alone does not show whether a
    ''' row was chosen.
    ''' </summary>
    Public Property RowTag() As Integer
        Get
            Return Me._rowTag
        End Get
        Set(ByVal value As Integer)
            Me._rowTag = value
        End Set
    End Property

End Class
End Namespace
