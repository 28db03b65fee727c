' Edits one account-item row (T002_knjkmk) on a Windows Forms screen. It reads its inputs from
' BRASession values and hands the result back through the session. When NCJ.IF_ShoriKbn is "1" a
' new row is created: the main code comes from the selected row, and the sub-category and code
' come from the combos. Any other value edits the selected row under its existing key. Choosing a
' sub-category refills the code combo, which refreshes the aggregation label. Reading captured
' while the name is typed is appended to the kana and roman keyword fields. Registering validates
' the input, builds a fresh row from the controls, sends it to AB02FLayer.UpdateKnjkmk and writes
' NCJ.IF_FocusedKmk and NCJ.IF_CloseKbn before closing.
Imports Cylelix.BRA.Common.Common.BRAMsgBox

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player

Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Imports Hitachi.Cocktail.NXpand.Util

Namespace Player

    ''' <summary>
    '''   AB02画面用クラス
    ''' </summary>
    Public Class AB02Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "クラス内定数"
        ''' <summary>
        ''' Logger named after this class through reflection; every handler writes a
        ''' METHOD_START/METHOD_END pair through it and logs failures under ZZM499E before passing
        ''' them to BRAExceptionHandler with this form as owner.
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
#End Region

#Region "クラス内変数"
        ''' <summary>
        ''' Set only by InputValueChanged, which also enables the register button; BtnClose_Click
        ''' reads it to decide whether to ask about saving before closing, and nothing here resets
        ''' it.
        ''' </summary>
        Private _hasChanged As Boolean = False '入力値の変更があったかの判定フラグ
        ''' <summary>
        ''' Length of reading text already taken from TxtKmkMei.TextCaptured; YomiganaChanged uses
        ''' only the part beyond this length, and clearing the name resets it so the next capture is
        ''' read from offset zero.
        ''' </summary>
        Private _lastCaptured As String = String.Empty '前回取得時の文字列
        ''' <summary>
        ''' Candidate rows for the selected line; in new-creation mode CheckOnBtnTorokuClick takes
        ''' the first element, when there is one, as the row whose Systmmng_flg it tests.
        ''' </summary>
        Private _selectedEmptyKnjkmkCdList As List(Of T002_knjkmk) '選択行の追加対象リスト（勘定科目のみ）
        ''' <summary>
        ''' Supplies Fdsnchntikng_flg, Nogykng_flg and Gysh_kbn, which decide the text of
        ''' LblShukeisaki in CmbKmkCd_SelectedValueChanged.
        ''' </summary>
        Private _khnjhTbl As New T000_khnjh '科目名初期値情報
        ''' <summary>
        ''' ReadOnly, so the constructor is the only place it can be assigned.
        ''' </summary>
        Private ReadOnly _available税区分CodeCollection As SortedZeikubunCodeCollection
        ''' <summary>
        ''' Marker file path; TxtKmkMei_YomiganaChanged builds the same path and does nothing while
        ''' the file exists, and ThreadException_ErrHandler creates it.
        ''' </summary>
        Private yomiganaErr As String = UserInfo.UserDirPath & "\SYS\CONF\Yomigana.err"
        ''' <summary>
        ''' One of the two text boxes that orgYomiganaText_TextChanged keeps holding the same text.
        ''' </summary>
        Private orgYomiganaText As TextBoxBase
        Private sbrYomiganaText As TextBox
#End Region

#Region "フォームイベント処理"

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="available税区分CodeCollection">
        '''   In: 使用可能な税区分のコレクション   
        ''' </param>
        Public Sub New(ByVal available税区分CodeCollection As SortedZeikubunCodeCollection)
            _available税区分CodeCollection = available税区分CodeCollection
            InitializeComponent()
            ' The Load handler is attached with AddHandler instead of a Handles clause, so it is
            ' wired as soon as the form is constructed.
            AddHandler Me.Load, AddressOf AB02Form_Load
        End Sub
#End Region

#Region "閉じられた時のValidationエラーに対するハンドラ"
        ''' <summary>
        ''' AB02Form_Disposedイベント
        ''' </summary>
        Private Sub AB02Form_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
            ' Detaches the form from the application-wide ThreadException event, so the shared
            ' event no longer calls into, or keeps a reference to, a disposed form.
            RemoveHandler Application.ThreadException, AddressOf ThreadException_ErrHandler
        End Sub
