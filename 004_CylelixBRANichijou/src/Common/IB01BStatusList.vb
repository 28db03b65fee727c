' Holds display state for a batch-processing selection screen: enabled flags for four buttons
' (Enter, F11, Next and End) and a list of per-file status rows. The flags are plain Booleans that
' start as False, and the list starts empty.
Imports Cylelix.BRA.Common.Common

Namespace Common
''' <summary>
''' IB01_バッチ業務処理選択画面のEntryクラス
''' </summary>
''' <remarks></remarks>
''' <history>
''' </history>
Public Class IB01BStatusList

    ''' <summary>
    ''' 実行ボタン有効フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _btnEnterEnabled As Boolean

    ''' <summary>
    ''' 送信ボタン有効フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _btnF11Enabled As Boolean

    ''' <summary>
    ''' 次へボタン有効フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _btnNextEnabled As Boolean

    ''' <summary>
    ''' 終了ボタン有効フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _btnEndEnabled As Boolean

    ''' <summary>
    ''' The list is created with the instance, so TblStatusList is never Nothing unless a caller
    ''' assigns Nothing. The getter returns this same list, so callers add and remove rows on it
    ''' directly.
    ''' </summary>
    Private _tblStatusList As List(Of TblStatus) = New List(Of TblStatus)


    ''' <summary>
    ''' 終了ボタン有効フラグを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BtnEndEnabled() As Boolean
        Get
            Return _btnEndEnabled
        End Get
        Set(value As Boolean)
            _btnEndEnabled = value
        End Set
    End Property


    ''' <summary>
    ''' 実行ボタン有効フラグを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BtnEnterEnabled() As Boolean
        Get
            Return _btnEnterEnabled
        End Get
        Set(value As Boolean)
            _btnEnterEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' 送信ボタン有効フラグを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BtnF11Enabled() As Boolean
        Get
            Return _btnF11Enabled
        End Get
        Set(value As Boolean)
            _btnF11Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 次へボタン有効フラグを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BtnNextEnabled() As Boolean
        Get
            Return _btnNextEnabled
        End Get
        Set(value As Boolean)
            _btnNextEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the list reference rather than copying items, so the caller and this
    ''' object then share one list.
    ''' </summary>
    Public Property TblStatusList() As List(Of TblStatus)
        Get
            Return _tblStatusList
        End Get
        Set(value As List(Of TblStatus))
            _tblStatusList = value
        End Set
    End Property

    ''' <summary>
    ''' Holds one row per file: its name, path, a processing status string and a selection flag. The
    ''' strings start as Nothing and SelectedFlg starts as False.
    ''' </summary>
    Public Class TblStatus
        Private _fileNm As String
        Private _path As String
        ''' <summary>
        ''' Stored as a free-form string; no set of allowed values is checked here.
        ''' </summary>
        Private _processStatus As String
        Private _selectedFlg As Boolean


        Public Property FileNm() As String
            Get
                Return _fileNm
            End Get
            Set(ByVal value As String)
                _fileNm = value
            End Set
        End Property

        Public Property Path() As String
            Get
                Return _path
            End Get
            Set(ByVal value As String)
                _path = value
            End Set
        End Property

        Public Property ProcessStatus() As String
            Get
                Return _processStatus
            End Get
            Set(ByVal value As String)
                _processStatus = value
            End Set
        End Property

        ''' <summary>
        ''' Each row carries its own selection flag, and the containing class keeps no separate
        ''' count or index of selected rows.
        ''' </summary>
        Public Property SelectedFlg() As Boolean
            Get
                Return _selectedFlg
            End Get
            Set(ByVal value As Boolean)
                _selectedFlg = value
            End Set
        End Property

    End Class

End Class
End Namespace
