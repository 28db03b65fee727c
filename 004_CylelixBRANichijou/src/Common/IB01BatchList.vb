Imports Cylelix.BRA.Common.Common
Imports System.Windows.Forms
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Dialog

Namespace Common
''' <summary>
''' バッチファイル一覧の行データ
''' </summary>
''' <remarks></remarks>
Public Class IB01BatchList

    ''' <summary>
    ''' 行番号
    ''' </summary>
    ''' <remarks></remarks>
    Private _rowIndex As Integer

    ''' <summary>
    ''' バッチファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private _fileNm As String

    ''' <summary>
    ''' ファイルの絶対パス
    ''' </summary>
    ''' <remarks></remarks>
    Private _absolutePath As String

    ''' <summary>
    ''' 帳簿種別
    ''' </summary>
    ''' <remarks></remarks>
    Private _bkMei As String

    ''' <summary>
    ''' パスワード有無
    ''' </summary>
    ''' <remarks></remarks>
    Private _pswdFlg As Boolean

    ''' <summary>
    ''' 歴表有無
    ''' </summary>
    ''' <remarks></remarks>
    Private _htFlg As Boolean

    ''' <summary>
    ''' エラー有無
    ''' </summary>
    ''' <remarks></remarks>
    Private _hasErrFlg As Boolean

    ''' <summary>
    ''' 印刷済みフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private _hasPrinted As Boolean

    ''' <summary>
    ''' エラーメッセージID
    ''' </summary>
    ''' <remarks></remarks>
    Private _errMsgId As String

    ''' <summary>
    ''' エラーメッセージ置換文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private _errMsgStr() As String

    ''' <summary>
    ''' 行番号を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RowIndex() As Integer
        Get
            ' Reads 0 until set, which is also a valid first-row index.
            Return _rowIndex
        End Get
        Set(ByVal value As Integer)
            _rowIndex = value
        End Set
    End Property

    ''' <summary>
    ''' バッチファイル名を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileNm() As String
        Get
            Return _fileNm
        End Get
        Set(ByVal value As String)
            _fileNm = value
        End Set
    End Property

    ''' <summary>
    ''' 絶対パスを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AbsolutePath() As String
        Get
            Return _absolutePath
        End Get
        Set(ByVal value As String)
            ' Stored as given; nothing here checks that the path is absolute or exists.
            _absolutePath = value
        End Set
    End Property

    ''' <summary>
    ''' 帳簿種別を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BkMei() As String
        Get
            Return _bkMei
        End Get
        Set(ByVal value As String)
            _bkMei = value
        End Set
    End Property

    ''' <summary>
    ''' パスワードの有無を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PswdFlg() As Boolean
        Get
            ' Boolean flags read False until set.
            Return _pswdFlg
        End Get
        Set(ByVal value As Boolean)
            _pswdFlg = value
        End Set
    End Property

    ''' <summary>
    ''' 歴表の有無を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HtFlg() As Boolean
        Get
            Return _htFlg
        End Get
        Set(ByVal value As Boolean)
            _htFlg = value
        End Set
    End Property

    ''' <summary>
    ''' エラー有無を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HasErrFlg() As Boolean
        Get
            ' HasErrFlg and ErrMsgID are set separately, and neither updates the other.
            Return _hasErrFlg
        End Get
        Set(value As Boolean)
            _hasErrFlg = value
        End Set
    End Property

    ''' <summary>
    ''' 印刷済みフラグを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HasPrinted() As Boolean
        Get
            Return _hasPrinted
        End Get
        Set(value As Boolean)
            _hasPrinted = value
        End Set
    End Property

    ''' <summary>
    ''' エラーメッセージIDを取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ErrMsgID() As String
        Get
            Return _errMsgId
        End Get
        Set(value As String)
            _errMsgId = value
        End Set
    End Property

    ''' <summary>
    ''' エラーメッセージ置換文字列を取得・設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ErrMsgStr() As String()
        Get
            ' Returns the stored array itself, so changing its elements changes this row's
            ' substitution strings. Nothing until set.
            Return _errMsgStr
        End Get
        Set(value As String())
            ' Keeps the caller's array reference rather than a copy.
            _errMsgStr = value
        End Set
    End Property


End Class
End Namespace
