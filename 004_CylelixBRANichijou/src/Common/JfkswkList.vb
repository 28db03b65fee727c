Imports Cylelix.BRA.Common.Common
Namespace Common
''' <summary>
''' 自動仕訳保持クラス
''' </summary>
Public Class JfkswkList

    'フィールド
    ''' <summary>振替伝票 T001_swk</summary>
    Private _jfkSwkData As T001_swk

    ''' <summary>取消行G_KBN</summary>
    Private _groupKbn As Integer

#Region "プロパティ"
    ''' <summary>
    ''' 自動仕訳明細 T001_swk
    ''' </summary>
    ''' <value></value>
    ''' <returns> 自動仕訳明細 T001_swk を返します</returns>
    ''' <remarks></remarks>
    Public Property JfkSwkData() As T001_swk
        Get
            ' JfkSwkData is Nothing until assigned.
            Return Me._jfkSwkData
        End Get
        Set(ByVal value As T001_swk)
            Me._jfkSwkData = value
        End Set
    End Property
    ''' <summary>
    ''' 保持行のグループ区分
    ''' </summary>
    ''' <value></value>
    ''' <returns>保持行のグループ区分 を返します</returns>
    ''' <remarks></remarks>
    Public Property GroupKbn() As Integer
        Get
            ' GroupKbn defaults to 0 when not set.
            Return Me._groupKbn
        End Get
        Set(ByVal value As Integer)
            Me._groupKbn = value
        End Set
    End Property
#End Region

End Class
End Namespace