#End Region


#Region "科目区分が変更時の処理イベント"
        ''' <summary>
        ''' CmbKmkSubCd_SelectedIndexChangedイベント（科目区分変更）
        ''' </summary>
        Private Sub CmbKmkSubCd_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbKmkSubCd.SelectedIndexChanged
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)


                ' Both values come from session entries filled before this screen runs; only
                ' Kmk_main_cd of the selected row is used here.
                Dim t002candidateList As List(Of T002_knjkmk) = BRASession.GetAttribute("NCJ.IF_EmptyKnjkmkCdList")
                Dim kmkMainCdSelected As T002_knjkmk = BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk")
                ' The filter below keeps candidates with the same main code and this sub code,
                ' ordered by Kmk_cd as strings; e.g. candidates "415" and "412" under the chosen
                ' sub code give a list "412", "415".
                Dim kmkSubCdSelected As String = CmbKmkSubCd.SelectedValue.ToString


                'キャストエラー修正 2013/4/30
                Dim t002List As List(Of T002_knjkmk) = _
                    (From t002 In t002candidateList _
                     Where t002.Kmk_main_cd = kmkMainCdSelected.Kmk_main_cd AndAlso t002.Kmk_sub_cd = kmkSubCdSelected _
                     Order By t002.Kmk_cd).ToList

                If t002List.Count = 0 Then
                    ' An empty result unbinds the combo and blanks its text, so no codes left over
                    ' from the previous sub-category stay selectable.
                    CmbKmkCd.DataSource = Nothing
                    CmbKmkCd.Text = String.Empty
                Else
                    ' The display and value members are set before DataSource, so the first
                    ' binding already shows and returns Kmk_cd.
                    CmbKmkCd.DisplayMember = "Kmk_cd"
                    CmbKmkCd.ValueMember = "Kmk_cd"
                    CmbKmkCd.DataSource = t002List

                    ' The lowest code is preselected; assigning SelectedValue runs
                    ' CmbKmkCd_SelectedValueChanged, which recalculates LblShukeisaki for that
                    ' code.
                    Dim val As String = t002List(0).Kmk_cd

                    'SelectValueChanged発生
                    CmbKmkCd.SelectedValue = val
                End If

                '科目区分が変わったら「■」状態
                ChkHjKbn.Checked = True
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#Region "科目名のTextChangedイベント"
        ''' <summary>
        ''' TxtkmkMei_Enterイベント（科目名入力フォーカス設定）
        ''' </summary>
        Private Sub TxtkmkMei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKmkMei.Enter
            ' The body only logs; TxtKmkMei_GotFocus also calls this method directly.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

        Private Sub TxtKmkMei_GotFocus(sender As Object, e As EventArgs) Handles TxtKmkMei.GotFocus
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Calling the Enter handler here means its body runs for both the Enter and the
                ' GotFocus event of one focus change.
                TxtkmkMei_Enter(sender, e)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' TxtKmkMei_Leaveイベント
        ''' </summary>
        Private Sub TxtKmkMei_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKmkMei.Leave
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'フォーカスがLeaveで外れる時、ImeModeを全角に戻す
                If TxtKmkMei.ImeMode <> Windows.Forms.ImeMode.Hiragana Then
                    ' Hiragana is the default mode for the name field, so a mode switched with
                    ' BtnKanji lasts only while the field has focus.
                    TxtKmkMei.ImeMode = Windows.Forms.ImeMode.Hiragana
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#Region "入力項目がバインドされた項目の変更イベント使用"

        ''' <summary>
        ''' TxtKmkMei_TextChangedイベント
        ''' </summary>
        Private Sub TxtKmkMei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKmkMei.TextChanged
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Trimmed first, so a name made only of spaces counts as empty.
                Dim KmkMeiInputText As String = NXStringUtil.Trim(TxtKmkMei.Text)

                If KmkMeiInputText.Length = 0 Then
                    '科目名称テキストが空白の時はキーワードをクリアする
                    TxtKwdKanaMei.Text = String.Empty
                    TxtKwdRomanMei.Text = String.Empty
                    ' Reset so YomiganaChanged does not cut the next capture at the length of a
                    ' name that has been erased.
                    _lastCaptured = String.Empty
                End If


            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

