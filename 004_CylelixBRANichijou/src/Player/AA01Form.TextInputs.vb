' Handles input events on the form's entry fields: fields that reach a set length move focus
' onward, the company-code box accepts only digits and is zero-padded on leave, the start-year box
' selects all its text, two reading-kana boxes mirror each other, and a button opens the tax
' dialog. The start-year handler also keeps the session's set of tax categories for a new record
' in step with the entered year, gated by _sinnkiFlg. The year is written into the shared
' _khnjhTbl both there and before the dialog opens. Most handlers log start and end and pass
' exceptions to BRAExceptionHandler.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Eigyou.Player
Imports Cylelix.BRA.Nichijou.Player.AP.FR'内部クラスを使用している
Imports System.IO
Imports System.Reflection
Imports System.Threading

Namespace Player
Partial Public Class AA01Form
    Inherits BRABusinessBaseForm

    '************************************************************
    ' クラス変数
    '************************************************************

    '===================================================================
    '機能      : 開始年度テキストボックス値変更時の処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtKaikNend_TextChanged(sender As Object, e As EventArgs) Handles TxtKaikNend.TextChanged

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        '改行チェック用インスタンス
        Dim editionCheck As New EditionCheck()

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            ' If the converted text differs from what was typed, this assignment raises
            ' TextChanged again, so the nested call runs this whole body on the converted text
            ' before the outer call carries on.
            TxtKaikNend.Text = DateTimeCommon.CovertYear(TxtKaikNend.Text.ToString)

            ' Four characters count as a complete year; shorter input is only converted, with no
            ' focus move and no session update, so typing "202" stays put and the fourth digit
            ' moves on.
            If TxtKaikNend.Text.Length >= 4 Then
                ' Focus goes to the first enabled target: the industry combo, then the first radio
                ' pair, otherwise the deduction pair; within a pair, the checked button gets
                ' focus, Flg1 when checked and otherwise Flg2.
                If CmbGysh.Enabled Then
                    '業種
                    CmbGysh.Focus()

                ElseIf RdiFdsnchntikngFlg1.Enabled Then
                    If RdiFdsnchntikngFlg1.Checked Then
                        '含む
                        RdiFdsnchntikngFlg1.Focus()
                    Else
                        '含まない
                        RdiFdsnchntikngFlg2.Focus()
                    End If
                Else
                    If RdiNogykngFlg1.Checked Then
                        '控除適用
                        RdiNogykngFlg1.Focus()
                    Else
                        '控除不適用
                        RdiNogykngFlg2.Focus()
                    End If
                End If

                '税額計算書が対象のエディションか検査
                If _sinnkiFlg Then

                    ' For these editions the set is rebuilt from scratch on every qualifying
                    ' change: 8% always, plus 10% and reduced 8% once today has reached
                    ' StartDateOf税率10pc. For other editions the set already stored in the session
                    ' is reused.
                    If editionCheck.GetSingleCAEdition OrElse _
                       editionCheck.GetSingleREdition OrElse editionCheck.GetProductACEdition Then

                        '適宜税分の取得
                        Dim Zeikbn As New HashSet(Of ZeikubunIDBaseNumber)
                        If ZeikubunCode.StartDateOf税率10pc <= DateTime.Now Then
                            '１０％
                            Zeikbn.Add(ZeikubunIDBaseNumber.税率10pc)
                            '税率切り替え前
                            Zeikbn.Add(ZeikubunIDBaseNumber.税率軽減8pc)
                        End If
                        '税率8%
                        Zeikbn.Add(ZeikubunIDBaseNumber.税率8pc)
                        '新規業務の適用税分をセッションに保存
                        BRASession.SetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST", Zeikbn)

                    End If

                    Dim NewZeikbn As ISet(Of ZeikubunIDBaseNumber) = BRASession.GetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST")
                    Dim NowDay As DateTime = DateTime.Now
                    ' CInt throws on non-numeric text, which lands in the Catch; the session then
                    ' keeps whatever was stored before this point.
                    _khnjhTbl.Kaik_nend = CInt(TxtKaikNend.Text)

                    '10％保存税分反映
                    If _khnjhTbl.Kaik_nend >= ZeikubunCode.StartDateOf税率10pc.Year AndAlso NowDay >= ZeikubunCode.StartDateOf税率10pc Then
                        ' Both the entered year and today must reach the 10% start. For example,
                        ' with a start date in year Y, entering Y-1 removes both 10% kinds, while
                        ' entering Y adds them only once today is on or after the start date.
                        If Not NewZeikbn.Contains(ZeikubunIDBaseNumber.税率10pc) Then
                            '１０％
                            NewZeikbn.Add(ZeikubunIDBaseNumber.税率10pc)
                        End If
                        If Not NewZeikbn.Contains(ZeikubunIDBaseNumber.税率軽減8pc) Then
                            '税率切り替え前
                            NewZeikbn.Add(ZeikubunIDBaseNumber.税率軽減8pc)
                        End If

                    Else

                        ' In this branch only the 10% and reduced 8% entries are taken out, so 8%
                        ' and any other kinds stay; the same set object is then written back under
                        ' the same key.
                        If NewZeikbn.Contains(ZeikubunIDBaseNumber.税率10pc) Then
                            '１０％
                            NewZeikbn.Remove(ZeikubunIDBaseNumber.税率10pc)
                        End If
                        If NewZeikbn.Contains(ZeikubunIDBaseNumber.税率軽減8pc) Then
                            '税率切り替え前
                            NewZeikbn.Remove(ZeikubunIDBaseNumber.税率軽減8pc)
                        End If

                    End If
                    '新規業務の適用税分をセッションに保存
                    BRASession.SetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST", NewZeikbn)

                End If

            End If
        Catch exp As Exception
            ' Every handler here logs failures under the same message code before showing the
            ' error.
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            ' Runs after the Catch as well, so each logged start gets a matching end even when an
            ' exception was handled.
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '===================================================================
    '機能      : 事業者名（カナ）テキストボックス値変更時の処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtJgynusiKana_TextChanged(sender As Object, e As EventArgs) Handles TxtJgynusiKana.TextChanged

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            ' A kana name of 24 or more characters moves focus on, to the company name box when it
            ' is enabled and otherwise to the office name box.
            If TxtJgynusiKana.Text.Length >= 24 Then
                If TxtJgynusiMei.Enabled Then
                    '事業者名
                    TxtJgynusiMei.Focus()
                Else
                    '事業者所名
                    TxtJgyshoMei.Focus()

                End If
            End If

        Catch exp As Exception
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '===================================================================
    '機能      : 事業所名テキストボックス値変更時の処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtJgyshoMei_TextChanged(sender As Object, e As EventArgs) Handles TxtJgyshoMei.TextChanged

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            ' Fourteen or more characters in the office name moves focus to the company code box.
            If TxtJgyshoMei.Text.Length >= 14 Then
                '会社コード
                TxtKainNo.Focus()

            End If

        Catch exp As Exception
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '===================================================================
    '機能      : 会社コードテキストボックスが非アクティブになったときの処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtKainNo_Leave(sender As Object, e As EventArgs) Handles TxtKainNo.Leave

        ' An empty box or exactly 8 characters is left alone; 1 to 7 characters are left-padded
        ' with zeros, so "123" becomes "00000123". PadLeft leaves longer text unchanged. The
        ' padded text raises TextChanged, and at length 8 that handler moves focus on.
        If TxtKainNo.TextLength = 0 Or TxtKainNo.TextLength = 8 Then
        Else
            TxtKainNo.Text = TxtKainNo.Text.PadLeft(8, CChar("0"))

        End If
    End Sub

    '===================================================================
    '機能      : 会社コードテキストボックス値変更時の処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtKainNo_TextChanged(sender As Object, e As EventArgs) Handles TxtKainNo.TextChanged

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            ' Uses the same focus order as the start-year handler but begins with the start-year
            ' box itself when it is enabled.
            If TxtKainNo.Text.Length >= 8 Then
                '開始年度
                If TxtKaikNend.Enabled Then
                    TxtKaikNend.Focus()

                ElseIf CmbGysh.Enabled Then
                    '業種
                    CmbGysh.Focus()

                ElseIf RdiFdsnchntikngFlg1.Enabled Then
                    If RdiFdsnchntikngFlg1.Checked Then
                        '含む
                        RdiFdsnchntikngFlg1.Focus()
                    Else
                        '含まない
                        RdiFdsnchntikngFlg2.Focus()
                    End If
                Else
                    If RdiNogykngFlg1.Checked Then
                        '控除適用
                        RdiNogykngFlg1.Focus()
                    Else
                        '控除不適用
                        RdiNogykngFlg2.Focus()
                    End If
                End If

            End If

        Catch exp As Exception
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try


    End Sub

    '===================================================================
    '機能      : 会社コードテキストボックスキープレス時の処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtKainNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtKainNo.KeyPress

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            '数字orバックスペースのみ入力を許可する
            If (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ControlChars.Back) Then
                ' Char.IsDigit also accepts other Unicode decimal digits such as full-width ones,
                ' so those get through too; text pasted in raises no KeyPress and is not filtered
                ' here.
                e.Handled = False
            Else
                ' Marking the key handled stops the character from reaching the box.
                e.Handled = True
            End If

        Catch exp As Exception
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    '===================================================================
    '機能      : 年テキストボックス クリック時の処理
    '           : 注目が当たったときの処理
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub TxtDateSelectAll(sender As Object, e As EventArgs) Handles _
                                 TxtKaikNend.Click, TxtKaikNend.GotFocus

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            'テキストボックスの場合のみ全選択する
            If TypeOf Me.ActiveControl Is TextBox Then
                ' Reads ActiveControl rather than sender; since both Click and GotFocus are
                ' handled, clicking into the year box or tabbing to it selects its whole text so
                ' the next digits replace it.
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If

        Catch exp As Exception
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 他のスレッドで発生した例外をキャッチ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ThreadException_ErrHandler(sender As Object, e As ThreadExceptionEventArgs)
        '読み仮名のエラー情報を取得済みの場合ファイルを作成する必要はない
        If IO.File.Exists(yomiganaErr) Then
            ' The file at yomiganaErr serves as a marker; once it exists, later thread exceptions
            ' do nothing here.
            Return
        End If

        '読み仮名のエラーをファイルに記録
        If e.Exception.StackTrace.IndexOf("Yomigana") <> -1 Then
            ' Only exceptions whose stack trace contains "Yomigana" create the marker; File.Create
            ' returns an open stream, and Close releases it so the empty file is left only as a
            ' flag.
            IO.File.Create(yomiganaErr).Close()

        End If
    End Sub

    ''' <summary>
    ''' 会社名カナのテキストボックス値を連動する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub orgYomiganaText_TextChanged(sender As Object, e As EventArgs)
        ' One handler serves both boxes, and sender decides which way the text is copied. If both
        ' boxes raise this handler, the copy back assigns equal text, which raises no further
        ' change, so the two do not loop.
        If TryCast(sender, TextBox).Equals(orgYomiganaText) Then
            sbrYomiganaText.Text = orgYomiganaText.Text
        Else
            orgYomiganaText.Text = sbrYomiganaText.Text
        End If

    End Sub
    '===================================================================
    '機能      : 控除対象税額集計ボタン
    '           
    '引数      : sender      :[IN]コントロール情報
    '           e           :[IN]イベント
    '戻り値    : なし
    '===================================================================
    Private Sub BtnZeikuritsu_Click(sender As Object, e As EventArgs) Handles BtnZeikuritsu.Click

        'ログ
        Dim logFncNm As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(logFncNm, "METHOD_START", Nothing, Nothing)

            '控除科目設定画面を呼ぶ
            Dim form As AA04Form = New AA04Form

            'テキストボックスの年表示をセットする
            If TxtKaikNend.TextLength > 0 Then
                ' The year is stored in _khnjhTbl before the dialog opens; an empty box sets
                ' Nothing instead, and CInt throws on non-numeric text, skipping the dialog.
                _khnjhTbl.Kaik_nend = CInt(TxtKaikNend.Text)
            Else
                _khnjhTbl.Kaik_nend = Nothing
            End If

            ' Tells the dialog whether this is a new record and keeps it above other windows.
            form.NewData = _sinnkiFlg
            form.TopMost = True

            ' ShowDialog blocks until the dialog closes, and a form shown this way is not disposed
            ' on close, so it is disposed explicitly here.
            form.ShowDialog(Me)
            form.Dispose()
            form = Nothing

        Catch exp As Exception
            _logger.WriteErrorLog(logFncNm, exp, "ZZM499E", Nothing)
            'エラー表示
            BRAExceptionHandler.Execute(Me, exp)
        Finally
            _logger.WriteInfoLog(logFncNm, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


End Class
End Namespace
