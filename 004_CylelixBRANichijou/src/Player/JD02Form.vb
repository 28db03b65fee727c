' Builds the rows of a journal-entry list from cost records and shows them in a MultiRow grid,
' with every row selected at start. On load, the form reads the base record from the session,
' looks up the account table, a code list and the cost rows, and then calls GetLocalTbl.
' GetLocalTbl splits the cost rows by Gysh_bnr_cd into six lists, two per group. GetKrktKngk
' writes block totals into each list, and EditLocalTbl receives the lists in order 1 to 6. The
' selection-change handler selects every row that shares the clicked row's No and LbcFkgKbn. The
' shared flag _isBtnF9Click mutes that handler while the load or F9 code changes the selection in
' bulk.
Imports Cylelix.BRA.Common.Common
Imports System.Reflection
Imports Cylelix.BRA.Common.Player.UserContorl.BRAReSizeButton
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player


Namespace Player
    Public Class JD02Form

        'ロガー
        Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' Base record taken from the session on load. Its Gysh_kbn, Fdsnchntikng_flg and
        ''' Nogykng_flg decide which groups GetLocalTbl builds and which debit account codes they
        ''' use.
        ''' </summary>
        Private _khnjhTbl As T000_khnjh
        '科目名テーブル
        Private _knjkmkTbl As List(Of T002_knjkmk)
        Private _fkgKbnCdTbl As List(Of T006_cd)
        ''' <summary>
        ''' Cost records returned by JD02FLayer.SearchGnkssnList for the base record. GetLocalTbl
        ''' reads them grouped by Gysh_bnr_cd 1, 2 and 3.
        ''' </summary>
        Private _gnkssnTbl As List(Of T114_gnkssn)

        ''' <summary>
        ''' Lists 1 and 2 hold group 1 rows, lists 3 and 4 hold group 2, and lists 5 and 6 hold
        ''' group 3. The odd-numbered list of each pair takes the rows built from the record's own
        ''' account (GnksFlg 0 or 1). The even-numbered list takes the rows that credit the group's
        ''' debit code with the reduced amount (GnksFlg 2).
        ''' </summary>
        Private _JD02ToBA01SwkData1 As List(Of JD02ToBA01SwkData)
        Private _JD02ToBA01SwkData2 As List(Of JD02ToBA01SwkData)
        Private _JD02ToBA01SwkData3 As List(Of JD02ToBA01SwkData)
        Private _JD02ToBA01SwkData4 As List(Of JD02ToBA01SwkData)
        Private _JD02ToBA01SwkData5 As List(Of JD02ToBA01SwkData)
        Private _JD02ToBA01SwkData6 As List(Of JD02ToBA01SwkData)

        ''' <summary>
        ''' While True, TblJD02SwkList_SelectionChanged returns at once, so bulk selection loops are
        ''' not narrowed to one group row by row.
        ''' </summary>
        Private _isBtnF9Click As Boolean

        Private _currentRowInt As Integer
        Private _swkNo As Integer
        Private _fukugoDisplayIndex As Integer

        ''' <summary>
        ''' 起動時の設定処理
        ''' </summary>
        ''' <param name="sender">オブジェクト</param>
        ''' <param name="e">イベント情報</param>
        ''' <remarks></remarks>
        Private Sub JD02Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles MyBase.Load

            '日常FLayerクラスのインスタンスを生成
            Dim nichijouCmFLayer As New NichijouCommonFLayer
            Dim JD02FLayer As JD02FLayer
            Const METHOD_NAME As String = "JD02Form_Load"

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' This must run before the searches below, because they take their arguments from
                ' this record.
                _khnjhTbl = BRASession.GetAttribute("NCJ.IF_KhnjhTbl")

                ' 科目名テーブルを検索、共通関数
                _knjkmkTbl = nichijouCmFLayer.SearchKnjkmkList( _
                        _khnjhTbl.Gysh_kbn, _
                        _khnjhTbl.Fdsnchntikng_flg, _
                        _khnjhTbl.Nogykng_flg, _
                        _khnjhTbl.Szgenkaksn_flg, _
                        "JD02")

                ' Code list fetched with category "005" for this screen.
                _fkgKbnCdTbl = nichijouCmFLayer.SearchCdList("005", "JD02")

                ' フォームのFLayerクラスオブジェクトを生成する
                JD02FLayer = New JD02FLayer

                _gnkssnTbl = JD02FLayer.SearchGnkssnList(_khnjhTbl)

                'データ取得
                GetLocalTbl()

                ' Counters start from zero each time the form loads.
                _currentRowInt = 0
                _swkNo = 0
                _fukugoDisplayIndex = 0

                ' The grid is emptied and then sized to the total row count of all six lists. With
                ' no rows at all, RowCount stays at the cleared value.
                TblJD02SwkList.Rows.Clear()
                Dim gksCount As Integer = _JD02ToBA01SwkData1.Count+_JD02ToBA01SwkData2.Count+_JD02ToBA01SwkData3.Count+_JD02ToBA01SwkData4.Count+_JD02ToBA01SwkData5.Count+_JD02ToBA01SwkData6.Count

                If gksCount > 0 Then
                    TblJD02SwkList.RowCount = gksCount
                End If

                ' Block totals are written into the lists before any list reaches EditLocalTbl.
                ' The six calls follow the same list order as the row count above.
                GetKrktKngk(_JD02ToBA01SwkData1)
                GetKrktKngk(_JD02ToBA01SwkData2)
                GetKrktKngk(_JD02ToBA01SwkData3)
                GetKrktKngk(_JD02ToBA01SwkData4)
                GetKrktKngk(_JD02ToBA01SwkData5)
                GetKrktKngk(_JD02ToBA01SwkData6)

                EditLocalTbl(_JD02ToBA01SwkData1)
                EditLocalTbl(_JD02ToBA01SwkData2)
                EditLocalTbl(_JD02ToBA01SwkData3)
                EditLocalTbl(_JD02ToBA01SwkData4)
                EditLocalTbl(_JD02ToBA01SwkData5)
                EditLocalTbl(_JD02ToBA01SwkData6)

                '選択状態に設定
                _isBtnF9Click = True
                ' Every row is selected inside the _isBtnF9Click guard. Without it, the selection
                ' handler would run for each change and keep only one No/LbcFkgKbn group selected.
                For i As Integer = 0 To TblJD02SwkList.RowCount - 1
                    TblJD02SwkList.Rows(i).Selected = True
                Next
                _isBtnF9Click = False

                ' The bulk toggle appears only when there are at least two rows. Since everything
                ' starts selected, its first caption offers deselect-all.
                If gksCount > 1 Then
                    BtnF9.Visible = True
                    BtnF9.Caption = "全解除"
                Else
                    BtnF9.Visible = False
                End If

                TblJD02SwkList.Focus()
                Using g As Graphics = CreateGraphics()
                    For Each style As CellStyle In TblJD02SwkList.NamedCellStyles.Values
                        ' The point size is 1080 divided by the horizontal DPI, which keeps text
                        ' at 15 pixels high. At 96 DPI this gives 11.25 pt (11.25 × 96 / 72 = 15
                        ' px), and at 144 DPI it gives 7.5 pt.
                        style.Font = New Font("MS UI Gothic", CType(1080 / g.DpiX, Single), FontStyle.Regular)
                    Next
                End Using
            Catch ex As BRASystemException
                ' BRASystemException goes straight to the handler without an error log entry. Any
                ' other exception is logged with "ZZM499E" first.
                BRAExceptionHandler.Execute(Me, ex)

            Catch ex As Exception
                'ログ出力
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                '想定外のエラーをシステムエラー処理へ処理を移譲する
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                'ログ出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Fills the six lists from _gnkssnTbl. For each group, records are taken in Trk_no order.
        ''' A record with Seny_wr_su 100 yields one row with GnksFlg 0. Otherwise Swk_trk_umu_kbn
        ''' picks the rows: 0 gives two rows, 1 gives only the reduced-amount row, 2 gives only the
        ''' own-account row, and any other value gives no row. Failures are handled here, so the
        ''' load goes on with whatever rows were added.
        ''' </summary>
        Private Sub GetLocalTbl()
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name

            ' The lists are created before the Try, so the load can still sum their counts after
            ' an exception in this method.
            _JD02ToBA01SwkData1 = New List(Of JD02ToBA01SwkData)
            _JD02ToBA01SwkData2 = New List(Of JD02ToBA01SwkData)
            _JD02ToBA01SwkData3 = New List(Of JD02ToBA01SwkData)
            _JD02ToBA01SwkData4 = New List(Of JD02ToBA01SwkData)
            _JD02ToBA01SwkData5 = New List(Of JD02ToBA01SwkData)
            _JD02ToBA01SwkData6 = New List(Of JD02ToBA01SwkData)

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                ' Group 1 is built for every base record, unlike groups 2 and 3 below.
                Dim gnkssn01List As List(Of T114_gnkssn) = (From baw As T114_gnkssn In _gnkssnTbl
                        Where baw.Gysh_bnr_cd = 1
                        Order By baw.Trk_no).ToList()

                For i As Integer = 0 To gnkssn01List.Count - 1
                    ' For records at 100, the row debits "710" and credits the record's own
                    ' account and sub-account with the full amount Hnnbn_shkyk_gk_kngk.
                    If gnkssn01List(i).Seny_wr_su = 100 Then
                        Dim dmwKmk As JD02ToBA01SwkData = New JD02ToBA01SwkData
                        dmwKmk.Krkt_kmk_cd = "710"
                        dmwKmk.Tky_mei = gnkssn01List(i).Gnkshkyk_ssn_mei
                        dmwKmk.Kskt_kmk_cd = gnkssn01List(i).Kmk_cd
                        dmwKmk.Kskt_hj_kmk_cd = gnkssn01List(i).Hj_kmk_cd
                        dmwKmk.Kskt_kmk_kngk = gnkssn01List(i).Hnnbn_shkyk_gk_kngk
                        dmwKmk.GnksFlg = 0
                        dmwKmk.TrkNo = gnkssn01List(i).Trk_no
                        _JD02ToBA01SwkData1.Add(dmwKmk)
                    Else
                        ' With kbn 0, the record yields an own-account row into list 1 (GnksFlg
                        ' 1). It also yields a row into list 2 that debits "191" and credits
                        ' "710".
                        If gnkssn01List(i).Swk_trk_umu_kbn = 0 Then
                            Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData

                            dmwKmk1.Krkt_kmk_cd = "710"
                            dmwKmk1.Tky_mei = gnkssn01List(i).Gnkshkyk_ssn_mei
                            dmwKmk1.Kskt_kmk_cd = gnkssn01List(i).Kmk_cd
                            dmwKmk1.Kskt_hj_kmk_cd = gnkssn01List(i).Hj_kmk_cd
                            dmwKmk1.Kskt_kmk_kngk = gnkssn01List(i).Hnnbn_shkyk_gk_kngk
                            dmwKmk1.GnksFlg = 1
                            dmwKmk1.TrkNo = gnkssn01List(i).Trk_no

                            _JD02ToBA01SwkData1.Add(dmwKmk1)

                            dmwKmk1 = New JD02ToBA01SwkData
                            dmwKmk1.Krkt_kmk_cd = "191"
                            dmwKmk1.Tky_mei = gnkssn01List(i).Gnkshkyk_ssn_mei
                            dmwKmk1.Kskt_kmk_cd = "710"
                            ' Finds the account table row for "710" with a blank sub-account code
                            ' (three spaces). If no such row exists, indexing the empty result
                            ' throws and the Catch below handles it.
                            Dim knjkmk As T002_knjkmk = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = "710" And m.Hj_kmk_cd = "   ").ToList()(0)

                            ' When Hj_kmk_umu_kbn is 1, the credit sub-account is the lowest
                            ' non-blank sub-account code under "710" in sort order. Otherwise it
                            ' stays three spaces.
                            If knjkmk.Hj_kmk_umu_kbn = 1 Then
                                dmwKmk1.Kskt_hj_kmk_cd = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = "710" And m.Hj_kmk_cd <> "   " Order By m.Hj_kmk_cd).ToList()(0).Hj_kmk_cd
                            Else
                                dmwKmk1.Kskt_hj_kmk_cd = "   "
                            End If
                            ' Worked example: Hnnbn_shkyk_gk_kngk 500000 minus
                            ' Hnnn_htsykh_snny_kngk 120000 gives a row amount of 380000.
                            dmwKmk1.Kskt_kmk_kngk = gnkssn01List(i).Hnnbn_shkyk_gk_kngk - gnkssn01List(i).Hnnn_htsykh_snny_kngk

                            dmwKmk1.GnksFlg = 2
                            dmwKmk1.TrkNo = gnkssn01List(i).Trk_no

                            _JD02ToBA01SwkData2.Add(dmwKmk1)
                        End If

                        ' Kbn 1 builds only the "191" row with the reduced amount, the same as the
                        ' second row of kbn 0.
                        If gnkssn01List(i).Swk_trk_umu_kbn = 1 Then
                            Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData

                            dmwKmk1.Krkt_kmk_cd = "191"
                            dmwKmk1.Tky_mei = gnkssn01List(i).Gnkshkyk_ssn_mei
                            dmwKmk1.Kskt_kmk_cd = "710"
                            Dim knjkmk As T002_knjkmk = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = "710" And m.Hj_kmk_cd = "   ").ToList()(0)

                            If knjkmk.Hj_kmk_umu_kbn = 1 Then
                                dmwKmk1.Kskt_hj_kmk_cd = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = "710" And m.Hj_kmk_cd <> "   " Order By m.Hj_kmk_cd).ToList()(0).Hj_kmk_cd
                            Else
                                dmwKmk1.Kskt_hj_kmk_cd = "   "
                            End If
                            dmwKmk1.Kskt_kmk_kngk = gnkssn01List(i).Hnnbn_shkyk_gk_kngk - gnkssn01List(i).Hnnn_htsykh_snny_kngk

                            dmwKmk1.GnksFlg = 2
                            dmwKmk1.TrkNo = gnkssn01List(i).Trk_no

                            _JD02ToBA01SwkData2.Add(dmwKmk1)
                        End If

                        ' Kbn 2 builds only the own-account row with the full amount. It carries
                        ' GnksFlg 1 even though no paired row follows.
                        If gnkssn01List(i).Swk_trk_umu_kbn = 2 Then
                            Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData

                            dmwKmk1.Krkt_kmk_cd = "710"
                            dmwKmk1.Tky_mei = gnkssn01List(i).Gnkshkyk_ssn_mei
                            dmwKmk1.Kskt_kmk_cd = gnkssn01List(i).Kmk_cd
                            dmwKmk1.Kskt_hj_kmk_cd = gnkssn01List(i).Hj_kmk_cd
                            dmwKmk1.Kskt_kmk_kngk = gnkssn01List(i).Hnnbn_shkyk_gk_kngk

                            dmwKmk1.GnksFlg = 1
                            dmwKmk1.TrkNo = gnkssn01List(i).Trk_no

                            _JD02ToBA01SwkData1.Add(dmwKmk1)
                        End If
                    End If
                Next

                ' Group 2 is built only when Fdsnchntikng_flg is set or Gysh_kbn is 8. For its
                ' rows, "710" replaces "803" when Gysh_kbn is 8.
                If _khnjhTbl.Fdsnchntikng_flg = True OrElse _khnjhTbl.Gysh_kbn = 8 Then
                    Dim gnkssn02List As List(Of T114_gnkssn) = (From baw As T114_gnkssn In _gnkssnTbl
                                    Where baw.Gysh_bnr_cd = 2
                                    Order By baw.Trk_no).ToList()

                    For i As Integer = 0 To gnkssn02List.Count - 1
                        If gnkssn02List(i).Seny_wr_su = 100 Then
                            Dim dmwKmk As JD02ToBA01SwkData = New JD02ToBA01SwkData
                            If _khnjhTbl.Gysh_kbn = 8 Then
                                dmwKmk.Krkt_kmk_cd = "710"
                            Else
                                dmwKmk.Krkt_kmk_cd = "803"
                            End If

                            dmwKmk.Tky_mei = gnkssn02List(i).Gnkshkyk_ssn_mei
                            dmwKmk.Kskt_kmk_cd = gnkssn02List(i).Kmk_cd
                            dmwKmk.Kskt_hj_kmk_cd = gnkssn02List(i).Hj_kmk_cd
                            dmwKmk.Kskt_kmk_kngk = gnkssn02List(i).Hnnbn_shkyk_gk_kngk
                            dmwKmk.GnksFlg = 0
                            dmwKmk.TrkNo = gnkssn02List(i).Trk_no
                            _JD02ToBA01SwkData3.Add(dmwKmk)
                        Else
                            If gnkssn02List(i).Swk_trk_umu_kbn = 0 Then
                                Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData
                                If _khnjhTbl.Gysh_kbn = 8 Then
                                    dmwKmk1.Krkt_kmk_cd = "710"
                                Else
                                    dmwKmk1.Krkt_kmk_cd = "803"
                                End If
                                dmwKmk1.Tky_mei = gnkssn02List(i).Gnkshkyk_ssn_mei
                                dmwKmk1.Kskt_kmk_cd = gnkssn02List(i).Kmk_cd
                                dmwKmk1.Kskt_hj_kmk_cd = gnkssn02List(i).Hj_kmk_cd
                                dmwKmk1.Kskt_kmk_kngk = gnkssn02List(i).Hnnbn_shkyk_gk_kngk

                                dmwKmk1.GnksFlg = 1
                                dmwKmk1.TrkNo = gnkssn02List(i).Trk_no

                                _JD02ToBA01SwkData3.Add(dmwKmk1)

                                dmwKmk1 = New JD02ToBA01SwkData
                                dmwKmk1.Krkt_kmk_cd = "191"
                                dmwKmk1.Tky_mei = gnkssn02List(i).Gnkshkyk_ssn_mei
                                If _khnjhTbl.Gysh_kbn = 8 Then
                                    dmwKmk1.Kskt_kmk_cd = "710"
                                Else
                                    dmwKmk1.Kskt_kmk_cd = "803"
                                End If

                                ' The lookup uses the Kskt_kmk_cd assigned just above, so that
                                ' assignment must come first. The blank sub-account row for that
                                ' code must exist, or indexing the empty result throws.
                                Dim knjkmk As T002_knjkmk = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd = "   ").ToList()(0)

                                If knjkmk.Hj_kmk_umu_kbn = 1 Then
                                    dmwKmk1.Kskt_hj_kmk_cd = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd <> "   " Order By m.Hj_kmk_cd).ToList()(0).Hj_kmk_cd
                                Else
                                    dmwKmk1.Kskt_hj_kmk_cd = "   "
                                End If
                                dmwKmk1.Kskt_kmk_kngk = gnkssn02List(i).Hnnbn_shkyk_gk_kngk - gnkssn02List(i).Hnnn_htsykh_snny_kngk

                                dmwKmk1.GnksFlg = 2
                                dmwKmk1.TrkNo = gnkssn02List(i).Trk_no

                                _JD02ToBA01SwkData4.Add(dmwKmk1)
                            End If

                            If gnkssn02List(i).Swk_trk_umu_kbn = 1 Then
                                Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData
                                dmwKmk1.Krkt_kmk_cd = "191"
                                dmwKmk1.Tky_mei = gnkssn02List(i).Gnkshkyk_ssn_mei
                                If _khnjhTbl.Gysh_kbn = 8 Then
                                    dmwKmk1.Kskt_kmk_cd = "710"
                                Else
                                    dmwKmk1.Kskt_kmk_cd = "803"
                                End If
                                Dim knjkmk As T002_knjkmk = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd = "   ").ToList()(0)

                                If knjkmk.Hj_kmk_umu_kbn = 1 Then
                                    dmwKmk1.Kskt_hj_kmk_cd = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd <> "   " Order By m.Hj_kmk_cd).ToList()(0).Hj_kmk_cd
                                Else
                                    dmwKmk1.Kskt_hj_kmk_cd = "   "
                                End If
                                dmwKmk1.Kskt_kmk_kngk = gnkssn02List(i).Hnnbn_shkyk_gk_kngk - gnkssn02List(i).Hnnn_htsykh_snny_kngk

                                dmwKmk1.GnksFlg = 2
                                dmwKmk1.TrkNo = gnkssn02List(i).Trk_no

                                _JD02ToBA01SwkData4.Add(dmwKmk1)

                            End If

                            If gnkssn02List(i).Swk_trk_umu_kbn = 2 Then
                                Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData

                                If _khnjhTbl.Gysh_kbn = 8 Then
                                    dmwKmk1.Krkt_kmk_cd = "710"
                                Else
                                    dmwKmk1.Krkt_kmk_cd = "803"
                                End If

                                dmwKmk1.Tky_mei = gnkssn02List(i).Gnkshkyk_ssn_mei
                                dmwKmk1.Kskt_kmk_cd = gnkssn02List(i).Kmk_cd
                                dmwKmk1.Kskt_hj_kmk_cd = gnkssn02List(i).Hj_kmk_cd
                                dmwKmk1.Kskt_kmk_kngk = gnkssn02List(i).Hnnbn_shkyk_gk_kngk
                                dmwKmk1.GnksFlg = 1
                                dmwKmk1.TrkNo = gnkssn02List(i).Trk_no
                                _JD02ToBA01SwkData3.Add(dmwKmk1)
                            End If
                        End If
                    Next
                End If

                ' Group 3 is built only when Nogykng_flg is set or Gysh_kbn is 9.
                If _khnjhTbl.Nogykng_flg = True OrElse _khnjhTbl.Gysh_kbn = 9 Then
                    Dim gnkssn03List As List(Of T114_gnkssn) = (From baw As T114_gnkssn In _gnkssnTbl
                                    Where baw.Gysh_bnr_cd = 3
                                    Order By baw.Trk_no).ToList()

                    For i As Integer = 0 To gnkssn03List.Count - 1
                        If gnkssn03List(i).Seny_wr_su = 100 Then
                            Dim dmwKmk As JD02ToBA01SwkData = New JD02ToBA01SwkData

                            ' For records at 100, Gysh_kbn 9 chooses "710" and otherwise "913".
                            ' The other branches below test Nogykng_flg instead. So with
                            ' Nogykng_flg set and Gysh_kbn 9, these rows use "710" while the rest
                            ' of group 3 uses "913".
                            If _khnjhTbl.Gysh_kbn = 9 Then
                                dmwKmk.Krkt_kmk_cd = "710"
                            Else
                                dmwKmk.Krkt_kmk_cd = "913"
                            End If

                            dmwKmk.Tky_mei = gnkssn03List(i).Gnkshkyk_ssn_mei
                            dmwKmk.Kskt_kmk_cd = gnkssn03List(i).Kmk_cd
                            dmwKmk.Kskt_hj_kmk_cd = gnkssn03List(i).Hj_kmk_cd
                            dmwKmk.Kskt_kmk_kngk = gnkssn03List(i).Hnnbn_shkyk_gk_kngk
                            dmwKmk.GnksFlg = 0
                            dmwKmk.TrkNo = gnkssn03List(i).Trk_no
                            _JD02ToBA01SwkData5.Add(dmwKmk)
                        Else
                            If gnkssn03List(i).Swk_trk_umu_kbn = 0 Then
                                Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData

                                ' With Nogykng_flg set, the debit code is "913". Otherwise the
                                ' group was entered through Gysh_kbn 9 and gets "710".
                                If _khnjhTbl.Nogykng_flg = True Then
                                    dmwKmk1.Krkt_kmk_cd = "913"
                                Else
                                    dmwKmk1.Krkt_kmk_cd = "710"
                                End If

                                dmwKmk1.Tky_mei = gnkssn03List(i).Gnkshkyk_ssn_mei
                                dmwKmk1.Kskt_kmk_cd = gnkssn03List(i).Kmk_cd
                                dmwKmk1.Kskt_hj_kmk_cd = gnkssn03List(i).Hj_kmk_cd
                                dmwKmk1.Kskt_kmk_kngk = gnkssn03List(i).Hnnbn_shkyk_gk_kngk

                                dmwKmk1.GnksFlg = 1
                                dmwKmk1.TrkNo = gnkssn03List(i).Trk_no

                                _JD02ToBA01SwkData5.Add(dmwKmk1)


                                dmwKmk1 = New JD02ToBA01SwkData
                                dmwKmk1.Krkt_kmk_cd = "191"
                                dmwKmk1.Tky_mei = gnkssn03List(i).Gnkshkyk_ssn_mei

                                If _khnjhTbl.Nogykng_flg = True Then
                                    dmwKmk1.Kskt_kmk_cd = "913"
                                Else
                                    dmwKmk1.Kskt_kmk_cd = "710"
                                End If

                                Dim knjkmk As T002_knjkmk = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd = "   ").ToList()(0)

                                If knjkmk.Hj_kmk_umu_kbn = 1 Then
                                    dmwKmk1.Kskt_hj_kmk_cd = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd <> "   " Order By m.Hj_kmk_cd).ToList()(0).Hj_kmk_cd
                                Else
                                    dmwKmk1.Kskt_hj_kmk_cd = "   "
                                End If
                                dmwKmk1.Kskt_kmk_kngk = gnkssn03List(i).Hnnbn_shkyk_gk_kngk - gnkssn03List(i).Hnnn_htsykh_snny_kngk

                                dmwKmk1.GnksFlg = 2
                                dmwKmk1.TrkNo = gnkssn03List(i).Trk_no

                                _JD02ToBA01SwkData6.Add(dmwKmk1)
                            End If

                            If gnkssn03List(i).Swk_trk_umu_kbn = 1 Then
                                Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData
                                dmwKmk1.Krkt_kmk_cd = "191"
                                dmwKmk1.Tky_mei = gnkssn03List(i).Gnkshkyk_ssn_mei

                                If _khnjhTbl.Nogykng_flg = True Then
                                    dmwKmk1.Kskt_kmk_cd = "913"
                                Else
                                    dmwKmk1.Kskt_kmk_cd = "710"
                                End If

                                Dim knjkmk As T002_knjkmk = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd = "   ").ToList()(0)

                                If knjkmk.Hj_kmk_umu_kbn = 1 Then
                                    dmwKmk1.Kskt_hj_kmk_cd = (From m As T002_knjkmk In _knjkmkTbl Where m.Kmk_cd = dmwKmk1.Kskt_kmk_cd And m.Hj_kmk_cd <> "   " Order By m.Hj_kmk_cd).ToList()(0).Hj_kmk_cd
                                Else
                                    dmwKmk1.Kskt_hj_kmk_cd = "   "
                                End If
                                dmwKmk1.Kskt_kmk_kngk = gnkssn03List(i).Hnnbn_shkyk_gk_kngk - gnkssn03List(i).Hnnn_htsykh_snny_kngk

                                dmwKmk1.GnksFlg = 2
                                dmwKmk1.TrkNo = gnkssn03List(i).Trk_no

                                _JD02ToBA01SwkData6.Add(dmwKmk1)
                            End If

                            If gnkssn03List(i).Swk_trk_umu_kbn = 2 Then
                                Dim dmwKmk1 As JD02ToBA01SwkData = New JD02ToBA01SwkData

                                If _khnjhTbl.Nogykng_flg = True Then
                                    dmwKmk1.Krkt_kmk_cd = "913"
                                Else
                                    dmwKmk1.Krkt_kmk_cd = "710"
                                End If

                                dmwKmk1.Tky_mei = gnkssn03List(i).Gnkshkyk_ssn_mei
                                dmwKmk1.Kskt_kmk_cd = gnkssn03List(i).Kmk_cd
                                dmwKmk1.Kskt_hj_kmk_cd = gnkssn03List(i).Hj_kmk_cd
                                dmwKmk1.Kskt_kmk_kngk = gnkssn03List(i).Hnnbn_shkyk_gk_kngk

                                dmwKmk1.GnksFlg = 1
                                dmwKmk1.TrkNo = gnkssn03List(i).Trk_no

                                _JD02ToBA01SwkData5.Add(dmwKmk1)
                            End If
                        End If
                    Next
                End If

            Catch ex As Exception
                'ログ出力
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                '想定外のエラーをシステムエラー処理へ処理を移譲する
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                'ログ出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Walks the list from the last row to the first, summing Kskt_kmk_kngk. At index 0, 14, 28
        ''' and so on, it stores the running sum in that row's Krkt_kmk_kngk and restarts the sum.
        ''' The first row of each 14-row block therefore holds the total of its block. An empty list
        ''' is left untouched. Rows are changed in place.
        ''' </summary>
        Public Sub GetKrktKngk(ByRef SwkData As List(Of JD02ToBA01SwkData))
            Dim kskKngk As Decimal
            Const METHOD_NAME As String = "GetKrktKngk"

            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                kskKngk = 0
                For i As Integer = SwkData.Count - 1 To 0 Step -1
                    kskKngk = CType(SwkData(i).Kskt_kmk_kngk+kskKngk, Decimal)

                    ' (i + 1) Mod 14 = 1 holds for i = 0, 14, 28 and so on. Worked example: with
                    ' 30 rows, index 28 gets the sum of rows 28 to 29, index 14 gets rows 14 to
                    ' 27, and index 0 gets rows 0 to 13.
                    If (i + 1) Mod 14 = 1 Then
                        SwkData(i).Krkt_kmk_kngk = kskKngk
                        kskKngk = 0
                    End If
                Next
            Catch ex As Exception
                'システム例外をスローする
                Throw ex
            Finally
                ' The exception is thrown on to the caller, so in the load it reaches the load
                ' method's Catch.
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 閉じるボタンクリック処理
        ''' </summary>
        ''' <param name="sender">オブジェクト</param>
        ''' <param name="e">イベント情報</param>
        ''' <remarks></remarks>
        Private Sub BtnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles BtnEsc.Click
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name

            Try

                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                '押されたボタン判定用、インターフェース領域に「閉じる」を設定する
                BRASession.SetAttribute("NCJ.IF_BA01ButtonKbnFlag", "閉じる")
                '自画面を閉じる
                Me.Close()

            Catch ex As Exception
                'ログ出力
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                '想定外のエラーをシステムエラー処理へ処理を移譲する
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                'ログ出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' F9ボタンクリック処理
        ''' </summary>
        ''' <param name="sender">オブジェクト</param>
        ''' <param name="e">イベント情報</param>
        ''' <remarks></remarks>
        Private Sub BtnF9_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles BtnF9.Click

            ' Becomes False as soon as any row is found unselected. With no rows it stays True, so
            ' the deselect branch runs and Enter is disabled.
            Dim isAllSelected As Boolean
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name

            Try

                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")
                isAllSelected = True
                ' Mutes the selection handler so that the loops below change every row rather than
                ' one group.
                _isBtnF9Click = True

                For i As Integer = 0 To TblJD02SwkList.RowCount - 1
                    If TblJD02SwkList.Rows(i).Selected = False Then
                        isAllSelected = False
                    End If
                Next

                ' Any pending cell edit is committed before the selection is changed in bulk.
                TblJD02SwkList.EndEdit()

                ' The toggle either clears every row or selects every row. The caption offers the
                ' opposite action, and Enter is enabled only while rows are selected.
                If isAllSelected Then
                    For i As Integer = 0 To TblJD02SwkList.RowCount - 1
                        TblJD02SwkList.Rows(i).Selected = False
                    Next
                    BtnF9.Caption = "全選択"
                    BtnEnter.Enabled = False
                Else
                    For i As Integer = 0 To TblJD02SwkList.RowCount - 1
                        TblJD02SwkList.Rows(i).Selected = True
                    Next
                    BtnF9.Caption = "全解除"
                    BtnEnter.Enabled = True
                End If
                ' The guard is lowered only after all rows are changed, so the handler sees none
                ' of these changes.
                _isBtnF9Click = False

            Catch ex As Exception
                'ログ出力
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                '想定外のエラーをシステムエラー処理へ処理を移譲する
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                'ログ出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' Turns a click on one row into a selection of its whole group: every row whose tag has
        ''' the same No and whose LbcFkgKbn cell holds the same value. It then enables Enter when
        ''' anything is selected and sets the F9 caption from whether every row is selected. Each
        ''' row's Tag must hold a JD02ToBA01SwkData, because every row's tag is read.
        ''' </summary>
        Private Sub TblJD02SwkList_SelectionChanged(sender As Object, e As EventArgs) Handles TblJD02SwkList.SelectionChanged
            Dim METHOD_NAME As String = MethodBase.GetCurrentMethod.Name

            Try
                Dim selRow As Row
                Dim fkgKbn As String
                Dim no As Integer
                Dim isAny As Boolean
                Dim isAll As Boolean

                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                ' Bulk changes from the load and the F9 handler are ignored here.
                If _isBtnF9Click Then
                    Return
                End If

                'タグが設定されていない場合
                If TblJD02SwkList.SelectedRows.Count <= 0 OrElse TblJD02SwkList.SelectedRows(0).Tag Is Nothing Then
                    ' Nothing to match against when no row is selected or the first selected row
                    ' has no tag.
                    Return
                End If
                ' The group key comes from the first selected row only: its LbcFkgKbn cell value
                ' together with its tag's No.
                fkgKbn = TblJD02SwkList.SelectedRows(0).Cells("LbcFkgKbn").Value

                no = DirectCast(TblJD02SwkList.SelectedRows(0).Tag(), JD02ToBA01SwkData).No
                For i As Integer = 0 To TblJD02SwkList.Rows.Count - 1
                    selRow = TblJD02SwkList.Rows(i)

                    ' A row is selected only when both No and LbcFkgKbn match. Rows sharing No but
                    ' with a different LbcFkgKbn are deselected.
                    If DirectCast(selRow.Tag(), JD02ToBA01SwkData).No = no _
                            AndAlso CStr(selRow.Cells("LbcFkgKbn").Value) = fkgKbn Then
                        selRow.Selected = True
                    Else
                        selRow.Selected = False
                    End If
                Next

                '選択状態判定
                isAny = TblJD02SwkList.Rows.Any(Function(targetRow)
                    Return targetRow.Selected
                End Function)
                ' Enter is available while at least one row is selected.
                If isAny Then
                    BtnEnter.Enabled = True
                Else
                    BtnEnter.Enabled = False
                End If

                '全選択状態判定
                isAll = False
                ' With every row selected, F9 offers deselect-all. Otherwise it offers select-all,
                ' matching the captions set by the F9 handler.
                isAll = TblJD02SwkList.Rows.All(Function(targetRow)
                    Return targetRow.Selected
                End Function)
                If isAll Then
                    BtnF9.Caption = "全解除"
                Else
                    BtnF9.Caption = "全選択"
                End If

            Catch ex As Exception
                'ログ出力
                _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
                '想定外のエラーをシステムエラー処理へ処理を移譲する
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                'ログ出力
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try
        End Sub

    End Class
End Namespace
