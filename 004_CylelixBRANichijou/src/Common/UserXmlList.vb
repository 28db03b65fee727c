' Holds per-user settings as plain properties: folder and file paths, counts kept as text, an ID
' code, a group code and several flags. Every String field starts as "" and every String setter
' stores String.Empty when given Nothing, so no String getter returns Nothing and the empty string
' marks an unset value. Boolean properties store what they are given and start as False. No setter
' checks that a path exists or that a count is numeric.
Namespace Common
Public Class UserXmlList
    Private _sdffileOpenPath As String = ""
    Private _workFolder As String = ""
    Private _masterDataFolder As String = ""
    Private _indexFolder As String = ""
    Private _templateFilePath As String = ""
    Private _braValue As Boolean = False
    ''' <summary>
    ''' Counts are held as text, so callers must parse them and handle the empty string.
    ''' </summary>
    Private _notStartCount As String = ""
    Private _idCode As String = ""
    Private _releaseConvertCount As String = ""
    Private _betaConvertCount As String = ""
    ''' <summary>
    ''' The flags without an initializer start as False, the same as _braValue.
    ''' </summary>
    Private _systemerror As Boolean
    Private _uselargefont As Boolean
    Private _backupfolder As String = ""
    Private _restorefolder As String = ""
    Private _tjdRequiresPassword As Boolean
    ''' <summary>団体コードを保持するフィールド</summary>
    Private _shinkokuKaiCode As String = ""

    ''' <summary>SDFデータファイル保存先パス</summary>
    ''' <value>SDFデータファイル保存先パス</value>
    ''' <returns>SDFデータファイル保存先パス</returns>
    Public Property SdffileOpenPath As String
        Get
            Return Me._sdffileOpenPath
        End Get
        Set(value As String)
            ' Nothing is stored as String.Empty, so joins and comparisons on the path never meet a
            ' null.
            If (value Is Nothing) Then
                Me._sdffileOpenPath = String.Empty
            Else
                Me._sdffileOpenPath = value
            End If
        End Set
    End Property

    ''' <summary>ユーザワークフォルダパス</summary>
    ''' <value>ユーザワークフォルダパス</value>
    ''' <returns>ユーザワークフォルダパス</returns>
    Public Property WorkFolder As String
        Get
            Return Me._workFolder
        End Get
        Set(value As String)
            ' An empty value cannot be told apart from one explicitly set to empty.
            If (value Is Nothing) Then
                Me._workFolder = String.Empty
            Else
                Me._workFolder = value
            End If
        End Set
    End Property

    ''' <summary>マスタデータフォルダパス</summary>
    ''' <value>マスタデータフォルダパス</value>
    ''' <returns>マスタデータフォルダパス</returns>
    Public Property MasterDataFolder As String
        Get
            Return Me._masterDataFolder
        End Get
        Set(value As String)
            ' The path is kept exactly as given, with no separator added or removed.
            If (value Is Nothing) Then
                Me._masterDataFolder = String.Empty
            Else
                Me._masterDataFolder = value
            End If
        End Set
    End Property

    ''' <summary>インデックスフォルダパス</summary>
    ''' <value>インデックスフォルダパス</value>
    ''' <returns>インデックスフォルダパス</returns>
    Public Property IndexFolder As String
        Get
            Return Me._indexFolder
        End Get
        Set(value As String)
            ' Assigning Nothing after a real path clears it to empty rather than keeping the old
            ' value.
            If (value Is Nothing) Then
                Me._indexFolder = String.Empty
            Else
                Me._indexFolder = value
            End If
        End Set
    End Property

    ''' <summary>請求書テンプレートファイルパス</summary>
    ''' <value>請求書テンプレートファイルパス</value>
    ''' <returns>請求書テンプレートファイルパス</returns>
    Public Property TemplateFilePath As String
        Get
            Return Me._templateFilePath
        End Get
        Set(value As String)
            ' The file is not checked for existence; any text, including an empty string, is
            ' accepted.
            If (value Is Nothing) Then
                Me._templateFilePath = String.Empty
            Else
                Me._templateFilePath = value
            End If
        End Set
    End Property

    ''' <summary>elTax県送信情報保持フラグ</summary>
    ''' <value>elTax県送信情報保持フラグ</value>
    ''' <returns>elTax県送信情報保持フラグ</returns>
    Public Property BraValue() As Boolean
        Get
            Return Me._braValue
        End Get
        Set(value As Boolean)
            ' Stored as given, with no effect on any other property.
            Me._braValue = value
        End Set
    End Property

    ''' <summary>未着手件数</summary>
    ''' <value>未着手件数</value>
    ''' <returns>未着手件数</returns>
    Public Property NotStartCount As String
        Get
            Return Me._notStartCount
        End Get
        Set(value As String)
            ' A count such as "3" must be parsed by the caller; empty means no count was recorded.
            If value Is Nothing Then
                Me._notStartCount = String.Empty
            Else
                Me._notStartCount = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' IDコード
    ''' </summary>
    Public Property IdCode As String
        Get
            Return Me._idCode
        End Get
        Set(value As String)
            ' Nothing becomes String.Empty, so Length and comparison calls on IdCode are always
            ' valid.
            If value Is Nothing Then
                Me._idCode = String.Empty
            Else
                Me._idCode = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' リリース変換件数
    ''' </summary>
    Public Property ReleaseConvertCount As String
        Get
            Return Me._releaseConvertCount
        End Get
        Set(value As String)
            ' Kept as text, so compared as strings "10" sorts before "9".
            If value Is Nothing Then
                Me._releaseConvertCount = String.Empty
            Else
                Me._releaseConvertCount = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' β変更件数
    ''' </summary>
    Public Property BetaConvertCount As String
        Get
            Return Me._betaConvertCount
        End Get
        Set(value As String)
            ' Normalised like the other counts; no numeric range is enforced.
            If value Is Nothing Then
                Me._betaConvertCount = String.Empty
            Else
                Me._betaConvertCount = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' システムエラーフラグ
    ''' </summary>
    Public Property SystemErrorFlg() As Boolean
        Get
            Return Me._systemerror
        End Get
        Set(value As Boolean)
            ' Only records the flag; setting it neither logs nor raises anything.
            Me._systemerror = value
        End Set
    End Property

    ''' <summary>大サイズフォントフラグ</summary>
    ''' <value>大サイズフォントフラグ</value>
    ''' <returns>大サイズフォントフラグ</returns>
    Public Property UseLargeFont() As Boolean
        Get
            Return Me._uselargefont
        End Get
        Set(value As Boolean)
            Me._uselargefont = value
        End Set
    End Property

    ''' <summary>
    ''' バックアップファイル出力先フォルダパス
    ''' </summary>
    ''' <returns>バックアップファイル出力先フォルダパス</returns>
    Public Property BackupFolder As String
        Get
            Return Me._backupfolder
        End Get
        Set(value As String)
            ' The folder is neither created nor validated here.
            If (value Is Nothing) Then
                Me._backupfolder = String.Empty
            Else
                Me._backupfolder = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 復元対象ファイルパス
    ''' </summary>
    ''' <returns>復元対象ファイルパス</returns>
    Public Property RestoreFolder As String
        Get
            Return Me._restorefolder
        End Get
        Set(value As String)
            ' Normalised like the other paths; Nothing clears any earlier value.
            If (value Is Nothing) Then
                Me._restorefolder = String.Empty
            Else
                Me._restorefolder = value
            End If
        End Set
    End Property

    ''' <summary>tjdファイルにパスワードが必要かどうかを示すフラグ</summary>
    ''' <value>tjdファイルにパスワードが必要ならTrueを、不要ならFalseを示す値</value>
    ''' <returns>tjdファイルにパスワードが必要ならTrueを、不要ならFalseを示す値</returns>
    Public Property TjdRequiresPassword() As Boolean
        Get
            Return _tjdRequiresPassword
        End Get
        Set(value As Boolean)
            ' Stored as given; the default False applies until it is set.
            _tjdRequiresPassword = value
        End Set
    End Property

    ''' <summary>団体コード</summary>
    ''' <value>団体コード</value>
    ''' <returns>団体コード</returns>
    Public Property ShinkokuKaiCode As String
        Get
            Return Me._shinkokuKaiCode
        End Get
        Set(value As String)
            ' The group code follows the same Nothing-to-empty rule as the other strings.
            If (value Is Nothing) Then
                Me._shinkokuKaiCode = String.Empty
            Else
                Me._shinkokuKaiCode = value
            End If
        End Set
    End Property

End Class
End Namespace
