' Lets the user edit two settings, a master data folder and an index connection target, and saves
' them only after a test connection to that target succeeds. Load fills the controls from the user
' settings file and stores both values as a baseline. The Kakutei and Close buttons both follow
' the same sequence: confirm, check that the target is not empty, point UserInfo.ServerIp at it,
' try DBConnectionServer.GetConnection, and on failure put the old ServerIp back. On success they
' write both values to the settings file. Close skips everything when nothing differs from the
' baseline.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports System.Data.SqlClient

Namespace Player
Public Class EF01Form

    Private _logger As New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Settings object read from BRAUserXml. Each successful save fetches it again before changing
    ''' the two fields, so other settings in the file are kept.
    ''' </summary>
    Private _userXmlList As UserXmlList
    ''' <summary>
    ''' Baseline master folder as last loaded or saved. Close compares the trimmed label text with
    ''' it to decide whether to close without asking.
    ''' </summary>
    Private _masterFolderM As String
    ''' <summary>
    ''' Baseline index connection target, compared in the same way as the master folder baseline.
    ''' </summary>
    Private _idxSetuzokuSakiM As String
    ''' <summary>
    ''' Serves only as the success flag of a connection test. It is set back to Nothing after
    ''' CloseDB, so a later test starts from an empty value.
    ''' </summary>
    Private _dbConn As SqlConnection

#Region "フォーム起動イベント処理"
    ''' <summary>
    '''   フォーム起動イベント処理
    ''' </summary>
    ''' <param name="sender">オブジェクトが送信するイベント元</param>
    ''' <param name="e">イベント引数(本処理では未使用)</param>
    ''' <remarks>
    '''   処理概要：フォーム起動時に行う初期処理をコントロールに設定する。
    ''' </remarks>
    Private Sub EF01Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' ログ出力：メソッドスタート----------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            _userXmlList = New UserXmlList
            ' Replaces the empty instance created just above with the contents of the settings
            ' file.
            _userXmlList = BRAUserXml.GetUserXml()
            _masterFolderM = Me._userXmlList.MasterDataFolder
            _idxSetuzokuSakiM = Me._userXmlList.IndexFolder
            Me.LbcMasterDataFolder.Text = _masterFolderM
            ' Setting the text raises TextChanged, which enables BtnKakutei. The disable step
            ' below must therefore come after this line, so the form opens with Kakutei off until
            ' the user browses or types.
            Me.TxtIndexSetuzokuSk.Text = _idxSetuzokuSakiM
            Me.BtnSansyo.Enabled = True
            Me.BtnKakutei.Enabled = False
            Me.BtnClose.Enabled = True
        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 共通の例外処理を実行する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ログ出力：メソッドエンド----------------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

#Region "確定ボタン押下イベント処理"
    ''' <summary>
    '''   確定ボタン押下時イベント処理
    ''' </summary>
    ''' <param name="sender">オブジェクトが送信するイベント元(ボタン)</param>
    ''' <param name="e">イベント引数(本処理では未使用)</param>
    Private Sub BtnKakutei_Click(sender As System.Object, e As System.EventArgs) Handles BtnKakutei.Click
        ' ログ出力：メソッドスタート----------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' These hold the trimmed values that are both tested and saved, so the saved text equals
        ' the tested text.
        Dim MasterDataFolder As String = ""
        Dim IndexSetuzokuSaki As String = ""

        Try
            ' ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The Finally block resets the cursor, including on each early Exit Sub path.
            Cursor = Cursors.WaitCursor
            Me.BtnKakutei.Focus()
            'すでに入力した項目があります。終了してよろしいですか？
            If BRAMsgBox.Show(Me, "EFM001I") = Windows.Forms.DialogResult.Yes Then
                ' HasInputed returns False only when the trimmed index box is empty, and it has
                ' already shown EFM002E by then.
                If Me.HasInputed() Then
                Else
                    ' Fills the empty box with a fixed default target and focuses it. The user
                    ' must press Kakutei again to test that value, which TextChanged has just
                    ' enabled.
                    Me.TxtIndexSetuzokuSk.Text = "127.0.0.1"
                    Me.TxtIndexSetuzokuSk.Focus()
                    Exit Sub
                End If
                'DB1をクローズ
                DBConnectionServer.CloseDB()

                ' Uses NXStringUtil.Trim so that values with leading or trailing spaces are tested
                ' and saved without them.
                MasterDataFolder = NXStringUtil.Trim(LbcMasterDataFolder.Text)
                IndexSetuzokuSaki = NXStringUtil.Trim(TxtIndexSetuzokuSk.Text)
                ' ServerIp is changed before the connection test and is put back when the test
                ' fails.
                Dim prevServerIp As String = UserInfo.ServerIp
                UserInfo.ServerIp = IndexSetuzokuSaki

                Try
                    ' Any exception from opening the connection is swallowed. The Nothing check
                    ' below is the only failure signal.
                    _dbConn = DBConnectionServer.GetConnection()
                Catch ex As Exception
                    '例外エラーは無し
                End Try

                ' A failed test leaves the settings file, ServerIp's fallback and the saved
                ' baseline fields untouched, and the dialog stays open for correction. ServerIp
                ' is set back to its previous address.
                If (_dbConn Is Nothing) Then
                    'インデックス接続先パラメーターの設定が不正です。修正してください。
                    BRAMsgBox.Show(Me, "EFM000E")
                    UserInfo.ServerIp = prevServerIp
                    Exit Sub

                Else
                    'DB1クローズ
                    BRAMsgBox.Show(Me, "EFM003I")
                    ' After a successful test the test connection is closed right away, so nothing
                    ' stays open past this dialog.
                    DBConnectionServer.CloseDB()
                    _dbConn = Nothing        'インデックスDB

                    ' Reads the file again and changes only the two fields before writing it back.
                    _userXmlList = BRAUserXml.GetUserXml()
                    _userXmlList.IndexFolder = IndexSetuzokuSaki
                    _userXmlList.MasterDataFolder = MasterDataFolder
                    BRAUserXml.SetUserXml(_userXmlList)

                    ' Moves the baseline to the saved values, so a later Close with no further
                    ' edits closes without prompting.
                    Me._idxSetuzokuSakiM = _userXmlList.IndexFolder
                    Me._masterFolderM = _userXmlList.MasterDataFolder

                    Dim closeKbn As Integer
                    Dim frmIE01 As New IE01Form
                    frmIE01.CloseDiaglog()
                    ' CInt of a missing attribute gives 0, which means no exit. A value that is
                    ' not numeric throws, and the outer Catch handles it.
                    closeKbn = CInt(BRASession.GetAttribute("NCJ.IF_IE01_CloseKbn"))
                    '終了区分が1の場合
                    If closeKbn = 1 Then
                        ' When the value is 1, the system error flag is cleared in the settings
                        ' file and the process ends with exit code 0. Finally does not run in that
                        ' case.
                        Cursor = Cursors.Default
                        'システムエラーフラグOFFをユーザXMLに書き込む。
                        Dim userInfoXml As UserXmlList = BRAUserXml.GetUserXml
                        userInfoXml.SystemErrorFlg = False
                        BRAUserXml.SetUserXml(userInfoXml)

                        System.Environment.Exit(0)
                    End If
                    ' Runs only when the process keeps going, after a successful save.
                    Cylelix.BRA.Common.Common.UserInfo.SdfFilePath = String.Empty

                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 共通の例外処理を実行する
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            Cursor = Cursors.Default
            ' ログ出力：メソッドエンド-------------------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "クローズボタン押下イベント処理"
    ''' <summary>
    '''   クローズボタン押下イベント処理
    ''' </summary>
    ''' <param name="sender">オブジェクトが送信するイベント元(ボタン)</param>
    ''' <param name="e">イベント引数(本処理では未使用)</param>
    Private Sub BtnClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnClose.Click
        ' ログ出力：メソッドスタート----------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Trimmed form values. Close tests them, and also compares them with the baseline using
        ' case-sensitive Equals.
        Dim MasterDataFolder As String = ""
        Dim IndexSetuzokuSaki As String = ""
        Try
            ' ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.BtnClose.Focus()
            MasterDataFolder = NXStringUtil.Trim(LbcMasterDataFolder.Text)
            IndexSetuzokuSaki = NXStringUtil.Trim(TxtIndexSetuzokuSk.Text)
            ' Example: baseline folder "D:\M" and a label still reading "D:\M", with the index
            ' text also unchanged, closes the form without a prompt or a connection test.
            If MasterDataFolder.Equals(_masterFolderM) AndAlso IndexSetuzokuSaki.Equals(_idxSetuzokuSakiM) Then
                Me.Close()
                Exit Sub
            End If
            'すでに入力した項目があります。終了してよろしいですか？
            If BRAMsgBox.Show(Me, "EFM001I") = Windows.Forms.DialogResult.Yes Then
                If Me.HasInputed() Then
                Else
                    ' An empty target leaves the form open so it can be corrected, and no default
                    ' value is filled in.
                    Me.TxtIndexSetuzokuSk.Focus()
                    Exit Sub
                End If
                ' Unlike Kakutei, this path does not call CloseDB before the test.
                Dim prevServerIp As String = UserInfo.ServerIp
                UserInfo.ServerIp = IndexSetuzokuSaki
                Try
                    _dbConn = DBConnectionServer.GetConnection()
                Catch ex As Exception
                End Try

                '存在しない
                If (_dbConn Is Nothing) Then
                    'インデックス接続先パラメーターの設定が不正です。修正してください。
                    BRAMsgBox.Show(Me, "EFM000E")
                    ' On failure the old ServerIp is restored, the form stays open, and nothing is
                    ' saved.
                    UserInfo.ServerIp = prevServerIp
                Else
                    DBConnectionServer.CloseDB()
                    _dbConn = Nothing        'インデックスDB

                    _userXmlList = BRAUserXml.GetUserXml()
                    _userXmlList.IndexFolder = IndexSetuzokuSaki
                    _userXmlList.MasterDataFolder = MasterDataFolder
                    BRAUserXml.SetUserXml(_userXmlList)
                    ' The baseline fields are not updated here, because the form is closing.
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 共通の例外処理を実行する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ログ出力：メソッドエンド-------------------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "参照ボタン押下イベント処理"
    ''' <summary>
    '''    参照ボタン押下イベント処理
    ''' </summary>
    ''' <param name="sender">オブジェクトが送信するイベント元(ボタン)</param>
    ''' <param name="e">イベント引数(本処理では未使用)</param>
    Private Sub BtnSansyo_Click(sender As System.Object, e As System.EventArgs) Handles BtnSansyo.Click

        ' ログ出力：メソッドスタート--------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Lets the user pick a master data folder. Canceling leaves the label and BtnKakutei as
        ' they were.
        Dim fbd As New FolderBrowserDialog

        Try
            ' ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            If fbd.ShowDialog() = DialogResult.OK Then
                Me.LbcMasterDataFolder.Text = fbd.SelectedPath
                ' A new folder is a change, so Kakutei is enabled even when the index text has not
                ' been touched.
                Me.BtnKakutei.Enabled = True
            End If

        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 共通の例外処理を実行する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ログ出力：メソッドエンド----------------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "TxtIndexSetuzokuSaki"
    ''' <summary>
    '''   TxtIndexSetuzokuSaki_LostFocus
    ''' </summary>
    ''' <param name="sender">オブジェクトが送信するイベント元</param>
    ''' <param name="e">イベント引数(本処理では未使用)</param>
    Private Sub TxtIndexSetuzokuSk_LostFocus(sender As Object, e As System.EventArgs) Handles TxtIndexSetuzokuSk.LostFocus
        ' ログ出力：メソッドスタート-----------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Writes back the trimmed text. If trimming changed it, TextChanged fires and enables
            ' Kakutei.
            Me.TxtIndexSetuzokuSk.Text = NXStringUtil.Trim(Me.TxtIndexSetuzokuSk.Text)
        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 共通の例外処理を実行する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ログ出力：メソッドエンド-------------------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "TxtIndexSetuzokuSaki"
    ''' <summary>
    '''   TxtIndexSetuzokuSaki_TextChanged
    ''' </summary>
    ''' <param name="sender">オブジェクトが送信するイベント元</param>
    ''' <param name="e">イベント引数(本処理では未使用)</param>
    Private Sub TxtIndexSetuzokuSk_TextChanged(sender As Object, e As System.EventArgs) Handles TxtIndexSetuzokuSk.TextChanged
        ' ログ出力：メソッドスタート------------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Any change to the index text, including one made in code, enables Kakutei. The
            ' button is never disabled again after load.
            Me.BtnKakutei.Enabled = True
        Catch ex As Exception
            ' 例外ログ出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            ' 共通の例外処理を実行する
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' ログ出力：メソッドエンド--------------------------------------------------------------------
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "入力済みチェック処理"
    ''' <summary>
    '''   入力済みチェック処理
    ''' </summary>
    ''' <remarks>
    '''   処理概要：入力済みかをチェックする。
    ''' </remarks>
    Private Function HasInputed() As Boolean
        ' ログ出力：メソッドスタート--------------------------------------------------------------------
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim selectedMenu As String = ""
        Try

            ' ログ出力
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Only the index connection target is checked. An empty master folder label passes.
            selectedMenu = NXStringUtil.Trim(TxtIndexSetuzokuSk.Text)
            '未選択
            If "".Equals(selectedMenu) Then
                BRAMsgBox.Show(Me, "EFM002E")
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Exceptions are passed up to the calling button handler, which logs them and runs
            ' BRAExceptionHandler.
            Throw ex
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region
End Class
End Namespace
