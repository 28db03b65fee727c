' Runs a dialog that collects the details for a new statement file: owner name and its reading,
' member number, fiscal year, industry and two side-business options. When the dialog opens, the
' connection briefly points at the template file to fill the industry list and header defaults,
' then returns to the previous connection. Editing any input enables Register. Register validates
' the inputs, puts some of them in the session and shows the guidance dialog AA02. Only when the
' session flag IF_ButtonKbnFlag is true afterwards does it copy the template, write the index row
' and header, update the user XML and reopen the new file. A pair of name boxes and the marker
' file Yomigana.err choose between a reading-capturing name box and a plain fallback box.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
''' <summary>
''' 決算書新規作成画面クラス
''' </summary>
''' <remarks></remarks>
Partial Public Class AA03Form
    Inherits BRABusinessBaseForm

#Region "□クラス変数宣言"
    ''' <summary>
    ''' Log entries carry this class's name, taken by reflection so it follows the class.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>決算書ヘッダ情報テーブルオブジェクト</summary>
    Private _khnjhTbl As New T000_khnjh
    '区分データテーブル
    Private _cdList As List(Of T006_cd)
    'バージョン
    Private _lblVersion As String
    ''' <summary>BRAユーザーマスタXMLデータリスト</summary>
    Private _xmlList As UserXmlList

    ''' <summary>
    ''' Holds the value of UserInfo.SdfFilePath from before OpenTmpSdf swapped in the template path;
    ''' CloseTmpSdf writes it back.
    ''' </summary>
    Private _connStr As String
    ''' <summary>
    ''' Records whether the connection was open before OpenTmpSdf; CloseTmpSdf reconnects only when
    ''' this was Open.
    ''' </summary>
    Private _connState As System.Data.ConnectionState

    ''' <summary>氏名キャプチャータイミング管理用</summary>
    Private _lastCaptured As String = String.Empty

    ''' <summary>
    ''' Marker file under the user directory. If it exists at Load, the plain fallback box replaces
    ''' the reading-capturing one. ThreadException_ErrHandler creates it, and the YomiganaChanged
    ''' handler creates and removes it around each capture.
    ''' </summary>
    Private yomiganaErr As String = UserInfo.UserDirPath & "\SYS\CONF\Yomigana.err"

    ''' <summary>業種コンボボックスの前回選択インデックス</summary>
    Private _Pre_CmbModeHenshu_Value As Integer = 0
