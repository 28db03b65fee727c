' Lets the user pick two match options (ChkDate and ChkShhzKbn), looks up duplicate journal
' entries through IP00CommonPLayer, and hands the result to IP02Form. State is shared with
' IP02Form only through BRASession keys. On load the form restores the flags saved by an earlier
' run. Before IP02Form is shown modally, the flags and the found list are stored. Afterwards
' NCJ.IF_CloseKbn decides whether this form closes too. Closing through BtnClose clears the saved
' flags, so the next fresh open starts from the defaults again.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Exceptions
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common


Namespace Player
Public Class IP01Form
    ''' <summary>共通出力クラス</summary>
    Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    '取込個人設定マスタデータ
    Private _khnjhTbl As New T000_khnjh

    ''' <summary>日付一致チェックボックス状態保持フラグ</summary>
    Private _chkDateFlg As Boolean = False

    ''' <summary>消費税区分一致チェックボックス状態保持フラグ</summary>
    Private _chkShhzKbnFlg As Boolean = False


    '--------------------------------------------------------------------------------------
    ' イベント
    '--------------------------------------------------------------------------------------
    Private Sub IP01Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Load

        Dim methodName As String = MethodInfo.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")


            '取込個人設定マスタデータ
            _khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

            ' A missing key means a first open, or an open after BtnClose removed it; a present
            ' key means the form is reopened after an earlier run saved its choice.
            If BRASession.GetAttribute("NCJ.IF_chkDateFlg") Is Nothing Then
                '起動時に日付一致チェックボタンにデフォルトでチェックを入れる
                Me.ChkDate.Checked = True
                Me.ChkDate.Enabled = True
            Else
                '前回設定を連携
                _chkDateFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_chkDateFlg"), Boolean)
                If _chkDateFlg Then
                    Me.ChkDate.Checked = True
                Else
                    Me.ChkDate.Checked = False
                End If

                'IP02からの戻り
                Me.ChkDate.Enabled = True
            End If

            '消費税機能利用がある場合
            If _khnjhTbl.Tndshhiz_flg Then
                ' Same restore pattern as ChkDate, but the default here is unchecked.
                If BRASession.GetAttribute("NCJ.IF_chkShhzKbnFlg") Is Nothing Then
                    '起動時に消費税区分および消費税率一致チェックボタンのチェックは入れない
                    Me.ChkShhzKbn.Checked = False
                    Me.ChkShhzKbn.Enabled = True
                Else
                    '前回設定を連携
                    _chkShhzKbnFlg = DirectCast(BRASession.GetAttribute("NCJ.IF_chkShhzKbnFlg"), Boolean)
                    If _chkShhzKbnFlg Then
                        Me.ChkShhzKbn.Checked = True
                    Else
                        Me.ChkShhzKbn.Checked = False
                    End If
                    'IP02からの戻り
                    Me.ChkShhzKbn.Enabled = True
                End If
            Else
                '消費税機能利用無しの場合
                '起動時に消費税区分および消費税率一致チェックボタンのチェックは無しかつ操作不能にする処理
                Me.ChkShhzKbn.Checked = False
                ' Kept unchecked and disabled, so BtnJikko always passes False for this option
                ' while Tndshhiz_flg is off.
                Me.ChkShhzKbn.Enabled = False
            End If

            ' Exit Sub inside Try still runs Finally, so METHOD_END is logged on every path.
            Exit Sub
            
        Catch ex As Exception
            ' エラーログを出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理ハンドラを呼び出し
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' メソッド終了ログを出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As System.EventArgs) Handles BtnClose.Click
        Dim methodName As String = MethodInfo.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")


            'セッション変数削除
            BRASession.RemoveAttribute("NCJ.IF_chkDateFlg")
            ' Only the checkbox flags are cleared here; the other NCJ.IF_ keys are left as they
            ' are.
            BRASession.RemoveAttribute("NCJ.IF_chkShhzKbnFlg")

            Me.Close()

            Exit Sub

        Catch ex As Exception
            ' エラーログを出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理ハンドラを呼び出し
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' メソッド終了ログを出力
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub BtnJikko_Click(sender As Object, e As System.EventArgs) Handles BtnJikko.Click
        Dim methodName As String = MethodInfo.GetCurrentMethod().Name
        ' Created before Try so Finally can dispose it on every path, including when no duplicates
        ' are found and it is never shown.
        Dim ipp02Form As New IP02Form
        Dim ipp00Clsss As New IP00CommonPLayer

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            Me.Cursor = Cursors.WaitCursor

            '画面でのチェックボックス状態を保持
            If Me.ChkDate.Checked Then
                ' The flags snapshot the screen at execute time; these values are both passed to
                ' the lookup and saved for the next load.
                _chkDateFlg = True
            Else
                _chkDateFlg = False
            End If
            If Me.ChkShhzKbn.Checked Then
                _chkShhzKbnFlg = True
            Else
                _chkShhzKbnFlg = False
            End If

            '重複仕訳一覧の取得
            Dim swkSysSkjDataList As List(Of JfkswkList) = ipp00Clsss.GetIP00SwkDataList(_chkDateFlg _
                                                                                     , _chkShhzKbnFlg _
                                                                                     , "IP01")

            '重複仕訳が存在しない場合
            If swkSysSkjDataList.Count = 0 Then
                ' With an empty list only the message is shown; nothing is written to the session
                ' and the form stays open with its current choices.
                Call BRAMsgBox.Show(Me, "IPM000E")
            Else
                'セッション変数にチェックボックスのステータスを設定
                BRASession.SetAttribute("NCJ.IF_chkDateFlg", _chkDateFlg)
                BRASession.SetAttribute("NCJ.IF_chkShhzKbnFlg", _chkShhzKbnFlg)
                'セッション変数に重複仕訳リストを設定
                BRASession.SetAttribute("NCJ.IF_swkSysSkjDataList", swkSysSkjDataList)

                '画面遷移
                ipp02Form.ShowDialog()

                ' ShowDialog blocks until IP02Form closes, so this key reflects what IP02Form left
                ' behind. With a missing key or False, this form stays open.
                If Not BRASession.GetAttribute("NCJ.IF_CloseKbn") Is Nothing Then
                    Dim closeKbn As Boolean = DirectCast(BRASession.GetAttribute("NCJ.IF_CloseKbn"), Boolean)
                    ' The key is removed before closing, so a later run does not close straight
                    ' after IP02Form returns.
                    If closeKbn Then
                        '閉じるフラグが立っている場合取込処理の完了後伝票インポート・重複データのチェックを閉じる
                        BRASession.RemoveAttribute("NCJ.IF_CloseKbn")
                        ' Reset here because Close is called before the reset further down.
                        Me.Cursor = Cursors.Default
                        Me.Close()
                    End If
                End If

            End If

            ' Reached when nothing is found or IP02Form returns without the close flag set.
            Me.Cursor = Cursors.Default

            Exit Sub

        Catch ex As Exception
            ' エラーログを出力
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            ' 例外処理ハンドラを呼び出し
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            ' メソッド終了ログを出力
            ipp02Form.Dispose()
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

End Class
End Namespace
