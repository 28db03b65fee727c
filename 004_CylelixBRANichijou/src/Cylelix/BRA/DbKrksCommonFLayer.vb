' Moves a taxpayer's return data forward into the next fiscal year and provides the steps around
' that move. The public Select methods read master rows without a transaction and filter them in
' memory. UpdateShiTbl and UpdateEtaxTbl rewrite the year-bound tables inside the shared
' _dbTransaction. They do this by selecting all rows, deleting them, and reinserting modified
' copies. errRollBack restores a backed-up master file after a failure. The fields must be filled
' before UpdateShiTbl runs, because it reads contact details, period dates and the transaction
' from them rather than from parameters.
Imports Cylelix.BRA.Nichijou
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Global.Cylelix.BRA


Partial Public Class DbKrksCommonFLayer

#Region "変数 宣言"
  '共通 ログオブジェクト
  Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

  ''' <summary>
  ''' Handed to every D-layer and data context in UpdateShiTbl and UpdateEtaxTbl, so all their
  ''' deletes and reinserts commit or roll back together. UpdateShiTbl reads its Connection, so it
  ''' must be set before that method runs.
  ''' </summary>
  Private _dbTransaction As SqlCeTransaction = Nothing
  ''' <summary>
  ''' Only the first element is read, for the tax accountant name copied into T302 and T305 rows; a
  ''' Nothing or empty list leaves that name Nothing.
  ''' </summary>
  Private _snkb1List As List(Of T200_snkb1)
  ''' <summary>
  ''' UpdateShiTbl reads the first row of one of these three lists, chosen by Gysh_kbn: 8 selects
  ''' _ksn1fdsn, 9 selects _ksn1ngy and any other value selects _ksn1ipn. It takes address, phone
  ''' and name fields from that row.
  ''' </summary>
  Private _ksn1ipn As List(Of T101_ksn1ipn)
  Private _ksn1ngy As List(Of T105_ksn1ngy)
  Private _ksn1fdsn As List(Of T109_ksn1fdsn)
  ''' <summary>
  ''' Supplies the period start and end dates written into every T307 row. Both dates must have
  ''' values, because UpdateShiTbl reads them through .Value.
  ''' </summary>
  Private _krksSkKhnjh As T000_khnjh
  Private _swkList As List(Of T001_swk)

