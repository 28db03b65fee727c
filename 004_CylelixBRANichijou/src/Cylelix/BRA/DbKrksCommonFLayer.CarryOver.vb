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

#Region "繰越処理"

  ''' <summary>
  ''' 開いているデータを翌年へ繰り越す
  ''' </summary>
  ''' <param name="gamenId">画面ID</param>
  ''' <param name="skFileNm">繰越先ファイル名</param>
  ''' <param name="skFolder">繰越先フォルダ（絶対パス、またはマスタデータフォルダからの相対パス）</param>
  ''' <param name="htFlg">繰越元を閉じるときの排他フラグ</param>
  ''' <param name="ksnukiFlg">繰越先のデータを上書きする場合 True（インデックスは更新）</param>
  ''' <param name="keizokuFlg">科目の使用頻度（並び替え）を引き継ぐ場合 True</param>
  ''' <param name="chntiryoKbn">賃貸料の内訳を繰り越す場合 True</param>
  ''' <param name="mtT500IdxTbl">繰越元のインデックス</param>
  ''' <param name="mtT000KhnjhTbl">繰越元の基本情報</param>
  ''' <param name="cdList">コードテーブル</param>
  ''' <param name="isInvoked">繰越先を使用中として登録する場合 True</param>
  ''' <returns>繰り越した場合 True（失敗時は繰越元を戻して開き直し False）</returns>
  ''' <remarks>
  ''' 繰越元に繰越済を記録して閉じ、マスタを退避してから繰越先へ複製する。繰越先では期間を1年進め、
  ''' 各科目の期末残高を開始残高にし（損益科目・事業主貸・事業主借は元入金へ振り替える）、仕訳と
  ''' システム設定仕訳を消し、申告書のテーブルを繰り越して、インデックスに登録する。
  ''' </remarks>
  Public Function DoDbKrks(ByVal gamenId As String, ByVal skFileNm As String, ByVal skFolder As String, ByVal htFlg As Boolean,
                           ByVal ksnukiFlg As Boolean, ByVal keizokuFlg As Boolean, ByVal chntiryoKbn As Boolean,
                           ByVal mtT500IdxTbl As T500_idx, ByVal mtT000KhnjhTbl As T000_khnjh, ByVal cdList As List(Of T006_cd),
                           ByVal isInvoked As Boolean) As Boolean
    Dim methodName As String = MethodBase.GetCurrentMethod().Name
    Dim sdfFLayer As New SdfFileCommonFLayer()
    ' The source master folder is resolved from the index entry's relative folder name.
    Dim masterPath As String = sdfFLayer.GetMasterAbsolutePath(mtT500IdxTbl.Trkm_mei)
    ' A rooted skFolder is used as given; otherwise it is resolved against the master data folder
    ' in the same way as the source.
    Dim skAbsolutePath As String = If(Path.IsPathRooted(skFolder), skFolder, sdfFLayer.GetMasterAbsolutePath(skFolder))
    Dim taihFolder As String = sdfFLayer.JoinPath(UserInfo.UserDirPath, "\USER\TAIHI")
    ' The backup name is the source file name followed by "_" and the 14-digit local time.
    ' Repeated carry-overs in separate seconds therefore keep separate backups.
    Dim bkFileNm As String = mtT500IdxTbl.File_mei & "_" & DateTime.Now.ToString("yyyyMMddHHmmss")

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

      ' *** 繰越元に繰越済を記録して閉じる（作業ファイルをマスタへ書き戻す）
      Dim mtDlayer As New T000khnjhDLayer(gamenId, Nothing)
      ' The first basic-info row of the file that is currently open, read before it is closed.
      Dim mtKhnjh As T000_khnjh = mtDlayer.SelectT000khnjh01List().T000_khnjhlist(0)
      mtKhnjh.Krkszm_flg = True
      mtKhnjh.Krkssk_hnt_flg = False
      mtDlayer.UpdateT000khnjh(New T000khnjhDLayer_UpdateT000khnjhIn With {.T000_khnjh = mtKhnjh})
      ' The caller's in-memory basic info mirrors the flag just written, so errRollBack receives
      ' the updated state.
      mtT000KhnjhTbl.Krkszm_flg = True
      ' The source is closed before copying, so the copies already carry Krkszm_flg = True. The
      ' destination resets that flag to False further below.
      sdfFLayer.CloseKkSdfFile(gamenId, mtT500IdxTbl, mtKhnjh, htFlg)

      ' *** マスタを退避し、繰越先へ複製する
      Directory.CreateDirectory(taihFolder)
      Dim mtFile As String = sdfFLayer.JoinPath(masterPath, mtT500IdxTbl.File_mei)
      Dim skFile As String = sdfFLayer.JoinPath(skAbsolutePath, skFileNm)
      ' OrElse short-circuits: the backup is made first, and if it fails the destination copy is
      ' never attempted. Both copies overwrite existing files.
      If Not NichijouCommon.CopyFile(Nothing, mtFile, sdfFLayer.JoinPath(taihFolder, bkFileNm), True) _
         OrElse Not NichijouCommon.CopyFile(Nothing, mtFile, skFile, True) Then
        _logger.WriteErrorLog(methodName, Nothing, "AZM053E", New String() {mtFile, skFile})
        ' A copy failure is undone through errRollBack and reported as False, not thrown.
        errRollBack(mtT000KhnjhTbl, mtT500IdxTbl, gamenId, taihFolder, bkFileNm, skAbsolutePath, skFileNm, ksnukiFlg)
        Return False
      End If

      ' *** 繰越先を開いて翌年のデータにする
      UserInfo.SdfFilePath = skFile
      ' Both paths point at the destination while its transaction runs, and the Finally below
      ' clears them whatever the outcome.
      UserInfo.KkSdfFilePath = skFile
      _dbTransaction = DBConnection.BeginTransaction()
      Try
        Using ctx As New BRADataContext(_dbTransaction.Connection)
          ctx.Transaction = _dbTransaction
          ' These tables are snapshot into fields inside the same transaction, before any updates
          ' below.
          _snkb1List = ctx.GetTable(Of T200_snkb1)().ToList()
          _ksn1ipn = ctx.GetTable(Of T101_ksn1ipn)().ToList()
          _ksn1ngy = ctx.GetTable(Of T105_ksn1ngy)().ToList()
          _ksn1fdsn = ctx.GetTable(Of T109_ksn1fdsn)().ToList()
        End Using

        '基本情報：会計期間を1年進める
        Dim skDlayer As New T000khnjhDLayer(gamenId, _dbTransaction)
        _krksSkKhnjh = skDlayer.SelectT000khnjh01List().T000_khnjhlist(0)
        _krksSkKhnjh.Kaik_nend = mtKhnjh.Kaik_nend + 1
        ' Dates move forward one calendar year, so a period running from start to end of year N
        ' becomes year N+1. AddYears turns 29 February into 28 February. .Value throws if a date
        ' is missing, which leads to rollback.
        _krksSkKhnjh.Kaikkknstr_date = mtKhnjh.Kaikkknstr_date.Value.AddYears(1)
        _krksSkKhnjh.Kaikkknend_date = mtKhnjh.Kaikkknend_date.Value.AddYears(1)
        ' The opening-balance date is set to the new period's start.
        _krksSkKhnjh.Kaiszndksete_date = _krksSkKhnjh.Kaikkknstr_date
        _krksSkKhnjh.Krkszm_flg = False
        _krksSkKhnjh.Krkssk_hnt_flg = True
        ' Voucher numbering restarts at 1 for the new year.
        _krksSkKhnjh.Dnpysiban_no = 1
        _krksSkKhnjh.Sishksn_date = DateTime.Now
        _krksSkKhnjh.Sishksnusr_mei = UserInfo.UserId
        skDlayer.UpdateT000khnjh(New T000khnjhDLayer_UpdateT000khnjhIn With {.T000_khnjh = _krksSkKhnjh})

        '科目：期末残高を開始残高にする
        UpdateKaiszndk(gamenId, keizokuFlg)

        '仕訳・システム設定仕訳は繰り越さない
        Using ctx As New BRADataContext(_dbTransaction.Connection)
          ctx.Transaction = _dbTransaction
          ' The journals are deleted only after UpdateKaiszndk has read them to compute closing
          ' balances; reversing this order would carry zero movement forward.
          ctx.ExecuteCommand("DELETE FROM T001_swk")
          ctx.ExecuteCommand("DELETE FROM T010_swksysskj")
          ' Rent breakdown rows are kept only when chntiryoKbn is True.
          If Not chntiryoKbn Then
            ctx.ExecuteCommand("DELETE FROM T113_fdsnuwk")
          End If
        End Using

        '申告書・e-Tax
        UpdateShiTbl(gamenId, mtKhnjh)
        UpdateEtaxTbl(gamenId, mtKhnjh)

        ' All changes to the destination commit together. Any failure rolls back and rethrows to
        ' the outer Catch, which runs errRollBack.
        _dbTransaction.Commit()
      Catch
        _dbTransaction.Rollback()
        Throw
      Finally
        _dbTransaction = Nothing
        ' The database is closed and the paths cleared on commit and on rollback alike.
        DBConnection.CloseDB()
        UserInfo.SdfFilePath = ""
        UserInfo.KkSdfFilePath = ""
      End Try

      ' *** インデックスへ登録する
      Dim relativePath As String = sdfFLayer.GetMasterRelativePath(skAbsolutePath, False)
      ' The destination is looked up by file name and relative folder. An existing entry, for
      ' example when overwriting, is updated; otherwise a new one is inserted.
      Dim skIdx As T500_idx = sdfFLayer.SearchT500IdxByKey(gamenId, skFileNm, relativePath)
      Dim isNew As Boolean = (skIdx Is Nothing)
      If isNew Then
        skIdx = New T500_idx()
        skIdx.Trkm_mei = relativePath
        skIdx.File_mei = skFileNm
      End If
      ' Index fields come from the carried-forward basic info, so the index shows the new fiscal
      ' year.
      skIdx.Kain_no = _krksSkKhnjh.Kain_no
      skIdx.Jgynusi_mei = _krksSkKhnjh.Jgynusi_mei
      skIdx.Gysh_kbn = _krksSkKhnjh.Gysh_kbn
      skIdx.Kaik_nend = _krksSkKhnjh.Kaik_nend
      skIdx.Fdsnchntikng_flg = _krksSkKhnjh.Fdsnchntikng_flg
      skIdx.Nogykng_flg = _krksSkKhnjh.Nogykng_flg
      ' The timestamp is read from the destination file on disk after the commit.
      skIdx.Update_date = File.GetLastWriteTime(skFile)
      ' The counters start again from zero for the new file.
      skIdx.Ssyswkdnpy_no = 0
      skIdx.Pswd_flg = mtT500IdxTbl.Pswd_flg
      ' The exclusive flag records whether the destination is registered as in use.
      skIdx.Ht_flg = isInvoked
      skIdx.Ksn_cnt = 0
      skIdx.Ver_cd = mtT500IdxTbl.Ver_cd
      skIdx.Ssk_cd = mtT500IdxTbl.Ssk_cd
      skIdx.Bk_mei = mtT500IdxTbl.Bk_mei
      skIdx.Sishksn_date = DateTime.Now
      skIdx.Sishksnusr_mei = UserInfo.UserId
      If isNew Then
        sdfFLayer.InsertT500Idx(gamenId, skIdx)
      Else
        sdfFLayer.UpdateT500Idx(gamenId, skIdx)
      End If

      Return True

    Catch ex As Exception
      ' Any exception, including one raised during index registration after the commit, triggers
      ' errRollBack and is rethrown as BRASystemException. The original exception appears only in
      ' the log.
      _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
      errRollBack(mtT000KhnjhTbl, mtT500IdxTbl, gamenId, taihFolder, bkFileNm, skAbsolutePath, skFileNm, ksnukiFlg)
      Throw New BRASystemException("ZZM499E", Nothing)

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try

  End Function

  ''' <summary>
  ''' 科目ごとの期末残高（開始残高＋仕訳）を翌年の開始残高にする
  ''' </summary>
  ''' <remarks>
  ''' 資産・負債の科目（補助科目ごと）は期末残高を借方または貸方の開始残高に、損益の科目・
  ''' 事業主貸・事業主借は0にし、それらの残高は元入金に加える。
  ''' </remarks>
  Private Sub UpdateKaiszndk(ByVal gamenId As String, ByVal keizokuFlg As Boolean)
    Dim methodName As String = MethodBase.GetCurrentMethod().Name

    Try
      _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
      Dim t002Dlayer As New T002knjkmkDLayer(gamenId, _dbTransaction)
      Dim knjkmkList As List(Of T002_knjkmk) = t002Dlayer.SelectT002knjkmk37List().T002_knjkmklist
      ' The journals are kept in _swkList and summed per subject below.
      _swkList = New T001swkDLayer(gamenId, _dbTransaction).SelectT001swk04List().T001_swklist

      Dim motoire As T002_knjkmk = Nothing
      Dim motoireZndk As Decimal = 0
      For Each kmk As T002_knjkmk In knjkmkList
        ' Rows with a blank code are skipped here and are also not written back in the second
        ' pass.
        If String.IsNullOrEmpty(Trim(kmk.Kmk_cd)) Then
          Continue For
        End If
        ' Balance = debit opening − credit opening + debit journal amounts − credit journal
        ' amounts, matched on code and sub-code. For example, 1000 − 0 + 500 − 200 = 1300, which
        ' is carried as a debit opening of 1300.
        Dim zndk As Decimal = kmk.Krkt_kaiszndk_kngk.GetValueOrDefault - kmk.Kskt_kaiszndk_kngk.GetValueOrDefault _
            + _swkList.Where(Function(s) IsSameKmk(s.Krkt_kmk_cd, s.Krkt_hj_kmk_cd, kmk)).Sum(Function(s) s.Krkt_kmk_kngk.GetValueOrDefault) _
            - _swkList.Where(Function(s) IsSameKmk(s.Kskt_kmk_cd, s.Kskt_hj_kmk_cd, kmk)).Sum(Function(s) s.Kskt_kmk_kngk.GetValueOrDefault)
        ' The row with code 300 and a blank sub-code receives the folded total. If several rows
        ' qualify, the last one wins.
        If Trim(kmk.Kmk_cd) = "300" AndAlso String.IsNullOrEmpty(Trim(kmk.Hj_kmk_cd)) Then
          motoire = kmk
        End If
        ' Kmk_main_cd is compared as a string, which orders correctly only for zero-padded codes.
        ' Rows at "003" or above, plus codes 191 and 280, add their balance to the total and open
        ' at zero; for example, −800 and +300 give −500.
        If kmk.Kmk_main_cd >= "003" OrElse Trim(kmk.Kmk_cd) = "191" OrElse Trim(kmk.Kmk_cd) = "280" Then
          '元入金へ振り替える
          motoireZndk += zndk
          zndk = 0
        End If
        SetKaiszndk(kmk, zndk)
        If Not keizokuFlg Then
          ' Without keizokuFlg, usage counts restart at zero, which resets the subject sort order.
          kmk.Use_cnt = 0
        End If
      Next
      If motoire IsNot Nothing Then
        ' This overwrites whatever the loop set for row 300 with the accumulated total. If there
        ' is no row 300, the total is dropped and the folded rows still open at zero.
        SetKaiszndk(motoire, motoireZndk)
      End If
      ' The second pass writes back every non-blank row only after row 300's total is known,
      ' stamping each with the update time and user.
      For Each kmk As T002_knjkmk In knjkmkList
        If Not String.IsNullOrEmpty(Trim(kmk.Kmk_cd)) Then
          kmk.Sishksn_date = DateTime.Now
          kmk.Sishksnusr_mei = UserInfo.UserId
          t002Dlayer.UpdateT002knjkmk(New T002knjkmkDLayer_UpdateT002knjkmkIn With {.T002_knjkmk = kmk})
        End If
      Next

    Catch ex As Exception
      ' The exception is rethrown to DoDbKrks, whose Catch rolls back the transaction.
      Throw

    Finally
      _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

    End Try
  End Sub

  ''' <summary>
  ''' 仕訳の科目・補助科目が科目マスタの行と同じか
  ''' </summary>
  Private Shared Function IsSameKmk(ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal kmk As T002_knjkmk) As Boolean
    ' Both sides are trimmed, so padded codes match. VB's Trim turns Nothing into "", so a Nothing
    ' sub-code matches a blank one.
    Return Trim(kmkCd) = Trim(kmk.Kmk_cd) AndAlso Trim(hjKmkCd) = Trim(kmk.Hj_kmk_cd)
  End Function

  ''' <summary>
  ''' 残高（借方－貸方）を借方または貸方の開始残高に置く
  ''' </summary>
  Private Shared Sub SetKaiszndk(ByVal kmk As T002_knjkmk, ByVal zndk As Decimal)
    ' A positive balance becomes a debit opening, and a negative one becomes a credit opening as a
    ' positive amount (−500 becomes credit 500). Zero clears both sides.
    kmk.Krkt_kaiszndk_kngk = If(zndk > 0, zndk, 0D)
    kmk.Kskt_kaiszndk_kngk = If(zndk < 0, -zndk, 0D)
  End Sub

#End Region

End Class

End Namespace
