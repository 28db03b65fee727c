' Validates the preconditions for two screen actions, using tables that earlier code put in the
' shared session. CheckOnBtnKajianbunClick builds a journal list for the session's date range and
' hands it to IN02FLayer. It then runs three checks in order, and the first one that fails shows
' its message and returns False. CheckOnChanged resets the screen's state fields and, when the
' session's change flag is set, asks the user how to proceed. The answer is recorded in
' _hasCanceled, _dlgResult and the two process flags.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.LogicClass
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Player.BaseForm

Namespace Player
Partial Public Class BA01Form
    Inherits BRABaseForm


    ''' <summary>過去処理分ボタン押下時のチェック</summary>
    ''' <remarks></remarks>
    Public Function CheckOnBtnKajianbunClick() As Boolean
        Dim khnjh As T000_khnjh
        Dim kjbnList As List(Of T008_kjbn)
        Dim knjkmkList As List(Of T002_knjkmk)
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim commonFLayer As NichijouCommonFLayer = New NichijouCommonFLayer()
        Try

            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            knjkmkList = DirectCast(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            kjbnList = DirectCast(BRASession.GetAttribute("NCJ.IF_KjbnTbl"), List(Of T008_kjbn))
            khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            Dim in02FLayer As IN02FLayer
            ' The start and end dates of khnjh bound the search, and "IN01" is passed as the
            ' filter key. The list is built before the checks because IN02FLayer needs it for the
            ' final check.
            Dim swkList As List(Of T001_swk) = commonFLayer.SearchSwkList(khnjh.Kaikkknstr_date.Value, khnjh.Kaikkknend_date.Value, "IN01")
            in02FLayer = New IN02FLayer(khnjh, knjkmkList, swkList)

            '勘定科目のチェック
            knjkmkList = knjkmkList.Where(AddressOf IsTargetKnjkmk).Select(New Func(Of T002_knjkmk, T002_knjkmk)(AddressOf SelectKnjkmk)).ToList()
            ' Any account item left after filtering blocks the action. The class-division check
            ' below works the opposite way and requires at least one match.
            If knjkmkList.Count > 0 Then
                BRAMsgBox.Show(Me, "BAM008E", "191")
                Return False
            End If

            '科目区分のチェック
            kjbnList = kjbnList.Where(AddressOf IsTargetKjbn).Select(New Func(Of T008_kjbn, T008_kjbn)(AddressOf SelectKjbn)).ToList()
            If kjbnList.Count < 1 Then
                BRAMsgBox.Show(Me, "BAM007E")
                Return False
            End If

            '仕訳生成対象のチェック
            If in02FLayer.GetKajianbunShiwakeSeiseiList().Count = 0 Then
                BRAMsgBox.Show(Me, "BAM007E")
                Return False
            End If

            Return True

        Catch ex As Exception
            ' The exception is rethrown unchanged. The Finally block logs METHOD_END on every
            ' path, including the early False returns.
            Throw

        Finally

            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")

        End Try
    End Function

#Region "処理実行前チェック処理(非同期処理を含んでいる場合は、画面ロード時にチェックが必要な為、BreakChainライフサイクルを作成) "
    ''' <summary>更新されているかのチェック</summary>
    ''' <remarks></remarks>
    Private Sub CheckOnChanged()
        Dim FUNCTION_NAME As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim hasChanged As Boolean
        Try

            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_START")

            'システムエラーフラグを初期化
            _hasError = False

            'BA01が既に初期表示が行われたか
            _alreadyLoad = False

            '初期化
            _dlgResult = DialogResult.None

            hasChanged = DirectCast(BRASession.GetAttribute("NCJ.IF_Ba01Gamen_KoshinFlg"), Boolean)
            '変更されてます場合
            If hasChanged AndAlso _displayMode <> NCJConst.NCJBA01DisplayMode.KizonJireiSettei Then

                'BAM021Iが表示される
                Dim result As DialogResult = BRAMsgBox.Show(Me, "AZM037I")
                If result = DialogResult.Yes Then

                    'ダイアログボックス実行して、BA01を登録する
                    BtnEnter_Click(Nothing, Nothing)

                    'キャンセルボタンが外せる
                    _hasCanceled = False

                ElseIf result = DialogResult.Cancel Then

                    'キャンセルボタンは押します、キャンセルフラグを立てる
                    _hasCanceled = True

                Else
                    ' Any other answer, such as No, discards both process flags without saving.
                    _flgGenkashokyaku = False
                    _flgKajianbun = False
                    'キャンセルボタンが外せる
                    _hasCanceled = False
                End If
                ' The dialog answer is stored so that later code can branch on it.
                _dlgResult = result

            End If

        Catch ex As Exception
            Throw

        Finally

            _logger.WriteInfoLog(FUNCTION_NAME, "METHOD_END")

        End Try
    End Sub
#End Region
End Class
End Namespace
