' Dialog that creates or edits one sub-account row under a main account, chosen by a processing
' kind read from the session: "1" takes the create path and any other value the edit path. Load
' reads the caller's row list and selected row from the session, picks out the main row and the
' sorted list of used sub-codes, and stores both back into the session. SaibanHjkmkCd,
' ChkKwdInyo_CheckedChanged and BtnToroku_Click read those entries later, and BtnClose_Click
' removes them. Reading capture on the name box fills the kana and roman keyword boxes unless the
' main row's keywords are being quoted. A marker file records reading-capture failures; when it
' exists at load, a plain substitute box replaces the name box and is kept in sync with it.
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Threading
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports System.IO

Namespace Player
Public Class AB03Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ''' <summary>
    ''' Pad character for SaibanHjkmkCd, which left-pads candidate numbers to three digits, e.g. 7
    ''' becomes "007".
    ''' </summary>
    Dim ZERO As Char = "0"c

    ''' <summary>
    ''' Logger named after the declaring type; every handler writes start and end entries through it
    ''' and logs unexpected exceptions with the same message ID before passing them to the shared
    ''' exception handler.
    ''' </summary>
    Dim _logger As New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Set by InputValueChanged once a watched control changes after Load, and cleared after a
    ''' successful save. BtnClose_Click asks whether to save while it is True, and checks it again
    ''' after that save to decide whether to stay open.
    ''' </summary>
    Dim _hasChanged As Boolean = False
    ''' <summary>
    ''' Reading text captured at the previous YomiganaChanged event; its length marks where the
    ''' newly captured part starts. It is reset to empty whenever the name box is cleared, so the
    ''' next capture is taken whole.
    ''' </summary>
    Dim _lastCaptured As String = String.Empty
    ''' <summary>
    ''' Replaced in Load by the session copy; only its two flags are read, to decide whether the tax
    ''' category panel is shown.
    ''' </summary>
    Dim _khnjhTbl As New T000_khnjh

    ''' <summary>
    ''' 利用可能な消費税区分の一覧
    ''' </summary>
    Private ReadOnly _available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection

    ''' <summary>
    ''' Marker file under the user directory. If it exists at Load, the name input switches to the
    ''' substitute text box. ThreadException_ErrHandler writes it, and it also exists for the
    ''' duration of each TxtHjkmkMei_YomiganaChanged run.
    ''' </summary>
    Dim yomiganaErr As String = UserInfo.UserDirPath & "\SYS\CONF\Yomigana.err"

    ' 2011.01.31 Add Start RNo.6-3-C-039
    Private orgYomiganaText As TextBoxBase
    ''' <summary>
    ''' Substitute name box, shown only while the marker file exists. It is mirrored with
    ''' orgYomiganaText so the rest of the form can keep reading TxtHjkmkMei.
    ''' </summary>
    Private sbrYomiganaText As TextBox
    ' 2011.01.31 Add End

    Public Sub New(ByVal available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection)

        ' Kept for Load, which builds the tax category combo entries from this collection.
        Me._available税区分CodeCollection = available税区分CodeCollection

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' フォームのLoadイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AB03Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load runs in three stages. It derives the main row and the used sub-codes from the
        ' session and publishes them back, fills the controls for the processing kind, then wires
        ' change tracking and the reading fallback. Any exception is logged and handed to the
        ' shared handler, and the form stays filled as far as it got.
        Dim selectedKmkCd As T002_knjkmk
        Dim mainKmk As T002_knjkmk
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            Dim existHjkmkCdList As List(Of String)

            ' The calling screen places all three values in the session; the list is filtered
            ' below by the selected row's three account codes.
            Dim existKmkList As List(Of T002_knjkmk) = DirectCast(BRASession.GetAttribute("NCJ.IF_AB01KnjkmkTbl"), List(Of T002_knjkmk))
            selectedKmkCd = DirectCast(BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk"), T002_knjkmk)
            Dim shoriKbn As String = BRASession.GetAttribute("NCJ.IF_ShoriKbn").ToString
            '--倉庫補助科目追加対応--
            '選択した科目コード、かつ、新規作成処理の場合、指定した科目コードで、補助科目が空白の1レコードのみ存在しているため、
            '情報を取得
            Dim tmpList = (From shm As T002_knjkmk In existKmkList
                          Where shm.Kmk_main_cd = selectedKmkCd.Kmk_main_cd _
                          AndAlso shm.Kmk_sub_cd = selectedKmkCd.Kmk_sub_cd _
                          AndAlso shm.Kmk_cd = selectedKmkCd.Kmk_cd _
                          AndAlso shm.Hj_kmk_cd = "   " _
                          Select shm).ToList

            ' The main row is the first row that shares the selected row's three codes and has a
            ' sub-code of three spaces.
            mainKmk = tmpList(0)

            '補助科目が存在している科目コードのリストを取得
            tmpList = (From shm As T002_knjkmk In existKmkList
                          Where shm.Kmk_main_cd = selectedKmkCd.Kmk_main_cd _
                          AndAlso shm.Kmk_sub_cd = selectedKmkCd.Kmk_sub_cd _
                          AndAlso shm.Kmk_cd = selectedKmkCd.Kmk_cd _
                          AndAlso shm.Hj_kmk_cd <> "   " _
                          Select shm
                          Order By shm.Hj_kmk_cd).ToList

            ' The remaining rows with a non-blank sub-code supply the used codes in ascending
            ' order, e.g. "001","002","004"; SaibanHjkmkCd searches this list.
            existHjkmkCdList = New List(Of String)
            For i As Integer = 0 To tmpList.Count - 1 Step 1
                existHjkmkCdList.Add(tmpList(i).Hj_kmk_cd)
            Next i
            ' Published so that later handlers can reach them without this method's locals.
            ' ChkKwdInyo_CheckedChanged and BtnToroku_Click read the main row, while SaibanHjkmkCd
            ' and BtnToroku_Click read the code list.
            BRASession.SetAttribute("NCJ.IF_AB03Knjkmk", mainKmk)
            BRASession.SetAttribute("NCJ.IF_AB03ExistHjkmkCdList", existHjkmkCdList)

            _khnjhTbl = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            ' Create mode: the save button starts disabled, the code comes only from numbering,
            ' and the name box is opened or locked according to what numbering returns.
            If shoriKbn.Equals("1") Then
                BtnToroku.Enabled = False
                Dim recommandHjkmkCd As String = SaibanHjkmkCd()
                Dim kmk_mei As String
                If mainKmk.Kmk_mei Is Nothing Then
                    kmk_mei = String.Empty
                Else
                    kmk_mei = mainKmk.Kmk_mei
                End If
                GrbKnjkmkCdMei.Text = String.Format("[{0}]{1}", mainKmk.Kmk_cd, kmk_mei)
                TxtHjkmkCd.Text = recommandHjkmkCd
                ' The code box is always locked; users change the code only through Chk999Settei,
                ' whose handler renumbers.
                TxtHjkmkCd.Enabled = False
                ' An empty recommendation means all 999 codes are used, so there is nothing to
                ' name.
                If recommandHjkmkCd.Length = 0 Then
                    TxtHjkmkMei.Text = String.Empty
                    TxtHjkmkMei.Enabled = False
                Else
                    ' "999" is recommended only when 001 through 998 are all taken, and its name
                    ' is fixed.
                    If recommandHjkmkCd.Equals("999") Then
                        TxtHjkmkMei.Text = "その他"
                        TxtHjkmkMei.Enabled = False
                        '--倉庫補助科目追加対応--
                    Else
                        TxtHjkmkMei.Text = String.Empty
                        TxtHjkmkMei.Enabled = True
                    End If
                End If
                TxtKwdRomanMei.Text = String.Empty
                TxtKwdRomanMei.BackColor = System.Drawing.SystemColors.Control
                TxtKwdKanaMei.Text = String.Empty
                TxtKwdKanaMei.BackColor = System.Drawing.SystemColors.Control
                ' With no sub-accounts yet, the 999 option is unavailable. A forced "999" is
                ' checked, locked and immediately savable, since its name needs no input. Any
                ' other code leaves the box enabled only while "999" is still unused.
                If existHjkmkCdList.Count = 0 Then
                    Chk999Settei.Checked = False
                    Chk999Settei.Enabled = False
                Else
                    If recommandHjkmkCd.Length = 0 Then
                        Chk999Settei.Checked = False
                        Chk999Settei.Enabled = False
                    ElseIf recommandHjkmkCd.Equals("999") Then
                        Chk999Settei.Checked = True
                        Chk999Settei.Enabled = False
                        BtnToroku.Enabled = True
                    Else
                        If existHjkmkCdList.Contains("999") Then
                            Chk999Settei.Checked = False
                            Chk999Settei.Enabled = False
                        Else
                            Chk999Settei.Checked = False
                            Chk999Settei.Enabled = True
                        End If
                    End If
                End If
                ' Setting this fires ChkKwdInyo_CheckedChanged when the value actually changes,
                ' which copies the main row's keywords into the keyword boxes.
                ChkKwdInyo.Checked = True
                Me.Text = "補助科目の新規作成"
            Else
                ' Edit mode shows the selected row's own code, name and keywords.
                Dim kmk_mei As String
                If mainKmk.Kmk_mei Is Nothing Then
                    kmk_mei = String.Empty
                Else
                    kmk_mei = mainKmk.Kmk_mei
                End If
                GrbKnjkmkCdMei.Text = String.Format("[{0}]{1}", mainKmk.Kmk_cd, kmk_mei)
                TxtHjkmkCd.Text = selectedKmkCd.Hj_kmk_cd
                TxtHjkmkCd.Enabled = False
                If selectedKmkCd.Kmk_mei Is Nothing Then
                    TxtHjkmkMei.Text = String.Empty
                Else
                    TxtHjkmkMei.Text = selectedKmkCd.Kmk_mei
                End If
                ' The names of system-managed rows and of the "999" row stay locked.
                If selectedKmkCd.Systmmng_flg = True Then
                    TxtHjkmkMei.Enabled = False
                Else
                    If String.Equals(selectedKmkCd.Hj_kmk_cd, "999") Then
                        TxtHjkmkMei.Enabled = False
                    Else
                        TxtHjkmkMei.Enabled = True
                    End If
                End If
                If String.Equals(selectedKmkCd.Hj_kmk_cd, "999") Then
                    Chk999Settei.Checked = True
                Else
                    Chk999Settei.Checked = False
                End If
                ' The 999 option never changes in edit mode, because the code is fixed.
                Chk999Settei.Enabled = False
                If selectedKmkCd.Kwd_roman_mei Is Nothing Then
                    TxtKwdRomanMei.Text = String.Empty
                Else
                    TxtKwdRomanMei.Text = selectedKmkCd.Kwd_roman_mei
                End If
                TxtKwdRomanMei.BackColor = System.Drawing.SystemColors.Control
                If selectedKmkCd.Kwd_kana_mei Is Nothing Then
                    TxtKwdKanaMei.Text = String.Empty
                Else
                    TxtKwdKanaMei.Text = selectedKmkCd.Kwd_kana_mei
                End If
                TxtKwdKanaMei.BackColor = System.Drawing.SystemColors.Control
                ' The quote box starts checked only when both keywords equal the main row's. A
                ' Nothing keyword on the main row never matches, since the box text is never
                ' Nothing here.
                If (TxtKwdKanaMei.Text.Equals(mainKmk.Kwd_kana_mei) AndAlso TxtKwdRomanMei.Text.Equals(mainKmk.Kwd_roman_mei)) Then
                    ChkKwdInyo.Checked = True
                Else
                    ' Unchecking fires ChkKwdInyo_CheckedChanged, which clears and unlocks both
                    ' keyword boxes, so the row's own keywords are saved first and written back
                    ' afterwards.
                    Dim kwdRoman As String = TxtKwdRomanMei.Text
                    Dim kwdKana As String = TxtKwdKanaMei.Text
                    ChkKwdInyo.Checked = False
                    TxtKwdRomanMei.Text = kwdRoman
                    TxtKwdKanaMei.Text = kwdKana
                End If
                Me.Text = "補助科目の変更"
                ' Stays disabled until InputValueChanged sees an edit.
                BtnToroku.Enabled = False
            End If

            ' 2011.01.31 Mod Start RNo.6-3-C-039
            If _khnjhTbl.Tndshhiz_flg = True OrElse _khnjhTbl.Jndshhiz_flg = True Then
                '消費税区分を手入力する場合
                pnlZeikubn.Visible = True
            End If
            ' 2011.01.31 Mod End
            '消費税区分セット
            Dim loPlayer As NichijouCommonPLayer = New NichijouCommonPLayer()
            ' Entries come from the collection passed to the constructor.
            Dim zeikubnList As List(Of DisplayItem(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode)) = loPlayer.Create税区分ComboBoxListWithBlank(Me._available税区分CodeCollection)
            '既存の補助科目の消費税区分を選択
            CmbZeikubun.DataSource = zeikubnList
            ' Matches the entry whose code's IDNumber equals the selected row's Shhz_kbn, skipping
            ' entries without a value; if none match, the result is Nothing.
            Dim selectedZeikubn = (From zeikbn As DisplayItem(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode) In zeikubnList Where Not IsNothing(zeikbn.Value) AndAlso zeikbn.Value.IDNumber = selectedKmkCd.Shhz_kbn).FirstOrDefault()
            ' In create mode, a row flagged as tax-modifiable starts on the first entry.
            ' Otherwise, and always in edit mode, the selected row's category is shown.
            If shoriKbn.Equals("1") Then
                If selectedKmkCd.Modifiable_zei_kbn_flg = True Then
                    CmbZeikubun.SelectedIndex = 0
                Else
                    CmbZeikubun.SelectedItem = selectedZeikubn
                End If
            Else
                CmbZeikubun.SelectedItem = selectedZeikubn
            End If

            ' In edit mode the tax panel accepts input only for tax-modifiable rows; in create
            ' mode its enabled state is left as designed.
            If shoriKbn.Equals("2") Then
                If selectedKmkCd.Modifiable_zei_kbn_flg = True Then
                    pnlZeikubn.Enabled = True
                Else
                    pnlZeikubn.Enabled = False
                End If
            End If

            ' Attached only after all initial values are set, so filling the form neither marks it
            ' changed nor enables saving.
            AddHandler TxtHjkmkCd.TextChanged, AddressOf InputValueChanged
            AddHandler Chk999Settei.CheckedChanged, AddressOf InputValueChanged
            AddHandler TxtHjkmkMei.TextChanged, AddressOf InputValueChanged
            AddHandler TxtKwdRomanMei.TextChanged, AddressOf InputValueChanged
            AddHandler TxtKwdKanaMei.TextChanged, AddressOf InputValueChanged
            AddHandler ChkKwdInyo.CheckedChanged, AddressOf InputValueChanged
            AddHandler CmbZeikubun.SelectedIndexChanged, AddressOf InputValueChanged

            ' 2011.01.31 Add Start RNo.6-3-C-039
            RemoveHandler Application.ThreadException, AddressOf ThreadException_ErrHandler
            ' Removing first keeps a single subscription for this form on the application-wide
            ' event. AB03Form_Disposed removes it again, so the static event stops referring to
            ' the form.
            AddHandler Application.ThreadException, AddressOf ThreadException_ErrHandler

            ' orgYomiganaText is the same control as TxtHjkmkMei, so all other code can keep using
            ' TxtHjkmkMei; the substitute starts with the same text.
            orgYomiganaText = Me.TxtHjkmkMei
            sbrYomiganaText = Me.TxtHjkmkMeiSub
            sbrYomiganaText.Text = orgYomiganaText.Text

            ' イベント追加前に削除
            RemoveHandler orgYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
            ' Both boxes share one handler that copies text toward the other; removing first
            ' avoids a second subscription.
            AddHandler orgYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
            RemoveHandler sbrYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
            AddHandler sbrYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged

            ' ふりがなに関するエラーが存在する場合は、エラーが発生しないテキストに切り替える
            If File.Exists(yomiganaErr) Then
                ' フォーカスがあれば代替のテキストに移動する
                If orgYomiganaText.Focused Then
                    ' Focus moves before the original is hidden, so the input point stays on a
                    ' visible name box.
                    sbrYomiganaText.Focus()
                End If

                orgYomiganaText.Visible = False

                ' The substitute takes over the original's font, IME mode, length limit, position,
                ' size, tab order and enabled state, so it fills the same slot, but without a
                ' context menu.
                sbrYomiganaText.ContextMenuStrip = Nothing
                sbrYomiganaText.Font = orgYomiganaText.Font
                sbrYomiganaText.ImeMode = orgYomiganaText.ImeMode
                sbrYomiganaText.MaxLength = orgYomiganaText.MaxLength
                sbrYomiganaText.Location = orgYomiganaText.Location
                sbrYomiganaText.Size = orgYomiganaText.Size
                sbrYomiganaText.TabIndex = orgYomiganaText.TabIndex
                sbrYomiganaText.Enabled = orgYomiganaText.Enabled
                ' Later enable and disable changes on the original are mirrored to the substitute;
                ' this handler is attached only in the fallback case.
                AddHandler orgYomiganaText.EnabledChanged, AddressOf orgYomiganaText_EnabledChanged
            Else
                orgYomiganaText.Visible = True
            End If

            ' Exactly one of the two boxes ends up visible.
            sbrYomiganaText.Visible = Not orgYomiganaText.Visible
            ' 2011.01.31 Add End
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' After disposal, ThreadException_ErrHandler must no longer fire for this instance.
    ''' </summary>
    Private Sub AB03Form_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        ' 2011.01.31 Add Start RNo.6-3-C-039
        RemoveHandler Application.ThreadException, AddressOf ThreadException_ErrHandler
        ' 2011.01.31 Add End
    End Sub

    ''' <summary>
    ''' Checking fills in the fixed "999" row values and turns keyword quoting on. Unchecking
    ''' renumbers through SaibanHjkmkCd, recomputes the name box and this box from the result, then
    ''' turns quoting off, which clears the keyword boxes.
    ''' </summary>
    Private Sub Chk999Settei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk999Settei.CheckedChanged
        Dim recommandHjkmkCd As String
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            If Chk999Settei.Checked = True Then
                TxtHjkmkCd.Text = "999"
                TxtHjkmkMei.Text = "その他"
                TxtHjkmkMei.Enabled = False
                ChkKwdInyo.Checked = True
            Else
                ' Example: used codes "001","003" give "002" and an empty, editable name.
                recommandHjkmkCd = SaibanHjkmkCd()
                TxtHjkmkCd.Text = recommandHjkmkCd
                If recommandHjkmkCd.Length = 0 Then
                    TxtHjkmkMei.Text = String.Empty
                    TxtHjkmkMei.Enabled = False
                    '--倉庫補助科目追加対応--
                Else
                    If recommandHjkmkCd = "999" Then
                        TxtHjkmkMei.Text = "その他"
                        TxtHjkmkMei.Enabled = False
                    Else
                        '--倉庫補助科目追加対応--
                        TxtHjkmkMei.Text = String.Empty
                        TxtHjkmkMei.Enabled = True
                    End If
                    '--倉庫補助科目追加対応--
                End If
                If recommandHjkmkCd.Length = 0 Then
                    Chk999Settei.Checked = False
                    Chk999Settei.Enabled = False
                ElseIf recommandHjkmkCd.Equals("999") Then
                    ' Setting Checked from False here re-enters this handler through its checked
                    ' branch, which fills in the "999" values. Setting it to a value it already
                    ' has raises no event.
                    Chk999Settei.Checked = True
                    Chk999Settei.Enabled = False
                Else
                    Chk999Settei.Checked = False
                    Chk999Settei.Enabled = True
                End If
                ChkKwdInyo.Checked = False
                '--倉庫補助科目追加対応--

            End If
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves to the button first so that Leave handlers, such as the kana box's narrowing and
    ''' truncation, run before the text is read. When validation fails the method exits early, and
    ''' Finally still restores the cursor.
    ''' </summary>
    Private Sub BtnToroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnToroku.Click
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            'Focusを外し変更を反映させる
            BtnToroku.Focus()
            Cursor = Cursors.WaitCursor

            '入力チェック
            Dim prcCont As Boolean = CheckOnBtnTorokuClick()
            If prcCont Then
            Else
                Exit Sub
            End If

            ' The account codes of the new or changed row come from the caller's selected row;
            ' only the sub-code, name, keywords and tax category come from the form.
            Dim selectedKmkCd As T002_knjkmk = DirectCast(BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk"), T002_knjkmk)
            Dim shoriKbn As String = BRASession.GetAttribute("NCJ.IF_ShoriKbn").ToString

            Dim newKmkCd As T002_knjkmk = DirectCast(BRASession.GetAttribute("NCJ.IF_AB03Knjkmk"), T002_knjkmk)
            Dim existHjkmkCdList As List(Of String) = DirectCast(BRASession.GetAttribute("NCJ.IF_AB03ExistHjkmkCdList"), List(Of String))

            '画面の入力をTableにセットする

            Dim AB03FLayer As New Flayer.AB03FLayer

            Dim hj_kmk As New T002_knjkmk
            hj_kmk.Kmk_main_cd = selectedKmkCd.Kmk_main_cd
            hj_kmk.Kmk_sub_cd = selectedKmkCd.Kmk_sub_cd
            hj_kmk.Kmk_cd = selectedKmkCd.Kmk_cd

            ' Values are trimmed before saving, and the same trimmed code is added to the
            ' used-code list below.
            hj_kmk.Hj_kmk_cd = NXStringUtil.Trim(TxtHjkmkCd.Text)
            hj_kmk.Kmk_mei = NXStringUtil.Trim(TxtHjkmkMei.Text)
            hj_kmk.Kwd_roman_mei = NXStringUtil.Trim(TxtKwdRomanMei.Text)
            hj_kmk.Kwd_kana_mei = NXStringUtil.Trim(TxtKwdKanaMei.Text)
            ' Shhz_kbn stays Nothing both when nothing is selected and when the selected entry has
            ' no code value.
            If IsNothing(CmbZeikubun.SelectedItem) Then
                hj_kmk.Shhz_kbn = Nothing
            Else
                Dim zei As DisplayItem(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode) = TryCast(CmbZeikubun.SelectedItem, DisplayItem(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode))
                If IsNothing(zei.Value) Then
                    hj_kmk.Shhz_kbn = Nothing
                Else
                    hj_kmk.Shhz_kbn = zei.Value.IDNumber
                End If
            End If
            Try
                ' An application exception from the write is shown as a message and closes the
                ' form without writing NCJ.IF_CloseKbn or clearing the change flag. Other
                ' exceptions reach the outer catches.
                AB03FLayer.UpdateHjkmk(shoriKbn, hj_kmk)
            Catch e1 As BRAApplicationException
                BRAMsgBox.Show(Me, e1.MessageID, e1.GetMessageArgs)
                Me.Close()
                Exit Sub
            End Try
            ' After a create, the new code joins the used list, which is stored back. The form
            ' then resets for the next code under the same rules as Load's create branch, and the
            ' window stays open.
            If shoriKbn.Equals("1") Then
                BtnToroku.Enabled = False
                existHjkmkCdList.Add(NXStringUtil.Trim(TxtHjkmkCd.Text))
                ' This "1" stays in the session even if the user later closes without saving,
                ' because BtnClose_Click writes back the value it read.
                BRASession.SetAttribute("NCJ.IF_CloseKbn", "1")
                BRASession.SetAttribute("NCJ.IF_AB03ExistHjkmkCdList", existHjkmkCdList)
                BRASession.SetAttribute("NCJ.IF_FocusedKmk", hj_kmk)
                ' Example: if "003" was just saved with "001","002" already used, the list now
                ' holds all three and the next recommendation is "004".
                Dim recommandHjkmkCd As String = SaibanHjkmkCd()
                Dim kmk_mei As String
                If newKmkCd.Kmk_mei Is Nothing Then
                    kmk_mei = String.Empty
                Else
                    kmk_mei = newKmkCd.Kmk_mei
                End If
                GrbKnjkmkCdMei.Text = String.Format("[{0}]{1}", newKmkCd.Kmk_cd, kmk_mei)
                TxtHjkmkCd.Text = recommandHjkmkCd
                If recommandHjkmkCd.Length = 0 Then
                    TxtHjkmkMei.Text = String.Empty
                    TxtHjkmkMei.Enabled = False
                    '--倉庫補助科目追加対応--
                Else
                    If recommandHjkmkCd.Equals("999") Then
                        TxtHjkmkMei.Text = "その他"
                        TxtHjkmkMei.Enabled = False
                        '--倉庫補助科目追加対応--
                    Else
                        TxtHjkmkMei.Text = String.Empty
                        TxtHjkmkMei.Enabled = True
                    End If
                End If
                If existHjkmkCdList.Count = 0 Then
                    Chk999Settei.Checked = False
                    Chk999Settei.Enabled = False
                Else
                    If recommandHjkmkCd.Length = 0 Then
                        Chk999Settei.Checked = False
                        Chk999Settei.Enabled = False
                    ElseIf recommandHjkmkCd.Equals("999") Then
                        Chk999Settei.Checked = True
                        Chk999Settei.Enabled = False
                        BtnToroku.Enabled = True
                    Else
                        If existHjkmkCdList.Contains("999") Then
                            Chk999Settei.Checked = False
                            Chk999Settei.Enabled = False
                        Else
                            Chk999Settei.Checked = False
                            Chk999Settei.Enabled = True
                        End If
                    End If
                End If

                '2010.07.14 K7001対応 主科目キーワードも初期表示にする start
                ChkKwdInyo.Checked = True
                'キーワード初期表示
                If newKmkCd.Kwd_roman_mei Is Nothing Then
                    TxtKwdRomanMei.Text = String.Empty
                Else
                    ' The box is locked only when the main row has a keyword; a Nothing keyword
                    ' leaves the box empty and its enabled state unchanged.
                    TxtKwdRomanMei.Text = newKmkCd.Kwd_roman_mei
                    TxtKwdRomanMei.Enabled = False
                End If
                If newKmkCd.Kwd_kana_mei Is Nothing Then
                    TxtKwdKanaMei.Text = String.Empty
                Else
                    TxtKwdKanaMei.Text = newKmkCd.Kwd_kana_mei
                    TxtKwdKanaMei.Enabled = False
                End If
                '2010.07.14 K7001対応 主科目キーワードも初期表示にする end

                Me.Text = "補助科目の新規作成"
                ' Cleared last, because resetting the fields above fires InputValueChanged and
                ' sets it again.
                _hasChanged = False
                '変更を登録したらCloseKbnを1にし、親画面を最新の状態にする
            Else
                ' In edit mode a single save ends the dialog.
                BRASession.SetAttribute("NCJ.IF_CloseKbn", "1")
                BRASession.SetAttribute("NCJ.IF_FocusedKmk", hj_kmk)
                _hasChanged = False
                Me.Close()
            End If

        Catch ex As BRASystemException
            'sqlException等発生時にエラーメッセージを表示
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            Cursor = Cursors.Default
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub


    ''' <summary>
    ''' Closing writes back NCJ.IF_CloseKbn, defaulting to "2" when it is absent, offers to save
    ''' unsaved input, and clears this dialog's two session entries.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            Dim shoriKbn As String = BRASession.GetAttribute("NCJ.IF_ShoriKbn").ToString
            Dim closeKbn As String
            If BRASession.GetAttribute("NCJ.IF_CloseKbn") Is Nothing Then
                closeKbn = "2"
            Else
                closeKbn = BRASession.GetAttribute("NCJ.IF_CloseKbn").ToString
            End If

            If _hasChanged Then
                ' On Yes, the save runs with Nothing arguments. In edit mode a successful save has
                ' already closed the form, and the code still continues to the removals and Close
                ' below.
                Dim ans As DialogResult = BRAMsgBox.Show(Me, "AZM002I")
                If ans = Windows.Forms.DialogResult.Yes Then
                    BtnToroku_Click(Nothing, Nothing)
                    ' The save did not complete, so the dialog stays open with the input.
                    If _hasChanged Then
                        Exit Sub
                    End If
                Else
                    ' On No, the input is discarded and the value read above is kept.
                    BRASession.SetAttribute("NCJ.IF_CloseKbn", closeKbn)
                End If
            Else
                BRASession.SetAttribute("NCJ.IF_CloseKbn", closeKbn)
            End If
            BRASession.RemoveAttribute("NCJ.IF_AB03Knjkmk")
            BRASession.RemoveAttribute("NCJ.IF_AB03ExistHjkmkCdList")
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the IME mode of whichever keyword or name box is active. The name box switches
    ''' between Hiragana and Alpha, the roman box between Alpha and Hiragana, and the kana box
    ''' between half-width Katakana and Alpha; any other active control is left alone.
    ''' </summary>
    Private Sub BtnKanji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKanji.Click
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            If Me.ActiveControl Is TxtHjkmkMei Then
                If TxtHjkmkMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana Then
                    TxtHjkmkMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
                Else
                    TxtHjkmkMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                End If
            ElseIf Me.ActiveControl Is TxtKwdRomanMei Then
                If TxtKwdRomanMei.ImeMode = System.Windows.Forms.ImeMode.Alpha Then
                    TxtKwdRomanMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                Else
                    TxtKwdRomanMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
                End If
            ElseIf Me.ActiveControl Is TxtKwdKanaMei Then
                If TxtKwdKanaMei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf Then
                    TxtKwdKanaMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
                Else
                    TxtKwdKanaMei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Logging only; TxtHjkmkMei_GotFocus also calls it.
    ''' </summary>
    Private Sub TxtHjkmkMei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHjkmkMei.Enter
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TxtHjkmkMei_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHjkmkMei.GotFocus
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            TxtHjkmkMei_Enter(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving always restores the Hiragana mode that BtnKanji_Click may have switched away from.
    ''' </summary>
    Private Sub TxtHjkmkMei_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHjkmkMei.Leave
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            If TxtHjkmkMei.ImeMode <> System.Windows.Forms.ImeMode.Hiragana Then
                TxtHjkmkMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Clearing the name clears the keywords only while quoting is off; while it is on, the
    ''' keywords come from the main row.
    ''' </summary>
    Private Sub TxtHjkmkMei_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHjkmkMei.TextChanged
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Dim hjMeiTrimmed As String
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            '補助科目名称がクリアされた場合にキーワードをクリアする
            hjMeiTrimmed = NXStringUtil.Trim(TxtHjkmkMei.Text)

            If ChkKwdInyo.Checked Then
                '主科目キーワードを引用する場合は、何もしない
                Return
            End If

            If hjMeiTrimmed.Length = 0 Then
                TxtKwdRomanMei.Text = String.Empty
                TxtKwdKanaMei.Text = String.Empty

                'ふりがなコントロールの選択文字列をクリア
                _lastCaptured = String.Empty
            End If


        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The kana box turns white only when it is editable, and its text is narrowed to half-width on
    ''' entry.
    ''' </summary>
    Private Sub TxtKwdKanaMei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwdKanaMei.Enter
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            If Not ChkKwdInyo.Checked Then
                TxtKwdKanaMei.BackColor = System.Drawing.SystemColors.Window
            End If
            TxtKwdKanaMei.Text = StrConv(TxtKwdKanaMei.Text, VbStrConv.Narrow)
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TxtKwdKanaMei_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwdKanaMei.GotFocus
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            TxtKwdKanaMei_Enter(sender, e)

        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the grey background and half-width Katakana mode, narrows the text again and cuts
    ''' it to MaxLength, because narrowing can lengthen text. For example, "ガギ" becomes "ｶﾞｷﾞ",
    ''' growing from 2 to 4 characters, so with MaxLength 3 the box keeps "ｶﾞｷ".
    ''' </summary>
    Private Sub TxtKwdKanaMei_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwdKanaMei.Leave
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Dim kana As String
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            TxtKwdKanaMei.BackColor = System.Drawing.SystemColors.Control
            If TxtKwdKanaMei.ImeMode <> System.Windows.Forms.ImeMode.KatakanaHalf Then
                TxtKwdKanaMei.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
            End If
            kana = StrConv(TxtKwdKanaMei.Text, VbStrConv.Narrow)
            If kana.Length > TxtKwdKanaMei.MaxLength Then
                kana = kana.Substring(0, TxtKwdKanaMei.MaxLength)
            End If
            TxtKwdKanaMei.Text = kana

        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The roman box turns white only when it is editable.
    ''' </summary>
    Private Sub TxtKwdRomanMei_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwdRomanMei.Enter
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            If Not ChkKwdInyo.Checked Then
                TxtKwdRomanMei.BackColor = System.Drawing.SystemColors.Window
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Gaining focus applies the same background rule as entering.
    ''' </summary>
    Private Sub TxtKwdRomanMei_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwdRomanMei.GotFocus
        TxtKwdRomanMei_Enter(sender, e)
    End Sub

    ''' <summary>
    ''' Restores the grey background and the Alpha IME mode that BtnKanji_Click may have changed.
    ''' </summary>
    Private Sub TxtKwdRomanMei_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKwdRomanMei.Leave
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)
            TxtKwdRomanMei.BackColor = System.Drawing.SystemColors.Control
            If TxtKwdRomanMei.ImeMode <> System.Windows.Forms.ImeMode.Alpha Then
                TxtKwdRomanMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Checking copies each non-Nothing keyword of the main row from the session and locks that
    ''' box; unchecking clears and unlocks both boxes. Load, Chk999Settei_CheckedChanged and
    ''' BtnToroku_Click all trigger it by setting the box.
    ''' </summary>
    Private Sub ChkKwdInyo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkKwdInyo.CheckedChanged
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            Dim newKmkCd As T002_knjkmk = DirectCast(BRASession.GetAttribute("NCJ.IF_AB03Knjkmk"), T002_knjkmk)
            If ChkKwdInyo.Checked Then
                If newKmkCd.Kwd_roman_mei Is Nothing Then
                    TxtKwdRomanMei.Text = String.Empty
                Else
                    TxtKwdRomanMei.Text = newKmkCd.Kwd_roman_mei
                    TxtKwdRomanMei.Enabled = False
                End If
                If newKmkCd.Kwd_kana_mei Is Nothing Then
                    TxtKwdKanaMei.Text = String.Empty
                Else
                    TxtKwdKanaMei.Text = newKmkCd.Kwd_kana_mei
                    TxtKwdKanaMei.Enabled = False
                End If
            Else
                TxtKwdRomanMei.Text = String.Empty
                TxtKwdRomanMei.Enabled = True
                TxtKwdKanaMei.Text = String.Empty
                TxtKwdKanaMei.Enabled = True
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the newly captured reading to the kana keyword and its roman form to the roman
    ''' keyword, but only while quoting is off.
    ''' </summary>
    Private Sub TxtHjkmkMei_YomiganaChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtHjkmkMei.YomiganaChanged
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            If ChkKwdInyo.Checked Then
                '主科目キーワードを引用する場合は、何もしない
                Return
            End If

            ' The same path as the field.
            Dim yomiganaErr As String = UserInfo.UserDirPath & "\SYS\CONF\Yomigana.err"

            ' An existing marker means a failure was recorded, and capture stays off while the
            ' file exists.
            If File.Exists(yomiganaErr) Then
                Exit Sub
            End If

            ' The marker is created before the capture is read and deleted only after success, so
            ' an exception in between leaves it in place for the next Load to switch to the
            ' substitute box.
            File.Create(yomiganaErr).Close()

            Dim s As String
            Try
                ' Takes only what was captured since the last event: with a previous capture of 3
                ' characters and a current one of 5, s is the last 2. When the current capture is
                ' shorter than the previous one, Substring throws and the whole capture is used.
                s = TxtHjkmkMei.TextCaptured.Substring(_lastCaptured.Length)
            Catch ex As Exception
                s = TxtHjkmkMei.TextCaptured.Substring(0)
            End Try

            ' Appending happens only when s passes the NXStringUtil character test with this flag.
            ' The trimmed existing keyword plus s is then cut to the box's MaxLength.
            Dim isKatakana As Boolean = NXStringUtil.Consist(s, 32768)
            If isKatakana Then
                Dim k As String = NXStringUtil.Trim(TxtKwdKanaMei.Text) & s

                If k.Length > TxtKwdKanaMei.MaxLength Then
                    TxtKwdKanaMei.Text = k.Substring(0, TxtKwdKanaMei.MaxLength)
                Else
                    TxtKwdKanaMei.Text = k
                End If

                ' The roman keyword grows by the IMECommon.GetRoman form of the same piece and is
                ' cut the same way.
                Dim m As String = NXStringUtil.Trim(TxtKwdRomanMei.Text) & IMECommon.GetRoman(s)

                If m.Length > TxtKwdRomanMei.MaxLength Then
                    TxtKwdRomanMei.Text = m.Substring(0, TxtKwdRomanMei.MaxLength)
                Else
                    TxtKwdRomanMei.Text = m
                End If
            End If

            ' Remembered as the base for the next event, whether or not s was appended.
            _lastCaptured = TxtHjkmkMei.TextCaptured
            If File.Exists(yomiganaErr) Then
                File.Delete(yomiganaErr)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the seven controls wired in Load; it marks the form changed and enables saving.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            _hasChanged = True
            BtnToroku.Enabled = True
        Catch ex As Exception
            _logger.WriteErrorLog(mtdNam, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the lowest free three-digit sub-code from the session's used-code list, so Load,
    ''' BtnToroku_Click and the 999 handler all number the same way.
    ''' </summary>
    Private Function SaibanHjkmkCd() As String
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            Dim ExistHjkmkCdList As List(Of String) = DirectCast(BRASession.GetAttribute("NCJ.IF_AB03ExistHjkmkCdList"), List(Of String))
            Dim newHjkmkCd As String = String.Empty
            Dim hjkmkCd As String
            ' No used codes gives "001". With 999 used codes every code is taken, so the result is
            ' empty, which callers treat as nothing left to create.
            If ExistHjkmkCdList.Count = 0 Then
                newHjkmkCd = "001"
            ElseIf ExistHjkmkCdList.Count = 999 Then
                newHjkmkCd = String.Empty
            Else
                ' Scans 1 to 999 in ascending order; with "001","002","004" used, 3 pads to "003",
                ' which is returned. If the scan finds no free code, the result stays empty.
                For hjkmkId As Integer = 1 To 999
                    hjkmkCd = hjkmkId.ToString.PadLeft(3, ZERO)
                    If Not ExistHjkmkCdList.Contains(hjkmkCd) Then
                        newHjkmkCd = hjkmkCd
                        Exit For
                    End If
                Next
            End If
            Return newHjkmkCd
        Catch ex As Exception
            ' Rethrows so that the callers' catches log and report the error.
            Throw
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Runs the save checks in order; the first failure shows its message and returns False, so the
    ''' caller simply exits.
    ''' </summary>
    Private Function CheckOnBtnTorokuClick() As Boolean
        Dim mtdNam As String = Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(mtdNam, "METHOD_START", Nothing, Nothing)

            '科目コード未入力
            Dim hjkmkCd As String = NXStringUtil.Trim(TxtHjkmkCd.Text)
            ' The code box is locked, so an empty code means numbering found nothing; no focus
            ' move is made.
            If hjkmkCd.Length = 0 Then
                BRAMsgBox.Show(Me, "ABM005E")
                Return False
            End If
            '補助科目名称未入力
            Dim hjkmkMei As String = NXStringUtil.Trim(TxtHjkmkMei.Text)
            If hjkmkMei.Length = 0 Then
                BRAMsgBox.Show(Me, "AZM000E", New String() {"補助科目名称"})
                TxtHjkmkMei.Focus()
                Return False
            End If
            '使用不可文字を入力していないか
            Dim useNotAvailable As Boolean = NXStringUtil.Contain(hjkmkMei, 131072)
            ' NXStringUtil.Contain with this flag rejects the name when it finds a character from
            ' that class.
            If useNotAvailable Then
                BRAMsgBox.Show(Me, "AZM022E")
                TxtHjkmkMei.Focus()
                Return False
            End If

            Dim selectedKmkCd As T002_knjkmk = DirectCast(BRASession.GetAttribute("NCJ.IF_AB01SelectedKmk"), T002_knjkmk)

            Dim AB03FLayer As New Flayer.AB03FLayer
            ' Asks the layer whether the name already exists under the same three account codes,
            ' passing the sub-code as well; True blocks the save.
            Dim exists As Boolean = AB03FLayer.CheckHjkmkMei(selectedKmkCd.Kmk_main_cd, selectedKmkCd.Kmk_sub_cd, selectedKmkCd.Kmk_cd, hjkmkCd, hjkmkMei)
            If exists Then
                BRAMsgBox.Show(Me, "ABM004E")
                TxtHjkmkMei.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Exceptions pass to the catches in BtnToroku_Click.
            Throw
        Finally
            _logger.WriteInfoLog(mtdNam, "METHOD_END", Nothing, Nothing)

        End Try
    End Function

    ''' <summary>
    ''' Application-wide handler for UI-thread exceptions. It only records the marker, and only for
    ''' exceptions whose stack trace mentions "Yomigana". While a handler is attached, WinForms does
    ''' not show its default error dialog for these exceptions.
    ''' </summary>
    Private Sub ThreadException_ErrHandler(ByVal sender As System.Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

        ' An existing marker is left as it is.
        If File.Exists(yomiganaErr) Then
            Exit Sub
        End If

        If e.Exception.StackTrace.IndexOf("Yomigana") <> -1 Then
            File.Create(yomiganaErr).Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the substitute's enabled state equal to TxtHjkmkMei's, which Load and the 999 handling
    ''' lock and unlock.
    ''' </summary>
    Private Sub orgYomiganaText_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs)
        sbrYomiganaText.Enabled = orgYomiganaText.Enabled
    End Sub

    ''' <summary>
    ''' Text typed into either box is copied to the other, so validation and saving, which read
    ''' TxtHjkmkMei, see what was entered in the substitute.
    ''' </summary>
    Private Sub orgYomiganaText_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If (TryCast(sender, TextBox)).Equals(orgYomiganaText) Then
            sbrYomiganaText.Text = orgYomiganaText.Text
        Else
            orgYomiganaText.Text = sbrYomiganaText.Text
        End If
    End Sub
End Class
End Namespace
