Imports System.IO
Imports System.Windows.Forms

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 利用者情報（ユーザーフォルダ、データファイルのパス、ユーザーID）
    ''' </summary>
    ''' <remarks>
    ''' ユーザーフォルダは「ドキュメント\BlueReturnA\（起動中エディションのID）」。
    ''' その下に SYS\CONF（ユーザー設定）、SYS\SAVEDATA（作業用データ）、SYS\INDEX（インデックス）、
    ''' USER\DATA（データの格納先）、USER\TAIHI（変換前の退避データ）を置く。
    ''' </remarks>
    Public NotInheritable Class UserInfo

        ''' <summary>ユーザーフォルダの親フォルダ名</summary>
        Public Const APP_FOLDER_NAME As String = "BlueReturnA"
        ''' <summary>インデックスデータファイル（ユーザーフォルダからの相対パス）</summary>
        Public Const IDX_SDF_RELATIVE_PATH As String = "\SYS\INDEX\BRAIndex.sdf"

        ''' <summary>ユーザーフォルダの下に用意するフォルダ</summary>
        Private Shared ReadOnly USER_SUB_FOLDERS As String() = {"\SYS\CONF", "\SYS\SAVEDATA", "\SYS\INDEX", "\USER\DATA", "\USER\TAIHI"}

        ''' <summary>
        ''' Nothing until the property is first read or set. The value is shared by the whole
        ''' process.
        ''' </summary>
        Private Shared _userDirPath As String
        Private Shared _userId As String

        Private Sub New()
        End Sub

        ''' <summary>
        ''' ユーザーフォルダ（末尾に \ を付けない）。初めて参照した時に下位フォルダを作成する。
        ''' </summary>
        Public Shared Property UserDirPath As String
            Get
                If _userDirPath Is Nothing Then
                    ' The value is assigned through the property rather than the field, so the
                    ' setter's trimming and folder creation also run for the default. An example
                    ' result is "…\Documents\BlueReturnA\TAIKEN".
                    UserInfo.UserDirPath = Path.Combine(Path.Combine(
                        Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), APP_FOLDER_NAME),
                        PackageEnv.InstalledEdition.ID)
                End If
                Return _userDirPath
            End Get
            Set(value As String)
                ' Trailing "\" or "/" is removed so that appending "\SYS\CONF" yields exactly one
                ' separator. Setting Nothing raises NullReferenceException here.
                _userDirPath = value.TrimEnd("\"c, "/"c)
                For Each subFolder As String In USER_SUB_FOLDERS
                    ' CreateDirectory creates any missing parents and does nothing for folders
                    ' that already exist. Setting the same path again is harmless.
                    Directory.CreateDirectory(_userDirPath & subFolder)
                Next
            End Set
        End Property

        ''' <summary>ユーザーID（Windows のログオン名）</summary>
        Public Shared Property UserId As String
            Get
                If _userId Is Nothing Then
                    ' The logon name is read once and cached. Setting Nothing makes the next read
                    ' fetch it again.
                    _userId = SystemInformation.UserName
                End If
                Return _userId
            End Get
            Set(value As String)
                _userId = value
            End Set
        End Property

        ''' <summary>接続先のデータファイル（DBConnection が開くファイル）</summary>
        Public Shared Property SdfFilePath As String

        ''' <summary>開いている帳簿データファイル（作業用コピー）</summary>
        Public Shared Property KkSdfFilePath As String

        ''' <summary>インデックスデータファイル</summary>
        Public Shared ReadOnly Property IdxSdfFilePath As String
            Get
                ' Reading this property can create the user folders, because it goes through
                ' UserDirPath. The result is, for example, "…\TAIKEN\SYS\INDEX\BRAIndex.sdf".
                Return UserDirPath & IDX_SDF_RELATIVE_PATH
            End Get
        End Property

        ''' <summary>インデックスDBサーバーの接続先（ネットワーク版）</summary>
        Public Shared Property ServerIp As String

        ''' <summary>マイナンバーの印刷項目</summary>
        Public Shared Property PrintMyNumberItems As Object
    End Class
End Namespace
