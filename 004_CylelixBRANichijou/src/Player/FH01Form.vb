' Shows a keyword box filled from the first of the selected entries that an earlier screen put in
' the session, and tracks whether the user edited it. Load reads the session values and clears the
' update flag. A user edit in the keyword box sets the flag, and the Esc handler reads it to
' decide between asking to save through the Enter handler and closing at once. F2 toggles the
' keyword box's IME mode. Every handler wraps its body in the same start/end info logging and
' exception routing.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class FH01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ''' <summary>ロガー</summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    '選択削除先の処理区分
    Private _swkjrList As List(Of T003_swkjr)
    '処理区分
    Private _swkKbn As Integer
    '選択された伝票情報
    Private _khnjhTbl As T000_khnjh
    '更新の有無
    Private _isKousin As Boolean

    Public Sub New()
        InitializeComponent()
        ' Wires Enter's click to BtnEnter_Click, which the Esc handler also calls directly with
        ' Nothing for both arguments.
        AddHandler BtnEnter.Click, AddressOf BtnEnter_Click
    End Sub

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FH01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The running method's name is taken by reflection so the start, end and error log entries
        ' name their handler.
        Dim methodname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodname, "METHOD_START", Nothing, Nothing)

            '選択された仕訳データを取得
            _swkjrList = CType(BRASession.GetAttribute("NCJ.IF_FH01SwkList"), List(Of T003_swkjr))
            ' If the session has no value for this key, CType turns Nothing into 0.
            _swkKbn = CType(BRASession.GetAttribute("NCJ.IF_SwkKbn"), Integer)
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '仕訳データの１つ目の摘要名をキーワードとして設定
            If NXStringUtil.Trim(_swkjrList(0).Tky_mei).Length > 7 Then
                ' Keeps at most seven characters of the trimmed name, for example "ABCDEFGHIJ"
                ' becomes "ABCDEFG".
                TxtKwd.Text = NXStringUtil.Trim(_swkjrList(0).Tky_mei).Substring(0, 7)
            Else
                ' Names of seven characters or fewer, including empty ones, are used whole.
                TxtKwd.Text = NXStringUtil.Trim(_swkjrList(0).Tky_mei)
            End If

            '更新フラグ 初期状態はFALSE
            _isKousin = False

        Catch ex As Exception
            ' Any failure, including an empty or missing entry list in the session, is logged with
            ' code ZZM499E and passed to the common exception handler rather than escaping the
            ' event.
            _logger.WriteErrorLog(methodname, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' 半角全角
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF2.Click

        Dim methodname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodname, "METHOD_START", Nothing, Nothing)


            ' The toggle only acts while the keyword box has focus, so F2 does nothing elsewhere
            ' on the form.
            If Me.ActiveControl Is TxtKwd Then

                '入力モードをON/OFFする
                If TxtKwd.ImeMode = Windows.Forms.ImeMode.Hiragana Then
                    TxtKwd.ImeMode = Windows.Forms.ImeMode.Alpha   'ＯＦＦ
                Else
                    ' Any mode other than Hiragana, including the default, switches to Hiragana.
                    TxtKwd.ImeMode = Windows.Forms.ImeMode.Hiragana   'ＯＮ

                End If
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodname, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ESC押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click

        Dim methodname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodname, "METHOD_START", Nothing, Nothing)

            ' Unsaved edits prompt with message AZM002I, and Yes routes to the Enter handler
            ' instead of closing. Whichever branch runs, the list and process-type session entries
            ' read in Load are removed afterwards, unless an exception is thrown first.
            If _isKousin Then
                'キャンセル処理
                If BRAMsgBox.Show(Me, "AZM002I") = System.Windows.Forms.DialogResult.Yes Then
                    '更新処理へ
                    BtnEnter_Click(Nothing, Nothing)
                Else
                    'フォーム閉じる
                    Me.Close()
                End If
            Else
                Me.Close()
            End If

            '仕訳データ削除
            BRASession.RemoveAttribute("NCJ.IF_FH01SwkList")
            '処理区分削除
            BRASession.RemoveAttribute("NCJ.IF_SwkKbn")

        Catch ex As Exception
            _logger.WriteErrorLog(methodname, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' キーワードGotFocusイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKwd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwd.GotFocus

        Dim methodname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodname, "METHOD_START", Nothing, Nothing)

            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(methodname, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' テキストの値変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKwd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwd.TextChanged

        Dim methodname As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodname, "METHOD_START", Nothing, Nothing)

            ' Modified is true only for user edits, because setting Text in code resets it, so the
            ' keyword filled in during Load does not count as a change.
            If TxtKwd.Modified Then
                ' Nothing in this class resets the flag after this point, so one edit keeps the
                ' save prompt active until the form closes.
                _isKousin = True
            End If


        Catch ex As Exception
            _logger.WriteErrorLog(methodname, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(methodname, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

End Class
End Namespace
