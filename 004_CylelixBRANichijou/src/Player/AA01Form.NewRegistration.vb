' Creates a new ledger data file from the registration screen. The entered fiscal year, owner name
' and industry are put in the session, the AA02 dialog is shown, and the previously open SDF is
' closed. Only if the dialog leaves the session button flag set does the code copy the template
' SDF into the work folder. It then writes an index row and the base-info table, adjusts account
' rows for the chosen deduction and simplified-tax options, saves the open path to the user XML,
' and reopens the SDF before closing this form. Its state is shared through BRASession, UserInfo,
' _khnjhTbl and _knjkmkList.
Imports System.Reflection

Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Common.Flayer
Imports Cylelix.BRA.Nichijou.Dao
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
    Partial Public Class AA01Form
        Inherits BRABusinessBaseForm

        ''' <summary>
        ''' 新規登録
        ''' </summary>
        ''' <returns>tru：成功 false：失敗</returns>
        Private Function NewToroku() As Boolean

            ' The method name tags the start and end log entries and the copy-failure error log.
            Dim methodName As String = MethodBase.GetCurrentMethod.Name

            ' The dialog is created up front so the Finally block can dispose it on every exit
            ' path, including exceptions.
            Dim AA02Form As New AA02Form
            Dim aA01_FLayer As New AA01FLayer()

            Dim startTime As DateTime
            Dim endTime As DateTime

            Dim flgStart As String
            Dim flgEnd As String

            ' Stays False until the end, so the function returns False only when the template copy
            ' fails.
            Dim chkFlg As Boolean = False

            Dim EditionCheck As New EditionCheck()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' 初期処理

                ' BRAセッション情報の管理項目に「区分名」を設定
                BRASession.SetAttribute("NCJ.IF_KaikNend", TxtKaikNend.Text)
                ' These values are placed in the session before ShowDialog, so they are already
                ' there while the dialog runs.
                BRASession.SetAttribute("NCJ.IF_JgynusiMei", TxtJgynusiMei.Text)
                BRASession.SetAttribute("NCJ.IF_GyshMei", CmbGysh.Text)

                ' 帳簿情報入力の処理
                AA02Form.TopMost = True
                ' ShowDialog blocks until AA02 closes, and its DialogResult is ignored; whether to
                ' go on is read later from the session flag NCJ.IF_ButtonKbnFlag.
                AA02Form.ShowDialog()

                ' SDFファイルを閉じる（1つ前に開かれているSDFファイルを閉じる）
                Dim codeFlayer As New SdfFileCommonFLayer()
                ' Runs whatever the dialog outcome was, so the previously opened ledger is closed
                ' even when no new file gets created.
                codeFlayer.FinalizeKkSdfFile("AA01")

                ' The newer-data flag is reset before deciding whether a new file is built.
                BRASession.SetAttribute("NCJ.NCJ_IF_NEWERSDFDATA_FLG", False)

                Dim strCurrentDateTime As String
                Dim currentDateTime As DateTime = DateTime.Now

                ' If the dialog did not set this attribute, CBool of Nothing gives False, all
                ' creation is skipped, and the function still returns True.
                Dim btnIF As Boolean = CBool(BRASession.GetAttribute("NCJ.IF_ButtonKbnFlag"))

                ' Everything below runs only when the dialog reported its confirm button;
                ' otherwise control falls through to the success return.
                If btnIF = True Then

                    ' セッションのファイル名
                    Dim hozonsakiFromIF As String = CStr(BRASession.GetAttribute("NCJ.IF_HozonSaki"))
                    ' The folder and file name chosen in the dialog are used both for the
                    ' work-folder copy and for the registered name.
                    Dim fileNameFromIF As String = CStr(BRASession.GetAttribute("NCJ.IF_FileName"))

                    ' ユーザー設定.xmlファイル情報
                    Dim userXml As UserXmlList = BRAUserXml.GetUserXml

                    ' テンプレートファイルパス(SDF)（D\家計簿ひな型\家計簿.sdf）
                    strCurrentDateTime = userXml.TemplateFilePath

                    ' フォルダ情報-帳簿パス（D\作業フォルダ\家計簿.sdf）
                    Dim strCopyToName As String = UserInfo.UserDirPath & userXml.Workfolder & "\" & fileNameFromIF

                    Dim zeikubunIDList As HashSet(Of ZeikubunIDBaseNumber)

                    ' SDFファイルコピー処理
                    If NichijouCommon.CopyFile(Me, strCurrentDateTime, strCopyToName, True) Then
                        ' コピー成功

                        ' 帳簿パス設定
                        UserInfo.KkSdfFilePath = strCopyToName
                        ' Both ledger paths point at the fresh copy in the work folder before the
                        ' database connection is obtained.
                        UserInfo.SdfFilePath = strCopyToName

                        ' ユーザー情報取得（接続情報）
                        DBConnection.GetConnection()

                        Dim t500_idxTbl As New T500_idx

                        t500_idxTbl.Kain_no = NXStringUtil.Trim(TxtKainNo.Text) '解除NO

                        t500_idxTbl.Jgynusi_mei = NXStringUtil.Trim(TxtJgynusiMei.Text) '事業名

                        ' CStr of a missing selection is an empty string, and CByte of it throws,
                        ' so an industry must be selected; the exception is rethrown.
                        t500_idxTbl.Gysh_kbn = CByte(RTrim(CStr(CmbGysh.SelectedValue))) '業種

                        ' The fiscal year text must parse as an integer, or CInt throws and the
                        ' whole registration aborts.
                        t500_idxTbl.Kaik_nend = CInt(TxtKaikNend.Text) '会計年度

                        t500_idxTbl.Update_date = currentDateTime '更新日時
                        ' Joins folder and file with exactly one backslash, e.g. "C:\Data" or
                        ' "C:\Data\" with "a.sdf" both give "C:\Data\a.sdf".
                        If hozonsakiFromIF.EndsWith("\") Then
                            t500_idxTbl.Trkm_mei = String.Concat(hozonsakiFromIF, fileNameFromIF) '登録名
                        Else
                            t500_idxTbl.Trkm_mei = String.Concat(hozonsakiFromIF, "\", fileNameFromIF) '登録名
                        End If

                        t500_idxTbl.Trkm_mei = codeFlayer.GetMasterRelativePath(t500_idxTbl.Trkm_mei, True) '登録名

                        ' If neither radio button is checked, the flag keeps the default of the
                        ' new T500_idx.
                        If RdiFdsnchntikngFlg1.Checked = True Then
                            t500_idxTbl.Fdsnchntikng_flg = False '不動産所得区分
                        ElseIf RdiFdsnchntikngFlg2.Checked = True Then
                            t500_idxTbl.Fdsnchntikng_flg = True '不動産所得区分
                        End If

                        If RdiNogykngFlg1.Checked = True Then
                            t500_idxTbl.Nogykng_flg = False '農業用区分
                        ElseIf RdiNogykngFlg2.Checked = True Then
                            t500_idxTbl.Nogykng_flg = True '農業用区分
                        End If

                        ' Example: a current branch number of 5 is stored as 4.
                        t500_idxTbl.Ssyswkdnpy_no = _khnjhTbl.Dnpysiban_no - 1 '伝票枝番 暫定的に1を減算 伝票作成により実値に更新されるため

                        t500_idxTbl.File_mei = fileNameFromIF                                                        'ファイル名称
                        t500_idxTbl.Ver_cd = _lblVersion                                                                    'バージョンコード
                        t500_idxTbl.Sishksn_date = currentDateTime                                                   '資潮更新日時
                        t500_idxTbl.Sishksnusr_mei = UserInfo.UserId                                                 '資潮更新者名
                        t500_idxTbl.Ksn_cnt = 0                                                                         '更新カウンタ
                        ' The new index row is registered with the hidden flag on.
                        t500_idxTbl.Ht_flg = True                                                                      '非表示フラグ

                        ' T500_idxを登録
                        codeFlayer.InsertT500Idx("AA01", t500_idxTbl)
                        ' The inserted row is kept in the session, and the same object is later
                        ' passed to CloseKkSdfFile.
                        BRASession.SetAttribute("NCJ.IF_IdxTbl", t500_idxTbl)

                        _khnjhTbl.Jgysho_mei = NXStringUtil.Trim(TxtJgyshoMei.Text)                           '事業所名
                        _khnjhTbl.Jgynusi_mei = NXStringUtil.Trim(TxtJgynusiMei.Text)                         '事業主名
                        _khnjhTbl.Jgynusi_kana = NXStringUtil.Trim(TxtJgynusiKana.Text)                       '事業主名カナ
                        _khnjhTbl.Kain_no = NXStringUtil.Trim(TxtKainNo.Text)                                 '解除NO
                        ' The version label fills both this field and Ver_cd of the index row.
                        _khnjhTbl.Seir_no = NXStringUtil.Trim(_lblVersion)                                    '製令NO
                        _khnjhTbl.Gysh_kbn = CByte(RTrim(CStr(CmbGysh.SelectedValue)))                        '業種区分
                        '不動産所得等控除区分
                        If RdiFdsnchntikngFlg1.Checked = True Then
                            _khnjhTbl.Fdsnchntikng_flg = False                                          '不動産所得区分
                        ElseIf RdiFdsnchntikngFlg2.Checked = True Then
                            _khnjhTbl.Fdsnchntikng_flg = True                                           '不動産所得区分
                        End If
                        '農業用控除区分
                        If RdiNogykngFlg1.Checked = True Then
                            _khnjhTbl.Nogykng_flg = False                                               '農業用控除区分
                        ElseIf RdiNogykngFlg2.Checked = True Then
                            _khnjhTbl.Nogykng_flg = True                                                '農業用控除区分
                        End If
                        '他の消費税課税区分
                        If RdiTndshhizFlg1.Checked = True Then
                            ' The flag is True whenever option 1 is not checked, even if option 2
                            ' is unchecked too.
                            _khnjhTbl.Tndshhiz_flg = False                                              '税額特例計算を行っているフラグ
                        Else
                            _khnjhTbl.Tndshhiz_flg = True                                               '税額特例計算を行っているフラグ
                        End If
                        ' The kind is written only when option 2 is checked: 1 if Kbn1 is checked,
                        ' otherwise 2; if option 2 is unchecked, the table keeps its previous
                        ' value.
                        If RdiTndshhizFlg2.Checked = True Then
                            If RdiTndshhizKbn1.Checked = True Then
                                _khnjhTbl.Tndshhiz_kbn = 1                                              '税額特例計算を行っている区分
                            Else
                                _khnjhTbl.Tndshhiz_kbn = 2                                              '税額特例計算を行っている区分
                            End If
                        End If

                        ' DirectCast throws if the session holds some other type; if the attribute
                        ' is absent, the list is Nothing.
                        zeikubunIDList = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_AA01_SHINKI_ZEIKUBUN_LIST"), HashSet(Of ZeikubunIDBaseNumber))

                        '個別対応の消費税課税区分
                        If RdiJndshhizFlg1.Checked = True Then
                            ' Same rule as the other consumption-tax option: True unless option 1
                            ' is checked, with the kind set only under option 2.
                            _khnjhTbl.Jndshhiz_flg = False                                              '税額特例計算を行っているフラグ
                        Else
                            _khnjhTbl.Jndshhiz_flg = True                                               '税額特例計算を行っているフラグ
                        End If

                        If RdiJndshhizFlg2.Checked = True Then
                            If RdiJndshhizKbn1.Checked = True Then
                                _khnjhTbl.Jndshhiz_kbn = 1                                              '税額特例計算を行っている区分
                            Else
                                _khnjhTbl.Jndshhiz_kbn = 2                                              '税額特例計算を行っている区分
                            End If
                        End If

                        '免税事業者で納税しない場合の消費税の簡易課税適用
                        If RdiSzgenkaksnFlg1.Checked = True Then
                            _khnjhTbl.Szgenkaksn_flg = False
                        Else
                            _khnjhTbl.Szgenkaksn_flg = True
                        End If

                        ' The period start string is built as month/day/year, e.g. year 2023 gives
                        ' "1/1/2023 00:00:00"; DateTime.Parse reads it with the current culture.
                        flgStart = "1/1/" & NXStringUtil.Trim(TxtKaikNend.Text) & " 00:00:00"
                        startTime = DateTime.Parse(flgStart)                                            '会計期間開始
                        _khnjhTbl.Kaikkknstr_date = startTime

                        flgEnd = "12/31/" & NXStringUtil.Trim(TxtKaikNend.Text) & " 00:00:00"
                        ' The period end for 2023 comes from "12/31/2023 00:00:00", i.e. midnight
                        ' at the start of Dec 31, not its end.
                        endTime = DateTime.Parse(flgEnd)                                                '会計期間終了
                        _khnjhTbl.Kaikkknend_date = endTime

                        _khnjhTbl.Data_kbn = NCJConst.NCJ_DATA_KBN_KAIKEI                               'データ区分
                        _khnjhTbl.Kaik_nend = CInt(TxtKaikNend.Text)                                    '会計年度
                        _khnjhTbl.Sishksnusr_mei = UserInfo.UserId                                      '資潮更新者名
                        ' Only in the AC edition is the release-start date set, to January 1 of
                        ' the fiscal year; in other editions the field is left as it was.
                        If EditionCheck.GetProductACEdition Then
                            Dim tmp As String '解除機能2.0解除有効開始日付
                            tmp = "1/1/" & NXStringUtil.Trim(TxtKaikNend.Text) & " 00:00:00"
                            _khnjhTbl.Kaiszndksete_date = DateTime.Parse(tmp)
                        End If

                        ' The base info is written first, then the tax categories and the
                        ' reduced-rate control, all from the same table and ID list.
                        aA01_FLayer.UpdateKhnjh(_khnjhTbl, True, zeikubunIDList)                      'KHNJH更新
                        aA01_FLayer.UpdateZeikbn(_khnjhTbl, zeikubunIDList)                      'ZEIKBN更新
                        aA01_FLayer.UpdateKeigenSeigyo(_khnjhTbl)

                        '勘定科目Sdf取得
                        Dim lfNichijou_Flayer As New NichijouCommonFLayer()
                        ' Loads the account list filtered by industry and the three deduction
                        ' flags; the loops below update its entries one at a time.
                        _knjkmkList = lfNichijou_Flayer.SearchKnjkmkList(CByte(_khnjhTbl.Gysh_kbn), CBool(_khnjhTbl.Fdsnchntikng_flg), CBool(_khnjhTbl.Nogykng_flg), CBool(_khnjhTbl.Szgenkaksn_flg), "AA01")
                        ' Journal examples are refreshed only for fiscal years 2019 and later.
                        If _khnjhTbl.Kaik_nend >= 2019 Then
                            lfNichijou_Flayer.UpdateShiwakeJirei()
                        End If

                        Dim AA01FLayer As New AA01FLayer
                        Dim mzeiflg As Boolean

                        '農業用控除適用がON？
                        If _khnjhTbl.Nogykng_flg = True Then
                            '　下記IF条件のいずれかに該当する場合、補助科目区分に1を設定
                            For Each knjkmk As T002_knjkmk In _knjkmkList
                                ' These string comparisons scan only the rows with code "112"; the
                                ' loop stops at the first code above it (e.g. "113"), so the list
                                ' is expected in ascending code order.
                                If knjkmk.Kmk_cd > "112" Then
                                    Exit For
                                End If
                                If knjkmk.Kmk_cd < "112" Then
                                    Continue For
                                End If
                                Select Case knjkmk.Hj_kmk_cd
                                    ' A blank sub-account or sub-accounts 001 to 009 get
                                    ' sub-account kind 1, and each changed row is saved right
                                    ' away.
                                    Case "   ", "001", "002", "003", "004", "005", "006", "007", "008", "009"
                                        knjkmk.Hj_kbn = 1                                                        '補助科目区分
                                        AA01FLayer.UpdateKnjkmk(knjkmk)
                                End Select
                            Next

                            For Each knjkmk As T002_knjkmk In _knjkmkList
                                ' mzeiflg is always True, so this test just selects accounts
                                ' marked for the agricultural deduction.
                                mzeiflg = True
                                If knjkmk.Nogykng_flg = mzeiflg Then
                                    ' The empty Then branch leaves code 112, main codes 005, 006,
                                    ' 009 and 010, and blank codes unchanged; every other marked
                                    ' row gets the flag for the current industry.
                                    If knjkmk.Kmk_cd = "112" OrElse
                                    knjkmk.Kmk_main_cd = "005" OrElse
                                    knjkmk.Kmk_main_cd = "006" OrElse
                                    knjkmk.Kmk_main_cd = "009" OrElse
                                    knjkmk.Kmk_main_cd = "010" OrElse
                                    knjkmk.Kmk_cd = "   " Then
                                    Else
                                        ' Maps industry 1 to 10 onto one flag, e.g. industry 9
                                        ' sets Nogy_flg; any other value sets no flag, but the row
                                        ' is still saved.
                                        If _khnjhTbl.Gysh_kbn = 1 Then
                                            knjkmk.Kurors_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 3 Then
                                            knjkmk.Siz_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 6 Then
                                            knjkmk.Rbyo_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 5 Then
                                            knjkmk.Inshk_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 4 Then
                                            knjkmk.Knchk_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 2 Then
                                            knjkmk.Srvc_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 7 Then
                                            knjkmk.Unso_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 9 Then
                                            knjkmk.Nogy_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 8 Then
                                            knjkmk.Fdsnchnti_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 10 Then
                                            knjkmk.Othe_flg = True
                                        End If
                                        AA01FLayer.UpdateKnjkmk(knjkmk)
                                    End If
                                End If
                            Next
                        End If

                        '不動産所得等控除適用がON？
                        If _khnjhTbl.Fdsnchntikng_flg = True Then
                            ' Same selection and industry mapping as the agricultural pass, driven
                            ' by the real-estate deduction mark; a row marked for both may be
                            ' saved twice.
                            For Each knjkmk As T002_knjkmk In _knjkmkList
                                mzeiflg = True
                                If knjkmk.Fdsnchntikng_flg = mzeiflg Then
                                    If knjkmk.Kmk_cd = "112" OrElse
                                    knjkmk.Kmk_main_cd = "005" OrElse
                                    knjkmk.Kmk_main_cd = "006" OrElse
                                    knjkmk.Kmk_main_cd = "009" OrElse
                                    knjkmk.Kmk_main_cd = "010" OrElse
                                    knjkmk.Kmk_cd = "   " Then
                                    Else
                                        If _khnjhTbl.Gysh_kbn = 1 Then
                                            knjkmk.Kurors_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 3 Then
                                            knjkmk.Siz_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 6 Then
                                            knjkmk.Rbyo_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 5 Then
                                            knjkmk.Inshk_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 4 Then
                                            knjkmk.Knchk_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 2 Then
                                            knjkmk.Srvc_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 7 Then
                                            knjkmk.Unso_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 9 Then
                                            knjkmk.Nogy_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 8 Then
                                            knjkmk.Fdsnchnti_flg = True
                                        ElseIf _khnjhTbl.Gysh_kbn = 10 Then
                                            knjkmk.Othe_flg = True
                                        End If
                                        AA01FLayer.UpdateKnjkmk(knjkmk)
                                    End If
                                End If
                            Next

                        End If

                        '消費税の簡易課税適用がON？
                        If _khnjhTbl.Szgenkaksn_flg = True Then
                            ' Same ascending range scan over code "112" as the agricultural pass
                            ' above.
                            For Each chkkmk As T002_knjkmk In _knjkmkList
                                If chkkmk.Kmk_cd > "112" Then
                                    Exit For
                                End If
                                If chkkmk.Kmk_cd < "112" Then
                                    Continue For
                                End If

                                '補助科目区分に1を設定
                                Select Case chkkmk.Hj_kmk_cd
                                    ' The simplified-tax pass covers a narrower range, only a
                                    ' blank sub-account or 001 to 004.
                                    Case "   ", "001", "002", "003", "004"
                                        chkkmk.Hj_kbn = 1                                                   '補助科目区分
                                        AA01FLayer.UpdateKnjkmk(chkkmk)
                                End Select
                            Next
                        End If

                        ' Any My Number print selections held from earlier work are dropped for
                        ' the new ledger.
                        UserInfo.PrintMyNumberItems = Nothing
                        ' The final base-info table is published to the session after all account
                        ' updates.
                        BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

                        Dim workfolder As String
                        ' Takes the last character of the folder path; Mid with a start of zero
                        ' throws, so the folder must be non-empty here.
                        workfolder = Mid(hozonsakiFromIF, Len(hozonsakiFromIF), 1)
                        If workfolder.Equals("\") Then
                            userXml.SdffileOpenPath = String.Concat(hozonsakiFromIF, fileNameFromIF)     '家計簿データを開く
                        Else
                            userXml.SdffileOpenPath = String.Concat(hozonsakiFromIF, "\", fileNameFromIF)     '家計簿データを開く
                        End If
                        ' Persists the open path, so the new ledger is the one recorded for
                        ' opening.
                        BRAUserXml.SetUserXml(userXml)

                        ' DB更新のためSDFファイルを閉じる
                        codeFlayer.CloseKkSdfFile("AA01", t500_idxTbl, _khnjhTbl, False)

                        ' SDFファイルオープン（ファイル名(IDX_TBL.Trkm_mei)は全ファイル共通）
                        codeFlayer.OpenKkSdfFile("AA01", t500_idxTbl.Trkm_mei, codeFlayer.GetMasterAbsolutePath(t500_idxTbl.Trkm_mei), t500_idxTbl.File_mei, Nothing)

                        ' The enter button is disabled and the change flag cleared before Close is
                        ' called.
                        BtnEnter.Enabled = False
                        _hasChanged = False

                        ' Restores the normal cursor before the form closes.
                        Me.Cursor = Cursors.Default

                        ' 本画面を閉じるイベント
                        Me.Close()
                    Else
                        ' コピー失敗
                        _logger.WriteErrorLog(methodName, Nothing, "AZM053E", New String() {strCurrentDateTime, strCopyToName})
                        ' Copy failure logs the template and target paths and returns False
                        ' without touching the database.
                        NewToroku = chkFlg
                        Exit Function
                    End If

                End If

                ' Reached both when the dialog did not request creation and after a successful
                ' build, since Me.Close does not leave the method.
                chkFlg = True
                NewToroku = chkFlg
                Exit Function

            Catch ex As Exception
                ' Rethrow keeps the original stack trace and lets the Finally block run.
                Throw
            Finally
                ' The dialog is disposed and the end is logged on every path, whether the call
                ' returns or throws.
                AA02Form.Dispose()
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function
    End Class
End Namespace
