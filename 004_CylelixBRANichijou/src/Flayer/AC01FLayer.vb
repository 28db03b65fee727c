' Saves opening balances for a list of accounts and, optionally, the basic business information
' row, all within one DBConnection transaction. UpdateKaishizan rewrites each T002 account row
' from the caller's copy, then rewrites the T000 row using the balance-setting date the caller
' supplies. Every row is stamped with the same time and the current user. A successful commit
' clears the transaction variable, and the Finally block rolls back whenever that variable is
' still set, so a failure at any point undoes every earlier update in the call.
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer

Namespace Flayer
''' <summary>
''' タイトル: 開始残高設定クラス
''' 説明　　: 
''' 作成日　: 2010/07/20
''' </summary>
Partial Public Class AC01Flayer

#Region "変数宣言"
    'DBアクセスログ(エラーログ/操作ログ用)
    Private _logger  As BRALogger
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        '-----------------------------------------------------
        ' DBアクセスログを定義する
        '-----------------------------------------------------
        _logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    End Sub
#End Region

#Region "public放"

    ''' <summary>
    ''' 開始残高の更新
    ''' </summary>
    ''' <returns>常にFalse</returns>
    ''' <remarks></remarks>
    Public Function UpdateKaishizan(ByVal knjkmkList As List(Of T002_knjkmk), ByVal khnjhTbl As T000_khnjh, _
                                    ByVal kaiszndksetedate As Date, Optional ByVal kihonUpdateFlg As Boolean = True) As Boolean

        '-----------------------------------------------------
        'トランザクションを開始する
        '-----------------------------------------------------
        Dim tran As SqlCeTransaction = Nothing
        Dim dlayer As T002knjkmkDLayer
        Dim updTbl As T002_knjkmk

        Dim dlayerK As T000khnjhDLayer
        Dim khnjhTblK As T000_khnjh

        ' One timestamp is shared by every row written in this call.
        Dim now As DateTime = DateTime.Now()

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        ' Only BRASystemException is caught; any other exception leaves this method unlogged and
        ' unwrapped, after the Finally rollback.
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Started before the loop so that all account updates and the basic info update commit
            ' or roll back together.
            tran = DBConnection.BeginTransaction()
            '開始残高の更新
            For i As Integer = 0 To knjkmkList.Count - 1
                ' A new data layer is created for each item, and each one is bound to the same
                ' transaction.
                dlayer = New T002knjkmkDLayer("AC01", tran)
                ' Each row is rebuilt field by field from the caller's item, so only the fields
                ' assigned below, plus the audit stamp, are sent to UpdateT002knjkmk.
                updTbl = New T002_knjkmk
                updTbl.Kmk_main_cd = knjkmkList(i).Kmk_main_cd
                updTbl.Kmk_sub_cd = knjkmkList(i).Kmk_sub_cd
                updTbl.Kmk_cd = knjkmkList(i).Kmk_cd
                updTbl.Hj_kmk_cd = knjkmkList(i).Hj_kmk_cd
                updTbl.Kmk_mei = knjkmkList(i).Kmk_mei
                updTbl.Kurors_flg = knjkmkList(i).Kurors_flg
                updTbl.Srvc_flg = knjkmkList(i).Srvc_flg
                updTbl.Siz_flg = knjkmkList(i).Siz_flg
                updTbl.Knchk_flg = knjkmkList(i).Knchk_flg
                updTbl.Inshk_flg = knjkmkList(i).Inshk_flg
                updTbl.Rbyo_flg = knjkmkList(i).Rbyo_flg
                updTbl.Unso_flg = knjkmkList(i).Unso_flg
                updTbl.Fdsnchnti_flg = knjkmkList(i).Fdsnchnti_flg
                updTbl.Nogy_flg = knjkmkList(i).Nogy_flg
                updTbl.Othe_flg = knjkmkList(i).Othe_flg
                updTbl.Fsk_kbn = knjkmkList(i).Fsk_kbn
                ' The opening balance amounts are taken exactly as the caller supplies them; the
                ' loop does not check them.
                updTbl.Krkt_kaiszndk_kngk = knjkmkList(i).Krkt_kaiszndk_kngk
                updTbl.Kskt_kaiszndk_kngk = knjkmkList(i).Kskt_kaiszndk_kngk
                updTbl.Hj_kmk_umu_kbn = knjkmkList(i).Hj_kmk_umu_kbn
                updTbl.Shhz_kbn = knjkmkList(i).Shhz_kbn
                updTbl.Kwd_roman_mei = knjkmkList(i).Kwd_roman_mei
                updTbl.Kwd_kana_mei = knjkmkList(i).Kwd_kana_mei
                updTbl.Wpold_cd = knjkmkList(i).Wpold_cd
                updTbl.Hj_kbn = knjkmkList(i).Hj_kbn
                updTbl.Systmmng_flg = knjkmkList(i).Systmmng_flg
                updTbl.Fdsnchntikng_flg = knjkmkList(i).Fdsnchntikng_flg
                updTbl.Nogykng_flg = knjkmkList(i).Nogykng_flg
                updTbl.Szgenkaksn_flg = knjkmkList(i).Szgenkaksn_flg
                updTbl.Knikz_flg = knjkmkList(i).Knikz_flg
                updTbl.Use_cnt = knjkmkList(i).Use_cnt
                updTbl.Kaiszndk_nyrk_flg = knjkmkList(i).Kaiszndk_nyrk_flg
                updTbl.Kjbn_flg = knjkmkList(i).Kjbn_flg
                ' The audit fields come from this call, not from the caller's items.
                updTbl.Sishksn_date = now
                updTbl.Sishksnusr_mei = UserInfo.UserId
                updTbl.Modifiable_zei_kbn_flg = knjkmkList(i).Modifiable_zei_kbn_flg

                dlayer.UpdateT002knjkmk(New T002knjkmkDLayer_UpdateT002knjkmkIn With {.T002_knjkmk = updTbl})
            Next

            '基本情報の更新
            If kihonUpdateFlg = True Then
                dlayerK = New T000khnjhDLayer("AC01", tran)
                khnjhTblK = New T000_khnjh
                khnjhTblK.Jgysho_mei = khnjhTbl.Jgysho_mei
                khnjhTblK.Jgynusi_mei = khnjhTbl.Jgynusi_mei
                khnjhTblK.Jgynusi_kana = khnjhTbl.Jgynusi_kana
                khnjhTblK.Kain_no = khnjhTbl.Kain_no
                khnjhTblK.Seir_no = khnjhTbl.Seir_no
                khnjhTblK.Gysh_kbn = khnjhTbl.Gysh_kbn
                khnjhTblK.Fdsnchntikng_flg = khnjhTbl.Fdsnchntikng_flg
                khnjhTblK.Nogykng_flg = khnjhTbl.Nogykng_flg
                khnjhTblK.Tndshhiz_flg = khnjhTbl.Tndshhiz_flg
                khnjhTblK.Tndshhiz_kbn = khnjhTbl.Tndshhiz_kbn
                khnjhTblK.Jndshhiz_flg = khnjhTbl.Jndshhiz_flg
                khnjhTblK.Jndshhiz_kbn = khnjhTbl.Jndshhiz_kbn
                khnjhTblK.Szgenkaksn_flg = khnjhTbl.Szgenkaksn_flg
                khnjhTblK.Donu_nend = khnjhTbl.Donu_nend
                khnjhTblK.Kaikkknstr_date = khnjhTbl.Kaikkknstr_date
                khnjhTblK.Kaikkknend_date = khnjhTbl.Kaikkknend_date
                khnjhTblK.Kaik_nend = khnjhTbl.Kaik_nend
                ' The balance-setting date comes from the parameter, not from khnjhTbl.
                khnjhTblK.Kaiszndksete_date = kaiszndksetedate
                khnjhTblK.Krkszm_flg = khnjhTbl.Krkszm_flg
                khnjhTblK.Kaiszndkkktzm_flg = khnjhTbl.Kaiszndkkktzm_flg
                khnjhTblK.Dnpysiban_no = khnjhTbl.Dnpysiban_no
                khnjhTblK.Dnpysiban_jnd_no = khnjhTbl.Dnpysiban_jnd_no
                khnjhTblK.Krkssk_hnt_flg = khnjhTbl.Krkssk_hnt_flg
                khnjhTblK.Ksnswkhasezm_flg = khnjhTbl.Ksnswkhasezm_flg
                khnjhTblK.Sishksnswkdnpy_date = khnjhTbl.Sishksnswkdnpy_date
                khnjhTblK.Kgds_zgcp_flg = khnjhTbl.Kgds_zgcp_flg
                khnjhTblK.Nyrkkhhjkmkhj_kbn = khnjhTbl.Nyrkkhhjkmkhj_kbn
                khnjhTblK.Nyrkkhswkjrhj_kbn = khnjhTbl.Nyrkkhswkjrhj_kbn
                khnjhTblK.Pswd_cd = khnjhTbl.Pswd_cd
                khnjhTblK.Hnnendz_kbn_mei = khnjhTbl.Hnnendz_kbn_mei
                khnjhTblK.Yknendz_kbn_mei = khnjhTbl.Yknendz_kbn_mei
                khnjhTblK.Krksstrdnpy_no = khnjhTbl.Krksstrdnpy_no
                khnjhTblK.Krksenddnpy_no = khnjhTbl.Krksenddnpy_no
                ' Data_kbn is written as 1, whatever khnjhTbl holds.
                khnjhTblK.Data_kbn = 1
                khnjhTblK.Kssnsh_ver_no = khnjhTbl.Kssnsh_ver_no
                khnjhTblK.Snkksh_shotk_ver_no = khnjhTbl.Snkksh_shotk_ver_no
                khnjhTblK.Snkksh_shoh_ver_no = khnjhTbl.Snkksh_shoh_ver_no
                khnjhTblK.Sishksn_date = now
                khnjhTblK.Sishksnusr_mei = UserInfo.UserId

                dlayerK.UpdateT000khnjh(New T000khnjhDLayer_UpdateT000khnjhIn With {.T000_khnjh = khnjhTblK})

            End If

            'コミット
            tran.Commit()
            ' Clearing tran after the commit is what stops the Finally block from rolling back a
            ' committed transaction.
            tran.Dispose()
            tran = Nothing

        Catch exSys As BRASystemException
            'BRA例外発生時
            Throw exSys

        Finally
            ' tran is still set here only when an exception occurred before it was cleared, so
            ' this undoes every update made in the call.
            If tran IsNot Nothing Then
                tran.Rollback()
                tran.Dispose()
            End If
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

        ' Returns False on every successful path; failures show up only as exceptions.
        Return False

    End Function

#End Region

#Region "private放"

#End Region

End Class

End Namespace