#Region "表示チェックボックスの変更イベントハンドラ"
        ''' <summary>
        ''' ChkHjKbn_CheckedChangedイベント
        ''' </summary>
        Private Sub ChkHjKbn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHjKbn.CheckedChanged
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '表示されている文言を切り替える
                If ChkHjKbn.Checked Then
                    ' The checked state shown here becomes Hj_kbn 1 on registration and the
                    ' unchecked state becomes 2.
                    ChkHjKbn.Text = "未使用科目はレをはずす"
                Else
                    ChkHjKbn.Text = "使用科目はレをつける"
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#Region "登録ボタンのクリックイベントハンドラ"
        ''' <summary>
        ''' BtnToroku_Clickイベント
        ''' </summary>
        Private Sub BtnToroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnToroku.Click
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'フォーカスにより、Textの内容を確定するため、ボタンにフォーカス設定
                BtnToroku.Focus()

                '砂時計表示
                Me.Cursor = Cursors.WaitCursor

                'チェック処理
                Dim Result As Boolean = CheckOnBtnTorokuClick()
                '登録処理
                If Result Then

                    ' Session values are read only after validation passes; ShoriKbn "1" selects
                    ' the new-creation branches throughout this method.
                    Dim KhnjhTbl As T000_khnjh = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

                    Dim Kmk002Row As T002_knjkmk = BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk")
                    Dim Kmk002Table As List(Of T002_knjkmk) = BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl")
                    Dim ShoriKbn As String = BRASession.GetAttribute("NCJ.IF_ShoriKbn").ToString

                    '更新用既存(更新対象)オブジェクト生成
                    Dim UpdateKmkT002Row As New T002_knjkmk

                    '画面で入力された値を設定

                    UpdateKmkT002Row.Kmk_main_cd = Kmk002Row.Kmk_main_cd

                    '科目区分ありの場合、ComboBox。区分なしの場合(制御上で使わない）
                    If ShoriKbn.Equals("1") Then
                        If CmbKmkSubCd.Text.Length = 0 Then
                            ' With no sub-category chosen on new creation, three spaces are stored
                            ' rather than an empty string.
                            UpdateKmkT002Row.Kmk_sub_cd = "   "
                        Else
                            UpdateKmkT002Row.Kmk_sub_cd = CmbKmkSubCd.SelectedValue.ToString
                        End If
                    Else
                        ' When editing, main, sub and code are copied from the selected row, so
                        ' the row keeps its key and only the editable fields change.
                        UpdateKmkT002Row.Kmk_sub_cd = Kmk002Row.Kmk_sub_cd
                    End If

                    If ShoriKbn.Equals("1") Then
                        '新規作成の時は三文字で保持する
                        UpdateKmkT002Row.Kmk_cd = CmbKmkCd.SelectedValue.ToString
                    Else
                        'KmkCdをComboも入力テキスト設定もしない場合
                        UpdateKmkT002Row.Kmk_cd = Kmk002Row.Kmk_cd
                    End If

                    ' Hj_kmk_cd is always three spaces, whatever the mode.
                    UpdateKmkT002Row.Hj_kmk_cd = "   "
                    ' Name and keywords are stored trimmed, in line with the validation, which
                    ' also trims the name.
                    UpdateKmkT002Row.Kmk_mei = NXStringUtil.Trim(TxtKmkMei.Text)

                    UpdateKmkT002Row.Kwd_roman_mei = NXStringUtil.Trim(TxtKwdRomanMei.Text)
                    UpdateKmkT002Row.Kwd_kana_mei = NXStringUtil.Trim(TxtKwdKanaMei.Text)

                    If ChkHjKbn.Checked Then
                        ' Example: checked gives 1, unchecked gives 2; an edited row that already
                        ' had 3 is set back to 3 further down.
                        UpdateKmkT002Row.Hj_kbn = 1
                    Else
                        UpdateKmkT002Row.Hj_kbn = 2
                    End If

                    '消費税区分
                    If IsNothing(CmbZeikubun.SelectedItem) Then
                        ' No selection, or a selected item whose Value is Nothing, stores Nothing;
                        ' otherwise the tax category's IDNumber is stored.
                        UpdateKmkT002Row.Shhz_kbn = Nothing
                    Else
                        Dim item As DisplayItem(Of ZeikubunCode) = TryCast(CmbZeikubun.SelectedItem, DisplayItem(Of ZeikubunCode))
                        If IsNothing(item.Value) Then
                            UpdateKmkT002Row.Shhz_kbn = Nothing
                        Else
                            UpdateKmkT002Row.Shhz_kbn = item.Value.IDNumber
                        End If
                    End If

                    '新規作成でない場合、以下の項目を再セット
                    If Not ShoriKbn.Equals("1") Then
                        ' Example: editing a row with Hj_kbn 3 and the box unchecked first sets 2
                        ' above, then 3 again here; new creation never reaches this check.
                        If Kmk002Row.Hj_kbn = 3 Then
                            UpdateKmkT002Row.Hj_kbn = 3
                        End If
                    End If

                    '更新メソッドの呼び出し
                    Try
                        Dim ab02flayer As New AB02FLayer
                        '勘定科目を更新し、UpdateKmkT002Rowに、更新したROWオブジェクトを設定
                        ab02flayer.UpdateKnjkmk(ShoriKbn, KhnjhTbl, UpdateKmkT002Row)
                    Catch ex As BRAApplicationException
                        ' An application error from the update shows its message ID and arguments,
                        ' closes the form and leaves before the session is written, so
                        ' NCJ.IF_CloseKbn keeps its earlier value.
                        BRAMsgBox.Show(Me, ex.MessageID, ex.GetMessageArgs)
                        Me.Close()
                        Exit Sub
                    End Try

                    '行を切り替えさせた時の場合
                    BRASession.SetAttribute("NCJ.IF_FocusedKmk", UpdateKmkT002Row)
                    ' Written only after a successful update; "1" here contrasts with "2", which
                    ' BtnClose_Click stores when the user declines to save.
                    BRASession.SetAttribute("NCJ.IF_CloseKbn", "1")

                    '砂時計表示を元に戻す
                    Me.Cursor = Cursors.Default
                    ' Reached only when validation succeeds; a failed check leaves the form open
                    ' with focus on the field it reported.
                    Me.Close()
                End If

            Catch ex As BRASystemException
                ' System exceptions go straight to the handler without being logged here; all
                ' others are logged first, and Finally restores the cursor on every path.
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                '砂時計表示を元に戻す
                Me.Cursor = Cursors.Default
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#Region "閉じるボタンのクリックイベントハンドラ"
        ''' <summary>
        ''' BtnClose_Clickイベント
        ''' </summary>
        Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If _hasChanged Then
                    ' On Yes, the register handler does the validation, the update and the closing
                    ' itself, so Exit Sub keeps a form that failed validation from being closed
                    ' here.
                    If BRAMsgBox.Show(Me, "AZM002I", New String() {}) = DialogResult.Yes Then    'AZM002I:データを保存しますか？
                        '　はい(Y)：データを登録する
                        BtnToroku_Click(Nothing, Nothing)
                        Exit Sub
                    Else
                        '画面クローズで更新無しとする
                        BRASession.SetAttribute("NCJ.IF_CloseKbn", "2")
                    End If
                End If

                ' With no changes the form closes without touching NCJ.IF_CloseKbn.
                Me.Close()

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#Region "半角/全角変換のイベントハンドラ"
        ''' <summary>
        ''' BtnKanji_Clickイベント
        ''' </summary>
        Private Sub BtnKanji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKanji.Click
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Only the focused text field is switched, and a second click switches it back:
                ' name Hiragana and Alpha, roman keyword Alpha and Hiragana, kana keyword
                ' KatakanaHalf and Alpha; with any other control active nothing changes.
                If Me.ActiveControl Is TxtKmkMei Then
                    If TxtKmkMei.ImeMode = Windows.Forms.ImeMode.Hiragana Then
                        TxtKmkMei.ImeMode = Windows.Forms.ImeMode.Alpha
                        Exit Sub
                    End If
                    TxtKmkMei.ImeMode = Windows.Forms.ImeMode.Hiragana
                    Exit Sub
                End If

                If Me.ActiveControl Is TxtKwdRomanMei Then
                    'IMEモードキーワード（ローマ字）の場合
                    If TxtKwdRomanMei.ImeMode = Windows.Forms.ImeMode.Alpha Then
                        TxtKwdRomanMei.ImeMode = Windows.Forms.ImeMode.Hiragana
                        Exit Sub
                    End If
                    TxtKwdRomanMei.ImeMode = Windows.Forms.ImeMode.Alpha
                    Exit Sub
                End If

                If Me.ActiveControl Is TxtKwdKanaMei Then
                    'IMEモードキーワード（カナ）の場合
                    If TxtKwdKanaMei.ImeMode = Windows.Forms.ImeMode.KatakanaHalf Then
                        TxtKwdKanaMei.ImeMode = Windows.Forms.ImeMode.Alpha
                        Exit Sub
                    End If
                    TxtKwdKanaMei.ImeMode = Windows.Forms.ImeMode.KatakanaHalf
                    Exit Sub
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#Region "Roma、Katakanaフォーカス設定"

        ''' <summary>
        ''' Enter and GotFocus both set the Window background, and Leave restores the Control
        ''' background, so only the focused keyword box is highlighted.
        ''' </summary>
        Private Sub TxtKwdRomanMei_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKwdRomanMei.Enter
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'フォーカスが当たる時、Windowにする
                TxtKwdRomanMei.BackColor = SystemColors.Window

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TxtKwdRomanMei_GotFocus(sender As Object, e As EventArgs) Handles TxtKwdRomanMei.GotFocus
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                TxtKwdRomanMei_Enter(sender, e)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TxtKwdRomanMei_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKwdRomanMei.Leave
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'フォーカスが外れる時、Controlにする
                TxtKwdRomanMei.BackColor = SystemColors.Control


                'フォーカスがLeaveで外れる時、ImeModeをEnglishに戻す
                If TxtKwdRomanMei.ImeMode <> Windows.Forms.ImeMode.Alpha Then
                    ' Alpha is the roman keyword's default mode, so any mode switched with
                    ' BtnKanji ends when the field loses focus.
                    TxtKwdRomanMei.ImeMode = Windows.Forms.ImeMode.Alpha
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TxtKwdKanaMei_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKwdKanaMei.Enter
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                TxtKwdKanaMei.BackColor = SystemColors.Window

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TxtKwdKanaMei_GotFocus(sender As Object, e As EventArgs) Handles TxtKwdKanaMei.GotFocus
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                TxtKwdKanaMei_Enter(sender, e)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TxtKwdKanaMei_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKwdKanaMei.Leave
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'フォーカスが外れる時、Controlにする
                TxtKwdKanaMei.BackColor = SystemColors.Control

                If TxtKwdKanaMei.ImeMode <> Windows.Forms.ImeMode.KatakanaHalf Then
                    ' KatakanaHalf is the kana keyword's default mode.
                    TxtKwdKanaMei.ImeMode = Windows.Forms.ImeMode.KatakanaHalf
                End If

                ' StrConv with Narrow turns full-width characters into half-width ones, which can
                ' lengthen the text because a voiced katakana becomes a base character plus a
                ' separate mark; e.g. "ガス" (2 characters) becomes "ｶﾞｽ" (3), and with MaxLength 2
                ' the next step cuts it to "ｶﾞ".
                Dim strNarrow As String = StrConv(TxtKwdKanaMei.Text, VbStrConv.Narrow, 0)

                If strNarrow.Length > TxtKwdKanaMei.MaxLength Then
                    strNarrow = strNarrow.Substring(0, TxtKwdKanaMei.MaxLength)
                End If

                TxtKwdKanaMei.Text = strNarrow


            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Private Sub TxtKmkMei_YomiganaChanged(sender As Object, e As EventArgs) Handles TxtKmkMei.YomiganaChanged
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Records whether this call created the marker, so Finally deletes only a marker it
            ' made; one made by ThreadException_ErrHandler stays in place.
            Dim isFlagCreated As Boolean = False
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim errFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\Yomigana.err"
                ' An existing marker makes the handler return at once, so no keyword is changed
                ' while a Yomigana failure is flagged or another run of this handler holds the
                ' marker.
                If IO.File.Exists(errFilePath) Then
                    Exit Sub
                End If
                ' The marker file is created before the keywords are touched; this call deletes
                ' it again, also when something in between throws.
                IO.File.Create(errFilePath).Close()
                isFlagCreated = True

                ' Only the newly captured tail is used; e.g. if _lastCaptured is 3 characters and
                ' TextCaptured is now 5, capturedText is the last 2. A TextCaptured shorter than
                ' _lastCaptured makes Substring throw, which the catch reports while Finally still
                ' removes the marker.
                Dim capturedText As String = _
                    Me.TxtKmkMei.TextCaptured.Substring( _
                            _lastCaptured.Length)
                '追加するカナがあれば追加する。
                If NXStringUtil.Consist(capturedText, 32768) Then
                    ' Appended to the trimmed current kana and cut at MaxLength; e.g. with
                    ' MaxLength 10, 8 existing characters plus 4 new ones keep the first 10.
                    Dim newKana As String = _
                        NXStringUtil.Trim(Me.TxtKwdKanaMei.Text) + capturedText
                    If newKana.Length > Me.TxtKwdKanaMei.MaxLength Then
                        Me.TxtKwdKanaMei.Text = _
                            newKana.Substring(0, Me.TxtKwdKanaMei.MaxLength)
                    Else
                        Me.TxtKwdKanaMei.Text = newKana
                    End If
                    '共通コンポーネントでカナからローマ字変換
                    Dim newRoman As String = _
                    NXStringUtil.Trim(Me.TxtKwdRomanMei.Text) + IMECommon.GetRoman(capturedText)
                    If newRoman.Length > Me.TxtKwdRomanMei.MaxLength Then
                        Me.TxtKwdRomanMei.Text = _
                            newRoman.Substring(0, Me.TxtKwdRomanMei.MaxLength)
                    Else
                        Me.TxtKwdRomanMei.Text = newRoman
                    End If
                End If

                ' Advanced whether or not the tail was appended, so a rejected segment is not
                ' offered again on the next event.
                _lastCaptured = Me.TxtKmkMei.TextCaptured

                ' Removes the marker on the normal path; Finally repeats the removal for the
                ' exception path.
                If IO.File.Exists(errFilePath) Then
                    IO.File.Delete(errFilePath)
                End If

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                ' yomiganaErr holds the same path as errFilePath above.
                If isFlagCreated AndAlso IO.File.Exists(yomiganaErr) Then
                    IO.File.Delete(yomiganaErr)
                End If
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

