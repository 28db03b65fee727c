' Handles the form's enter-button save. The click handler calls SaveData. SaveData first runs the
' pre-save check, then inserts when _sinnkiFlg is True and updates otherwise. Only after a
' successful save does it set a session flag and record which radio button of three pairs was
' checked, in protected fields. Any exception is logged with code ZZM499E and passed to
' BRAExceptionHandler, and SaveData then returns False.
Imports GrapeCity.Win.MultiRow
Imports BRCommon.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports NXLogger.Library
Imports Cylelix.BRA.Nichijou.Player.CustomBaseForm
Imports Cylelix.BRA.Nichijou.DB
Imports NXString.Library
Imports NXException.Library
Imports NXMessage
Imports NXMessage.Library
Imports NXDateFormat
Imports NXNumberFormat


Namespace Player
Partial Public Class AA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "コントロール"
#End Region

#Region "定数"
#End Region

#Region "変数"
    ''' <summary>
    ''' The logger name comes from the declaring type through reflection, so every log entry from
    ''' this class is tagged with the class name.
    ''' </summary>
    Private ReadOnly _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    Private _khnjhTbl As T000_khnjh = New T000_khnjh
    Private _lastCaptured As String = String.Empty
    Private _hasChanged As Boolean = False
    Private _IsFormLoading As Boolean = False
    '2019/10/31 更新前の値を退避（主契約変更時）
    Protected _CurrentRdiNogyKngFlg As String = String.Empty
    ''' <summary>
    ''' Together with _CurrentRdiNogyKngFlg above, these hold the control Name of whichever radio
    ''' button in each pair was checked at the last successful save.
    ''' </summary>
    Protected _CurrentRdiFdsnKngFlg As String = String.Empty
    Protected _CurrentRdiSzgenkaksnFlg As String = String.Empty
    '2019/10/04 変更(S)
    'yomiganaUtil.exeの存在するディレクトリを取得
    Private yomiganaErr As String = UserInfo.UserDirPath + "\SYS\CONF\Yomigana.err"
    '2019/10/04 変更(E)


    ''' <summary>旧編集表示モード用変数</summary>
    Private _Pre_CmbModeHenshu_Value As Integer = 0

#End Region

#Region "イベント"
#End Region

#Region "プロパティ"
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナに必要です。
        InitializeComponent()
    End Sub

#End Region

#Region "プライベートメソッド"


    ''' <summary>
    ''' 登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SaveData() As Boolean
        'メソッド名の取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)
            Dim ret As Boolean = False

            '登録チェック（登録可能項目かどうか事前チェック）
            ret = CheckOnBtnTorokuClick()
            ' A failed pre-save check ends the save here, before any insert or update is
            ' attempted.
            If Not ret Then
                Return False
            End If

            ' If either the insert or the update fails, the method returns False before the
            ' session flag and the saved radio names are touched, so they only ever reflect a
            ' completed save.
            If _sinnkiFlg = True Then
                '新規の場合

                '新規登録
                ret = NewToroku()
                If Not ret Then
                    Return False
                End If

            Else
                '更新の場合

                '更新登録
                ret = UpdateToroku()
                If Not ret Then
                    Return False
                End If

            End If

            '2019/07/26 追加(S)
            'BizLogic向けに情報連動先の契約情報更新が発生したことを示すフラグをセットする
            BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)
            '2019/10/31 更新前の値を退避
            If RdiFdsnchntikngFlg1.Checked = True Then
                ' The stored value is the button's Name, not a code or value. When button 1 is not
                ' checked, button 2's name is stored even if it is not checked either.
                _CurrentRdiFdsnKngFlg = RdiFdsnchntikngFlg1.Name
            Else
                _CurrentRdiFdsnKngFlg = RdiFdsnchntikngFlg2.Name
            End If

            If RdiNogykngFlg1.Checked = True Then
                _CurrentRdiNogyKngFlg = RdiNogykngFlg1.Name
            Else
                _CurrentRdiNogyKngFlg = RdiNogykngFlg2.Name
            End If

            If RdiSzgenkaksnFlg1.Checked = True Then
                _CurrentRdiSzgenkaksnFlg = RdiSzgenkaksnFlg1.Name
            Else
                _CurrentRdiSzgenkaksnFlg = RdiSzgenkaksnFlg2.Name
            End If
            '2019/10/31 更新前の値を退避
            '2019/07/26 追加(E)

            Return True
        Catch ex As Exception
            ' Returning False here means callers see an exception the same way as a failed check
            ' or a failed save.
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E, Nothing) 'その他の例外
            BRAExceptionHandler.Execute(Me, ex)
            Return False
        Finally
            ' Runs on every exit, including the early False returns, so each start log entry is
            ' paired with an end entry.
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)
        End Try
    End Function


#End Region

#Region "イベントメソッド"

    ''' <summary>
    ''' 登録イベントメソッド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AA01Form_ClickBtnEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClickBtnEnter
        'メソッド名の取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' The Boolean returned by SaveData is discarded. Failures are reported inside SaveData, so
        ' this handler has no further action to take on a failed save.
        Try
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_START, Nothing, Nothing)

            '登録処理
            SaveData()

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, BRACommonConst.ZZM499E, Nothing) 'その他の例外
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, BRACommonConst.LOG_METHOD_END, Nothing, Nothing)
        End Try

    End Sub


#End Region

End Class
End Namespace