#End Region



  ''' <summary>
  ''' Counts the rows returned by SelectT001swk04List, which runs without a transaction; a Nothing
  ''' list and an empty list both give 0. Like the other public readers, it lets a
  ''' BRASystemException pass through unchanged. Any other exception is logged and replaced by a
  ''' BRASystemException with code ZZM499E, so callers handle a single exception type. The Finally
  ''' block writes METHOD_END on every exit path, including after an exception.
  ''' </summary>
  Public Function SelectSwkCnt(ByVal gamenId As String) As Integer
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      '（新）所得税_科目体系マスタD層をインスタンス
      Dim dlayer As New T001swkDLayer(gamenId, Nothing)
      Dim paramOut As T001swkDLayer_SelectT001swk04ListOut = dlayer.SelectT001swk04List()

      If paramOut.T001_swklist Is Nothing OrElse paramOut.T001_swklist.Count = 0 Then
        Return 0
      End If

      Return paramOut.T001_swklist.Count

    Catch ex As BRASystemException
      Throw

    Catch ex As Exception
      _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
      Throw New BRASystemException("ZZM499E", Nothing)

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

  ''' <summary>
  ''' Loads every row from the same query as SelectSwkCnt and keeps those whose Kaik_nend equals
  ''' kaik_nend. The D-layer is created with the fixed id "DB01" instead of a caller-supplied id,
  ''' and with no transaction. Filtering happens in memory after the full load.
  ''' </summary>
  Public Function SelectSwkList(ByVal kaik_nend As Integer?) As List(Of T001_swk)
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      '（新）所得税_科目体系マスタD層をインスタンス
      Dim dlayer As New T001swkDLayer("DB01", Nothing)
      Dim paramOut As T001swkDLayer_SelectT001swk04ListOut = dlayer.SelectT001swk04List()
      ' When kaik_nend is Nothing, the comparison yields Nothing, which the query treats as no
      ' match. The result is then an empty list rather than all rows.
      Dim evl = (From swk In paramOut.T001_swklist
                Where swk.Kaik_nend = kaik_nend
                Select swk).ToList()

      Return evl

    Catch ex As BRASystemException
      Throw

    Catch ex As Exception
      _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
      Throw New BRASystemException("ZZM499E", Nothing)

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

  ''' <summary>
  ''' Follows the same pattern as SelectSwkList for the T010 query: a full load through the "DB01"
  ''' D-layer, then an in-memory filter on Kaik_nend, with the same result when kaik_nend is
  ''' Nothing.
  ''' </summary>
  Public Function SelectSwkSysskjList(ByVal kaik_nend As Integer?) As List(Of T010_swksysskj)
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      Dim dlayer As New T010swksysskjDLayer("DB01", Nothing)
      Dim paramOut As T010swksysskjDLayer_SelectT010swksysskj01ListOut = dlayer.SelectT010swksysskj01List()
      Dim evl = (From swk In paramOut.T010_swksysskjlist
                Where swk.Kaik_nend = kaik_nend
                Select swk).ToList()

      Return evl

    Catch ex As BRASystemException
      Throw

    Catch ex As Exception
      _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
      Throw New BRASystemException("ZZM499E", Nothing)

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

  ''' <summary>
  ''' Returns the list from SelectT002knjkmk37List as it comes, with no filtering and no
  ''' transaction. If the output's list is Nothing, Nothing is returned.
  ''' </summary>
  Public Function SelectKnjkmk(ByVal gamenId As String) As List(Of T002_knjkmk)
    Dim dlayer As T002knjkmkDLayer
    Dim knjkmkList As List(Of T002_knjkmk)
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      dlayer = New T002knjkmkDLayer(gamenId, Nothing)
      Dim paramOut As T002knjkmkDLayer_SelectT002knjkmk37ListOut = dlayer.SelectT002knjkmk37List()
      knjkmkList = paramOut.T002_knjkmklist

      Return knjkmkList

    Catch ex As BRASystemException
      Throw

    Catch ex As Exception
      _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
      Throw New BRASystemException("ZZM499E", Nothing)

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

  ''' <summary>
  ''' Puts the master file back after a failed carry-forward. It closes the open SDF and copies the
  ''' backup from taihFolder over the master file. It then deletes the newly made file at
  ''' skAbsolutePath/skFileNm, updates that file's T500 index row, and reopens the master. If a
  ''' backup exists but the copy fails, AZM053E is logged with both paths and the method returns
  ''' early, leaving the master closed and the new file in place. A missing backup skips the copy
  ''' and the rest still runs.
  ''' </summary>
  Private Sub errRollBack(ByVal mtT000KhnjhTbl As T000_khnjh, ByVal mtT500IdxTbl As T500_idx, ByVal mtGamenId As String, ByVal taihFolder As String, ByVal bkFileNm As String, ByVal skAbsolutePath As String, ByVal skFileNm As String, ByVal saiKrksFlg As Boolean)
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      Dim masterPath As String
      Dim sdfFLayer As New SdfFileCommonFLayer()
      ' The master is closed first so the connection is no longer holding it when the backup is
      ' copied over it; OpenKkSdfFile at the end reopens it.
      sdfFLayer.CloseKkSdfFile(mtGamenId, mtT500IdxTbl, mtT000KhnjhTbl, False)
      ' The master folder is resolved from the index row's Trkm_mei; both the copy target and the
      ' reopen combine this folder with File_mei.
      masterPath = sdfFLayer.GetMasterAbsolutePath(mtT500IdxTbl.Trkm_mei)

      Dim skIdx As T500_idx
      Dim relativePath As String

      If File.Exists(sdfFLayer.JoinPath(taihFolder, bkFileNm)) AndAlso Not NichijouCommon.CopyFile(Nothing, sdfFLayer.JoinPath(taihFolder, bkFileNm), sdfFLayer.JoinPath(masterPath, mtT500IdxTbl.File_mei), True) Then
        _logger.WriteErrorLog(methodName, Nothing, "AZM053E", New String() {sdfFLayer.JoinPath(taihFolder, bkFileNm), sdfFLayer.JoinPath(masterPath, mtT500IdxTbl.File_mei)})
        Return
      End If

      ' The delete is guarded by File.Exists, so a file that was never created does not make the
      ' rollback fail.
      If File.Exists(sdfFLayer.JoinPath(skAbsolutePath, skFileNm)) Then
        File.Delete(sdfFLayer.JoinPath(skAbsolutePath, skFileNm))
      End If

      ' The T500 lookup keys on screen id, skFileNm and the relative form of skAbsolutePath. When
      ' no row matches, the index is left alone.
      relativePath = sdfFLayer.GetMasterRelativePath(skAbsolutePath, False)
      skIdx = sdfFLayer.SearchT500IdxByKey(mtGamenId, skFileNm, relativePath)
      If skIdx IsNot Nothing Then
        skIdx.Ht_flg = False
        ' Only Ht_flg and the update stamp change; the rest of the index row is written back as it
        ' was found.
        skIdx.Sishksn_date = DateTime.Now
        skIdx.Sishksnusr_mei = UserInfo.UserId
        sdfFLayer.UpdateT500Idx(mtGamenId, skIdx)
      End If

      ' The reopen is reached only when the copy succeeded or no backup existed.
      sdfFLayer.OpenKkSdfFile(mtGamenId, mtT500IdxTbl.Trkm_mei, masterPath, mtT500IdxTbl.File_mei, Nothing)

    Catch ex As Exception
      Throw

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Sub

  ''' <summary>
  ''' Moves the return tables to the next year inside _dbTransaction. Each carried table is read in
  ''' full and emptied, and each row is reinserted with Kaik_nen_date plus 1, its per-year amounts
  ''' and filing details cleared, and Sishksn_date and Sishksnusr_mei stamped. Other tables are only
  ''' emptied. Values pass between tables through locals, so the order of the blocks matters and is
  ''' noted where it counts.
  ''' </summary>
  Private Sub UpdateShiTbl(ByVal gamenId As String, ByVal krksMtKhnjhTbl As T000_khnjh)
    Dim kaikNenDate As Integer
    Dim jgynusiMei As String
    Dim t313Dlayer As T313ipnkshurharDlayer
    Dim t314Dlayer As T314ipnkshurhgkiarDlayer
    Dim t315Dlayer As T315ipnkshurgarDlayer
    Dim t316Dlayer As T316ipnkshurgkhiarDlayer
    Dim t317Dlayer As T317ipnkshsshkngkarDlayer
    Dim t318Dlayer As T318ipnkshsirgarDlayer
    Dim t319Dlayer As T319ipnkshurgsnynsDlayer
    Dim t320Dlayer As T320ipnkshurgsnygkinsDlayer
    Dim t321Dlayer As T321ipnkshurggnsDlayer
    Dim t322Dlayer As T322ipnkshurgkhnsDlayer
    Dim t323Dlayer As T323ipnkshkhgknsDlayer
    Dim t324Dlayer As T324ipnkshsrgnsDlayer
    Dim methodName As String = MethodBase.GetCurrentMethod().Name
    Dim t301Dlayer As T301knijgysbtDLayer
    Dim t301In As T301knijgysbtDLayer_InsertT301knijgysbtIn
    Dim t301List As List(Of T301_knijgysbt)
    Dim t302Dlayer As T302knisnkDLayer
    Dim t302In As T302knisnkDLayer_InsertT302knisnkIn
    Dim t302List As List(Of T302_knisnk)
    Dim t303Dlayer As T303knifhy5DLayer
    Dim t303List As List(Of T303_knifhy5)
    Dim t304Dlayer As T304knisrhumDLayer
    Dim t304In As T304knisrhumDLayer_InsertT304knisrhumIn
    Dim t304List As List(Of T304_knisrhum)
    Dim t305Dlayer As T305ipnsnkDlayer
    Dim t305In As T305ipnsnkDlayer_InsertT305ipnsnkIn
    Dim t305List As List(Of T305_ipnsnk)
    Dim t306Dlayer As T306ipnfhy2Dlayer
    Dim t306List As List(Of T306_ipnfhy2)
    Dim t307Dlayer As T307ipnsrmsDlayer
    Dim t307In As T307ipnsrmsDlayer_InsertT307ipnsrmsIn
    Dim t307List As List(Of T307_ipnsrms)
    Dim t308Dlayer As T308ipnkshheadDlayer
    Dim t308List As List(Of T308_ipnkshhead)
    Dim t309Dlayer As T309ipndatacheckDlayer
    Dim t309List As List(Of T309_ipndatacheck)
    Dim t310Dlayer As T310ipnjytkihDlayer
    Dim t310In As T310ipnjytkihDlayer_InsertT310ipnjytkihIn
    Dim t310List As List(Of T310_ipnjytkih)
    Dim t311Dlayer As T311ipnjytgkiDlayer
    Dim t311In As T311ipnjytgkiDlayer_InsertT311ipnjytgkiIn
    Dim t311List As List(Of T311_ipnjytgki)
    Dim t312Dlayer As T312ipnkztrhkngksykDlayer
    Dim t312In As T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn
    Dim t312List As List(Of T312_ipnkztrhkngksyk)
    Dim t312SelList As List(Of T312_ipnkztrhkngksyk)
    Dim t325Dlayer As T325ksn1ipnbscDlayer
    Dim t325List As List(Of T325_ksn1ipn_bsc)
    Dim t326Dlayer As T326ksn1ipnsynDlayer
    Dim t326List As List(Of T326_ksn1ipn_syn)
    Dim t327Dlayer As T327ksn1fdsnbscDlayer
    Dim t327List As List(Of T327_ksn1fdsn_bsc)
    Dim t328Dlayer As T328ksn1fdsnsynDlayer
    Dim t328List As List(Of T328_ksn1fdsn_syn)
    Dim t329Dlayer As T329ksn1ngybscDlayer
    Dim t329List As List(Of T329_ksn1ngy_bsc)
    Dim t330Dlayer As T330ksn1ngysynDlayer
    Dim t330List As List(Of T330_ksn1ngy_syn)
    Dim t331Dlayer As T331swkinfoDlayer
    Dim t331List As List(Of T331_swk_info)
    ' Contact details are gathered once and copied into T302, T305 and T307 rows; they stay
    ' Nothing when the chosen source list is empty.
    Dim zmshoMei As String = Nothing
    Dim jushMei As String = Nothing
    Dim telNo As String = Nothing
    Dim meishMei As String = Nothing
    Dim shmeKana As String = Nothing
    Dim shmeMei As String = Nothing
    Dim meshMei As String = Nothing
    ' znnenKzuragKngk is the prior-year amount later written into T304.Znnen_kzurag_kngk.
    ' kjkknKzuragKngk holds the value T304 had there before, which is later written into
    ' T305.Kjkkn_kzurag_kngk.
    Dim znnenKzuragKngk As Decimal? = Nothing
    Dim kjkknKzuragKngk As Decimal? = Nothing
    ' Becomes True when any T302 or T305 row had Sshkz_kngk above 480000 before that amount was
    ' cleared; it is then stored in every T300 row.
    Dim chukanShinkokuFlg As Boolean = False

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

      ' Only the first row's Zmsho_mei is used; any later rows are ignored.
      If _snkb1List IsNot Nothing AndAlso _snkb1List.Count <> 0 Then
        zmshoMei = _snkb1List(0).Zmsho_mei
      End If

      Dim t300Dlayer As T300ipnkniknrDLayer
      Dim t300In As T300ipnkniknrDlayer_InsertT300ipnkniknrIn
      Dim t300List As List(Of T300_ipnkniknr)
      Dim dateStr As String

      ' The fdsn branch reads Tel1_no to Tel3_no and sets meishMei to Nothing. The ngy branch uses
      ' Noen_kana for meishMei, and the default branch uses Meish_mei. In all three branches,
      ' meshMei repeats Shme_mei.
      If krksMtKhnjhTbl.Gysh_kbn = 8 Then
        If _ksn1fdsn IsNot Nothing AndAlso _ksn1fdsn.Count <> 0 Then
          With _ksn1fdsn(0)
            jushMei = .Jush_mei
            telNo = .Tel1_no & "-" & .Tel2_no & "-" & .Tel3_no
            meishMei = Nothing
            shmeKana = .Shme_kana
            shmeMei = .Shme_mei
            meshMei = .Shme_mei
          End With
        End If
      ElseIf krksMtKhnjhTbl.Gysh_kbn = 9 Then
        If _ksn1ngy IsNot Nothing AndAlso _ksn1ngy.Count <> 0 Then
          With _ksn1ngy(0)
            jushMei = .Jush_mei
            telNo = .Jtk_tel1_no & "-" & .Jtk_tel2_no & "-" & .Jtk_tel3_no
            meishMei = .Noen_kana
            shmeKana = .Shme_kana
            shmeMei = .Shme_mei
            meshMei = .Shme_mei
          End With
        End If
      Else
        If _ksn1ipn IsNot Nothing AndAlso _ksn1ipn.Count <> 0 Then
          With _ksn1ipn(0)
            jushMei = .Jush_mei
            telNo = .Jtk_tel1_no & "-" & .Jtk_tel2_no & "-" & .Jtk_tel3_no
            meishMei = .Meish_mei
            shmeKana = .Shme_kana
            shmeMei = .Shme_mei
            meshMei = .Shme_mei
          End With
        End If
      End If

      ' T312 is read before any table changes. Its rows feed the prior-year amount here, the
      ' newer-row check in the T302 loop and the flag lookup in the T305 loop. They are deleted
      ' and reinserted only near the end, after all those uses.
      t312Dlayer = New T312ipnkztrhkngksykDlayer(gamenId, _dbTransaction)
      t312List = t312Dlayer.SelectT312ipnkztrhkngksyk01List().T312_ipnkztrhkngksyklist
      If t312List.Count > 0 Then
        ' The sum is taken only when at least one of the two amounts has a value, with a missing
        ' one counting as 0. For example, 1,200,000 and Nothing give 1,200,000, while two Nothing
        ' values leave znnenKzuragKngk Nothing.
        If t312List(0).Kzssn_kz_urag_kngk.HasValue OrElse t312List(0).Kzssn_menz_urag_kngk.HasValue Then
          znnenKzuragKngk = ConverNullToZero(t312List(0).Kzssn_kz_urag_kngk) + ConverNullToZero(t312List(0).Kzssn_menz_urag_kngk)
        End If
      End If

      ' Strips the leading hyphens left by empty leading parts. For example, Nothing, "03" and
      ' "1234" join to "-03-1234", which becomes "03-1234". Three empty parts give "--", which
      ' becomes an empty string. Trailing hyphens are not removed, so "03-1234-" stays as it is.
      Do While "-".Equals(Left(telNo, 1))
        telNo = Mid(telNo, 2)
      Loop

      ' T301 rows move to the next year with only the update stamp changed.
      t301Dlayer = New T301knijgysbtDLayer(gamenId, _dbTransaction)
      t301List = t301Dlayer.SelectT301knijgysbt01List().T301_knijgysbtlist
      If t301List.Count > 0 Then
        ' All rows are deleted before the modified copies go back in, so each row keeps its other
        ' columns while its year moves on. An empty table is neither deleted from nor inserted
        ' into.
        t301Dlayer.DeleteT301knijgysbt01()
        For Each t301Row As T301_knijgysbt In t301List
          t301Row.Kaik_nen_date += 1
          t301Row.Sishksn_date = DateTime.Now
          t301Row.Sishksnusr_mei = UserInfo.UserId
          t301In = New T301knijgysbtDLayer_InsertT301knijgysbtIn()
          t301In.T301_knijgysbt = t301Row
          t301Dlayer.InsertT301knijgysbt(t301In)
        Next
      End If

      t302Dlayer = New T302knisnkDLayer(gamenId, _dbTransaction)
      t302List = t302Dlayer.SelectT302knisnk01List().T302_knisnklist
      If t302List.Count > 0 Then
        t302Dlayer.DeleteT302knisnk01()
        For Each t302Row As T302_knisnk In t302List
          t302Row.Kaik_nen_date += 1
          t302Row.Shnse_date = Nothing
          t302Row.Zmshcho_mei = zmshoMei
          t302Row.Nozch_mei = jushMei
          t302Row.Nozch_tel_no = telNo
          t302Row.Meish_kana = Nothing
          t302Row.Meish_mei = meishMei
          t302Row.Shme_kana = shmeKana
          t302Row.Shme_mei = shmeMei
          t302Row.Kzkkn_str_date = Nothing
          t302Row.Kzkkn_end_date = Nothing
          t302Row.Chkn_snkk_str_date = Nothing
          t302Row.Chkn_snkk_end_date = Nothing
          t302Row.Kzhyj_kngk = Nothing
          t302Row.Shohz_kngk = Nothing
          t302Row.Ksdr_kaish_shohz_kngk = Nothing
          t302Row.Koj_tish_sirz_kngk = Nothing
          t302Row.Knpt_tik_kngk = Nothing
          t302Row.Ksdr_kngk = Nothing
          t302Row.Kojz_shk_kngk = Nothing
          t302Row.Kojfsk_knpz_kngk = Nothing
          ' Checked before Sshkz_kngk is cleared on the next line. The comparison is strict, so
          ' exactly 480000 does not set the flag, and neither does a row with no value.
          If t302Row.Sshkz_kngk > 480000 Then
            chukanShinkokuFlg = True
          End If
          t302Row.Sshkz_kngk = Nothing
          t302Row.Chkn_nfz_kngk = Nothing
          t302Row.Nfz_kngk = Nothing
          t302Row.Chkn_nfknpz_kngk = Nothing
          t302Row.K_kktiz_kngk = Nothing
          t302Row.Sshk_nfz_kngk = Nothing
          ' Must come before Sishksn_date is overwritten later in this loop. When T312 is empty or
          ' this row was updated after T312's first row, its Kzkkn_kzurag_kngk replaces the amount
          ' taken from T312. With several qualifying T302 rows, the last one wins.
          If t312List.Count = 0 OrElse t302Row.Sishksn_date > t312List(0).Sishksn_date Then
            znnenKzuragKngk = t302Row.Kzkkn_kzurag_kngk
          End If
          t302Row.Kzkkn_kzurag_kngk = Nothing
          t302Row.Kjkkn_kzurag_kngk = Nothing
          t302Row.Chhokoj_fskknpz_kngk = Nothing
          t302Row.Chho_sshkz_kngk = Nothing
          t302Row.Chho_knp_kngk = Nothing
          t302Row.Chho_noz_kngk = Nothing
          t302Row.Chho_chknnf_jotwr_kngk = Nothing
          t302Row.Chho_nfjotwr_kngk = Nothing
          t302Row.Chho_chknnf_knpjotwr_kngk = Nothing
          t302Row.Chho_k_kkti_jotwr_kngk = Nothing
          t302Row.Chho_sshknof_jotwr_kngk = Nothing
          t302Row.Chhoz_chhoshohz_gki_kngk = Nothing
          t302Row.Gep_kjn_kbn = Nothing
          t302Row.Nbh_kjn_kbn = Nothing
          t302Row.Koj_snkkjn_kbn = Nothing
          t302Row.Gnknshg_kaik_kbn = Nothing
          t302Row.Snkjkksk_kbn = Nothing
          t302Row.D1kzurag_kngk = Nothing
          t302Row.D1urag_wrai_su = Nothing
          t302Row.D2kzurag_kngk = Nothing
          t302Row.D2urag_wrai_su = Nothing
          t302Row.D3kzurag_kngk = Nothing
          t302Row.D3urag_wrai_su = Nothing
          t302Row.D4kzurag_kngk = Nothing
          t302Row.D4urag_wrai_su = Nothing
          t302Row.D5kzurag_kngk = Nothing
          t302Row.D5urag_wrai_su = Nothing
          t302Row.D6kzurag_kngk = Nothing
          t302Row.D6urag_wrai_su = Nothing
          t302Row.Tkrksn_kbn = Nothing
          t302Row.Uchiwake_kazeihyojun_gaku_6p3pc = Nothing
          t302Row.Uchwk_kzhyj_4pc_kngk = Nothing
          t302Row.Uchwk_kzhyj_3pc_kngk = Nothing
          t302Row.Uchiwake_shohi_zei_gaku_6p3pc = Nothing
          t302Row.Uchwk_shohz_4pc_kngk = Nothing
          t302Row.Uchwk_shohz_3pc_kngk = Nothing
          t302Row.Uchiwake_chiho_kazeihyojun_zei_gaku_4pc = Nothing
          t302Row.Uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc = Nothing
          t302Row.Knyu_kkn_mei = Nothing
          t302Row.Knyu_kkn_kbn = Nothing
          t302Row.Knyu_kkn_stn_mei = Nothing
          t302Row.Knyu_kkn_hstn_kbn = Nothing
          t302Row.Knyu_kkn_ykn_mei = Nothing
          t302Row.Knyu_kkn_koza_no = Nothing
          t302Row.Knyu_kkn_ybnkyk_mei = Nothing
          t302Row.Knyu_kkn_ychkn_no = Nothing
          t302Row.Krksg_shkai_flg = True
          t302Row.Sishksn_date = DateTime.Now
          t302Row.Sishksnusr_mei = UserInfo.UserId
          t302In = New T302knisnkDLayer_InsertT302knisnkIn()
          t302In.T302_knisnk = t302Row
          t302Dlayer.InsertT302knisnk(t302In)
        Next
      End If

      ' T303 holds only per-year data and is emptied without reinserting. The select only avoids
      ' issuing a delete when there is nothing to delete.
      t303Dlayer = New T303knifhy5DLayer(gamenId, _dbTransaction)
      t303List = t303Dlayer.SelectT303knifhy501List().T303_knifhy5list
      If t303List.Count > 0 Then
        t303Dlayer.DeleteT303knifhy501()
      End If

      ' Opens a data context on the same connection and binds it to _dbTransaction, so these
      ' deletes join the same transaction as the D-layer calls. DeleteAllOnSubmit only queues the
      ' rows, and SubmitChanges issues the deletes.
      Using kaniFuhyoContext As New BRADataContext(_dbTransaction.Connection)
        kaniFuhyoContext.Transaction = _dbTransaction
        Using kaniFuhyoWriter As New OutputWriter()
          kaniFuhyoContext.T332_shohizei_kani_fuhyo4.DeleteAllOnSubmit(From q In kaniFuhyoContext.T332_shohizei_kani_fuhyo4 Select q)
          kaniFuhyoContext.T333_shohizei_kani_fuhyo4_zeiritsubetsu.DeleteAllOnSubmit(From q In kaniFuhyoContext.T333_shohizei_kani_fuhyo4_zeiritsubetsu Select q)
          kaniFuhyoContext.T334_shohizei_kani_fuhyo5_2.DeleteAllOnSubmit(From q In kaniFuhyoContext.T334_shohizei_kani_fuhyo5_2 Select q)
          kaniFuhyoContext.T335_shohizei_kani_fuhyo5_2_zeiritsubetsu.DeleteAllOnSubmit(From q In kaniFuhyoContext.T335_shohizei_kani_fuhyo5_2_zeiritsubetsu Select q)
          kaniFuhyoContext.SubmitChanges()
        End Using
      End Using

      ' Must run after the T302 loop, which can still change znnenKzuragKngk, and before the T305
      ' loop, which reads kjkknKzuragKngk.
      t304Dlayer = New T304knisrhumDLayer(gamenId, _dbTransaction)
      t304List = t304Dlayer.SelectT304knisrhum01List().T304_knisrhumlist
      If t304List.Count > 0 Then
        t304Dlayer.DeleteT304knisrhum01()
        For Each t304Row As T304_knisrhum In t304List
          t304Row.Kaik_nen_date += 1
          t304Row.Kzkkn_str_date = Nothing
          t304Row.Kzkkn_end_date = Nothing
          ' Shifts the prior-year amounts. The old Znnen_kzurag_kngk moves to Kjkkn_kzurag_kngk
          ' and is kept in kjkknKzuragKngk, and Znnen_kzurag_kngk receives the amount worked out
          ' from T312 and T302. For example, old Znnen 3,000,000 and znnenKzuragKngk 3,500,000 end
          ' as Kjkkn 3,000,000 and Znnen 3,500,000. With several rows, kjkknKzuragKngk keeps the
          ' last row's value.
          kjkknKzuragKngk = t304Row.Znnen_kzurag_kngk
          t304Row.Kjkkn_kzurag_kngk = t304Row.Znnen_kzurag_kngk
          t304Row.Znnen_kzurag_kngk = znnenKzuragKngk
          t304Row.Chkn_nfz_kngk = Nothing
          t304Row.Chkn_nfjotwr_kngk = Nothing
          t304Row.Shnse_date = Nothing
          t304Row.Knyu_kkn_mei = Nothing
          t304Row.Knyu_kkn_kbn = Nothing
          t304Row.Knyu_kkn_stn_mei = Nothing
          t304Row.Knyu_kkn_hstn_kbn = Nothing
          t304Row.Knyu_kkn_ykn_mei = Nothing
          t304Row.Knyu_kkn_koza_no = Nothing
          t304Row.Knyu_kkn_ybnkyk_mei = Nothing
          t304Row.Knyu_kkn_ychkn_no = Nothing
          t304Row.Sishksn_date = DateTime.Now
          t304Row.Sishksnusr_mei = UserInfo.UserId
          t304In = New T304knisrhumDLayer_InsertT304knisrhumIn()
          t304In.T304_knisrhum = t304Row
          t304Dlayer.InsertT304knisrhum(t304In)
        Next
      End If

      ' Clears T340 to T346 with the same deferred delete on the shared transaction.
      Using kaniUriageContext As New BRADataContext(_dbTransaction.Connection)
        kaniUriageContext.Transaction = _dbTransaction
        Using kaniUriageWriter As New OutputWriter()
          kaniUriageContext.T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu.DeleteAllOnSubmit(From q In kaniUriageContext.T340_shohizei_kani_uriageseirihyo_kyotsu_zeiritsubetsu Select q)
          kaniUriageContext.T341_shohizei_kani_uriageseirihyo_taioshinai.DeleteAllOnSubmit(From q In kaniUriageContext.T341_shohizei_kani_uriageseirihyo_taioshinai Select q)
          kaniUriageContext.T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu.DeleteAllOnSubmit(From q In kaniUriageContext.T342_shohizei_kani_uriageseirihyo_taioshinai_jigyobetsu Select q)
          kaniUriageContext.T344_shohizei_kani_uriageseirihyo_taiosuru.DeleteAllOnSubmit(From q In kaniUriageContext.T344_shohizei_kani_uriageseirihyo_taiosuru Select q)
          kaniUriageContext.T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun.DeleteAllOnSubmit(From q In kaniUriageContext.T345_shohizei_kani_uriageseirihyo_taiosuru_jigyokubun Select q)
          kaniUriageContext.T346_shohizei_kani_uriageseirihyo_taiosuru_sonota.DeleteAllOnSubmit(From q In kaniUriageContext.T346_shohizei_kani_uriageseirihyo_taiosuru_sonota Select q)
          kaniUriageContext.SubmitChanges()
        End Using
      End Using

      ' T305 follows the same carry-forward as T302 and also derives three flags from the matching
      ' T312 row.
      t305Dlayer = New T305ipnsnkDlayer(gamenId, _dbTransaction)
      t305List = t305Dlayer.SelectT305ipnsnk01List().T305_ipnsnklist
      If t305List.Count > 0 Then
        t305Dlayer.DeleteT305ipnsnk01()
        For Each t305Row As T305_ipnsnk In t305List
          ' Year and owner name are captured before the increment because T312 rows still carry
          ' their original year at this point; T312's own increment happens only after this loop.
          kaikNenDate = t305Row.Kaik_nen_date
          jgynusiMei = t305Row.Jgynusi_mei
          t305Row.Kaik_nen_date += 1
          t305Row.Shnse_date = Nothing
          t305Row.Zmshcho_mei = zmshoMei
          t305Row.Nozch_mei = jushMei
          t305Row.Nozch_tel_no = telNo
          t305Row.Meish_kana = Nothing
          t305Row.Meish_mei = meishMei
          t305Row.Shme_kana = shmeKana
          t305Row.Shme_mei = shmeMei
          t305Row.Kzkkn_ji_date = Nothing
          t305Row.Kzkkn_itr_date = Nothing
          t305Row.Chkn_snkk_ji_date = Nothing
          t305Row.Chkn_snkk_itr_date = Nothing
          t305Row.Kzhyj_kngk = Nothing
          t305Row.Shohz_kngk = Nothing
          t305Row.Kojkdi_chosz_kngk = Nothing
          t305Row.Koj_tish_sirz_kngk = Nothing
          t305Row.Knpt_tik_kngk = Nothing
          t305Row.Ksdr_kngk = Nothing
          t305Row.Kojz_shk_kngk = Nothing
          t305Row.Kojfsk_knpz_kngk = Nothing
          If t305Row.Sshkz_kngk > 480000 Then
            chukanShinkokuFlg = True
          End If
          t305Row.Sshkz_kngk = Nothing
          t305Row.Chkn_nfz_kngk = Nothing
          t305Row.Nfz_kngk = Nothing
          t305Row.Chkn_nfknpz_kngk = Nothing
          t305Row.K_kktiz_kngk = Nothing
          t305Row.Sshk_nfz_kngk = Nothing
          t305Row.Kzssn_jottaik_kngk = Nothing
          t305Row.Ssn_jottaik_kngk = Nothing
          t305Row.Chhokoj_fskknpz_kngk = Nothing
          t305Row.Chho_sshkz_kngk = Nothing
          t305Row.Chho_knp_kngk = Nothing
          t305Row.Chho_noz_kngk = Nothing
          t305Row.Chho_chknnf_jotwr_kngk = Nothing
          t305Row.Chho_nfjotwr_kngk = Nothing
          t305Row.Chho_chknnf_knpjotwr_kngk = Nothing
          t305Row.Chho_k_kkti_jotwr_kngk = Nothing
          t305Row.Chho_sshknof_jotwr_kngk = Nothing
          t305Row.Chhoz_chhoshohz_gki_kngk = Nothing
          t305Row.Gep_kjn_kbn = Nothing
          t305Row.Nbh_kjn_kbn = Nothing
          t305Row.Koj_snkkjn_kbn = Nothing
          t305Row.Gnknshg_kaik_kbn = Nothing
          t305Row.Snkjkksk_kbn = Nothing
          ' All three flags are reset first so none carries over from the previous year; at most
          ' one of them is then set.
          t305Row.Kojz_ksn_kobztio_flg = False
          t305Row.Kojz_ksn_ikazhre_flg = False
          t305Row.Kojz_ksn_zngkkoj_flg = False
          t312SelList = (From t312Row In t312List
                         Where t312Row.Kaik_nen_date = kaikNenDate AndAlso t312Row.Jgynusi_mei = jgynusiMei).ToList()
          If t312SelList IsNot Nothing AndAlso t312SelList.Count <> 0 Then
            ' Below 95, Kzuragwr_95pcm__kshs_kbn 1 sets Kojz_ksn_kobztio_flg and kbn 2 sets
            ' Kojz_ksn_ikazhre_flg, while any other kbn sets neither. A ratio of 95 or above sets
            ' Kojz_ksn_zngkkoj_flg. For example, a ratio of 94.9 with kbn 2 sets only the second
            ' flag. No ratio, or no matching T312 row, leaves all three False.
            If t312SelList(0).Kzssn_kzuragwr_su.HasValue Then
              If t312SelList(0).Kzssn_kzuragwr_su < 95 Then
                If t312SelList(0).Kzuragwr_95pcm__kshs_kbn = 1 Then
                  t305Row.Kojz_ksn_kobztio_flg = True
                ElseIf t312SelList(0).Kzuragwr_95pcm__kshs_kbn = 2 Then
                  t305Row.Kojz_ksn_ikazhre_flg = True
                End If
              Else
                t305Row.Kojz_ksn_zngkkoj_flg = True
              End If
            End If
          End If
          t305Row.Uchiwake_kazeihyojun_gaku_6p3pc = Nothing
          t305Row.Uchwk_kzhyj_4pc_kngk = Nothing
          t305Row.Uchwk_kzhyj_3pc_kngk = Nothing
          t305Row.Uchwk_kzhyj_nnizrt_mei = Nothing
          t305Row.Uchwk_kzhyj_nni_kngk = Nothing
          t305Row.Uchiwake_shohi_zei_gaku_6p3pc = Nothing
          t305Row.Uchwk_shohz_4pc_kngk = Nothing
          t305Row.Uchwk_shohz_3pc_kngk = Nothing
          t305Row.Uchwk_shohz_nnizrt_mei = Nothing
          t305Row.Uchwk_shohz_nni_kngk = Nothing
          t305Row.Uchiwake_chiho_kazeihyojun_zei_gaku_4pc = Nothing
          t305Row.Uchiwake_chiho_kazeihyojun_zei_gaku_6p3pc = Nothing
          t305Row.Uchiwake_chiho_kazeihyojun_nini_zeiritsu_mei = Nothing
          t305Row.Uchiwake_chiho_kazeihyojun_zei_gaku_nini_gaku = Nothing
          ' Carries the T304 value captured above; it is Nothing when T304 had no rows.
          t305Row.Kjkkn_kzurag_kngk = kjkknKzuragKngk
          t305Row.Knyu_kkn_mei = Nothing
          t305Row.Knyu_kkn_kbn = Nothing
          t305Row.Knyu_kkn_stn_mei = Nothing
          t305Row.Knyu_kkn_hstn_kbn = Nothing
          t305Row.Knyu_kkn_ykn_mei = Nothing
          t305Row.Knyu_kkn_koza_no = Nothing
          t305Row.Knyu_kkn_ybnkyk_mei = Nothing
          t305Row.Knyu_kkn_ychkn_no = Nothing
          t305Row.Krksg_shkai_flg = True
          t305Row.Sishksn_date = DateTime.Now
          t305Row.Sishksnusr_mei = UserInfo.UserId
          t305In = New T305ipnsnkDlayer_InsertT305ipnsnkIn()
          t305In.T305_ipnsnk = t305Row
          t305Dlayer.InsertT305ipnsnk(t305In)
        Next
      End If

      t306Dlayer = New T306ipnfhy2Dlayer(gamenId, _dbTransaction)
      t306List = t306Dlayer.SelectT306ipnfhy201List().T306_ipnfhy2list
      If t306List.Count > 0 Then
        t306Dlayer.DeleteT306ipnfhy201()
      End If

      ' Clears T336 to T339 the same way as the T332 to T335 block.
      Using ippanFuhyoContext As New BRADataContext(_dbTransaction.Connection)
        ippanFuhyoContext.Transaction = _dbTransaction
        Using ippanFuhyoWriter As New OutputWriter()
          ippanFuhyoContext.T336_shohizei_ippan_fuhyo1.DeleteAllOnSubmit(From q In ippanFuhyoContext.T336_shohizei_ippan_fuhyo1 Select q)
          ippanFuhyoContext.T337_shohizei_ippan_fuhyo1_zeiritsubetsu.DeleteAllOnSubmit(From q In ippanFuhyoContext.T337_shohizei_ippan_fuhyo1_zeiritsubetsu Select q)
          ippanFuhyoContext.T338_shohizei_ippan_fuhyo2_2.DeleteAllOnSubmit(From q In ippanFuhyoContext.T338_shohizei_ippan_fuhyo2_2 Select q)
          ippanFuhyoContext.T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu.DeleteAllOnSubmit(From q In ippanFuhyoContext.T339_shohizei_ippan_fuhyo2_2_zeiritsubetsu Select q)
          ippanFuhyoContext.SubmitChanges()
        End Using
      End Using

      ' T307 rows keep their keys and take the new address and name, and almost every detail
      ' column is cleared.
      t307Dlayer = New T307ipnsrmsDlayer(gamenId, _dbTransaction)
      t307List = t307Dlayer.SelectT307ipnsrms01List().T307_ipnsrmslist
      If t307List.Count > 0 Then
        t307Dlayer.DeleteT307ipnsrms01()
        For Each t307Row As T307_ipnsrms In t307List
          t307Row.Kaik_nen_date += 1
          t307Row.Jush_mei = jushMei
          t307Row.Mesh_mei = meshMei
          t307Row.Kri_kbn = Nothing
          t307Row.Jgy_shir_ksnshtk_kngk = Nothing
          t307Row.Jgy_shir_kzgai_sir_kngk = Nothing
          t307Row.Jgy_shir_kz_sir_kngk = Nothing
          t307Row.Jgy_keh_ksnshtk_kngk = Nothing
          t307Row.Jgy_keh_kzgai_sir_kngk = Nothing
          t307Row.Jgy_keh_kz_sir_kngk = Nothing
          t307Row.Jgy_ktssn_ksnshtk_kngk = Nothing
          t307Row.Jgy_ktssn_kzgai_sir_kngk = Nothing
          t307Row.Jgy_ktssn_kz_sir_kngk = Nothing
          t307Row.Jgy_shk_ksnshtk_kngk = Nothing
          t307Row.Jgy_shk_kzgai_sir_kngk = Nothing
          t307Row.Jgy_shk_kz_sir_kngk = Nothing
          t307Row.Fdsn_keh_ksnshtk_kngk = Nothing
          t307Row.Fdsn_keh_kzgai_sir_kngk = Nothing
          t307Row.Fdsn_keh_kz_sir_kngk = Nothing
          t307Row.Fdsn_ktssn_ksnshtk_kngk = Nothing
          t307Row.Fdsn_ktssn_kzgai_sir_kngk = Nothing
          t307Row.Fdsn_ktssn_kz_sir_kngk = Nothing
          t307Row.Fdsn_shk_ksnshtk_kngk = Nothing
          t307Row.Fdsn_shk_kzgai_sir_kngk = Nothing
          t307Row.Fdsn_shk_kz_sir_kngk = Nothing
          t307Row.Nni_jgy_mei = Nothing
          t307Row.Nni_shir_ksnshtk_kngk = Nothing
          t307Row.Nni_shir_kzgai_sir_kngk = Nothing
          t307Row.Nni_shir_kz_sir_kngk = Nothing
          t307Row.Nni_keh_ksnshtk_kngk = Nothing
          t307Row.Nni_keh_kzgai_sir_kngk = Nothing
          t307Row.Nni_keh_kz_sir_kngk = Nothing
          t307Row.Nni_ktssn_ksnshtk_kngk = Nothing
          t307Row.Nni_ktssn_kzgai_sir_kngk = Nothing
          t307Row.Nni_ktssn_kz_sir_kngk = Nothing
          t307Row.Nni_shk_ksnshtk_kngk = Nothing
          t307Row.Nni_shk_kzgai_sir_kngk = Nothing
          t307Row.Nni_shk_kz_sir_kngk = Nothing
          t307Row.Kzsir_gk_kngk = Nothing
          t307Row.Sjrkojz_kngk = Nothing
          t307Row.Knpsnkk_ktssnk_flg = Nothing
          t307Row.Knpsnkk_sirkeh_zok_flg = Nothing
          t307Row.Knpsnkk_othe_flg = Nothing
          t307Row.Knpsnkk_othe_mei = Nothing
          t307Row.Kzs_kri_kbn = Nothing
          t307Row.Kzs_d1_ssn_shri_mei = Nothing
          t307Row.Kzs_d1_ssn_jyt_date = Nothing
          t307Row.Kzs_d1_ssn_trhk_kngk = Nothing
          t307Row.Kzs_d1_ssn_mei = Nothing
          t307Row.Kzs_d1_ssn_shzi_mei = Nothing
          t307Row.Kzs_d2_ssn_shri_mei = Nothing
          t307Row.Kzs_d2_ssn_jyt_date = Nothing
          t307Row.Kzs_d2_ssn_trhk_kngk = Nothing
          t307Row.Kzs_d2_ssn_mei = Nothing
          t307Row.Kzs_d2_ssn_shzi_mei = Nothing
          t307Row.Kzs_d3_ssn_shri_mei = Nothing
          t307Row.Kzs_d3_ssn_jyt_date = Nothing
          t307Row.Kzs_d3_ssn_trhk_kngk = Nothing
          t307Row.Kzs_d3_ssn_mei = Nothing
          t307Row.Kzs_d3_ssn_shzi_mei = Nothing
          t307Row.Kzs_d4_ssn_shri_mei = Nothing
          t307Row.Kzs_d4_ssn_jyt_date = Nothing
          t307Row.Kzs_d4_ssn_trhk_kngk = Nothing
          t307Row.Kzs_d4_ssn_mei = Nothing
          t307Row.Kzs_d4_ssn_shzi_mei = Nothing
          t307Row.Kzs_d5_ssn_shri_mei = Nothing
          t307Row.Kzs_d5_ssn_jyt_date = Nothing
          t307Row.Kzs_d5_ssn_trhk_kngk = Nothing
          t307Row.Kzs_d5_ssn_mei = Nothing
          t307Row.Kzs_d5_ssn_shzi_mei = Nothing
          t307Row.Ysm_d1_ssn_mei = Nothing
          t307Row.Ysm_d1_ssn_shzi_mei = Nothing
          t307Row.Ysm_d1_ssn_trhk_kngk = Nothing
          t307Row.Ysm_d1_ssn_shri_mei = Nothing
          t307Row.Ysm_d1_ssn_jyt_date = Nothing
          t307Row.Ysm_d2_ssn_mei = Nothing
          t307Row.Ysm_d2_ssn_shzi_mei = Nothing
          t307Row.Ysm_d2_ssn_trhk_kngk = Nothing
          t307Row.Ysm_d2_ssn_shri_mei = Nothing
          t307Row.Ysm_d2_ssn_jyt_date = Nothing
          t307Row.Ysm_d3_ssn_mei = Nothing
          t307Row.Ysm_d3_ssn_shzi_mei = Nothing
          t307Row.Ysm_d3_ssn_trhk_kngk = Nothing
          t307Row.Ysm_d3_ssn_shri_mei = Nothing
          t307Row.Ysm_d3_ssn_jyt_date = Nothing
          t307Row.Ysm_d4_ssn_mei = Nothing
          t307Row.Ysm_d4_ssn_shzi_mei = Nothing
          t307Row.Ysm_d4_ssn_trhk_kngk = Nothing
          t307Row.Ysm_d4_ssn_shri_mei = Nothing
          t307Row.Ysm_d4_ssn_jyt_date = Nothing
          t307Row.Ysm_d5_ssn_mei = Nothing
          t307Row.Ysm_d5_ssn_shzi_mei = Nothing
          t307Row.Ysm_d5_ssn_trhk_kngk = Nothing
          t307Row.Ysm_d5_ssn_shri_mei = Nothing
          t307Row.Ysm_d5_ssn_jyt_date = Nothing
          t307Row.Knyu_kkn_mei = Nothing
          t307Row.Knyu_kkn_kbn = Nothing
          t307Row.Knyu_kkn_stn_mei = Nothing
          t307Row.Knyu_kkn_hstn_kbn = Nothing
          t307Row.Knyu_kkn_ykn_mei = Nothing
          t307Row.Knyu_kkn_koza_no = Nothing
          t307Row.Knyu_kkn_ybnkyk_mei = Nothing
          t307Row.Knyu_kkn_ychkn_no = Nothing
          t307Row.Tkngys_mei = Nothing
          t307Row.Tkngys_shzi_mei = Nothing
          t307Row.Tngz_kri_kbn = Nothing
          t307Row.Tngz_d1_ssn_shri_mei = Nothing
          t307Row.Tngz_d1_ssn_shtk_date = Nothing
          t307Row.Tngz_d1_ssn_trhk_kngk = Nothing
          t307Row.Tngz_d1_ssn_mei = Nothing
          t307Row.Tngz_d1_ssn_shzi_mei = Nothing
          t307Row.Tngz_d2_ssn_shri_mei = Nothing
          t307Row.Tngz_d2_ssn_shtk_date = Nothing
          t307Row.Tngz_d2_ssn_trhk_kngk = Nothing
          t307Row.Tngz_d2_ssn_mei = Nothing
          t307Row.Tngz_d2_ssn_shzi_mei = Nothing
          t307Row.Tngz_d3_ssn_shri_mei = Nothing
          t307Row.Tngz_d3_ssn_shtk_date = Nothing
          t307Row.Tngz_d3_ssn_trhk_kngk = Nothing
          t307Row.Tngz_d3_ssn_mei = Nothing
          t307Row.Tngz_d3_ssn_shzi_mei = Nothing
          t307Row.Tngz_d4_ssn_shri_mei = Nothing
          t307Row.Tngz_d4_ssn_shtk_date = Nothing
          t307Row.Tngz_d4_ssn_trhk_kngk = Nothing
          t307Row.Tngz_d4_ssn_mei = Nothing
          t307Row.Tngz_d4_ssn_shzi_mei = Nothing
          t307Row.Tngz_d5_ssn_shri_mei = Nothing
          t307Row.Tngz_d5_ssn_shtk_date = Nothing
          t307Row.Tngz_d5_ssn_trhk_kngk = Nothing
          t307Row.Tngz_d5_ssn_mei = Nothing
          t307Row.Tngz_d5_ssn_shzi_mei = Nothing
          t307Row.Ktsn_kri_kbn = Nothing
          t307Row.D1_ssn_shri_mei = Nothing
          t307Row.D1_ssn_shtk_date = Nothing
          t307Row.D1_ssn_trhk_kngk = Nothing
          t307Row.D1_ssn_mei = Nothing
          t307Row.D1_ssn_shzi_mei = Nothing
          t307Row.D2_ssn_shri_mei = Nothing
          t307Row.D2_ssn_shtk_date = Nothing
          t307Row.D2_ssn_trhk_kngk = Nothing
          t307Row.D2_ssn_mei = Nothing
          t307Row.D2_ssn_shzi_mei = Nothing
          t307Row.D3_ssn_shri_mei = Nothing
          t307Row.D3_ssn_shtk_date = Nothing
          t307Row.D3_ssn_trhk_kngk = Nothing
          t307Row.D3_ssn_mei = Nothing
          t307Row.D3_ssn_shzi_mei = Nothing
          t307Row.D4_ssn_shri_mei = Nothing
          t307Row.D4_ssn_shtk_date = Nothing
          t307Row.D4_ssn_trhk_kngk = Nothing
          t307Row.D4_ssn_mei = Nothing
          t307Row.D4_ssn_shzi_mei = Nothing
          t307Row.D5_ssn_shri_mei = Nothing
          t307Row.D5_ssn_shtk_date = Nothing
          t307Row.D5_ssn_trhk_kngk = Nothing
          t307Row.D5_ssn_mei = Nothing
          t307Row.D5_ssn_shzi_mei = Nothing
          ' Takes the already incremented year, since Kaik_nen_date was raised at the top of this
          ' loop.
          t307Row.Tksh_jjo_date = t307Row.Kaik_nen_date
          t307Row.Tksh_jjo_mei = Nothing
          ' Both period bounds come from _krksSkKhnjh, formatted as yyyyMMdd and parsed to an
          ' eight-digit integer. Every T307 row gets the same pair, and a missing date makes
          ' .Value throw, which aborts the whole update.
          dateStr = _krksSkKhnjh.Kaikkknstr_date.Value.ToString("yyyyMMdd")
          t307Row.Kzkkn_ji_date = CInt(dateStr)
          dateStr = _krksSkKhnjh.Kaikkknend_date.Value.ToString("yyyyMMdd")
          t307Row.Kzkkn_itr_date = CInt(dateStr)
          t307Row.Sishksn_date = DateTime.Now
          t307Row.Sishksnusr_mei = UserInfo.UserId
          t307In = New T307ipnsrmsDlayer_InsertT307ipnsrmsIn()
          t307In.T307_ipnsrms = t307Row
          t307Dlayer.InsertT307ipnsrms(t307In)
        Next
      End If

      ' T308 and T309 are only emptied.
      t308Dlayer = New T308ipnkshheadDlayer(gamenId, _dbTransaction)
      t308List = t308Dlayer.SelectT308ipnkshhead01List().T308_ipnkshheadlist
      If t308List.Count > 0 Then
        t308Dlayer.DeleteT308ipnkshhead01()
      End If

      t309Dlayer = New T309ipndatacheckDlayer(gamenId, _dbTransaction)
      t309List = t309Dlayer.SelectT309ipndatacheck01List().T309_ipndatachecklist
      If t309List.Count > 0 Then
        t309Dlayer.DeleteT309ipndatacheck01()
      End If

      t310Dlayer = New T310ipnjytkihDlayer(gamenId, _dbTransaction)
      ' T310 and T311 use the 02 select and delete variants. Each row moves to the next year and
      ' loses its six amount columns; T310 rows also lose Zeiritsu_kubun.
      t310List = t310Dlayer.SelectT310ipnjytkih02List().T310_ipnjytkihlist
      If t310List.Count > 0 Then
        t310Dlayer.DeleteT310ipnjytkih02()
        For Each t310Row As T310_ipnjytkih In t310List
          t310Row.Kaik_nen_date += 1
          t310Row.Zeiritsu_kubun = Nothing
          t310Row.Syk_kmk1_kngk = Nothing
          t310Row.Syk_kmk2_kngk = Nothing
          t310Row.Syk_kmk3_kngk = Nothing
          t310Row.Syk_kmk4_kngk = Nothing
          t310Row.Syk_kmk5_kngk = Nothing
          t310Row.Syk_kmk6_kngk = Nothing
          t310Row.Sishksn_date = DateTime.Now
          t310Row.Sishksnusr_mei = UserInfo.UserId
          t310In = New T310ipnjytkihDlayer_InsertT310ipnjytkihIn()
          t310In.T310_ipnjytkih = t310Row
          t310Dlayer.InsertT310ipnjytkih(t310In)
        Next
      End If

      t311Dlayer = New T311ipnjytgkiDlayer(gamenId, _dbTransaction)
      t311List = t311Dlayer.SelectT311ipnjytgki02List().T311_ipnjytgkilist
      If t311List.Count > 0 Then
        t311Dlayer.DeleteT311ipnjytgki02()
        For Each t311Row As T311_ipnjytgki In t311List
          t311Row.Kaik_nen_date += 1
          t311Row.Syk_kmk1_kngk = Nothing
          t311Row.Syk_kmk2_kngk = Nothing
          t311Row.Syk_kmk3_kngk = Nothing
          t311Row.Syk_kmk4_kngk = Nothing
          t311Row.Syk_kmk5_kngk = Nothing
          t311Row.Syk_kmk6_kngk = Nothing
          t311Row.Sishksn_date = DateTime.Now
          t311Row.Sishksnusr_mei = UserInfo.UserId
          t311In = New T311ipnjytgkiDlayer_InsertT311ipnjytgkiIn()
          t311In.T311_ipnjytgki = t311Row
          t311Dlayer.InsertT311ipnjytgki(t311In)
        Next
      End If

      ' Runs after the T302 and T305 loops because both read t312List in its original state. The
      ' rows are changed in place, so moving this block earlier would change what those loops see.
      ' It reuses the list loaded at the start rather than selecting again.
      If t312List.Count > 0 Then
        t312Dlayer.DeleteT312ipnkztrhkngksyk01()
        For Each t312Row As T312_ipnkztrhkngksyk In t312List
          t312Row.Kaik_nen_date += 1
          t312Row.Kzkkn_str_date = Nothing
          t312Row.Kzkkn_end_date = Nothing
          t312Row.Kzssn_jgy_urag_kngk = Nothing
          t312Row.Kzssn_fdsn_urag_kngk = Nothing
          t312Row.Kzssn_nogy_urag_kngk = Nothing
          t312Row.Kzssn_jot_urag_kngk = Nothing
          t312Row.Kzssn_urag_k_kngk = Nothing
          t312Row.Kzssn_hkzyushz_urag_kngk = Nothing
          t312Row.Kzssn_urag_hnknkjg_gk_kngk = Nothing
          t312Row.Kzssn_hkz_urag_kngk = Nothing
          t312Row.Kzssn_kzuragwr_su = Nothing
          t312Row.Kzsir_jgysir_kngk = Nothing
          t312Row.Kzsir_fdsnsir_kngk = Nothing
          t312Row.Kzsir_nogysir_kngk = Nothing
          t312Row.Kzsir_jotkeh_gymssnshtk_kngk = Nothing
          t312Row.Kzsir_sir_k_kngk = Nothing
          t312Row.Kzsir_shohz_kngk = Nothing
          t312Row.Kzsir_kzkmz_shohz_kngk = Nothing
          t312Row.Kzsir_jgytnos_shohz_kngk = Nothing
          t312Row.Kzsir_fdsntnos_shohz_kngk = Nothing
          t312Row.Kzsir_nogytnos_shohz_kngk = Nothing
          t312Row.Kzsir_tnos_shohz_k_kngk = Nothing
          t312Row.Kzsir_gk_kngk = Nothing
          t312Row.Kzwr_kzurtio_gk_kngk = Nothing
          t312Row.Kzwr_kzurtio_shohz_kngk = Nothing
          t312Row.Kzwr_kyoztio_gk_kngk = Nothing
          t312Row.Kzwr_kyzotio_shohz_kngk = Nothing
          t312Row.Chse_kzwr_hend_kngk = Nothing
          t312Row.Chosei_kazeiwari_hendo_5pc = Nothing
          t312Row.Chosei_kazeiwari_hendo_8pc = Nothing
          t312Row.Chse_gymteny_kngk = Nothing
          t312Row.Chosei_gyomutenyo_5pc = Nothing
          t312Row.Chosei_gyomutenyo_8pc = Nothing
          t312Row.Ksdr_kaish_gk_kngk = Nothing
          t312Row.Ksdr_kaish_shohz_kngk = Nothing
          t312Row.Urag_hnkn_gk_kngk = Nothing
          t312Row.Urag_hnkn_shohz_kngk = Nothing
          t312Row.Ksdr_gk_kngk = Nothing
          t312Row.Ksdr_shohz_kngk = Nothing
          t312Row.Kjkkn_kzurag_kngk = Nothing
          t312Row.Znnen_kzurag_kngk = Nothing
          t312Row.Kzssn_kz_urag_kngk = Nothing
          t312Row.Kzssn_menz_urag_kngk = Nothing
          t312Row.Chkn_nfz_kngk = Nothing
          t312Row.Chkn_nfjotwr_kngk = Nothing
          t312Row.Gep_kjn_kbn = Nothing
          t312Row.Nbh_kjn_kbn = Nothing
          t312Row.Koj_snkkjn_kbn = Nothing
          t312Row.Gnknshg_kaik_kbn = Nothing
          t312Row.Snkjkksk_kbn = Nothing
          t312Row.Shnse_date = Nothing
          t312Row.Zmshcho_mei = Nothing
          t312Row.Nozch_mei = Nothing
          t312Row.Tel_no = Nothing
          t312Row.Meish_kana = Nothing
          t312Row.Meish_mei = Nothing
          t312Row.Shme_kana = Nothing
          t312Row.Shme_mei = Nothing
          t312Row.Knyu_kkn_mei = Nothing
          t312Row.Knyu_kkn_kbn = Nothing
          t312Row.Knyu_kkn_stn_mei = Nothing
          t312Row.Knyu_kkn_hstn_kbn = Nothing
          t312Row.Knyu_kkn_ykn_mei = Nothing
          t312Row.Knyu_kkn_koza_no = Nothing
          t312Row.Knyu_kkn_ybnkyk_mei = Nothing
          t312Row.Knyu_kkn_ychkn_no = Nothing
          t312Row.Sishksn_date = DateTime.Now
          t312Row.Sishksnusr_mei = UserInfo.UserId
          t312In = New T312ipnkztrhkngksykDlayer_InsertT312ipnkztrhkngksykIn()
          t312In.T312_ipnkztrhkngksyk = t312Row
          t312Dlayer.InsertT312ipnkztrhkngksyk(t312In)
        Next
      End If

      ' Placed after T302 and T305 so that chukanShinkokuFlg is final. Every T300 row gets the
      ' same flag and has its other flags and Krk_date reset.
      t300Dlayer = New T300ipnkniknrDLayer(gamenId, _dbTransaction)
      t300List = t300Dlayer.SelectT300ipnkniknr01List().T300_ipnkniknrlist
      If t300List.Count > 0 Then
        t300Dlayer.DeleteT300ipnkniknr01()
        For Each t300Row As T300_ipnkniknr In t300List
          t300Row.Shohz_tio_flg = False
          t300Row.Krk_date = Nothing
          t300Row.Aoir_sn_flg = False
          t300Row.Inp_slct_flg = False
          t300Row.Chukan_shinkoku_flg = chukanShinkokuFlg
          t300Row.Sishksn_date = DateTime.Now
          t300Row.Sishksnusr_mei = UserInfo.UserId
          t300In = New T300ipnkniknrDlayer_InsertT300ipnkniknrIn()
          t300In.T300_ipnkniknr = t300Row
          t300Dlayer.InsertT300ipnkniknr(t300In)
        Next
      End If

      ' T313 to T324 are emptied unconditionally, without the select-first check used for the
      ' other tables.
      t313Dlayer = New T313ipnkshurharDlayer(gamenId, _dbTransaction)
      t313Dlayer.DeleteT313ipnkshurhar1()
      t314Dlayer = New T314ipnkshurhgkiarDlayer(gamenId, _dbTransaction)
      t314Dlayer.DeleteT314ipnkshurhgkiar1()
      t315Dlayer = New T315ipnkshurgarDlayer(gamenId, _dbTransaction)
      t315Dlayer.DeleteT315ipnkshurgar1()
      t316Dlayer = New T316ipnkshurgkhiarDlayer(gamenId, _dbTransaction)
      t316Dlayer.DeleteT316ipnkshurgkhiar1()
      t317Dlayer = New T317ipnkshsshkngkarDlayer(gamenId, _dbTransaction)
      t317Dlayer.DeleteT317ipnkshsshkngkar1()
      t318Dlayer = New T318ipnkshsirgarDlayer(gamenId, _dbTransaction)
      t318Dlayer.DeleteT318ipnkshsirgar1()
      t319Dlayer = New T319ipnkshurgsnynsDlayer(gamenId, _dbTransaction)
      t319Dlayer.DeleteT319ipnkshurgsnyns1()
      t320Dlayer = New T320ipnkshurgsnygkinsDlayer(gamenId, _dbTransaction)
      t320Dlayer.DeleteT320ipnkshurgsnygkins1()
      t321Dlayer = New T321ipnkshurggnsDlayer(gamenId, _dbTransaction)
      t321Dlayer.DeleteT321ipnkshurggns1()
      t322Dlayer = New T322ipnkshurgkhnsDlayer(gamenId, _dbTransaction)
      t322Dlayer.DeleteT322ipnkshurgkhns1()
      t323Dlayer = New T323ipnkshkhgknsDlayer(gamenId, _dbTransaction)
      t323Dlayer.DeleteT323ipnkshkhgkns1()
      t324Dlayer = New T324ipnkshsrgnsDlayer(gamenId, _dbTransaction)
      t324Dlayer.DeleteT324ipnkshsrgns1()

      ' T325 to T331 are emptied only when the select finds rows; nothing is reinserted.
      t325Dlayer = New T325ksn1ipnbscDlayer(gamenId, _dbTransaction)
      t325List = t325Dlayer.SelectT325ksn1ipnbsc01List().T325_ksn1ipnbsclist
      If t325List.Count > 0 Then
        t325Dlayer.DeleteT325ksn1ipnbsc()
      End If

      t326Dlayer = New T326ksn1ipnsynDlayer(gamenId, _dbTransaction)
      t326List = t326Dlayer.SelectT326ksn1ipnsyn01List().T326ksn1ipnsynlist
      If t326List.Count > 0 Then
        t326Dlayer.DeleteT326ksn1ipnsyn()
      End If

      t327Dlayer = New T327ksn1fdsnbscDlayer(gamenId, _dbTransaction)
      t327List = t327Dlayer.SelectT327ksn1fdsnbsc01List().T327_ksn1fdsnbsclist
      If t327List.Count > 0 Then
        t327Dlayer.DeleteT327ksn1fdsnbsc()
      End If

      t328Dlayer = New T328ksn1fdsnsynDlayer(gamenId, _dbTransaction)
      t328List = t328Dlayer.SelectT328ksn1fdsnsyn01List().T328_ksn1fdsnsynlist
      If t328List.Count > 0 Then
        t328Dlayer.DeleteT328ksn1fdsnsyn()
      End If

      t329Dlayer = New T329ksn1ngybscDlayer(gamenId, _dbTransaction)
      t329List = t329Dlayer.SelectT329ksn1ngybsc01List().T329_ksn1ngybsclist
      If t329List.Count > 0 Then
        t329Dlayer.DeleteT329ksn1ngybsc()
      End If

      t330Dlayer = New T330ksn1ngysynDlayer(gamenId, _dbTransaction)
      t330List = t330Dlayer.SelectT330ksn1ngysyn01List().T330_ksn1ngysynlist
      If t330List.Count > 0 Then
        t330Dlayer.DeleteT330ksn1ngysyn()
      End If

      t331Dlayer = New T331swkinfoDlayer(gamenId, _dbTransaction)
      t331List = t331Dlayer.SelectT331swkinfo01List().T331_swkinfolist
      If t331List.Count > 0 Then
        t331Dlayer.DeleteT331swkinfo()
      End If

    Catch ex As Exception
      ' Neither commits nor rolls back _dbTransaction here; after an exception, what happens to it
      ' is left to the caller.
      Throw

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Sub

  ''' <summary>
  ''' Collapses T022 to a single row inside _dbTransaction. When rows exist, all are deleted and one
  ''' new row is inserted with User_no, Shinkoku_kai_cd and Etax_nozeisha_id from the first row,
  ''' plus the current time and user. Every other column starts at its type's default. An empty
  ''' table stays empty.
  ''' </summary>
  Private Sub UpdateEtaxTbl(ByVal gamenId As String, ByVal krksMtKhnjhTbl As T000_khnjh)
    Dim etaxDlayer As T022etaxbasicinfoDLayer
    Dim etaxList As List(Of T022_etax_basic_info)
    Dim etaxInfo As T022_etax_basic_info
    Dim etaxIn As T022etaxbasicinfoDLayer_InsertT022etaxbasicinfoIn
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      etaxDlayer = New T022etaxbasicinfoDLayer(gamenId, _dbTransaction)
      Dim paramOut As T022etaxbasicinfoDLayer_SelectT022etaxbasicinfo02ListOut = etaxDlayer.SelectT022etaxbasicinfo01List()
      etaxList = paramOut.T022_etax_basic_info

      If etaxList.Count > 0 Then
        etaxDlayer.DeleteT022etaxbasicinfo()
        etaxInfo = New T022_etax_basic_info()
        etaxInfo.User_no = etaxList(0).User_no
        etaxInfo.Shinkoku_kai_cd = etaxList(0).Shinkoku_kai_cd
        etaxInfo.Etax_nozeisha_id = etaxList(0).Etax_nozeisha_id
        etaxInfo.Saishukoshin_date = DateTime.Now
        etaxInfo.Saishukoshin_user = UserInfo.UserId
        etaxIn = New T022etaxbasicinfoDLayer_InsertT022etaxbasicinfoIn()
        etaxIn.T022_etax_basic_info = etaxInfo
        etaxDlayer.InsertT022etaxbasicinfo(etaxIn)
      End If

    Catch ex As Exception
      Throw

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Sub

  ''' <summary>
  ''' Returns an amount from the first row of T104, T112 or T108 according to Gysh_kbn, or 0. All
  ''' three tables are read outside any transaction before the branch, though at most one is used.
  ''' Categories 1 to 7 and 10 use T104, and 8 uses T112 unless Fdsnchntikng_flg is True. Category 9
  ''' uses T108 unless Nogykng_flg is True. Any other category, an empty list or an amount without a
  ''' value returns 0.
  ''' </summary>
  Private Function CalKjyoKgn(ByVal gamenId As String, ByVal krksMtKhnjhTbl As T000_khnjh) As Decimal
    Dim kjyoKgn As Decimal
    Dim t112Dlayer As T112ksn4fdsnDLayer
    Dim fdsnList As List(Of T112_ksn4fdsn)
    Dim t112Out As T112ksn4fdsnDLayer_SelectT112ksn4fdsn01ListOut
    Dim t104Dlayer As T104ksn4ipnDLayer
    Dim ipnList As List(Of T104_ksn4ipn)
    Dim t104Out As T104ksn4ipnDLayer_SelectT104ksn4ipn01ListOut
    Dim t108Dlayer As T108ksn4ngyDLayer
    Dim ngyList As List(Of T108_ksn4ngy)
    Dim t108Out As T108ksn4ngyDLayer_SelectT108ksn4ngy01ListOut
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      t104Dlayer = New T104ksn4ipnDLayer(gamenId, Nothing)
      t104Out = t104Dlayer.SelectT104ksn4ipn01List()
      ipnList = t104Out.T104_ksn4ipnlist
      t108Dlayer = New T108ksn4ngyDLayer(gamenId, Nothing)
      t108Out = t108Dlayer.SelectT108ksn4ngy01List()
      ngyList = t108Out.T108_ksn4ngylist
      t112Dlayer = New T112ksn4fdsnDLayer(gamenId, Nothing)
      t112Out = t112Dlayer.SelectT112ksn4fdsn01List()
      fdsnList = t112Out.T112_ksn4fdsnlist

      ' Default result when no branch assigns an amount.
      kjyoKgn = 0

      If krksMtKhnjhTbl.Gysh_kbn = 1 OrElse krksMtKhnjhTbl.Gysh_kbn = 2 OrElse krksMtKhnjhTbl.Gysh_kbn = 3 OrElse krksMtKhnjhTbl.Gysh_kbn = 4 OrElse krksMtKhnjhTbl.Gysh_kbn = 5 OrElse krksMtKhnjhTbl.Gysh_kbn = 6 OrElse krksMtKhnjhTbl.Gysh_kbn = 7 OrElse krksMtKhnjhTbl.Gysh_kbn = 10 Then
        If ipnList.Count > 0 Then
          If ipnList(0).Aoir_shnkok_koj_mae_shotk_kngk.HasValue Then
            ' Goes through ConverNullToZero, so any fraction is rounded to a whole number before
            ' being widened back to Decimal.
            kjyoKgn = ConverNullToZero(ipnList(0).Aoir_shnkok_koj_mae_shotk_kngk)
          End If
        End If
      ElseIf krksMtKhnjhTbl.Gysh_kbn = 8 Then
        If krksMtKhnjhTbl.Fdsnchntikng_flg = False Then
          If fdsnList.Count > 0 Then
            If fdsnList(0).Aoir_shnkok_koj_mae_shotk_kngk.HasValue Then
              kjyoKgn = ConverNullToZero(fdsnList(0).Aoir_shnkok_koj_mae_shotk_kngk)
            End If
          End If
        End If
      ElseIf krksMtKhnjhTbl.Gysh_kbn = 9 Then
        If krksMtKhnjhTbl.Nogykng_flg = False AndAlso ngyList.Count > 0 Then
          If ngyList(0).Aoirsnk_sytk_kngk.HasValue Then
            kjyoKgn = ConverNullToZero(ngyList(0).Aoirsnk_sytk_kngk)
          End If
        End If
      End If

      Return kjyoKgn

    Catch ex As Exception
      Throw

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

  ''' <summary>
  ''' Turns Nothing into 0 and anything else into a Long with CLng. A Nullable with no value arrives
  ''' boxed as Nothing, so it also gives 0. CLng rounds halves to the even number, so 1234.5 gives
  ''' 1234 and 1235.5 gives 1236. Text that cannot be converted raises InvalidCastException. Each
  ''' call writes a start and an end log entry.
  ''' </summary>
  Private Function ConverNullToZero(ByVal objectNum As Object) As Long
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

      If objectNum Is Nothing Then
        Return 0
      End If

      Return CLng(objectNum)

    Catch ex As Exception
      Throw ex

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

End Class

End Namespace
