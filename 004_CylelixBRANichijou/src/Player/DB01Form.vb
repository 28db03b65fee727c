' Drives a dialog that carries the current fiscal year's SDF data file forward into a new file for
' the following year. On load it reads the basic-info and index tables from the session. It
' refuses to open when the data is already carried forward and input is locked; otherwise it fills
' one-row source and destination grids with periods and file names. The change button lets the
' user pick a destination folder, which must lie under the master folder captured on load. The run
' button confirms, validates, performs the carry-forward, opens the resulting file and closes the
' form, with session keys passing the chosen folder and an overwrite flag between steps.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports GrapeCity.Win.MultiRow

Namespace Player
Partial Public Class DB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    ''' <summary>
    ''' Logger tagged with this class's name and used by every handler for start, end and error
    ''' entries.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    ''' <summary>
    ''' Master folder root captured on load; the change button rejects any chosen folder that does
    ''' not begin with this string, so Load must have set it first.
    ''' </summary>
    Private _masterFolder As String

    ''' <summary>
    ''' Both session tables must be present. A missing one makes the first member access throw,
    ''' which the general catch below logs and passes to the exception handler.
    ''' </summary>
    Private Sub DB01Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'メソッドID取得
        Dim strMethodId As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim row As Row
        Dim EdtionCheck As New EditionCheck
        Try
            'ログ開始
            _logger.WriteInfoLog(strMethodId, "METHOD_START")

            '基本情報テーブルを取得
            Dim t000 As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            'インデックステーブルを取得
            Dim t500 As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

            'コモン処理
            Dim comLayer As New NichijouCommonFLayer

            '入力ロック情報を取得
            Dim nyryklock As T009_nyryklock = comLayer.GetNyrykLock("DB01")

            '繰り入れ済かチェックを行う
            Dim ChkSnshKssk As Boolean = False
            ' The lock check applies only when Krkssk_hnt_flg is False and Krkszm_flg is True; any
            ' other combination goes straight on to filling the form.
            If t000.Krkssk_hnt_flg = ChkSnshKssk Then
                Dim ChkKrk As Boolean = True
                If t000.Krkszm_flg = ChkKrk Then
                    '繰り入れ済場合、ロック中チェック
                    If (nyryklock.Nyryklock_flg) Then
                        ' Return skips all setup after the message and close, while the Finally
                        ' block still writes the end log.
                        BRAMsgBox.Show(Me, "DBM000E")
                        'ウィンドウを閉じる
                        Me.Close()
                        Return
                    End If
                End If
            End If

            'マスタフォルダ、シェアドキュメントのパスを保存する
            Dim sdfCommonFLayer As New SdfFileCommonFLayer
            _masterFolder = sdfCommonFLayer.GetMasterPath()

            '末尾が「:」で終わる場合は末尾に「\」を付け加える。
            If (Mid$(_masterFolder, Len(_masterFolder), 1).Equals(":")) Then
                ' A bare drive such as "D:" becomes "D:\", so the prefix test in the change button
                ' compares against a root path.
                _masterFolder = _masterFolder & "\"
            End If

            LblGnzyDataSnsusk.Text = sdfCommonFLayer.GetMasterAbsolutePath(t500.Trkm_mei)
            ' A zero-length selection at the end keeps the tail of a long path in view rather than
            ' its start.
            LblGnzyDataSnsusk.Select(LblGnzyDataSnsusk.TextLength, 0)

            ' The destination folder starts equal to the source location until the change button
            ' replaces it.
            LblKrkssk.Text = LblGnzyDataSnsusk.Text
            LblKrkssk.Select(LblKrkssk.TextLength, 0)

            '繰入元:マルチロウデータのクリア
            TblGnzyDataList.Rows.Clear()

            '繰入元:データマルチロウ
            TblGnzyDataList.RowCount = 1
            ' Each grid holds exactly one row, and the run button later reads row 0 of the
            ' destination grid to get the file name.
            row = TblGnzyDataList.Rows(0)

            '繰入元:繰入期間
            Dim nowkkn As String
            Dim nendKaishi As String = t000.Kaikkknstr_date.Value.ToString("yyyy/MM/dd")
            Dim nendSyuryou As String = t000.Kaikkknend_date.Value.ToString("yyyy/MM/dd")
            ' Example: a period from 2023/04/01 to 2024/03/31 displays as "2023/04/01～2024/03/31".
            nowkkn = nendKaishi + "～" + nendSyuryou
            row.Cells("LbcNowKaikKkn").Value = nowkkn

            '繰入元:SDFファイル名
            row.Cells("LbcNowSdfNm").Value = t500.File_mei

            ' Read back from the cell so the destination name built below can be compared against
            ' it.
            Dim nowsdffilemei As String = TblGnzyDataList.Rows(0).Cells("LbcNowSdfNm").Value.ToString

            '継続使用チェック
            ChkSyhdjNrbke.Checked = True

            '業種区分またはフラグにより繰入チェックを判定
            If ((t000.Gysh_kbn = 8) = True) _
                Or (t000.Fdsnchntikng_flg = True) Then
                ' When Gysh_kbn is 8 or Fdsnchntikng_flg is set, the option starts checked and
                ' stays editable.
                ChkChntiryoKrks.Checked = True
            Else
                ChkChntiryoKrks.Checked = False
                ' Otherwise it is forced off and disabled, so the run button always reads False
                ' for it.
                ChkChntiryoKrks.Enabled = False
            End If

            '繰入先:繰り入れデータマルチロウのクリア
            TblKrksDataList.Rows.Clear()

            'データマルチロウ
            TblKrksDataList.RowCount = 1
            row = TblKrksDataList.Rows(0)

            '繰入先:繰入期間
            Dim kaikkkn As String
            ' The destination period is the source period shifted by one year, e.g. 2023/04/01
            ' becomes 2024/04/01.
            Dim kaishi As String = t000.Kaikkknstr_date.Value.AddYears(1).ToString("yyyy/MM/dd")
            Dim syuryou As String = t000.Kaikkknend_date.Value.AddYears(1).ToString("yyyy/MM/dd")
            kaikkkn = kaishi + "～" + syuryou
            row.Cells("LbcKrksSkKaikKkn").Value = kaikkkn

            '繰入先:SDFファイル名
            Dim krkssksdffilemei As String
            ' Replaces the first four characters of the source name with the next year. For
            ' example, Kaik_nend 2023 and "2023data20240101093000.sdf" give
            ' "2024data20240101093000.sdf"; File_mei needs at least four characters.
            krkssksdffilemei = CStr(t000.Kaik_nend + 1) + t500.File_mei.Substring(4)
            ' If the result equals the source name, the trailing 14-character timestamp is dropped
            ' and the current time appended. For example, "2024data20240101093000" becomes
            ' "2024data" plus the present yyyyMMddHHmmss, so the destination differs from the
            ' source.
            If nowsdffilemei.Equals(krkssksdffilemei) Then
                Dim title As String = System.IO.Path.GetFileNameWithoutExtension(krkssksdffilemei)
                '年月日時分秒を取り除く
                title = title.Substring(0, title.Length - 14)
                krkssksdffilemei = title & Now().ToString("yyyyMMddHHmmss") & ".sdf"
            End If
            row.Cells("LbcKrksSkSdfNm").Value = krkssksdffilemei

            'マルチロウのリサイズ設定
            BRACommonPlayer.ResizeMultiRow(TblGnzyDataList)
            ' Sizing and adjustment run only after both grids hold their content.
            BRACommonPlayer.ResizeMultiRow(TblKrksDataList)

            'マルチロウテーブルの調整
            NichijouCommon.AdjustMultiRow(TblGnzyDataList)
            NichijouCommon.AdjustMultiRow(TblKrksDataList)

        Catch cex As BRASystemException
            ' Application exceptions go straight to the handler, while other exceptions are first
            ' logged with ZZM499E.
            BRAExceptionHandler.Execute(Me, cex)
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodId, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            'ログ終了
            _logger.WriteInfoLog(strMethodId, "METHOD_END")

        End Try
    End Sub

    ''' <summary>
    ''' 変更ボタンClick時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnHenkou_Click(sender As Object, e As EventArgs) Handles BtnHenkou.Click

        'メソッドID取得
        Dim strMethodId As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' The IB04 dialog returns its choice through the session key NCJ.IF_New_Folder_Path, which
        ' is read once the modal dialog has closed.
        Dim FolderPath As String = Nothing
        Try
            'ログ開始
            _logger.WriteInfoLog(strMethodId, "METHOD_START")

            Dim frmIb04 As New IB04Form

            'フォルダ参照ダイアログを表示する
            frmIb04.ShowDialog()

            Dim SelectedFolder As String
            'フォルダ参照ダイアログを閉じた後
            SelectedFolder = DirectCast(BRASession.GetAttribute("NCJ.IF_New_Folder_Path"), String)
            ' Nothing means the dialog was cancelled, and the label keeps its previous folder.
            If SelectedFolder IsNot Nothing Then
                FolderPath = SelectedFolder
            Else
                'キャンセルだったら何もしない
                Return
            End If
            ' The key is removed after use so that a later cancel cannot be mistaken for this
            ' selection.
            BRASession.RemoveAttribute("NCJ.IF_New_Folder_Path")


            'パスが選択した場所にない場合
            If (FolderPath Is Nothing) OrElse FolderPath.IndexOf(_masterFolder) <> 0 Then
                ' Only paths starting with the master folder pass. With master "D:\", "D:\work" is
                ' accepted, but "E:\work" shows DBM017E and leaves the label unchanged.
                BRAMsgBox.Show(Me, "DBM017E", _masterFolder)
                Return

            End If

            LblKrkssk.Text = FolderPath

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodId, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            'ログ終了
            _logger.WriteInfoLog(strMethodId, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' 実行ボタンClick時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click

        'メソッドID取得
        Dim strMethodId As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Sequence: first confirmation, CheckOnDbKrks, an optional second confirmation for later
        ' years, the edition check, DoDbKrks, then opening either the new or the current file
        ' before closing.
        Dim ErrorMessageList As New List(Of String)
        Dim Ret As Integer = 0
        Dim objKrksSk As DbKrksCommonFLayer
        Dim objKrksSKPLayer As DbKrksCommonPLayer
        Dim ChntiryoKbn As Boolean
        Dim KeizokuFlg As Boolean
        Dim KsnukiFlg As Boolean
        Dim KrksMotSk As String

        Dim SitakkHkksmKmkSdfFileNm As String               '繰入先SDFファイル名
        Dim CdList As List(Of T006_cd)
        Dim Result As DialogResult
        Dim Edition As EditionCheck
        Dim comLayer As NichijouCommonPLayer

        'SDFファイル操作クラス
        Dim SdfFileCommonFLayerObj As New SdfFileCommonFLayer

        'エディション種別チェックのオブジェクト生成
        Edition = New EditionCheck

        '繰入確認で「はい」以外が選択されたかどうか
        Dim sKoushinFlg As Boolean = False

        Try
            'ログ開始
            _logger.WriteInfoLog(strMethodId, "METHOD_START")
            Me.Cursor = Cursors.WaitCursor

            '基本情報テーブルを取得
            Dim t000 As T000_khnjh = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '繰入時確認メッセージ表示
            Result = BRAMsgBox.Show(Me, "DBM001W", (t000.Kaik_nend.Value + 1).ToString)
            ' Any answer other than Yes leaves the form open and does nothing.
            If Result = System.Windows.Forms.DialogResult.Yes Then

                '繰入チェック処理オブジェクト生成
                objKrksSKPLayer = New DbKrksCommonPLayer

                '繰入先ファイル名の取得
                SitakkHkksmKmkSdfFileNm = TblKrksDataList.Rows(0).Cells("LbcKrksSkSdfNm").Value.ToString()

                '繰り入れ先に同一名称ファイル名が存在するかチェック
                KsnukiFlg = False

                '繰入先フォルダの取得
                KrksMotSk = LblKrkssk.Text

                '出力可能かチェック
                Dim bRet As Boolean = objKrksSKPLayer.CheckOnDbKrks(Me, ErrorMessageList, "DB01", KsnukiFlg, SitakkHkksmKmkSdfFileNm, KrksMotSk)

                '繰入先上書き確認フラグ取得
                Dim overwrite As Object = BRASession.GetAttribute("NCJ.IF_KRKS_OVERWRITE_FLG")
                ' The overwrite flag left by the check step is held locally and removed here. It
                ' is put back just before DoDbKrks and removed again afterwards on both success
                ' and failure, so it stays in the session only for that call.
                Dim pre_owflg As Nullable(Of Boolean) = Nothing
                If overwrite IsNot Nothing Then
                    pre_owflg = DirectCast(overwrite, Boolean)
                End If
                BRASession.RemoveAttribute("NCJ.IF_KRKS_OVERWRITE_FLG")

                If bRet = False Then
                    ' A failed check with no message, or with an empty first message, only resets
                    ' the cursor and keeps the form open.
                    If ErrorMessageList.Count > 0 AndAlso (ErrorMessageList(0).Equals("") = False) Then
                        BRAMsgBox.Show(Me, ErrorMessageList(0))
                    End If

                    '個別エラーなどの未設定エラー:カーソルを元へ
                    Me.Cursor = Cursors.Default
                    Return
                End If

                '翌年度以降は本当に繰入するのかの確認
                Ret = t000.Kaik_nend.Value + 1
                ' Reset to None so later code can tell whether the second confirmation was asked.
                Result = System.Windows.Forms.DialogResult.None
                Dim CheckSecretariat As Boolean = False
                Dim IsInvoked As Boolean = True
                ' Example: Kaik_nend 2019 gives 2020, which exceeds 2019 and triggers DBM011W,
                ' while Kaik_nend 2018 gives 2019 and skips it.
                If Ret > Convert.ToInt16("2019") Then
                    Result = BRAMsgBox.Show(Me, "DBM011W", (t000.Kaik_nend.Value + 1).ToString)
                    If Result <> System.Windows.Forms.DialogResult.Yes Then
                        '「はい」以外の場合
                        CheckSecretariat = True

                        ' Declining passes CheckSecretariat True and IsInvoked False to DoDbKrks,
                        ' and sKoushinFlg keeps DialogResult from becoming OK at the end.
                        IsInvoked = False
                        sKoushinFlg = True
                    End If
                End If

                'エディションの確認
                Application.DoEvents()
                ' When GetSecretariatNetEdition returns False, both flags end up False whatever
                ' the second confirmation chose.
                If Edition.GetSecretariatNetEdition() = False Then
                    CheckSecretariat = False
                    IsInvoked = False
                End If

                '基本情報テーブルを取得
                t000 = DirectCast(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                'インデックステーブルを取得
                Dim t500 As T500_idx = DirectCast(BRASession.GetAttribute("NCJ.IF_IdxTbl"), T500_idx)

                '科目マスタテーブルを取得
                CdList = DirectCast(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))

                '繰入チェックの取得
                If ChkChntiryoKrks.Checked = True Then
                    ChntiryoKbn = True
                Else
                    ChntiryoKbn = False
                End If

                '継続使用チェック
                If ChkSyhdjNrbke.Checked = True Then
                    KeizokuFlg = True
                Else
                    KeizokuFlg = False
                End If

                '繰入中状態
                showLoadingScreen("")

                BRASession.SetAttribute("NCJ.IF_KRKS_OVERWRITE_FLG", pre_owflg)

                'データ繰入処理
                objKrksSk = New DbKrksCommonFLayer
                ' On failure the form stays open, and the Finally block closes the loading screen
                ' and restores the cursor.
                If Not objKrksSk.DoDbKrks("DB01", SitakkHkksmKmkSdfFileNm, KrksMotSk, CheckSecretariat, KsnukiFlg, KeizokuFlg, ChntiryoKbn, t500, t000, CdList, IsInvoked) Then
                    BRASession.RemoveAttribute("NCJ.IF_KRKS_OVERWRITE_FLG")
                    Return
                End If

                BRASession.RemoveAttribute("NCJ.IF_KRKS_OVERWRITE_FLG")

                ' Only an explicit No to DBM011W reopens the current master file named in t500.
                ' None (question not asked), Yes or any other answer goes to the branch that opens
                ' the new file.
                If Result <> System.Windows.Forms.DialogResult.None AndAlso Result = System.Windows.Forms.DialogResult.No Then
                    Dim tmpTargetSdfFullPath As String = SdfFileCommonFLayerObj.GetMasterAbsolutePath(t500.Trkm_mei)
                    If (SdfFileCommonFLayerObj.OpenKrksSdfFile("DB01", t500.Trkm_mei, tmpTargetSdfFullPath, t500.File_mei) = False) Then
                        Return
                    End If
                Else
                    'メッセージ表示後に該当のSDFファイルを開く
                    Result = BRAMsgBox.Show(Me, "DBM010I")

                    ' The new file's full path is saved to the user XML as SdffileOpenPath before
                    ' the file is opened.
                    Dim uxml As UserXmlList = BRAUserXml.GetUserXml()
                    uxml.SdffileOpenPath = SdfFileCommonFLayerObj.JoinPath(KrksMotSk, SitakkHkksmKmkSdfFileNm)
                    BRAUserXml.SetUserXml(uxml)
                    ' The label given to OpenKrksSdfFile is the destination folder expressed
                    ' relative to the master folder.
                    Dim label As String = SdfFileCommonFLayerObj.GetMasterRelativePath(KrksMotSk, False)
                    If SdfFileCommonFLayerObj.OpenKrksSdfFile("DB01", label, KrksMotSk, SitakkHkksmKmkSdfFileNm) Then
                        '該当のSDFファイルを開いた後
                    Else
                        Return
                    End If
                End If

                comLayer = New NichijouCommonPLayer
                ' Runs after whichever file has been opened, and only if opening succeeded.
                comLayer.GetSwkLockKnjkmk(Me, "DB01")

                ' A user who declined DBM011W gets the form closed without DialogResult OK.
                If sKoushinFlg = False Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                End If

                'カーソルを元へ
                Me.Cursor = Cursors.Default

                Me.Close()

            End If

        Catch cex As BRASystemException
            BRAExceptionHandler.Execute(Me, cex)
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodId, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            ' Finally runs on every exit, including the early Returns after the loading screen is
            ' shown.
            closeLoadingScreen()

            'カーソルを元へ
            Me.Cursor = Cursors.Default
            'ログ終了
            _logger.WriteInfoLog(strMethodId, "METHOD_END")

        End Try

    End Sub

    ''' <summary>
    ''' 中断ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtEsc_Click(sender As Object, e As EventArgs) Handles BtEsc.Click

        'メソッドID取得
        Dim strMethodId As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' Closes the form without touching any session data.
        Try
            'ログ開始
            _logger.WriteInfoLog(strMethodId, "METHOD_START")
            'ウィンドウを閉じる
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodId, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ終了
            _logger.WriteInfoLog(strMethodId, "METHOD_END")
        End Try
    End Sub

End Class
End Namespace