#End Region

    ''' <summary>
    ''' If validation fails the handler returns early. Everything after the guidance dialog depends
    ''' on the session flag IF_ButtonKbnFlag, which is read once the dialog closes. When that flag
    ''' is false the form stays open. Exceptions are logged and passed to BRAExceptionHandler, and
    ''' the guidance form is disposed in Finally on every path.
    ''' </summary>
    Private Sub AA03Form_ClickBtnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnEnter
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim fmAA02 As New AA02Form
        Dim khnjhFlayer As New AA03FLayer
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            '登録可否チェックメソッド実行
            Dim checkflg As Boolean = CheckOnBtnTorokuClick()
            If checkflg = False Then
                Exit Sub
            End If

            ' Year, owner name and industry text go into the session before the modal guidance
            ' dialog opens.
            BRASession.SetAttribute("NCJ.IF_KaikNend", TxtKaikNend.Text) '会計年度セッション生成
            BRASession.SetAttribute("NCJ.IF_JgynusiMei", TxtJgynusiMei.Text) '事業主名セッション生成
            BRASession.SetAttribute("NCJ.IF_GyshMei", CmbGysh.Text) '業種名セッション生成
            fmAA02.TopMost = True
            fmAA02.ShowDialog()   'ガイダンス表示

            'ここにできあがったSDFファイルを使い、残りの処理を実施

            ' --------------------------------------------------
            '  SDFファイル処理終了処理1(確定)
            ' --------------------------------------------------
            Dim comLayer As New SdfFileCommonFLayer()
            ' The current SDF file is finalized under screen id AA03 whether or not
            ' IF_ButtonKbnFlag turns out true below.
            comLayer.FinalizeKkSdfFile("AA03")
            ' --------------------------------------------------

            BRASession.SetAttribute("NCJ.NCJ_IF_NEWERSDFDATA_FLG", False)

            Dim dtNow As DateTime = DateTime.Now
            Dim bollen As Boolean
            ' This is read after ShowDialog returns, so it holds whatever the session contained
            ' once the guidance dialog closed.
            bollen = BRASession.GetAttribute("NCJ.IF_ButtonKbnFlag")
            If bollen = True Then
                Dim strHozonsaki As String = BRASession.GetAttribute("NCJ.IF_HozonSaki")
                Dim strFileName As String = BRASession.GetAttribute("NCJ.IF_FileName")

                Dim xmlList As UserXmlList = BRAUserXml.GetUserXml()
                Dim strFrom As String = xmlList.TemplateFilePath
                ' The target is the user directory, then the work folder, then the session file
                ' name. For example, work folder \WORK and name a.sdf give UserDirPath\WORK\a.sdf.
                Dim strTo As String = UserInfo.UserDirPath & xmlList.WorkFolder & "\" & strFileName
                'SDFファイルコピー処理
                If Not NichijouCommon.CopyFile(Me, strFrom, strTo, True) Then
                    'メッセージ出力:SDFファイルのコピーに失敗しました。
                    _logger.WriteErrorLog(sMethodName, Nothing, "AZM053E", New String() {strFrom, strTo})
                    ' On a failed copy the error is logged and the handler stops before any
                    ' UserInfo path is changed.
                    Exit Sub
                End If
                ' Both UserInfo paths are set to the copy before GetConnection is called. This is
                ' the same order OpenTmpSdf and CloseTmpSdf follow when switching files.
                UserInfo.KkSdfFilePath = strTo
                UserInfo.SdfFilePath = strTo

                DBConnection.GetConnection()

                ' --------------------------------------------------
                '  SDFファイル処理初期処理(作成)
                ' --------------------------------------------------
                comLayer = New SdfFileCommonFLayer()
                ' --------------------------------------------------
                'インデックステーブルの挿入処理
                Dim idx As New T500_idx

                ' Index fields come from the trimmed inputs. The industry value only gets a right
                ' trim, because the combo values are space padded (see Load).
                idx.Kain_no = NXStringUtil.Trim(TxtKainNo.Text)
                idx.Jgynusi_mei = NXStringUtil.Trim(TxtJgynusiMei.Text)
                idx.Gysh_kbn = RTrim(CmbGysh.SelectedValue)
                idx.Kaik_nend = TxtKaikNend.Text
                idx.Update_date = dtNow

                '相対パスで保存
                If strHozonsaki.EndsWith("\") Then
                    ' Folder and file are joined with exactly one backslash, so "work\" + "a.sdf"
                    ' and "work" + "a.sdf" both give "work\a.sdf".
                    idx.Trkm_mei = strHozonsaki & strFileName
                Else
                    idx.Trkm_mei = strHozonsaki & "\" & strFileName
                End If
                ' The joined absolute name is stored as a master-relative path; OpenKkSdfFile
                ' below rebuilds the absolute one with GetMasterAbsolutePath.
                idx.Trkm_mei = comLayer.GetMasterRelativePath(idx.Trkm_mei, True)
                ' Radio 1 maps to False and radio 2 to True. When the industry handler has cleared
                ' both radios (values 8 and 9), neither branch runs and the flag keeps the new
                ' object's default.
                If RdiFdsnchntikngFlg1.Checked = True Then
                    idx.Fdsnchntikng_flg = False
                ElseIf RdiFdsnchntikngFlg2.Checked = True Then
                    idx.Fdsnchntikng_flg = True
                End If
                If RdiNogykngFlg1.Checked = True Then
                    idx.Nogykng_flg = False
                ElseIf RdiNogykngFlg2.Checked = True Then
                    idx.Nogykng_flg = True
                End If
                idx.Ssyswkdnpy_no = Nothing
                idx.File_mei = strFileName
                ' GetVersion must run here because it fills _lblVersion, which feeds both the
                ' index Ver_cd and the header Seir_no.
                GetVersion()
                idx.Ver_cd = Me._lblVersion
                idx.Sishksn_date = dtNow
                idx.Sishksnusr_mei = UserInfo.UserId
                ' A new file starts with change count 0, and its creation date equals the update
                ' stamp dtNow.
                idx.Ksn_cnt = 0
                comLayer = New SdfFileCommonFLayer
                ' The inserted idx is kept in the session, and the same object is passed to
                ' CloseKkSdfFile and OpenKkSdfFile below.
                comLayer.InsertT500Idx("AA03", idx)
                BRASession.SetAttribute("NCJ.IF_IdxTbl", idx)

                '決算書ヘッダー情報テーブルオブジェクトにデータをセット

                Me._khnjhTbl.Jgysho_mei = NXStringUtil.Trim(TxtJgyshoMei.Text)
                ' _khnjhTbl was loaded from the template in Load. Only the fields assigned here
                ' are overwritten; every other field keeps the template's value.
                Me._khnjhTbl.Jgynusi_mei = NXStringUtil.Trim(TxtJgynusiMei.Text)
                Me._khnjhTbl.Jgynusi_kana = NXStringUtil.Trim(TxtJgynusiKana.Text)
                Me._khnjhTbl.Kain_no = NXStringUtil.Trim(TxtKainNo.Text)
                Me._khnjhTbl.Seir_no = Me._lblVersion
                Me._khnjhTbl.Gysh_kbn = RTrim(CmbGysh.SelectedValue)
                ' Uses the same radio mapping as the index. When the industry is 8 or 9 and a pair
                ' is fully unchecked, the template's value stays in place.
                If RdiFdsnchntikngFlg1.Checked = True Then
                    Me._khnjhTbl.Fdsnchntikng_flg = False
                ElseIf RdiFdsnchntikngFlg2.Checked = True Then
                    Me._khnjhTbl.Fdsnchntikng_flg = True
                End If

                If RdiNogykngFlg1.Checked = True Then
                    Me._khnjhTbl.Nogykng_flg = False
                ElseIf RdiNogykngFlg2.Checked = True Then
                    Me._khnjhTbl.Nogykng_flg = True
                End If

                ' The fiscal period is the whole calendar year entered. For 2020 this builds
                ' "1/1/2020 00:00:00" and "12/31/2020 00:00:00", both read with DateTime.Parse.
                Dim strKaikkknstrDate As String = "1/1/" + NXStringUtil.Trim(TxtKaikNend.Text) + " 00:00:00"
                Dim dtKaikkknstrDate As DateTime = DateTime.Parse(strKaikkknstrDate)
                Me._khnjhTbl.Kaikkknstr_date = dtKaikkknstrDate
                Dim strKaikkknendDate As String = "12/31/" + NXStringUtil.Trim(TxtKaikNend.Text) + " 00:00:00"
                Dim dtKaikkknendDate As DateTime = DateTime.Parse(strKaikkknendDate)
                Me._khnjhTbl.Kaikkknend_date = dtKaikkknendDate
                Me._khnjhTbl.Data_kbn = 2 '受領データ区分
                Me._khnjhTbl.Kaik_nend = TxtKaikNend.Text
                Me._khnjhTbl.Sishksnusr_mei = UserInfo.UserId

                '決算書ヘッダー情報テーブルの更新処理
                khnjhFlayer.UpdateKhnjh(Me._khnjhTbl)

                '仕訳辞書テーブルの更新処理
                If Me._khnjhTbl.Kaik_nend >= 2019 Then
                    ' The journal example table is updated only when the header's Kaik_nend is
                    ' 2019 or later.
                    Dim layer As New NichijouCommonFLayer
                    layer.UpdateShiwakeJirei()
                End If

                UserInfo.PrintMyNumberItems = Nothing

                BRASession.SetAttribute("NCJ.IF_KhnjhTbl", Me._khnjhTbl)
                '更新フラグセッション生成
                BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)

                ' ユーザーXML更新
                If Mid(strHozonsaki, Len(strHozonsaki), 1).Equals("\") = True Then
                    ' Uses the same single-backslash join as Trkm_mei, but the user XML keeps the
                    ' absolute path rather than the relative one.
                    xmlList.SdffileOpenPath = strHozonsaki & strFileName
                Else
                    xmlList.SdffileOpenPath = strHozonsaki & "\" & strFileName
                End If
                ' The user XML is saved before the SDF file is closed and reopened. The close uses
                ' the inserted idx and the header, and the reopen receives both the relative and
                ' absolute paths of the new file.
                BRAUserXml.SetUserXml(xmlList)

                ' --------------------------------------------------
                '  SDFファイル処理終了処理2(閉じる)
                ' --------------------------------------------------
                comLayer.CloseKkSdfFile("AA03", idx, Me._khnjhTbl, False)
                ' --------------------------------------------------
                ' --------------------------------------------------
                '  SDFファイルを開く
                ' --------------------------------------------------
                comLayer.OpenKkSdfFile("AA03", idx.Trkm_mei, comLayer.GetMasterAbsolutePath(idx.Trkm_mei), idx.File_mei, Nothing)
                ' --------------------------------------------------

                BtnEnter.Enabled = False

                Me.Cursor = Cursors.Default

                ' The form closes only on this path. If the flag was false, the user stays on the
                ' form with Register still enabled.
                Me.Close()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            fmAA02.Dispose()
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' ｢-資料作成釦-｣ｷｬﾝｾﾙｷｰと一緒
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AA03Form_ClickBtnEsc(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnEsc
        ' When Register is enabled, the user is asked AZM037I. Yes runs Register and returns.
        ' Cancel returns and keeps the form open. Any other answer sets the HA01 update flag to
        ' False, then falls through to clearing the session keys and closing.
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            '登録釦が有効な場合
            If BtnEnter.Enabled Then
                Dim dlgResult As DialogResult
                '確認メッセージ表示
                dlgResult = BRAMsgBox.Show(Me, "AZM037I", New String() {})
                If dlgResult = System.Windows.Forms.DialogResult.Yes Then   '一覧へボタン押下
                    '登録釦クリック
                    AA03Form_ClickBtnEnter(sender, e)
                    ' Register closes the form only after a successful run, so if its validation
                    ' fails the form remains open here.
                    Exit Sub
                ElseIf dlgResult = System.Windows.Forms.DialogResult.Cancel Then
                    'キャンセルボタン押下の場合、終了する
                    Exit Sub
                Else
                    '更新フラグセッション生成
                    BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", False)
                End If
            End If
            'セッション削除
            BRASession.RemoveAttribute("NCJ.IF_GamenID")
            ' These session keys are removed on every exit through this path, including the ones
            ' Register set before showing the guidance dialog.
            BRASession.RemoveAttribute("NCJ.IF_HozonSaki")
            BRASession.RemoveAttribute("NCJ.IF_FileName")
            BRASession.RemoveAttribute("NCJ.IF_KaikNend")
            BRASession.RemoveAttribute("NCJ.IF_JgynusiMei")
            BRASession.RemoveAttribute("NCJ.IF_GyshMei")
            BRASession.RemoveAttribute("NCJ.IF_ButtonKbnFlag")
            ' Register is disabled here only if no input event has fired since Load. In that case
            ' the HA01 update flag is set to True before closing.
            If Not BtnEnter.Enabled Then
                BRASession.SetAttribute("NCJ.IF_HA01_Kousin_Flg", True)
            End If
            Me.Close()                  '画面終了
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2キー押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AA03Form_ClickBtnF2(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF2
        ' F2 is the only function key Load enables. It toggles the name box's IME between Hiragana
        ' and Alpha, and does nothing while any other control is active.
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            ' 事業主名入力中にＦ２：半角/全角を押した場合、入力モードを切り替える
            If ActiveControl Is TxtJgynusiMei Then
                If TxtJgynusiMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana Then
                    TxtJgynusiMei.ImeMode = System.Windows.Forms.ImeMode.Alpha
                Else
                    TxtJgynusiMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub AA03Form_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' Application.ThreadException is a static event. Without this removal, the application
        ' would keep a reference to the disposed form and keep calling its handler.
        RemoveHandler Application.ThreadException, AddressOf ThreadException_ErrHandler
    End Sub

    ''' <summary>
    ''' Load runs in a fixed order. Template lookups happen between OpenTmpSdf and CloseTmpSdf.
    ''' Defaults are written before InputValueChanged is attached, so they do not enable Register.
    ''' The name-box fallback is chosen last, based on the marker file.
    ''' </summary>
    Private Sub AA03Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            LblKhJhU.Visible = False
            LblKhJhD.Visible = False
            PibHito.Visible = False

            '' ユーザXMLからユーザXMLデータリストを取得
            _xmlList = BRAUserXml.GetUserXml()

            '一時的にレイアウト雛形SDFファイルに接続
            '業種、区分データを一覧表示する為、SDFに接続する
            OpenTmpSdf()

            '業種、区分データを取得し、「業種コンボボックス」にデータソースとしてセットする
            Dim nichijouFlayer As New NichijouCommonFLayer()
            ' The industry list and the header defaults are both read while the template path is
            ' active. The _khnjhTbl read here is the object Register later fills and writes.
            _cdList = nichijouFlayer.SearchCdList("001", "AA01")
            'redmine既存障害の対応＃8685)
            _khnjhTbl = nichijouFlayer.GetKhnjh("AA01")
            CloseTmpSdf()
            'Fキー使用不可能化
            BtnF1.Enabled = False
            ' F2 stays enabled and is relabelled for the IME toggle. Register starts disabled
            ' until an input changes.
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

            '事業主のクリア
            TxtJgynusiMei.Text = ""
            '会員番号のクリア
            TxtKainNo.Text = ""
            '会計年度の指定チェック
            Dim edition As New EditionCheck()
            ' The Single CA and Single R editions fix the year and lock its box; all other
            ' editions start with an empty year. Setting the text here already runs
            ' TxtKaikNend_TextChanged, which moves focus to the industry combo once four
            ' characters are present.
            If edition.GetSingleCAEdition() = True Then
                TxtKaikNend.Text = NCJConst.NCJ_SINKOKU_NENDO
                TxtKaikNend.Enabled = False
            ElseIf edition.GetSingleREdition() = True Then
                TxtKaikNend.Text = "2019"
                TxtKaikNend.Enabled = False
            Else
                TxtKaikNend.Text = ""
            End If
            '業種データの設定
            CmbGysh.DataSource = _cdList
            ' The list displays out_cd and stores in_cd as the selected value.
            CmbGysh.DisplayMember = "out_cd"
            CmbGysh.ValueMember = "in_cd"

            Dim strGyshcd As String = CStr(10)
            ' The default industry is in_cd "10", padded to five characters ("10   ") to match the
            ' padded values in the list.
            CmbGysh.SelectedValue = strGyshcd.PadRight(5, CChar(" "))

            '不動産賃貸業を兼業のチェックを外す
            RdiFdsnchntikngFlg1.Checked = True
            RdiFdsnchntikngFlg2.Checked = False

            '農業を兼業のチェックを外す
            RdiNogykngFlg1.Checked = True
            RdiNogykngFlg2.Checked = False

            ' These handlers are attached only after the defaults above, so loading the form
            ' leaves Register disabled.
            AddHandler TxtJgynusiMei.TextChanged, AddressOf InputValueChanged
            AddHandler TxtKainNo.TextChanged, AddressOf InputValueChanged
            AddHandler TxtKaikNend.TextChanged, AddressOf InputValueChanged
            AddHandler CmbGysh.SelectedIndexChanged, AddressOf InputValueChanged
            AddHandler RdiFdsnchntikngFlg1.CheckedChanged, AddressOf InputValueChanged
            AddHandler RdiNogykngFlg1.CheckedChanged, AddressOf InputValueChanged
            AddHandler RdiFdsnchntikngFlg2.CheckedChanged, AddressOf InputValueChanged
            AddHandler RdiNogykngFlg2.CheckedChanged, AddressOf InputValueChanged
            '-----ここから

            ' スレッドで例外が発生した場合、ThreadException イベントが呼び出されます
            RemoveHandler Application.ThreadException, AddressOf ThreadException_ErrHandler
            ' Removing the handler first ensures a repeated Load never registers it twice.
            AddHandler Application.ThreadException, AddressOf ThreadException_ErrHandler

            '漢字変換用
            orgYomiganaText = TxtJgynusiMei
            'フリガナ
            sbrYomiganaText = TxtJgynusiMeiSub
            ' Text is mirrored both ways through orgYomiganaText_TextChanged. Whichever box is
            ' shown, TxtJgynusiMei.Text holds the name that Register and validation read.
            sbrYomiganaText.Text = orgYomiganaText.Text
            RemoveHandler orgYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
            AddHandler orgYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged

            RemoveHandler sbrYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged
            AddHandler sbrYomiganaText.TextChanged, AddressOf orgYomiganaText_TextChanged


            ' With the marker present, the plain box copies the original's font, IME, length
            ' limit, position, size and tab order, so it takes its place seamlessly. The kana is
            ' then no longer filled automatically, because the reading handler is attached only to
            ' the original box.
            If IO.File.Exists(yomiganaErr) Then '1行目を入力した後でキャプチャー処理を行うので
                If orgYomiganaText.Focused = True Then sbrYomiganaText.Focus()
                orgYomiganaText.Enabled = False
                sbrYomiganaText.ContextMenuStrip = Nothing
                sbrYomiganaText.Font = orgYomiganaText.Font
                sbrYomiganaText.ImeMode = orgYomiganaText.ImeMode
                sbrYomiganaText.MaxLength = orgYomiganaText.MaxLength
                sbrYomiganaText.Location = orgYomiganaText.Location
                sbrYomiganaText.Size = orgYomiganaText.Size
                sbrYomiganaText.TabIndex = orgYomiganaText.TabIndex
            Else
                orgYomiganaText.Enabled = True
            End If
            ' Exactly one of the two boxes ends up enabled and visible, decided by
            ' orgYomiganaText.Enabled.
            sbrYomiganaText.Enabled = Not orgYomiganaText.Enabled
            sbrYomiganaText.Visible = sbrYomiganaText.Enabled
            orgYomiganaText.Visible = orgYomiganaText.Enabled

            ' Focus is requested on both boxes; only the enabled, visible one can accept it.
            TxtJgynusiMei.Focus()
            TxtJgynusiMeiSub.Focus()
        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub CmbGysh_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles CmbGysh.DropDownClosed, CmbGysh.SelectionChangeCommitted
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            ' The handler is wired to both DropDownClosed and SelectionChangeCommitted, so one
            ' choice can arrive twice. Comparing with the last handled index makes the second call
            ' return early.
            If Me._Pre_CmbModeHenshu_Value = Me.CmbGysh.SelectedIndex Then
                '変更なしの場合
                Exit Sub
            End If
            Me._Pre_CmbModeHenshu_Value = Me.CmbGysh.SelectedIndex

            ' Value 8 disables and clears the Fdsnchntikng pair and resets Nogykng to radio 1.
            ' Value 9 does the reverse. Any other value enables both pairs and resets them to
            ' radio 1. CInt accepts the padded value, so "8    " gives 8.
            If CInt(CmbGysh.SelectedValue) = 8 Then
                RdiFdsnchntikngFlg1.Enabled = False
                RdiFdsnchntikngFlg1.Checked = False
                RdiFdsnchntikngFlg2.Enabled = False
                RdiFdsnchntikngFlg2.Checked = False
                RdiNogykngFlg1.Enabled = True
                RdiNogykngFlg2.Enabled = True
                RdiNogykngFlg1.Checked = True
            ElseIf CInt(CmbGysh.SelectedValue) = 9 Then
                RdiNogykngFlg1.Enabled = False
                RdiNogykngFlg2.Enabled = False
                RdiNogykngFlg1.Checked = False
                RdiNogykngFlg2.Checked = False
                RdiFdsnchntikngFlg1.Enabled = True
                RdiFdsnchntikngFlg2.Enabled = True
                RdiFdsnchntikngFlg1.Checked = True
            Else
                RdiNogykngFlg1.Checked = True
                RdiFdsnchntikngFlg1.Checked = True
                RdiFdsnchntikngFlg1.Enabled = True
                RdiFdsnchntikngFlg2.Enabled = True
                RdiNogykngFlg1.Enabled = True
                RdiNogykngFlg2.Enabled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <remarks>必須チェック</remarks>
    Private Function CheckOnBtnTorokuClick() As Boolean
        ' Shows a message for the first rule that fails and returns False; returns True when all
        ' rules pass. Exceptions are rethrown to the Register handler's catch.
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            Dim jgynusiMei As String = NXStringUtil.Trim(TxtJgynusiMei.Text)
            '事業主名
            If jgynusiMei.Length = 0 Then
                BRAMsgBox.Show(Me, "AZM000E", New String() {"事業主名"})
                Return False
            End If
            If NXStringUtil.Contain(jgynusiMei, 131072) Then '全角文字
                BRAMsgBox.Show(Me, "AZM022E", New String() {})
                TxtJgynusiMei.Focus()
                Return False
            End If
            'redmine②漏れ(No.8285)
            Dim kainNo As String = NXStringUtil.Trim(TxtKainNo.Text)
            ' A member number that is neither empty nor eight characters is zero-padded in place
            ' ("123" becomes "00000123") without blocking registration. Longer values are left as
            ' they are by PadLeft.
            If kainNo.Length = 0 Or kainNo.Length = 8 Then
            Else
                TxtKainNo.Text = kainNo.PadLeft(8, CChar("0"))
            End If

            Dim kaikNend As String = NXStringUtil.Trim(TxtKaikNend.Text) '会計年度'
            '会計年度が入力されない時エラー
            If kaikNend.Length = 0 Then
                BRAMsgBox.Show(Me, "AZM000E", New String() {"会計年"})
                Return False
            End If
            '会計年度は令和元年より、それ　以前のの場合、エラー
            If kaikNend.CompareTo(NCJConst.NCJ_NENDO) < 0 Then
                ' Years are compared as strings, which follows numeric order for four-digit years.
                ' Years below NCJ_NENDO or above "2050" are rejected. From NCJ_NENDO + 2 through
                ' 2050 the user must answer Yes. For example, with NCJ_NENDO = N, N+1 passes
                ' silently and N+2 asks.
                BRAMsgBox.Show(Me, "AAM001E", New String() {"対象年度"})
                Return False
            End If
            If kaikNend.CompareTo("2050") > 0 Then

                BRAMsgBox.Show(Me, "AAM002E", New String() {"対象年度"})
                Return False
            End If
            '会計年度が翌年度より後で、2050年以前の場合、警告
            If (kaikNend.CompareTo(CStr(CInt(NCJConst.NCJ_NENDO) + 1)) > 0 AndAlso kaikNend.CompareTo("2050") <= 0) Then
                Dim result As DialogResult = BRAMsgBox.Show(Me, "AAM003W", New String() {})
                If result = Windows.Forms.DialogResult.Yes Then
                Else
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' バージョンを設定するメソッド
    '''  </summary>
    ''' <remarks></remarks>
    Private Sub GetVersion()
        ' Each edition is checked in turn, and a later match overwrites an earlier one. If no
        ' check is true, _lblVersion keeps its previous value, which is Nothing on the first call.
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            Dim edition As New EditionCheck()
            If edition.GetProductEdition() = True Then
                '製品エディション(通常ビルド)
                Me._lblVersion = PackageEnv.ProductEdition.BuildVersion
            End If
            If edition.GetTrialEdition() = True Then
                '評価エディション(通常ビルド)
                Me._lblVersion = PackageEnv.TrialEdition.BuildVersion
            End If
            If edition.GetSingleCAEdition() = True Then
                'シングルCAエディション
                Me._lblVersion = PackageEnv.SingleCAEdition.BuildVersion
            End If
            If edition.GetSingleREdition() = True Then
                'シングルRエディション
                Me._lblVersion = PackageEnv.SingleREdition.BuildVersion
            End If
            If edition.GetSecretariatNetEdition() = True Then
                '事務局ネット(ASPビルド)
                Me._lblVersion = PackageEnv.SecretariatNetEdition.BuildVersion
            End If
            If edition.GetProductACEdition() = True Then
                '税理士版新規説明
                Me._lblVersion = PackageEnv.ProductACEdition.BuildVersion
            End If
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Attached in Load to every input. Any change enables Register, which also makes Esc ask for
    ''' confirmation before leaving.
    ''' </summary>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            BtnEnter.Enabled = True
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' 決算書新規作時に雛形SDFに一時的に接続する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OpenTmpSdf()
        ' Saves the current path and connection state before closing, so CloseTmpSdf can restore
        ' both. Calls must come in pairs, with the template lookups in between.
        _connStr = UserInfo.SdfFilePath
        _connState = DBConnection.GetConnectionState
        DBConnection.CloseDB()
        UserInfo.SdfFilePath = _xmlList.TemplateFilePath
    End Sub

    ''' <summary>
    ''' 雛形SDFと接続を解除し，前のSDFと再接続する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CloseTmpSdf()
        ' Closes the template connection and restores the saved path. It reconnects only if the
        ' connection was open before OpenTmpSdf.
        DBConnection.CloseDB()
        UserInfo.SdfFilePath = _connStr
        If _connState = ConnectionState.Open Then
            DBConnection.GetConnection()
        End If
    End Sub

    Private Sub TxtKaikNend_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtKaikNend.TextChanged
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            ' The year text is passed through DateTimeCommon.CovertYear and written back. At four
            ' or more characters, focus moves on to the industry combo.
            TxtKaikNend.Text = DateTimeCommon.CovertYear(TxtKaikNend.Text.ToString)
            If TxtKaikNend.Text.Length >= 4 Then
                CmbGysh.Focus()
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtJgynusiMei_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtJgynusiMei.TextChanged
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim strJgynusiMei As String
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            strJgynusiMei = NXStringUtil.Trim(TxtJgynusiMei.Text)
            ' Emptying the name clears the kana and resets _lastCaptured, so the next capture
            ' starts from the beginning of TextCaptured.
            If strJgynusiMei.Length = 0 Then
                TxtJgynusiKana.Text = String.Empty
                _lastCaptured = String.Empty
            End If
            ' At 12 characters of untrimmed text, focus jumps to the office name box.
            If TxtJgynusiMei.Text.Length >= 12 Then
                TxtJgyshoMei.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtKainNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtKainNo.KeyPress
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            ' Only digits and Backspace reach the box; every other typed character is swallowed.
            If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ChrW(Keys.Back) Then
                e.Handled = False
            Else
                e.Handled = True
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same zero padding as CheckOnBtnTorokuClick when focus leaves: "45" becomes
    ''' "00000045", while empty or eight-character values are kept.
    ''' </summary>
    Private Sub TxtKainNo_Leave(sender As Object, e As EventArgs) Handles TxtKainNo.Leave
        Dim kainNo As String = TxtKainNo.Text
        ' 入力なし、または8桁ならそのまま、それ以外は0埋めする
        If kainNo.Length = 0 Or kainNo.Length = 8 Then
        Else
            TxtKainNo.Text = kainNo.PadLeft(8, CChar("0"))
        End If
    End Sub

    Private Sub TxtKainNo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtKainNo.TextChanged
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            ' A full eight-character member number moves focus to the year box.
            If TxtKainNo.Text.Length >= 8 Then
                TxtKaikNend.Focus()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtDateSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKaikNend.GotFocus, TxtKaikNend.Click
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            ' Acts on ActiveControl rather than sender. Selecting all lets a newly typed year
            ' replace the old one.
            If TypeOf ActiveControl Is TextBox Then
                TryCast(ActiveControl, TextBox).SelectAll()
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    '-----
    Private Sub TxtJgynusiMei2_YomiganaChanged(sender As Object, e As EventArgs) Handles TxtJgynusiMei.YomiganaChanged
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim bRet As Boolean
        Dim kana As String
        Dim isFlagCreated As Boolean = False

        'Yomigana.errの存在チェックメソッド実行
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)

            Dim yomiganaErr As String = UserInfo.UserDirPath _
                    & "\SYS\CONF\Yomigana.err"

            ' While the marker exists, the capture is skipped entirely and the kana is not
            ' extended.
            If System.IO.File.Exists(yomiganaErr) = True Then
                'ファイル存在
                Exit Sub
            End If

            ' The marker file is created before the capture; this call deletes it again, also
            ' when something in between throws.
            System.IO.File.Create(yomiganaErr).Close()
            isFlagCreated = True

            ' TextCaptured accumulates, so only the part after what was handled last time is new:
            ' "やま" before and "やまだ" now give "だ". When NXStringUtil.Consist accepts that piece, it
            ' is appended to the kana and cut to the kana box's MaxLength (a limit of 10 with 12
            ' combined keeps the first 10). _lastCaptured advances even when the piece is
            ' rejected.
            Dim captured As String = TxtJgynusiMei.TextCaptured.Substring(_lastCaptured.Length)
            bRet = NXStringUtil.Consist(captured, 16396)
            If bRet Then
                kana = TxtJgynusiKana.Text & captured
                If kana.Length > TxtJgynusiKana.MaxLength Then
                    TxtJgynusiKana.Text = kana.Substring(0, TxtJgynusiKana.MaxLength)
                Else
                    TxtJgynusiKana.Text = kana
                End If
            End If

            _lastCaptured = TxtJgynusiMei.TextCaptured

            If System.IO.File.Exists(yomiganaErr) = True Then
                'ファイル存在

                System.IO.File.Delete(yomiganaErr)

            End If

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            If isFlagCreated AndAlso System.IO.File.Exists(yomiganaErr) Then
                System.IO.File.Delete(yomiganaErr)
            End If
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    Private Sub TxtJgynusiKana_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtJgynusiKana.GotFocus
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            ' The kana box gets the window colour while focused and goes back to the control
            ' colour when focus leaves.
            TxtJgynusiKana.BackColor = SystemColors.Window

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub TxtJgynusiKana_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtJgynusiKana.LostFocus
        Dim sMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(sMethodName, "METHOD_START", Nothing, Nothing)
            TxtJgynusiKana.BackColor = SystemColors.Control

        Catch ex As Exception
            _logger.WriteErrorLog(sMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(sMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    Private Sub ThreadException_ErrHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ' Acts only when no marker exists yet and the stack trace mentions Yomigana. It creates
        ' the file so the next Load switches to the plain box; the exception is not otherwise
        ' reported here.
        If IO.File.Exists(yomiganaErr) Then '同じ
            Exit Sub
        End If
        If e.Exception.StackTrace.IndexOf("Yomigana") <> -1 Then
            IO.File.Create(yomiganaErr).Close()
        End If
    End Sub

    ''' <summary>
    ''' The reading-capturing name box (TxtJgynusiMei), assigned in Load.
    ''' </summary>
    Private orgYomiganaText As TextBoxBase

    ''' <summary>
    ''' The plain fallback name box (TxtJgynusiMeiSub), shown in place of the original when the
    ''' marker file exists at Load.
    ''' </summary>
    Private sbrYomiganaText As TextBox

    Private Sub orgYomiganaText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is compared with orgYomiganaText to pick the copy direction, so a change in
        ' either box is copied into the other.
        If TryCast(sender, TextBox).Equals(orgYomiganaText) Then
            sbrYomiganaText.Text = orgYomiganaText.Text
        Else
            orgYomiganaText.Text = sbrYomiganaText.Text
        End If
    End Sub

    '-----ここまで
End Class
End Namespace
