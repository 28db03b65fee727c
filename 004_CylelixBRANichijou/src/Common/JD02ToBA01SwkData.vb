Imports Cylelix.BRA.Common.Common
Namespace Common
''' <summary>
''' BA01画面用 JD02からの引数用クラス
''' </summary>
''' <remarks></remarks>
Public Class JD02ToBA01SwkData
    Inherits T001_swk

    ''' <summary>取消・複写行のNo</summary>
    Private _trkNo As Integer
    ''' <summary>複数取消・複写フラグ</summary>
    Private _gnksFlg As Integer
    ''' <summary>項目NO</summary>
    Private _No As Integer

#Region "プロパティ"
    ''' <summary>
    ''' 取消行番号
    ''' </summary>
    ''' <value></value>
    ''' <returns> 行番号を返します</returns>
    ''' <remarks></remarks>
    Public Property TrkNo() As Integer
        Get
            ' TrkNo and No default to 0 when not set.
            Return Me._trkNo
        End Get
        Set(ByVal value As Integer)
            Me._trkNo = value
        End Set
    End Property
    ''' <summary>
    ''' 複数取消フラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns> 1: 複数取消選択時</returns>
    ''' <remarks></remarks>
    Public Property GnksFlg() As Integer
        Get
            ' Per its summary, 1 marks a multiple-cancel selection. The setter accepts any
            ' Integer.
            Return Me._gnksFlg
        End Get
        Set(ByVal value As Integer)
            Me._gnksFlg = value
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
            ' No backs a hidden column and is independent of TrkNo.
            Return Me._No
        End Get
        Set(ByVal value As Integer)
            Me._No = value
        End Set
    End Property
#End Region

End Class
End Namespace
