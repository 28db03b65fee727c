' Drives the start-up, function-key, combo and radio events of a company-information entry form.
' On load it reads the company record and screen ID from the session and picks one of three set-up
' paths: update of an accounting record, update of a settlement record, or a new record. It then
' configures the function-key bar and wires the change handlers that raise the unsaved-changes
' flag. The Esc handler reads that flag to offer saving, clears the session keys the previous
' screen set, and closes the form. The industry combo and consumption-tax radios keep dependent
' option pairs enabled, disabled and checked consistently; new-record mode (_sinnkiFlg) also links
' the two tax groups to each other.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Reflection

Imports System.IO
Imports NXLogger
Imports Cylelix.BRA.Common.Common

Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common

Imports Cylelix.BRA.Common.Player

Namespace Player

    Partial Public Class AA01Form
        Inherits BaseForm.BRABusinessBaseForm

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' ESCクリック（閉じるイベント実装時に必要）
        ''' </summary>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Sub AA01Form_ClickBtnEsc(sender As Object, e As System.EventArgs) Handles Me.ClickBtnEsc

            Dim Method_Name As String = MethodBase.GetCurrentMethod().Name
            ' Every exception from the dialog, save or close is logged and handed to
            ' BRAExceptionHandler, so nothing propagates back into the button event.
            Try

                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                '更新有の場合
                If _hasChanged = True Then
                    ' Yes saves first and keeps the form open when SaveData returns False, so the
                    ' user's input survives a failed save. Cancel keeps the form open with no
                    ' other action. Any other result discards the edits and continues to the
                    ' cleanup below.
                    Dim dlgResult As DialogResult = BRAMsgBox.Show(Me, "AZM037I")       '登録確認
                    Select Case dlgResult
                        Case Windows.Forms.DialogResult.Yes
                            If Not SaveData() Then
                                Exit Sub
                            End If
                        Case Windows.Forms.DialogResult.Cancel
                            Exit Sub
                        Case Else
                            ' The update flag is written only on this discard branch; the Yes
                            ' branch leaves it to whatever SaveData did.
                            BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", False)
                    End Select
                End If

                '前画面で設定したセッション項目を破棄する
                BRASession.RemoveAttribute("NCJ.IF_GamenID")
                BRASession.RemoveAttribute("NCJ.IF_HozonSaki")
                BRASession.RemoveAttribute("NCJ.IF_FileName")
                BRASession.RemoveAttribute("NCJ.IF_KaikNend")
                BRASession.RemoveAttribute("NCJ.IF_JgynusiMei")
                BRASession.RemoveAttribute("NCJ.IF_GyshMei")
                BRASession.RemoveAttribute("NCJ.IF_ButtonKbnFlag")

                ' Also drops the new-record template that SetNewKaikei stored in the session, so
                ' the next screen does not pick up this form's template.
                BRASession.RemoveAttribute("NCJ.NCJ_IF_AA01_SHINKI_KHNJHTBL")

                ' Close comes last, after the session keys are removed, so the cleanup still
                ' happens even if closing raises an error that the Catch below handles.
                Me.Close()
            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' F2クリック
        ''' </summary>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Sub AA01Form_ClickBtnF2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClickBtnF2

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try

                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                ' F2 toggles the IME of the focused text box between Alpha and that box's native
                ' mode: half-width katakana for the kana box, Hiragana for the two name boxes. Any
                ' mode other than the native one, including Alpha, switches back to native. For
                ' example, TxtJgynusiMei in Hiragana goes to Alpha, and a second press returns it
                ' to Hiragana. When any other control has focus, nothing changes.
                If Me.ActiveControl Is TxtJgynusiKana Then
                    If TxtJgynusiKana.ImeMode = ImeMode.KatakanaHalf Then
                        TxtJgynusiKana.ImeMode = ImeMode.Alpha
                    Else
                        TxtJgynusiKana.ImeMode = ImeMode.KatakanaHalf
                    End If
                ElseIf Me.ActiveControl Is TxtJgynusiMei Then
                    If TxtJgynusiMei.ImeMode = ImeMode.Hiragana Then
                        TxtJgynusiMei.ImeMode = ImeMode.Alpha
                    Else
                        TxtJgynusiMei.ImeMode = ImeMode.Hiragana
                    End If
                ElseIf Me.ActiveControl Is TxtJgyshoMei Then
                    If TxtJgyshoMei.ImeMode = ImeMode.Hiragana Then
                        TxtJgyshoMei.ImeMode = ImeMode.Alpha
                    Else
                        TxtJgyshoMei.ImeMode = ImeMode.Hiragana
                    End If
                Else
                End If


            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Dispose時
        ''' </summary>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Sub AA01Form_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
            'マルチスレッドイベントを解除
            RemoveHandler System.Windows.Forms.Application.ThreadException, New System.Threading.ThreadExceptionEventHandler(AddressOf ThreadException_ErrHandler)
        End Sub


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' 起動時処理
        ''' </summary>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Sub AA01Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                LblKhJhU.Visible = False
                LblKhJhD.Visible = False
                PibHito.Visible = False

                ' Raised for the whole set-up and lowered only just before Activate at the end of
                ' the Try block.
                _IsFormLoading = True

                '------------------------------------------------------------------------------
                ' 会社情報テーブルセット
                '------------------------------------------------------------------------------
                _khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                ' 選択した会計名の会社情報を表示する
                _gamenId = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenID"), String)

                ' ShohizeiRdoChanged is attached before the set-up paths run, so it also fires for
                ' values they assign. InputValueChanged is attached only after set-up, so the
                ' initial population does not count as a user change that Esc would offer to save.
                AddHandler RdiTndshhizKbn1.CheckedChanged, AddressOf ShohizeiRdoChanged
                AddHandler RdiTndshhizKbn2.CheckedChanged, AddressOf ShohizeiRdoChanged

                AddHandler RdiJndshhizFlg1.CheckedChanged, AddressOf ShohizeiRdoChanged
                AddHandler RdiJndshhizFlg2.CheckedChanged, AddressOf ShohizeiRdoChanged

                '10%消費税対応の他導入事業者用の処理
                If Not _sinnkiFlg Then
                    Dim flayer As New NichijouCommonFLayer

                    ' Runs when _sinnkiFlg is False on entry. The flag is reassigned only further
                    ' down, so this test sees the value it had before the load began.
                    flayer.InitializeShohizei10pc(_khnjhTbl)

                Else
                    'コンストラクタでデフォルト表示されます。
                End If


                ' Path selection: screen HA01 with a record whose Data_kbn is the accounting kind
                ' goes to the accounting update; the same screen with the settlement kind goes to
                ' the settlement update. Any other screen ID, or no record in the session, goes to
                ' the new-record set-up. Example: "HA01" with Data_kbn equal to NCJ_DATA_KBN_KESAN
                ' fails the first test, passes the second, and calls SetUpdateKesan.
                If _gamenId.Equals("HA01") AndAlso _khnjhTbl IsNot Nothing AndAlso _khnjhTbl.Data_kbn.Value.Equals(NCJConst.NCJ_DATA_KBN_KAIKEI) Then
                    '会計
                    _sinnkiFlg = False

                    ' Copies the record's nullable fields into the _tmp working fields. A missing
                    ' year becomes 0 and a missing code becomes "". A missing tax flag leaves the
                    ' earlier _tmp value unchanged, because those two fields have no Else branch.
                    If _khnjhTbl.Kaik_nend.HasValue Then
                        Me._tmpKaikNend = _khnjhTbl.Kaik_nend.Value
                    Else
                        _tmpKaikNend = 0
                    End If
                    If _khnjhTbl.Gysh_kbn.HasValue Then
                        _tmpGyshKbn = CStr(_khnjhTbl.Gysh_kbn)
                    Else
                        _tmpGyshKbn = ""
                    End If
                    If _khnjhTbl.Tndshhiz_flg.HasValue Then
                        _tmpTndshhizFlg = _khnjhTbl.Tndshhiz_flg
                    End If
                    If _khnjhTbl.Tndshhiz_kbn.HasValue Then
                        _tmpTndshhizKbn = CStr(_khnjhTbl.Tndshhiz_kbn)
                    Else
                        _tmpTndshhizKbn = ""
                    End If
                    If _khnjhTbl.Jndshhiz_flg.HasValue Then
                        _tmpJndshhizFlg = _khnjhTbl.Jndshhiz_flg
                    End If
                    If _khnjhTbl.Jndshhiz_kbn.HasValue Then
                        _tmpJndshhizKbn = CStr(_khnjhTbl.Jndshhiz_kbn)
                    Else
                        _tmpJndshhizKbn = ""
                    End If

                    SetUpdateKaikei()

                ElseIf _gamenId.Equals("HA01") AndAlso _khnjhTbl IsNot Nothing AndAlso _khnjhTbl.Data_kbn.Value.Equals(NCJConst.NCJ_DATA_KBN_KESAN) Then
                    '公益
                    _sinnkiFlg = False

                    ' Same copy as in the accounting branch; the two blocks must be changed
                    ' together to keep both update paths consistent.
                    If _khnjhTbl.Kaik_nend.HasValue Then
                        Me._tmpKaikNend = _khnjhTbl.Kaik_nend.Value
                    Else
                        _tmpKaikNend = 0
                    End If
                    If _khnjhTbl.Gysh_kbn.HasValue Then
                        _tmpGyshKbn = CStr(_khnjhTbl.Gysh_kbn)
                    Else
                        _tmpGyshKbn = ""
                    End If
                    If _khnjhTbl.Tndshhiz_flg.HasValue Then
                        _tmpTndshhizFlg = _khnjhTbl.Tndshhiz_flg
                    End If
                    If _khnjhTbl.Tndshhiz_kbn.HasValue Then
                        _tmpTndshhizKbn = CStr(_khnjhTbl.Tndshhiz_kbn)
                    Else
                        _tmpTndshhizKbn = ""
                    End If
                    If _khnjhTbl.Jndshhiz_flg.HasValue Then
                        _tmpJndshhizFlg = _khnjhTbl.Jndshhiz_flg
                    End If
                    If _khnjhTbl.Jndshhiz_kbn.HasValue Then
                        _tmpJndshhizKbn = CStr(_khnjhTbl.Jndshhiz_kbn)
                    Else
                        _tmpJndshhizKbn = ""
                    End If

                    SetUpdateKesan()

                Else


                    ' New-record path. SetNewKaikei replaces _khnjhTbl with a template record read
                    ' from the work table.
                    _sinnkiFlg = True

                    '新規

                    SetNewKaikei()

                End If

                ' Captured after the set-up path has run, so it holds the year first shown. In the
                ' new-record path that is the edition default, or "" where the box is editable.
                _kaikNend = Me.TxtKaikNend.Text

                '機能ボタンをプロパティに設定
                BtnF1.Enabled = False

                ' F2 and Esc are the only keys enabled here; Enter receives its caption but stays
                ' disabled.
                BtnF2.Enabled = True
                BtnF2.Caption = "半角/全角"

                BtnF3.Enabled = False
                BtnF4.Enabled = False
                BtnF5.Enabled = False
                BtnF6.Enabled = False
                BtnF7.Enabled = False
                BtnF8.Enabled = False
                BtnF9.Enabled = False
                BtnF10.Enabled = False
                BtnF11.Enabled = False
                BtnF12.Enabled = False
                BtnEnter.Enabled = False
                BtnEnter.Caption = "登録"
                BtnEsc.Enabled = True
                BtnEsc.Caption = "メニューへ"

                Me.TxtJgynusiKana.BackColor = System.Drawing.SystemColors.Control   'ﾌｧﾝｸｼｮﾝｷｰのエリア表示色の修正(ﾊﾞｸﾞ6679)

                '------------------------------------------------------------------------------
                ' 更新有無フラグ用イベント設定
                '------------------------------------------------------------------------------
                AddHandler Me.TxtJgynusiKana.TextChanged, AddressOf InputValueChanged                   '事業所名フリガナ
                AddHandler Me.TxtJgynusiMei.TextChanged, AddressOf InputValueChanged                    '事業主名
                AddHandler Me.TxtJgyshoMei.TextChanged, AddressOf InputValueChanged                     '事業所名
                AddHandler Me.TxtKainNo.TextChanged, AddressOf InputValueChanged                        '会員番号
                AddHandler Me.TxtKaikNend.TextChanged, AddressOf InputValueChanged                      '開始年度
                AddHandler Me.CmbGysh.SelectedIndexChanged, AddressOf InputValueChanged                 '業種
                AddHandler Me.RdiFdsnchntikngFlg1.CheckedChanged, AddressOf InputValueChanged           '不動産売却損(有)
                AddHandler Me.RdiFdsnchntikngFlg2.CheckedChanged, AddressOf InputValueChanged           '不動産売却損(無)
                AddHandler Me.RdiNogykngFlg1.CheckedChanged, AddressOf InputValueChanged                '農業
                AddHandler Me.RdiNogykngFlg2.CheckedChanged, AddressOf InputValueChanged                '農業以外
                AddHandler Me.RdiSzgenkaksnFlg1.CheckedChanged, AddressOf InputValueChanged             '増資減価格修正(有)
                AddHandler Me.RdiSzgenkaksnFlg2.CheckedChanged, AddressOf InputValueChanged             '増資減価格修正(無)
                AddHandler Me.RdiTndshhizFlg1.CheckedChanged, AddressOf InputValueChanged               '単独消費税(有)
                AddHandler Me.RdiTndshhizFlg2.CheckedChanged, AddressOf InputValueChanged               '単独消費税(無)
                ' The tax-kind radios and the business-tax flag radios carry both
                ' ShohizeiRdoChanged, attached earlier, and InputValueChanged.
                AddHandler Me.RdiTndshhizKbn1.CheckedChanged, AddressOf InputValueChanged               '単独消費税区分(込)
                AddHandler Me.RdiTndshhizKbn2.CheckedChanged, AddressOf InputValueChanged               '単独消費税区分(抜)
                AddHandler Me.RdiJndshhizFlg1.CheckedChanged, AddressOf InputValueChanged               '事業付加消費税(有)
                AddHandler Me.RdiJndshhizFlg2.CheckedChanged, AddressOf InputValueChanged               '事業付加消費税(無)
                AddHandler Me.RdiJndshhizKbn1.CheckedChanged, AddressOf InputValueChanged               '事業付加消費税区分(込)
                AddHandler Me.RdiJndshhizKbn2.CheckedChanged, AddressOf InputValueChanged               '事業付加消費税区分(抜)

                '不具合No.6655 言語エラー文字列表示対応 ここから
                'Dispose時にイベント解除するように修正
                'マルチスレッドイベントの発生時にメソッドの呼び出し
                RemoveHandler System.Windows.Forms.Application.ThreadException, New System.Threading.ThreadExceptionEventHandler(AddressOf ThreadException_ErrHandler)
                ' The RemoveHandler just before this keeps the subscription to at most one across
                ' repeated loads; removing a delegate that is not attached does nothing.
                ' Application.ThreadException is a static event, so the Disposed handler detaches
                ' it again; otherwise the form would stay referenced after closing.
                AddHandler System.Windows.Forms.Application.ThreadException, New System.Threading.ThreadExceptionEventHandler(AddressOf ThreadException_ErrHandler)
                '不具合No.6655 言語エラー文字列表示対応 ここまで

                'ふりがな設定
                ' フォームクラス側で定義
                orgYomiganaText = Me.TxtJgynusiMei
                ' The original and substitute reading boxes share one TextChanged handler. The
                ' remove-then-add pairs keep each box subscribed once, and the substitute starts
                ' with the original's text.
                sbrYomiganaText = Me.TxtJgynusiMeiSub

                sbrYomiganaText.Text = orgYomiganaText.Text
                RemoveHandler Me.orgYomiganaText.TextChanged, AddressOf Me.orgYomiganaText_TextChanged
                AddHandler Me.orgYomiganaText.TextChanged, AddressOf Me.orgYomiganaText_TextChanged
                RemoveHandler Me.sbrYomiganaText.TextChanged, AddressOf Me.orgYomiganaText_TextChanged
                AddHandler Me.sbrYomiganaText.TextChanged, AddressOf Me.orgYomiganaText_TextChanged

                'ふりがな検索エラー発生フラグが立っている場合、独自テキストボックスを表示
                If System.IO.File.Exists(Me.yomiganaErr) = True Then

                    'ふりがな補佐テキストフォーカス調整
                    'ただし、補佐テキストが表示されているなら、Focusメソッドを呼ぶ
                    If orgYomiganaText.Focused Then
                        ' This block runs when the file at yomiganaErr exists. The substitute box
                        ' then takes over: focus moves to it before the original is disabled, and
                        ' it copies the original's font, IME, length limit, position, size and tab
                        ' order so it sits in the same place.
                        sbrYomiganaText.Focus()
                    End If
                    '無効化
                    orgYomiganaText.Enabled = False
                    'コンテキストメニューをセットしないようにする
                    sbrYomiganaText.ContextMenuStrip = Nothing
                    'プロパティをコピー
                    sbrYomiganaText.Font = orgYomiganaText.Font
                    sbrYomiganaText.ImeMode = orgYomiganaText.ImeMode
                    sbrYomiganaText.MaxLength = orgYomiganaText.MaxLength
                    sbrYomiganaText.Location = orgYomiganaText.Location
                    sbrYomiganaText.Size = orgYomiganaText.Size
                    sbrYomiganaText.TabIndex = orgYomiganaText.TabIndex
                Else
                    orgYomiganaText.Enabled = True

                End If
                ' Visibility follows Enabled, so exactly one of the two boxes is enabled and
                ' visible. With the file present, the original is disabled and hidden and the
                ' substitute is shown. Without it, the original is shown and the substitute is
                ' hidden.
                sbrYomiganaText.Enabled = Not orgYomiganaText.Enabled
                sbrYomiganaText.Visible = sbrYomiganaText.Enabled
                orgYomiganaText.Visible = orgYomiganaText.Enabled

                ' Both boxes are asked for focus. A hidden or disabled control cannot take focus,
                ' so only the visible one ends up focused.
                Me.TxtJgynusiMei.Focus()
                Me.TxtJgynusiMeiSub.Focus()

                Me.TxtJgynusiMei.ContextMenuStrip = Nothing

                _IsFormLoading = False
                Me.Activate()

            Catch ex2 As BRASystemException
                ' BRASystemException goes straight to the handler without an error log; every
                ' other exception is logged first.
                BRAExceptionHandler.Execute(Me, ex2)
            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' <summary>
        ''' Builds the new-record screen. It sets the edition version, reads code lists and a
        ''' template record from a temporary work table, stores the template and related lists in
        ''' the session, and resets every control to new-record defaults.
        ''' </summary>
        Private Sub SetNewKaikei()

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim AppName As String
            Dim CheckEdition As EditionCheck
            Dim flayer As NichijouCommonFLayer

            Try

                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                '▼▼フォームのタイトルを設定▼▼


                CheckEdition = New EditionCheck

                ' Each edition check is an independent If. If more than one returned True, the
                ' last matching check decides _lblVersion.
                If CheckEdition.GetProductEdition() Then
                    AppName = NCJConst.NCJ_APPLICATION_NAME_SEIHIN
                    _lblVersion = PackageEnv.ProductEdition.BuildVersion
                End If

                If CheckEdition.GetTrialEdition() Then
                    AppName = NCJConst.NCJ_APPLICATION_NAME_TAIKEN
                    _lblVersion = PackageEnv.TrialEdition.BuildVersion
                End If

                If CheckEdition.GetSingleCAEdition() Then
                    AppName = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KS
                    _lblVersion = PackageEnv.SingleCAEdition.BuildVersion
                End If


                If CheckEdition.GetSingleREdition() Then
                    AppName = NCJConst.NCJ_APPLICATION_NAME_TANNEN_KT
                    _lblVersion = PackageEnv.SingleREdition.BuildVersion
                End If

                If CheckEdition.GetSecretariatNetEdition() Then
                    AppName = NCJConst.NCJ_APPLICATION_NAME_JIMU_NET
                    _lblVersion = PackageEnv.SecretariatNetEdition.BuildVersion
                End If

                If CheckEdition.GetProductACEdition() Then
                    AppName = NCJConst.NCJ_APPLICATION_NAME_AC
                    _lblVersion = PackageEnv.ProductACEdition.BuildVersion
                End If


                ' ユーザーXMLのセット
                _xmlList = BRAUserXml.GetUserXml()

                '▲▲初期処理▲▲

                'ワークテーブル(NCJ_T000_KHNJH)を作成

                OpenTmpSdf()

                ' The code list, template record and summary list are all read between OpenTmpSdf
                ' and CloseTmpSdf, while the work table is open; these reads must stay between
                ' those two calls.
                flayer = New NichijouCommonFLayer

                'フォーム内に表示する業種名を取得
                _cdList = flayer.SearchCdList("001", "AA01")

                '▼▼値を初期化▼▼
                _khnjhTbl = flayer.GetKhnjh("AA01")

                ' Stored under the key the Esc handler removes when the form closes.
                BRASession.SetAttribute("NCJ.NCJ_IF_AA01_SHINKI_KHNJHTBL", _khnjhTbl)

                '摘要マスタデータを取得
                Dim swkjrList As List(Of T003_swkjr) = flayer.GetSwkjr("AA01")
                BRASession.SetAttribute("NCJ.NCJ_IF_A001_SHINKI_SWKJR", swkjrList)


                '▲▲値を初期化▲▲

                'ワークテーブル(NCJ_T000_KHNJH)をクリア
                CloseTmpSdf()


                '▼▼フォーム初期処理▼▼
                Me.TxtJgynusiKana.Text = ""
                Me.TxtJgynusiMei.Text = ""
                Me.TxtJgynusiMei.Focus()
                Me.TxtJgyshoMei.Text = ""
                Me.TxtKainNo.Text = ""

                '▲▲値を初期化▲▲

                'CA
                Dim MeCaEdition As Boolean = CheckEdition.GetSingleCAEdition()
                ' The edition checks are queried again here to choose the starting year. The CA
                ' edition uses NCJ_SINKOKU_NENDO and the R and AC editions use a fixed literal,
                ' both locked. All other editions start with an empty, editable box.
                Dim MeREdition As Boolean = CheckEdition.GetSingleREdition()
                Dim MeAcEdition As Boolean = CheckEdition.GetProductACEdition()

                If MeCaEdition Then
                    Me.TxtKaikNend.Text = NCJConst.NCJ_SINKOKU_NENDO
                    Me.TxtKaikNend.Enabled = False
                ElseIf (MeREdition OrElse MeAcEdition) Then
                    Me.TxtKaikNend.Text = "2019"
                    Me.TxtKaikNend.Enabled = False
                Else
                    Me.TxtKaikNend.Text = ""
                    Me.TxtKaikNend.Enabled = True
                End If

                '業種のComboBoxのデータセット
                Me.CmbGysh.DataSource = _cdList
                ' The combo shows out_cd and returns in_cd as SelectedValue.
                ' CmbGysh_SelectionChangeCommitted compares that in_cd value with 8 and 9.
                Me.CmbGysh.DisplayMember = "out_cd"
                Me.CmbGysh.ValueMember = "in_cd"

                ' Each yes/no pair starts with its first option checked and enabled.
                Me.RdiFdsnchntikngFlg1.Checked = True
                Me.RdiFdsnchntikngFlg1.Enabled = True
                Me.RdiFdsnchntikngFlg2.Checked = False
                Me.RdiFdsnchntikngFlg2.Enabled = True
                Me.RdiNogykngFlg1.Checked = True
                Me.RdiNogykngFlg1.Enabled = True
                Me.RdiNogykngFlg2.Checked = False
                Me.RdiNogykngFlg2.Enabled = True
                Me.RdiSzgenkaksnFlg1.Checked = True
                Me.RdiSzgenkaksnFlg1.Enabled = True
                Me.RdiSzgenkaksnFlg2.Checked = False
                Me.RdiSzgenkaksnFlg2.Enabled = True


                Me.RdiTndshhizFlg1.Checked = True
                Me.RdiTndshhizFlg1.Enabled = True
                Me.RdiTndshhizFlg2.Checked = False
                Me.RdiTndshhizFlg2.Enabled = True

                ' The tax-kind pair starts unchecked and disabled; RdiTndshhizFlg2_Click enables
                ' it and checks its first option.
                RdiTndshhizKbn1.Checked = False
                RdiTndshhizKbn1.Enabled = False
                RdiTndshhizKbn2.Checked = False
                RdiTndshhizKbn2.Enabled = False


                ' Tax-rate IDs offered to a new record are stored in the session. Date.Compare
                ' returns 0 or less when the start date is at or before now; only then are the 10%
                ' and reduced 8% entries added. Otherwise the set holds only the 5% entry, which
                ' is added unconditionally.
                Dim zeikubunIdList As New HashSet(Of ZeikubunIDBaseNumber)

                '消費税10パーセントの販売が開始してか確認する
                If Date.Compare(ZeikubunCode.StartDateOf税率10pc, DateTime.Now) <= 0 Then

                    '個別税区分100の対応
                    'NCJ_M002_ZKBTB
                    zeikubunIdList.Add(ZeikubunIDBaseNumber.税率10pc)

                    '個別税区分180の対応
                    'NCJ_M002_ZKBTB
                    zeikubunIdList.Add(ZeikubunIDBaseNumber.税率軽減8pc)

                End If

                zeikubunIdList.Add(ZeikubunIDBaseNumber.税率5pc)

                BRASession.SetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST", zeikubunIdList)

                ' The business-tax pairs mirror the single-tax defaults: flag on the first option,
                ' tax-kind pair unchecked and disabled.
                Me.RdiJndshhizFlg1.Checked = True
                Me.RdiJndshhizFlg1.Enabled = True
                Me.RdiJndshhizFlg2.Checked = False
                Me.RdiJndshhizFlg2.Enabled = True

                RdiJndshhizKbn1.Checked = False
                RdiJndshhizKbn1.Enabled = False
                RdiJndshhizKbn2.Checked = False
                RdiJndshhizKbn2.Enabled = False


                '▲▲フォーム初期処理▲▲


            Catch ex As Exception
                ' Rethrows with the original stack. No error log is written here: AA01Form_Load
                ' logs and handles it, while the Finally block still records METHOD_END.
                Throw
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Enterキー押下で設定されるコンボボックスのデフォルト動作を上書きする
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Sub CmbGysh_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbGysh.KeyDown
            ' Enter with no modifier runs the same commit logic as a mouse selection. Enter with
            ' Shift, Ctrl or Alt is ignored.
            Select Case e.KeyCode
                Case Keys.Enter
                    If e.Modifiers = Keys.None Then
                        '処理させるもの
                        CmbGysh_SelectionChangeCommitted(sender, e)
                    Else
                        '何もしない
                    End If
            End Select
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' 業種クリック
        ''' </summary>
        ''' <remarks></remarks>
        ''' -----------------------------------------------------------------------------
        Private Sub CmbGysh_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGysh.SelectionChangeCommitted, CmbGysh.DropDownClosed

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try

                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                ' _Pre_CmbModeHenshu_Value holds the last index processed. Enter,
                ' SelectionChangeCommitted and DropDownClosed can all fire for one choice, so a
                ' repeat call for the same index returns at once. Finally still logs METHOD_END.
                If _Pre_CmbModeHenshu_Value = CmbGysh.SelectedIndex Then
                    Exit Sub
                End If

                '選択業種の番号を取得
                _Pre_CmbModeHenshu_Value = CmbGysh.SelectedIndex

                ' Per the comments below, value 8 disables and clears the property pair and
                ' re-enables the farming pair. Value 9 does the opposite, and any other value
                ' enables all four radios.
                If CInt(CmbGysh.SelectedValue) = 8 Then
                    '選択業種が『不動産業』の場合
                    RdiFdsnchntikngFlg1.Enabled = False
                    RdiFdsnchntikngFlg1.Checked = False
                    RdiFdsnchntikngFlg2.Enabled = False
                    RdiFdsnchntikngFlg2.Checked = False
                    RdiNogykngFlg1.Enabled = True
                    RdiNogykngFlg2.Enabled = True
                ElseIf CInt(CmbGysh.SelectedValue) = 9 Then
                    '選択業種が『農業』の場合
                    RdiNogykngFlg1.Enabled = False
                    RdiNogykngFlg2.Enabled = False
                    RdiNogykngFlg1.Checked = False
                    RdiNogykngFlg2.Checked = False
                    RdiFdsnchntikngFlg1.Enabled = True
                    RdiFdsnchntikngFlg2.Enabled = True
                Else
                    '不動産業、農業以外を選択した場合
                    RdiFdsnchntikngFlg1.Enabled = True
                    RdiFdsnchntikngFlg2.Enabled = True
                    RdiNogykngFlg1.Enabled = True
                    RdiNogykngFlg2.Enabled = True
                End If

                If (RdiNogykngFlg1.Checked = False And RdiNogykngFlg2.Checked = False) Then
                    RdiNogykngFlg1.Checked = True
                End If
                If (RdiFdsnchntikngFlg1.Checked = False And RdiFdsnchntikngFlg2.Checked = False) Then
                    RdiFdsnchntikngFlg1.Checked = True
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Runs on Click, so Checked assignments made during set-up do not trigger it. Choosing the
        ''' first single-tax option clears and locks its tax-kind pair. In new-record mode it also
        ''' moves the business tax to its first option and clears and locks that tax-kind pair.
        ''' </summary>
        Private Sub RdiTndshhizFlg1_Click(sender As System.Object, e As System.EventArgs) Handles RdiTndshhizFlg1.Click

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                RdiTndshhizKbn1.Checked = False                      '単独消費税区分のチェックをクリア
                RdiTndshhizKbn1.Enabled = False
                RdiTndshhizKbn2.Checked = False
                RdiTndshhizKbn2.Enabled = False

                If _sinnkiFlg = True Then
                    RdiJndshhizFlg1.Checked = True

                    RdiJndshhizKbn1.Checked = False
                    RdiJndshhizKbn1.Enabled = False
                    RdiJndshhizKbn2.Checked = False
                    RdiJndshhizKbn2.Enabled = False
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Choosing the second single-tax option enables the tax-kind pair and checks its first
        ''' option by default. In new-record mode the business-tax group follows: second flag, first
        ''' tax kind checked, both kinds enabled.
        ''' </summary>
        Private Sub RdiTndshhizFlg2_Click(sender As System.Object, e As System.EventArgs) Handles RdiTndshhizFlg2.Click

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                RdiTndshhizKbn1.Checked = True
                RdiTndshhizKbn1.Enabled = True
                RdiTndshhizKbn2.Enabled = True

                If _sinnkiFlg = True Then
                    RdiJndshhizFlg2.Checked = True
                    RdiJndshhizKbn1.Checked = True
                    RdiJndshhizKbn1.Enabled = True
                    RdiJndshhizKbn2.Enabled = True
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' In new-record mode, choosing the first business-tax option while the first single-tax
        ''' option is unchecked shows message AAM006W. The change is still applied: the business
        ''' tax-kind pair is then cleared and locked either way.
        ''' </summary>
        Private Sub RdiJndshhizFlg1_Click(sender As System.Object, e As System.EventArgs) Handles RdiJndshhizFlg1.Click

            Dim Method_Name As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

                If _sinnkiFlg = True AndAlso RdiTndshhizFlg1.Checked = False Then
                    BRAMsgBox.Show(Me, "AAM006W")
                End If

                RdiJndshhizKbn1.Checked = False
                RdiJndshhizKbn1.Enabled = False
                RdiJndshhizKbn2.Checked = False
                RdiJndshhizKbn2.Enabled = False

            Catch ex As Exception
                _logger.WriteErrorLog(Method_Name, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

    End Class

End Namespace
