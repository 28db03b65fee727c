Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' パッケージ（エディション）情報
    ''' </summary>
    ''' <remarks>
    ''' 起動中のエディションはインストールされている製品から決まる。製品版（正規版・単年度版・
    ''' 事業団ネットワーク版・AC版）は使用許諾を確認したインストールでのみ有効になり、
    ''' このプログラムは使用許諾を発行・確認しない（ライセンスサーバーは常に拒否する）ため、
    ''' インストールされた製品版はなく、起動中のエディションは体験版である。
    ''' 設定ファイル・レジストリ・引数で製品版に切り替えることはできない。
    ''' </remarks>
    Public NotInheritable Class PackageEnv

        ''' <summary>前年度（申告対象年）</summary>
        Private Const PACKAGE_YEAR As Integer = 2019

        ''' <summary>
        ''' Each edition object is built once, when the class is first used. Its ID becomes the last
        ''' folder of the user folder, because UserInfo.UserDirPath appends InstalledEdition.ID.
        ''' Changing an ID therefore changes where user data is read and written.
        ''' </summary>
        Private Shared ReadOnly _productEdition As New EditionInfo("SEIHIN", "ブルーリターンＡ")
        Private Shared ReadOnly _trialEdition As New EditionInfo("TAIKEN", "ブルーリターンＡ【体験版】")
        Private Shared ReadOnly _singleCAEdition As New EditionInfo("KS", "ブルーリターンＡ（単年度版）")
        Private Shared ReadOnly _singleREdition As New EditionInfo("KT", "ブルーリターンＡ（単年度Ｒ版）")
        Private Shared ReadOnly _secretariatNetEdition As New EditionInfo("NET", "ブルーリターンＡ（事業団ネットワーク版）")
        Private Shared ReadOnly _productACEdition As New EditionInfo("AC", "ブルーリターンＡ（ＡＣ版）")

        ''' <summary>
        ''' The constructor is private, so the class is only reached through its shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>正規版</summary>
        Public Shared ReadOnly Property ProductEdition As EditionInfo
            Get
                ' Each of these properties returns the same shared instance on every call.
                ' Comparing by reference, for example InstalledEdition Is TrialEdition, therefore
                ' works.
                Return _productEdition
            End Get
        End Property

        ''' <summary>体験版</summary>
        Public Shared ReadOnly Property TrialEdition As EditionInfo
            Get
                Return _trialEdition
            End Get
        End Property

        ''' <summary>単年度版</summary>
        Public Shared ReadOnly Property SingleCAEdition As EditionInfo
            Get
                Return _singleCAEdition
            End Get
        End Property

        ''' <summary>単年度Ｒ版</summary>
        Public Shared ReadOnly Property SingleREdition As EditionInfo
            Get
                Return _singleREdition
            End Get
        End Property

        ''' <summary>事業団ネットワーク版</summary>
        Public Shared ReadOnly Property SecretariatNetEdition As EditionInfo
            Get
                Return _secretariatNetEdition
            End Get
        End Property

        ''' <summary>ＡＣ版</summary>
        Public Shared ReadOnly Property ProductACEdition As EditionInfo
            Get
                Return _productACEdition
            End Get
        End Property

        ''' <summary>
        ''' インストールされているエディション（起動中のエディション）
        ''' </summary>
        ''' <remarks>使用許諾を確認した製品版のインストールがないため体験版。</remarks>
        Public Shared ReadOnly Property InstalledEdition As EditionInfo
            Get
                ' This returns the very object behind TrialEdition, not a new EditionInfo with the
                ' same values. The user folder ends in that edition's ID, "TAIKEN".
                Return _trialEdition
            End Get
        End Property

        ''' <summary>前年度（申告対象年）の文字列</summary>
        Public Shared ReadOnly Property PreviousPackageYear As String
            Get
                ' Converts PACKAGE_YEAR to its plain digits, so 2019 gives "2019". Callers that
                ' need arithmetic use PreviousPackageYearNumber instead.
                Return CStr(PACKAGE_YEAR)
            End Get
        End Property

        ''' <summary>前年度（申告対象年）</summary>
        Public Shared ReadOnly Property PreviousPackageYearNumber As Integer
            Get
                ' Returns the same constant as PreviousPackageYear, as an Integer. The two
                ' properties cannot disagree.
                Return PACKAGE_YEAR
            End Get
        End Property
    End Class

    ''' <summary>
    ''' エディション情報
    ''' </summary>
    Public NotInheritable Class EditionInfo

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="id">エディションID（ユーザーフォルダ名）</param>
        ''' <param name="title">アプリケーション名</param>
        Friend Sub New(id As String, title As String)
            ' The constructor is Friend, so editions can only be created inside this assembly. In
            ' practice they come from the shared fields of PackageEnv.
            Me.ID = id
            Me.Title = title
            ' The version is read from the assembly that contains EditionInfo, so every edition
            ' reports the same build version. Version.ToString gives it in its dotted numeric
            ' form.
            Me.BuildVersion = GetType(EditionInfo).Assembly.GetName().Version.ToString()
        End Sub

        ''' <summary>エディションID（ユーザーフォルダ名）</summary>
        Public ReadOnly Property ID As String

        ''' <summary>アプリケーション名</summary>
        Public ReadOnly Property Title As String

        ''' <summary>ビルドバージョン</summary>
        Public ReadOnly Property BuildVersion As String
    End Class
End Namespace
