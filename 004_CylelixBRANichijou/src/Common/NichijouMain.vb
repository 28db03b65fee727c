Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Player

Namespace Common
''' <summary>
''' ============================================================================
''' 機能概要：NichijouMain モジュール
'''
'''     【用途】
'''         アプリケーションの開始処理（Sub Main）
'''         初回起動時の準備（ユーザーフォルダ・ユーザー設定・テンプレート/インデックスの
'''         データファイル）、体験版のキーコード確認（GB01）を行い、メニュー（HA01）を開く。
'''
''' ============================================================================
''' </summary>
''' <remarks></remarks>
Public Module NichijouMain

    ''' <summary>ロガー</summary>
    Private ReadOnly _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    '==========================================================================
    '   アプリケーション開始
    '==========================================================================
    ''' <summary>
    ''' アプリケーション開始
    ''' </summary>
    ''' <remarks></remarks>
    <STAThread()> _
    Public Sub Main()

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name

        ' These calls come before any window is created, because SetCompatibleTextRenderingDefault
        ' throws once a window exists.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' An exception from startup, or one that reaches here from the menu's message loop, is
        ' logged and passed to BRAExceptionHandler, so Main never throws.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '-----------------------------------------------------
            ' 【処理】
            '   .\CONF・./IMG 等の相対パスは実行ファイルのフォルダから読む
            '-----------------------------------------------------
            Environment.CurrentDirectory = Application.StartupPath
            ' The culture is set before settings are read or any form opens, so every later
            ' formatting step uses ja-JP.
            NichijouCommon.setDefaultCalture()

            '-----------------------------------------------------
            ' 【処理】
            '   ユーザーフォルダとユーザー設定（初回はひな型からコピー）
            '-----------------------------------------------------
            Dim userXmlList As UserXmlList = BRAUserXml.GetUserXml()

            '-----------------------------------------------------
            ' 【処理】
            '   体験版の場合、キーコード入力画面（GB01）
            '   キーコード確認済み、または起動回数を数えた場合のみ続行する
            '-----------------------------------------------------
            If Not CheckTrialEdition(userXmlList) Then
                ' Startup ends without opening the menu, and the Finally still writes the end log.
                Return
            End If

            '-----------------------------------------------------
            ' 【処理】
            '   テンプレート・インデックスのデータファイル（無い場合は作成）
            '-----------------------------------------------------
            SdfTemplate.CreateIfMissing(userXmlList.TemplateFilePath, UserInfo.IdxSdfFilePath)

            '-----------------------------------------------------
            ' 【処理】
            '   メニュー画面を開く
            '-----------------------------------------------------
            Application.Run(New HA01Form())

        Catch ex As Exception
            ' ロジック例外
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'エラーハンドラー呼出
            BRAExceptionHandler.Execute(Nothing, ex)

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    '==========================================================================
    '   体験版チェック
    '==========================================================================
    ''' <summary>
    ''' 体験版チェック
    ''' </summary>
    ''' <param name="userXmlList">ユーザー設定</param>
    ''' <returns>起動を続ける場合 True</returns>
    ''' <remarks>
    ''' 体験版でキーコード未入力の場合に GB01 を表示する。GB01 は正しいキーコードで BraValue を
    ''' 立てるか、キャンセルで起動回数（NotStartCount）を数えて閉じる。どちらでもなく閉じた場合
    ''' （起動回数超過・×ボタン）は起動しない。
    ''' </remarks>
    Private Function CheckTrialEdition(ByVal userXmlList As UserXmlList) As Boolean

        ' メソッド名取得
        Dim methodName As String = MethodBase.GetCurrentMethod().Name
        ' The edition check is created before the Try; only its GetTrialEdition result is used
        ' below.
        Dim edition As New EditionCheck()

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' 体験版以外、またはキーコード入力済み
            If Not edition.GetTrialEdition() OrElse userXmlList.BraValue Then
                ' A non-trial edition, or a trial where the key code is already set, continues
                ' without showing GB01.
                Return True
            End If

            ' The start count is captured before the dialog so that any change GB01 makes can be
            ' detected afterwards.
            Dim notStartCount As String = userXmlList.NotStartCount

            Using gb01 As New GB01Form()
                ' The dialog's return value is ignored. The outcome is read from the settings file
                ' that GB01 writes.
                gb01.ShowDialog()
            End Using

            ' GB01 が書き込んだユーザー設定を読み直す
            Dim afterList As UserXmlList = BRAUserXml.GetUserXml()
            If afterList.BraValue Then
                ' A valid key code entered in GB01 allows startup.
                Return True
            End If
            ' Startup continues only if GB01 changed the count, meaning it counted this start. An
            ' unchanged value, for example after closing with the × button or when the limit is
            ' exceeded, stops startup. Two Nothing values count as equal.
            Return Not String.Equals(notStartCount, afterList.NotStartCount)

        Catch
            ' The exception is rethrown to Main's handler after the Finally writes the end log.
            Throw

        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

End Module
End Namespace
