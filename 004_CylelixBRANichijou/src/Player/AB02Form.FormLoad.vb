Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common

Namespace Player

    Partial Public Class AB02Form

#Region "フォームロード"
        ''' <summary>
        ''' AB02Form_Loadイベント（新規作成：空き科目コードの候補、変更：選択科目の内容を表示）
        ''' </summary>
        Private Sub AB02Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The name is used in the start, end and error log entries.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' _khnjhTbl is read from the key that AA01's UpdateToroku writes. A missing
                ' NCJ.IF_ShoriKbn makes ToString throw, and the Catch at the end reports it.
                _khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                Dim selectedKmk As T002_knjkmk = DirectCast(BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk"), T002_knjkmk)
                Dim shoriKbn As String = BRASession.GetAttribute("NCJ.IF_ShoriKbn").ToString
                Dim emptyList As List(Of T002_knjkmk) = DirectCast(BRASession.GetAttribute("NCJ.IF_EmptyKnjkmkCdList"), List(Of T002_knjkmk))
                Dim subCdList As List(Of T002_knjkmk) = DirectCast(BRASession.GetAttribute("NCJ.IF_KmkSubCdList"), List(Of T002_knjkmk))

                '選択行の大分類の空き科目（勘定科目のみ）
                _selectedEmptyKnjkmkCdList = (From k In emptyList Where k.Kmk_main_cd = selectedKmk.Kmk_main_cd Order By k.Kmk_cd).ToList

                '科目区分（選択行の大分類の中分類）
                Dim subList As List(Of T002_knjkmk) = (From k In subCdList Where k.Kmk_main_cd = selectedKmk.Kmk_main_cd).ToList

                ' Only "1" means new creation. Any other value is treated as a change to the
                ' selected account.
                If shoriKbn.Equals("1") Then
                    Me.Text = "勘定科目の新規作成"
                    CmbKmkSubCd.DisplayMember = "Kmk_mei"
                    CmbKmkSubCd.ValueMember = "Kmk_sub_cd"
                    'DataSourceの設定でSelectedIndexChangedが発生し、科目コードの候補が設定される
                    CmbKmkSubCd.DataSource = subList
                    ' The selected row's sub code is preselected only when the list contains it.
                    ' Otherwise the first item from binding stays selected.
                    If subList.Any(Function(k) k.Kmk_sub_cd = selectedKmk.Kmk_sub_cd) Then
                        CmbKmkSubCd.SelectedValue = selectedKmk.Kmk_sub_cd
                    End If
                    TxtKmkMei.Text = String.Empty
                    TxtKwdRomanMei.Text = String.Empty
                    TxtKwdKanaMei.Text = String.Empty
                    ChkHjKbn.Checked = True
                Else
                    Me.Text = "勘定科目の変更"
                    '変更では科目区分・科目コードは変えない
                    RemoveHandler CmbKmkSubCd.SelectedIndexChanged, AddressOf CmbKmkSubCd_SelectedIndexChanged
                    ' CmbKmkSubCd_SelectedIndexChanged was detached just above and is not attached
                    ' again here, so binding this list does not rebuild the code candidates.
                    CmbKmkSubCd.DisplayMember = "Kmk_mei"
                    CmbKmkSubCd.ValueMember = "Kmk_sub_cd"
                    CmbKmkSubCd.DataSource = subList
                    If subList.Any(Function(k) k.Kmk_sub_cd = selectedKmk.Kmk_sub_cd) Then
                        CmbKmkSubCd.SelectedValue = selectedKmk.Kmk_sub_cd
                    End If
                    CmbKmkSubCd.Enabled = False
                    CmbKmkCd.DisplayMember = "Kmk_cd"
                    CmbKmkCd.ValueMember = "Kmk_cd"
                    ' A one-item list holding the selected account makes the code combo show only
                    ' its code.
                    CmbKmkCd.DataSource = New List(Of T002_knjkmk) From {selectedKmk}
                    CmbKmkCd.Enabled = False
                    ' Missing text fields show as empty strings.
                    TxtKmkMei.Text = If(selectedKmk.Kmk_mei, String.Empty)
                    TxtKwdRomanMei.Text = If(selectedKmk.Kwd_roman_mei, String.Empty)
                    TxtKwdKanaMei.Text = If(selectedKmk.Kwd_kana_mei, String.Empty)
                    ' An Hj_kbn of 2 clears the box, and any other value checks it.
                    ChkHjKbn.Checked = (selectedKmk.Hj_kbn <> 2)
                    'システム管理の科目は科目名を変えない
                    TxtKmkMei.Enabled = Not selectedKmk.Systmmng_flg
                End If
                ' The check-box handler is called directly, so the state it derives is applied to
                ' the initial value without a click.
                ChkHjKbn_CheckedChanged(Nothing, Nothing)
                TxtKwdRomanMei.BackColor = System.Drawing.SystemColors.Control
                TxtKwdKanaMei.BackColor = System.Drawing.SystemColors.Control

                '消費税区分を手入力する場合
                If _khnjhTbl.Tndshhiz_flg = True OrElse _khnjhTbl.Jndshhiz_flg = True Then
                    pnlZeikubn.Visible = True
                End If
                '消費税区分セット
                Dim loPlayer As NichijouCommonPLayer = New NichijouCommonPLayer()
                Dim zeikubnList As List(Of DisplayItem(Of ZeikubunCode)) = loPlayer.Create税区分ComboBoxListWithBlank(Me._available税区分CodeCollection)
                CmbZeikubun.DataSource = zeikubnList
                If shoriKbn.Equals("1") Then
                    ' In new mode the first entry of the list, which is built with a blank, is
                    ' selected.
                    CmbZeikubun.SelectedIndex = 0
                Else
                    ' The entry whose IDNumber equals the account's tax code is selected, and
                    ' entries with no value are skipped. If none matches, FirstOrDefault gives
                    ' Nothing.
                    CmbZeikubun.SelectedItem = (From z In zeikubnList Where Not IsNothing(z.Value) AndAlso z.Value.IDNumber = selectedKmk.Shhz_kbn).FirstOrDefault()
                    ' Whether the tax category can be edited comes from the account itself.
                    pnlZeikubn.Enabled = selectedKmk.Modifiable_zei_kbn_flg
                End If

                BtnToroku.Enabled = False
                _hasChanged = False

                '初期値の設定後に変更検知のイベントを追加する
                AddHandler CmbKmkSubCd.SelectedIndexChanged, AddressOf InputValueChanged
                AddHandler CmbKmkCd.SelectedIndexChanged, AddressOf InputValueChanged
                AddHandler TxtKmkMei.TextChanged, AddressOf InputValueChanged
                AddHandler TxtKwdRomanMei.TextChanged, AddressOf InputValueChanged
                AddHandler TxtKwdKanaMei.TextChanged, AddressOf InputValueChanged
                AddHandler ChkHjKbn.CheckedChanged, AddressOf InputValueChanged
                AddHandler CmbZeikubun.SelectedIndexChanged, AddressOf InputValueChanged

                ' Removing before adding keeps a single subscription to the application-wide
                ' handler even if Load runs more than once.
                RemoveHandler Application.ThreadException, AddressOf ThreadException_ErrHandler
                AddHandler Application.ThreadException, AddressOf ThreadException_ErrHandler

                'ふりがなに関するエラーが存在する場合は、エラーが発生しないテキストに切り替える
                orgYomiganaText = Me.TxtKmkMei
                ' TxtKmkMeiSub starts with the same text. Both boxes share
                ' orgYomiganaText_TextChanged, each with remove-before-add, so the handler is
                ' attached once.
                sbrYomiganaText = Me.TxtKmkMeiSub
                sbrYomiganaText.Text = orgYomiganaText.Text
                RemoveHandler orgYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
                AddHandler orgYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
                RemoveHandler sbrYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
                AddHandler sbrYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
                ' When the file at yomiganaErr exists, the original box is hidden. The substitute
                ' copies its font, IME mode, length limit, position, size, tab order and enabled
                ' state, and takes its place without a context menu.
                If IO.File.Exists(yomiganaErr) Then
                    orgYomiganaText.Visible = False
                    sbrYomiganaText.ContextMenuStrip = Nothing
                    sbrYomiganaText.Font = orgYomiganaText.Font
                    sbrYomiganaText.ImeMode = orgYomiganaText.ImeMode
                    sbrYomiganaText.MaxLength = orgYomiganaText.MaxLength
                    sbrYomiganaText.Location = orgYomiganaText.Location
                    sbrYomiganaText.Size = orgYomiganaText.Size
                    sbrYomiganaText.TabIndex = orgYomiganaText.TabIndex
                    ' Enabled is copied after the system-managed check above, so a locked name
                    ' stays locked in the substitute.
                    sbrYomiganaText.Enabled = orgYomiganaText.Enabled
                Else
                    orgYomiganaText.Visible = True
                End If
                ' Exactly one of the two boxes is visible afterwards.
                sbrYomiganaText.Visible = Not orgYomiganaText.Visible

            Catch ex As Exception
                ' Unlike the AA01 methods, which rethrow, this method logs errors with ZZM499E and
                ' shows them through BRAExceptionHandler, so loading ends without passing the
                ' exception on.
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

    End Class

End Namespace
