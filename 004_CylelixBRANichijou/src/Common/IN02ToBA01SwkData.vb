Imports Cylelix.BRA.Common.Common
Namespace Common
''' <summary>
''' BA01画面用 IN02からの引数用クラス
''' </summary>
''' <remarks></remarks>
Public Class IN02ToBA01SwkData
    Inherits T001_swk

    ''' <summary>勘定項目配列番号</summary>
    Private _kjanbknrNo As Integer
    ''' <summary>項目NO</summary>
    Private _No As Integer

#Region "プロパティ"

    ''' <summary>
    ''' 勘定項目配列番号
    ''' </summary>
    ''' <value></value>
    ''' <returns> 勘定項目配列番号を返します</returns>
    ''' <remarks></remarks>
    Public Property KjanbknrNo() As Integer
        Get
            ' Both added numbers default to 0 until set. All journal fields come from T001_swk.
            Return Me._kjanbknrNo
        End Get
        Set(ByVal value As Integer)
            Me._kjanbknrNo = value
        End Set
    End Property

    ''' <summary>
    ''' 項目NO（非表示カラム用）
    ''' </summary>
    ''' <value></value>
    ''' <returns> 行番号を返します</returns>
    ''' <remarks></remarks>
    Public Property No() As Integer
        Get
            ' No backs a hidden column and is separate from KjanbknrNo.
            Return Me._No
        End Get
        Set(ByVal value As Integer)
            Me._No = value
        End Set
    End Property
#End Region

End Class
End Namespace
