' Saves a BA01 input session to the local SQL Server Compact database in a single transaction.
' AddSwkByBA01 writes the company record, a list of T008_kjbn rows and a list of T114_gnkssn rows.
' It also writes T001_swk rows, which are either registered as new through
' NichijouCommonFLayer.TourokuSwkShori or updated through SwkUpdate, depending on IsNew. Every
' write uses D-layer objects built on the same transaction, so a failure in any step rolls back
' all of them. GetGnkssn and GetKjbn read the stored T114 and T008 lists back. All three methods
' log METHOD_START and METHOD_END, and they turn any exception that is not a BRASystemException
' into BRASystemException "ZZM499E".
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer

Namespace Flayer
    Public Class BA01Flayer

        ''' <summary>
        ''' Logger tagged with the class name found by reflection, so log lines from every method
        ''' here carry "BA01Flayer".
        ''' </summary>
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

        ''' <summary>
        ''' 登録処理(メニュー入力)
        ''' </summary>
        ''' <param name="IsNew"></param>
        ''' <param name="SwkList"></param>
        ''' <param name="KhnjData"></param>
        ''' <param name="KjbnList"></param>
        ''' <param name="GnkssnList"></param>
        ''' <remarks></remarks>
        Public Sub AddSwkByBA01(ByVal IsNew As Boolean, _
                                ByVal SwkList As List(Of T001_swk), _
                                ByVal KhnjData As T000_khnjh, _
                                ByVal KjbnList As List(Of T008_kjbn), _
                                ByVal GnkssnList As List(Of T114_gnkssn))

            'メソッド名
            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            'sdfトランザクション
            Dim sdfDbTransaction As System.Data.SqlServerCe.SqlCeTransaction = Nothing

            ' Any of the four inputs may be Nothing, and that input's step is then skipped. The
            ' T001_swk list is written first when IsNew is True and last when it is False. Commit
            ' happens only after every step has succeeded.
            Try

                'ログ出力(開始)
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'パラメータ
                Dim nowDate As DateTime = DateTime.Now()
                ' The time and user id are read once, so every row written in this call carries
                ' the same update time and updater, whatever the input objects hold.
                Dim sessionUserId As String = UserInfo.UserId


                'sdfトランザクション開始
                sdfDbTransaction = DBConnection.BeginTransaction()

                ' All three D-layer objects share sdfDbTransaction, which ties their updates to
                ' the single Commit or Rollback below.
                Dim khnjhDLayer As New T000khnjhDLayer("BA01", sdfDbTransaction)
                Dim kjbnDLayer As New T008kjbnDLayer("BA01", sdfDbTransaction)
                Dim gnkssnDlayer As New T114gnkssnDlayer("BA01", sdfDbTransaction)

                Dim ComDlayer As NichijouCommonFLayer = New NichijouCommonFLayer

                ' One input wrapper per table, reused for every update call made in this method.
                Dim Kankyo_khnjh As T000khnjhDLayer_UpdateT000khnjhIn = New T000khnjhDLayer_UpdateT000khnjhIn()
                Dim Kankyo_kjbn As T008kjbnDLayer_UpdateT008kjbnIn = New T008kjbnDLayer_UpdateT008kjbnIn()
                Dim Kankyo_gniskssn As T114gnkssnDLayer_UpdateT114gnkssnIn = New T114gnkssnDLayer_UpdateT114gnkssnIn()


                ' Working records that the input values are copied into; the caller's objects are
                ' not handed to the D layer directly.
                Dim Kht_khnjh As New T000_khnjh
                Dim Kht_kjbn As New T008_kjbn
                Dim Kht_gniskssn As New T114_gnkssn

                'T001_swkの場合
                If IsNew = True Then
                    If SwkList Is Nothing Then

                    Else
                        ComDlayer.TourokuSwkShori("BA01", SwkList, sdfDbTransaction)
                    End If
                End If

                '会社登録処理
                If KhnjData Is Nothing Then

                Else

                    ' Field-by-field copy of the company data. Any T000_khnjh property not listed
                    ' here keeps the default of a newly created object when the update runs.
                    Kht_khnjh.Jgysho_mei = KhnjData.Jgysho_mei
                    Kht_khnjh.Jgynusi_mei = KhnjData.Jgynusi_mei
                    Kht_khnjh.Jgynusi_kana = KhnjData.Jgynusi_kana
                    Kht_khnjh.Kain_no = KhnjData.Kain_no
                    Kht_khnjh.Seir_no = KhnjData.Seir_no
                    Kht_khnjh.Gysh_kbn = KhnjData.Gysh_kbn
                    Kht_khnjh.Fdsnchntikng_flg = KhnjData.Fdsnchntikng_flg
                    Kht_khnjh.Nogykng_flg = KhnjData.Nogykng_flg
                    Kht_khnjh.Tndshhiz_flg = KhnjData.Tndshhiz_flg
                    Kht_khnjh.Tndshhiz_kbn = KhnjData.Tndshhiz_kbn
                    Kht_khnjh.Jndshhiz_flg = KhnjData.Jndshhiz_flg
                    Kht_khnjh.Jndshhiz_kbn = KhnjData.Jndshhiz_kbn
                    Kht_khnjh.Szgenkaksn_flg = KhnjData.Szgenkaksn_flg
                    Kht_khnjh.Donu_nend = KhnjData.Donu_nend
                    Kht_khnjh.Kaikkknstr_date = KhnjData.Kaikkknstr_date
                    Kht_khnjh.Kaikkknend_date = KhnjData.Kaikkknend_date
                    Kht_khnjh.Kaik_nend = KhnjData.Kaik_nend
                    Kht_khnjh.Kaiszndksete_date = KhnjData.Kaiszndksete_date
                    Kht_khnjh.Krkszm_flg = KhnjData.Krkszm_flg
                    Kht_khnjh.Kaiszndkkktzm_flg = KhnjData.Kaiszndkkktzm_flg
                    Kht_khnjh.Dnpysiban_no = KhnjData.Dnpysiban_no
                    Kht_khnjh.Dnpysiban_jnd_no = KhnjData.Dnpysiban_jnd_no
                    Kht_khnjh.Krkssk_hnt_flg = KhnjData.Krkssk_hnt_flg
                    Kht_khnjh.Ksnswkhasezm_flg = KhnjData.Ksnswkhasezm_flg
                    Kht_khnjh.Sishksnswkdnpy_date = KhnjData.Sishksnswkdnpy_date
                    Kht_khnjh.Kgds_zgcp_flg = KhnjData.Kgds_zgcp_flg
                    Kht_khnjh.Nyrkkhhjkmkhj_kbn = KhnjData.Nyrkkhhjkmkhj_kbn
                    Kht_khnjh.Nyrkkhswkjrhj_kbn = KhnjData.Nyrkkhswkjrhj_kbn
                    Kht_khnjh.Pswd_cd = KhnjData.Pswd_cd
                    Kht_khnjh.Hnnendz_kbn_mei = KhnjData.Hnnendz_kbn_mei
                    Kht_khnjh.Yknendz_kbn_mei = KhnjData.Yknendz_kbn_mei
                    Kht_khnjh.Krksstrdnpy_no = KhnjData.Krksstrdnpy_no
                    Kht_khnjh.Krksenddnpy_no = KhnjData.Krksenddnpy_no
                    Kht_khnjh.Data_kbn = KhnjData.Data_kbn
                    Kht_khnjh.Kssnsh_ver_no = KhnjData.Kssnsh_ver_no
                    Kht_khnjh.Snkksh_shotk_ver_no = KhnjData.Snkksh_shotk_ver_no
                    Kht_khnjh.Snkksh_shoh_ver_no = KhnjData.Snkksh_shoh_ver_no
                    ' The update time and user always come from this call and override whatever
                    ' KhnjData carried.
                    Kht_khnjh.Sishksn_date = nowDate
                    Kht_khnjh.Sishksnusr_mei = sessionUserId

                    Kankyo_khnjh.T000_khnjh = Kht_khnjh

                    khnjhDLayer.UpdateT000khnjh(Kankyo_khnjh)

                End If


                '科目情報登録
                If KjbnList Is Nothing Then

                Else
                    ' For an empty list, the range 0 To -1 runs no iterations. The single Kht_kjbn
                    ' instance is refilled for each row, so the update must be called before the
                    ' next iteration overwrites it.
                    For I As Integer = 0 To KjbnList.Count - 1

                        Kht_kjbn.Kjanbknr_no = KjbnList.Item(I).Kjanbknr_no
                        Kht_kjbn.Kmk_cd = KjbnList.Item(I).Kmk_cd
                        Kht_kjbn.Hj_kmk_cd = KjbnList.Item(I).Hj_kmk_cd
                        Kht_kjbn.Kjbn_ps_su = KjbnList.Item(I).Kjbn_ps_su
                        Kht_kjbn.Kjbn_bs__su = KjbnList.Item(I).Kjbn_bs__su
                        Kht_kjbn.Kjbn_bb_su = KjbnList.Item(I).Kjbn_bb_su
                        Kht_kjbn.Anbn_kbn = KjbnList.Item(I).Anbn_kbn
                        ' Forced to True for every row written here, whatever value the input row
                        ' holds.
                        Kht_kjbn.Swk_kjbn_flg = True
                        Kht_kjbn.Sishksn_date = nowDate
                        Kht_kjbn.Sishksnusr_mei = sessionUserId

                        Kankyo_kjbn.T008_kjbn = Kht_kjbn

                        kjbnDLayer.UpdateT008kjbn(Kankyo_kjbn)

                    Next
                End If

                '残高情報登録
                If GnkssnList Is Nothing Then

                Else

                    ' Same pattern as the T008 loop: one Kht_gniskssn object is overwritten for
                    ' each input row and sent to UpdateT114gnkssn, one call per row. An empty list
                    ' writes nothing.
                    For I As Integer = 0 To GnkssnList.Count - 1

                        Kht_gniskssn.Kmk_cd = GnkssnList.Item(I).Kmk_cd
                        Kht_gniskssn.Hj_kmk_cd = GnkssnList.Item(I).Hj_kmk_cd
                        Kht_gniskssn.Kmk_mei = GnkssnList.Item(I).Kmk_mei
                        Kht_gniskssn.Hj_kmk_mei = GnkssnList.Item(I).Hj_kmk_mei
                        Kht_gniskssn.Gnkshkyk_ssn_mei = GnkssnList.Item(I).Gnkshkyk_ssn_mei
                        Kht_gniskssn.Gngo_cd = GnkssnList.Item(I).Gngo_cd
                        Kht_gniskssn.Ssn_shtk_yy = GnkssnList.Item(I).Ssn_shtk_yy
                        Kht_gniskssn.Ssn_shtk_mm = GnkssnList.Item(I).Ssn_shtk_mm
                        Kht_gniskssn.Mnsk_su = GnkssnList.Item(I).Mnsk_su
                        Kht_gniskssn.Shtk_kngk = GnkssnList.Item(I).Shtk_kngk
                        Kht_gniskssn.Shkyk_hoh_flg = GnkssnList.Item(I).Shkyk_hoh_flg
                        Kht_gniskssn.Znzon_wrai_su = GnkssnList.Item(I).Znzon_wrai_su
                        Kht_gniskssn.Shkyk_kis_kngk = GnkssnList.Item(I).Shkyk_kis_kngk
                        Kht_gniskssn.Ksh_mishkyak_kngk = GnkssnList.Item(I).Ksh_mishkyak_kngk
                        Kht_gniskssn.Tiy_nen_su = GnkssnList.Item(I).Tiy_nen_su
                        Kht_gniskssn.Shkyak_rts_su = GnkssnList.Item(I).Shkyak_rts_su
                        Kht_gniskssn.Hnnch_shkyk_kkn_mm = GnkssnList.Item(I).Hnnch_shkyk_kkn_mm
                        Kht_gniskssn.Hnnbn_fts_shkyk_kngk = GnkssnList.Item(I).Hnnbn_fts_shkyk_kngk
                        Kht_gniskssn.Wrmsh_tkbt_shkyk_kngk = GnkssnList.Item(I).Wrmsh_tkbt_shkyk_kngk
                        Kht_gniskssn.Hnnbn_shkyk_gk_kngk = GnkssnList.Item(I).Hnnbn_shkyk_gk_kngk
                        Kht_gniskssn.Seny_wr_su = GnkssnList.Item(I).Seny_wr_su
                        Kht_gniskssn.Hnnn_htsykh_snny_kngk = GnkssnList.Item(I).Hnnn_htsykh_snny_kngk
                        Kht_gniskssn.Kmt_mshkyk_zndk_kngk = GnkssnList.Item(I).Kmt_mshkyk_zndk_kngk
                        Kht_gniskssn.Tky_mei = GnkssnList.Item(I).Tky_mei
                        Kht_gniskssn.Jkyk_bikyk_flg = GnkssnList.Item(I).Jkyk_bikyk_flg
                        Kht_gniskssn.Nyryk_nend_date = GnkssnList.Item(I).Nyryk_nend_date
                        Kht_gniskssn.Trk_no = GnkssnList.Item(I).Trk_no
                        Kht_gniskssn.Hsh_rts_su = GnkssnList.Item(I).Hsh_rts_su
                        Kht_gniskssn.Shkyk_hsho_kngk = GnkssnList.Item(I).Shkyk_hsho_kngk
                        Kht_gniskssn.Kit_shtk_kngk = GnkssnList.Item(I).Kit_shtk_kngk
                        Kht_gniskssn.Kaitei_shutoku_nyuryoku_flag = GnkssnList.Item(I).Kaitei_shutoku_nyuryoku_flag
                        Kht_gniskssn.Kit_shkyak_rts_su = GnkssnList.Item(I).Kit_shkyak_rts_su
                        Kht_gniskssn.Chsemae_hsho_kngk = GnkssnList.Item(I).Chsemae_hsho_kngk
                        Kht_gniskssn.Chsego_hsho_kngk = GnkssnList.Item(I).Chsego_hsho_kngk
                        Kht_gniskssn.Shhnkn_sists_sntk_flg = GnkssnList.Item(I).Shhnkn_sists_sntk_flg
                        Kht_gniskssn.Shgk_hsho_ssn_tkri_sntk_flg = GnkssnList.Item(I).Shgk_hsho_ssn_tkri_sntk_flg
                        Kht_gniskssn.Gysh_bnr_cd = GnkssnList.Item(I).Gysh_bnr_cd
                        Kht_gniskssn.Swk_trk_umu_kbn = GnkssnList.Item(I).Swk_trk_umu_kbn
                        Kht_gniskssn.Tky_hyz = GnkssnList.Item(I).Tky_hyz
                        ' As with the other tables, the input row's update time and user are
                        ' replaced by this call's values.
                        Kht_gniskssn.Sishksn_date = nowDate
                        Kht_gniskssn.Sishksnusr_mei = sessionUserId
                        Kht_gniskssn.Shtk_kkst_kngk = GnkssnList.Item(I).Shtk_kkst_kngk
                        Kht_gniskssn.Ksh_mishkyak_kkst_kngk = GnkssnList.Item(I).Ksh_mishkyak_kkst_kngk
                        Kht_gniskssn.Kkst_tiy_nen_su = GnkssnList.Item(I).Kkst_tiy_nen_su
                        Kht_gniskssn.Trth_kkst_sntk_flg = GnkssnList.Item(I).Trth_kkst_sntk_flg
                        Kht_gniskssn.Shkyk_jyt_kbn = GnkssnList.Item(I).Shkyk_jyt_kbn

                        Kankyo_gniskssn.T114_gnkssn = Kht_gniskssn

                        '残高更新
                        gnkssnDlayer.UpdateT114gnkssn(Kankyo_gniskssn)

                    Next
                End If

                ' Existing T001_swk rows are updated only after the other three tables, still
                ' inside the same transaction.
                If IsNew = False Then
                    If SwkList Is Nothing Then

                    Else
                        ComDlayer.SwkUpdate(SwkList, "BA01", sdfDbTransaction)
                    End If
                End If

                'SDFテーブル更新をコミット
                sdfDbTransaction.Commit()

                ' D層以外で発生したExceptionはログを出力してシステムエラーをスロー
            Catch ex As Exception
                ' The transaction is still Nothing if BeginTransaction itself failed, so rollback
                ' is attempted only when one was opened.
                If Not sdfDbTransaction Is Nothing Then
                    sdfDbTransaction.Rollback()
                End If
                ' Exceptions other than BRASystemException are logged and replaced with
                ' BRASystemException "ZZM499E". A BRASystemException from a lower layer is
                ' rethrown unchanged by the Throw below and keeps its own code.
                If (Not TypeOf ex Is BRASystemException) Then
                    _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                    Throw New BRASystemException("ZZM499E")
                End If
                Throw
            Finally
                ' Runs on success and on failure, so every METHOD_START has a matching METHOD_END.
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' 登録残高の取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetGnkssn() As List(Of T114_gnkssn)
            ' Returns the list that SelectT114gnkssn01List places in T114_gnkssnlist, passed to
            ' the caller as the same list object.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim result As List(Of T114_gnkssn)

            ' Never assigned, so the D layer is built with a Nothing transaction and the read is
            ' not part of any transaction opened by AddSwkByBA01.
            Dim sdfDbTransaction As System.Data.SqlServerCe.SqlCeTransaction = Nothing

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                Dim gnkssnDlayer As New T114gnkssnDlayer("BA01", sdfDbTransaction)

                Dim gnkssnDlayerSelectOut As T114gnkssnDlayer_SelectT114gnkssn01ListOut = gnkssnDlayer.SelectT114gnkssn01List()

                result = gnkssnDlayerSelectOut.T114_gnkssnlist

            Catch exSys As BRASystemException
                ' A BRASystemException passes through as is; only other exceptions are logged and
                ' wrapped as "ZZM499E".
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

            Return result

        End Function

        ''' <summary>
        ''' 登録科目の取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetKjbn() As List(Of T008_kjbn)
            ' Same read pattern as GetGnkssn, applied to T008_kjbn through SelectT008kjbn02List,
            ' with a Nothing transaction.
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim result As List(Of T008_kjbn)

            Dim sdfDbTransaction As System.Data.SqlServerCe.SqlCeTransaction = Nothing

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                Dim kjbnDLayer As New T008kjbnDLayer("BA01", sdfDbTransaction)

                Dim kjbnDLayerout As T008kjbnDLayer_SelectT008kjbn02ListOut = kjbnDLayer.SelectT008kjbn02List()

                result = kjbnDLayerout.T008_kjbnlist

            Catch exSys As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

            Return result

        End Function


    End Class
End Namespace