#End Region

#Region "入力項目がバインドされた項目の変更イベント使用"
        ''' <summary>
        ''' InputValueChanged
        ''' </summary>
        Private Sub InputValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Any bound input change marks the form as changed and makes registration
                ' available.
                _hasChanged = True
                BtnToroku.Enabled = True

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

#End Region

#Region "private関数"

#Region "入力値のチェック処理（登録ボタン）"
        ''' <summary>
        ''' CheckOnBtnTorokuClick
        ''' </summary>
        ''' <returns>Boolean</returns>
        Private Function CheckOnBtnTorokuClick() As Boolean
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                '更新用既存(更新対象)オブジェクト生成
                Dim UpdateKmkT002Row As T002_knjkmk = BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk")

                Dim ShoriKbn As String = BRASession.GetAttribute("NCJ.IF_ShoriKbn").ToString

                '新規作成の時はKmkCdの入力を促す
                If ShoriKbn.Equals("1") Then
                    ' The checks run in order (code chosen on new creation, name not empty, no
                    ' disallowed characters, name not duplicated); the first failure shows its
                    ' message, focuses the field and returns False.
                    If CmbKmkCd.Text.Length = 0 Then
                        BRAMsgBox.Show(Me, "ABM003E", New String() {})     ' ABM003E：科目コードが入力されていません
                        CmbKmkCd.Focus()
                        Return False
                    End If
                End If

                '科目名称
                Dim txtKmkMeiStr As String = NXStringUtil.Trim(TxtKmkMei.Text)
                If txtKmkMeiStr.Length = 0 Then
                    BRAMsgBox.Show(Me, "AZM000E", New String() {"科目名称"})   ' AZM000E: ●●が入力されていません
                    TxtKmkMei.Focus()
                    Return False
                End If

                '制御文字チェック
                Dim KmkMeiIsContainIf As Boolean = NXStringUtil.Contain(txtKmkMeiStr, 131072)
                If KmkMeiIsContainIf Then
                    BRAMsgBox.Show(Me, "AZM022E", New String() {}) ' ＜＜科目名称＞＞に制御文字は使えません。
                    TxtKmkMei.Focus()
                    Return False
                End If

                If ShoriKbn.Equals("1") Then
                    '選択行の追加対象リストが、科目情報を保持している場合
                    If _selectedEmptyKnjkmkCdList.Count > 0 Then
                        '空白行とひも付けられた勘定科目情報を取得
                        '未設定科目の勘定科目コードを取得する
                        UpdateKmkT002Row = _selectedEmptyKnjkmkCdList.Item(0)
                    End If
                End If

                '2019/08/22 資産見直し新型対応 科目名称変更可能数値部分
                Const MspKorateiKmkCdList As String = "461,462,581,582,783,784"
                Const MspKorateiKmkMeiList As String = "繰戻額等１,繰戻額等２,繰戻額等１,繰戻額等２,繰入額等１,繰入額等２"
                ' True when the row is not under system management.
                Dim oldVersionFlg As Boolean? = (UpdateKmkT002Row.Systmmng_flg = False)                'システム管理対象外
                ' The duplicate check runs only when the code text is found in the code list
                ' string or the row is not system-managed; otherwise the name is accepted as it
                ' stands.
                Dim SelectKmkAndSystemManageCheck As Boolean? = (MspKorateiKmkCdList.IndexOf(CmbKmkCd.Text) >= 0 OrElse oldVersionFlg)      'システム管理科目であるかを出す

                If SelectKmkAndSystemManageCheck Then
                    ' A name equal to the fixed name paired with its code passes without a
                    ' duplicate check, e.g. code 461 with 繰戻額等１.
                    Dim SystemKmk As Boolean = (MspKorateiKmkMeiList.IndexOf(TxtKmkMei.Text) >= 0 AndAlso CheckSystemKmkMei(CmbKmkCd.Text, TxtKmkMei.Text))
                    If SystemKmk Then
                        Return True
                    End If

                    '科目名称重複チェック確認
                    Dim SelectKmkCdTxt As String = CmbKmkCd.Text
                    Dim af As New AB02FLayer()
                    ' AB02FLayer.CheckKnjkmkMei returns True when the name clashes, which leads to
                    ' ABM002E.
                    Dim KmkMeiIsConsist As Boolean = af.CheckKnjkmkMei(SelectKmkCdTxt, txtKmkMeiStr)

                    If KmkMeiIsConsist Then
                        BRAMsgBox.Show(Me, "ABM002E", New String() {}) ' ＜＜科目名称＞＞が重複しています。
                        TxtKmkMei.Focus()
                        Return False
                    End If
                    Return True
                Else
                    Return True
                End If

            Catch ex As Exception
                ' Rethrown unchanged so BtnToroku_Click's handlers log and report it; Finally
                ' still writes METHOD_END.
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function
#End Region

#Region "システム管理科目であるか確認"
        '2019/08/22 資産見直し新型対応
        Private Function CheckSystemKmkMei(kmkCd As String, kmkMei As String) As Boolean
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                Dim SystemKmk As Boolean = False
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                ' The two arrays are parallel: the code at index i pairs with the name at index i.
                Dim MspKorateiKmkCdList() As String = Split("461,462,581,582,783,784", ",", -1, CompareMethod.Text)
                Dim MspKorateiKmkMeiList() As String = Split("繰戻額等１,繰戻額等２,繰戻額等１,繰戻額等２,繰入額等１,繰入額等２", ",", -1, CompareMethod.Text)

                'システム管理の科目名称と現在の科目名称が一致しているかを出す
                For i As Integer = 0 To MspKorateiKmkCdList.Count - 1
                    If MspKorateiKmkCdList(i).Equals(kmkCd) Then
                        If MspKorateiKmkMeiList(i).Equals(kmkMei) Then
                            SystemKmk = True
                            Exit For
                        Else
                            SystemKmk = False
                            Exit For
                        End If
                    End If
                Next
                Return SystemKmk

            Catch
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function
#End Region

#Region "科目コード選択変更イベント"
        ''' <summary>
        ''' CmbKmkCd_SelectedValueChangedイベント
        ''' </summary>
        Private Sub CmbKmkCd_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbKmkCd.SelectedValueChanged


            ' SelectedValue is converted implicitly; when the combo has no value it becomes 0,
            ' which falls in no range, so the label stays blank.
            Dim l_SelectedKmkCd As Integer = CmbKmkCd.SelectedValue

            ' Cleared first, so a code outside every range leaves no stale text.
            LblShukeisaki.Text = ""
            ' Applies only when both flags are False and Gysh_kbn is 8; this block always exits,
            ' so the general mapping below is skipped. Example: 425 shows 礼金・権利金更新料, and 445
            ' leaves the label blank.
            If _khnjhTbl.Fdsnchntikng_flg = False Then
                If _khnjhTbl.Nogykng_flg = False Then
                    If _khnjhTbl.Gysh_kbn = 8 Then

                        If l_SelectedKmkCd >= 410 AndAlso l_SelectedKmkCd <= 419 Then
                            '集計先には次のように表示する。
                            LblShukeisaki.Text = "賃貸料"

                        ElseIf l_SelectedKmkCd >= 420 AndAlso l_SelectedKmkCd <= 439 Then
                            LblShukeisaki.Text = "礼金・権利金更新料"

                        ElseIf l_SelectedKmkCd >= 450 AndAlso l_SelectedKmkCd <= 459 Then
                            LblShukeisaki.Text = "その他収入"
                        End If
                        Exit Sub
                    End If
                End If
            End If

            If _khnjhTbl.Fdsnchntikng_flg = False Then
                If _khnjhTbl.Nogykng_flg = False Then
                    ' With Gysh_kbn 9: e.g. 420 shows 販売金額, 455 shows 雑収入, and 440 stays blank.
                    If _khnjhTbl.Gysh_kbn = 9 Then

                        If l_SelectedKmkCd >= 410 AndAlso l_SelectedKmkCd <= 439 Then

                            LblShukeisaki.Text = "販売金額"

                        ElseIf l_SelectedKmkCd >= 450 AndAlso l_SelectedKmkCd <= 459 Then
                            LblShukeisaki.Text = "雑収入"
                        End If
                        Exit Sub

                    End If
                End If
            End If

            ' Used in all other cases: 410–439 gives 売上, 450–459 gives 雑収入, and anything else,
            ' e.g. 440, stays blank.
            If l_SelectedKmkCd >= 410 AndAlso l_SelectedKmkCd <= 439 Then
                LblShukeisaki.Text = "売上"

            ElseIf l_SelectedKmkCd >= 450 AndAlso l_SelectedKmkCd <= 459 Then
                LblShukeisaki.Text = "雑収入"

            End If

        End Sub
#End Region

#End Region

#Region "その他のイベント"
        Private Sub ThreadException_ErrHandler(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
            ' Once the marker exists nothing more is done; otherwise any thread exception whose
            ' stack trace mentions "Yomigana" creates it, and TxtKmkMei_YomiganaChanged then
            ' returns immediately for as long as the file exists.
            If IO.File.Exists(yomiganaErr) Then Exit Sub
            If e.Exception.StackTrace.IndexOf("Yomigana") <> -1 Then
                IO.File.Create(yomiganaErr).Close()
            End If
        End Sub

        Private Sub orgYomiganaText_TextChanged(sender As Object, e As EventArgs)
            ' The sender check picks the direction: a change in orgYomiganaText is copied to
            ' sbrYomiganaText, and any other sender has sbrYomiganaText copied into
            ' orgYomiganaText.
            If (TryCast(sender, TextBox)).Equals(orgYomiganaText) Then
                Me.sbrYomiganaText.Text = Me.orgYomiganaText.Text
            Else
                Me.orgYomiganaText.Text = Me.sbrYomiganaText.Text
            End If
        End Sub

#End Region

    End Class
End Namespace
