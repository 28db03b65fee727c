Imports System.Reflection
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player

Partial Public Class AA01Form

#Region "定数"

    '特殊分類コード（不動産所得：賃料・割引料 支払主／受取）
    Private Const SpcBunruiCd_Chinryousen_Waribiki_ShiharaiNushi As String = "011"
    Private Const SpcBunruiCd_Chinryousen_Waribiki_Uke As String = "012"
    '特殊分類コード（不動産所得：その他 支払主／受取）
    Private Const SpcBunruiCd_Sonota_ShiharaiNushi As String = "021"
    Private Const SpcBunruiCd_Sonota_Uke As String = "022"
    '特殊分類コード（農業所得 支払主／受取）
    Private Const SpcBunruiCd_Nougyoushotoku_ShiharaiNushi As String = "031"
    Private Const SpcBunruiCd_Nougyoushotoku_Uke As String = "032"

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 会計データ（データ区分1）の事業情報を画面に表示する（変更モード）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateKaikei()

        ' The current method name is captured once and used for both the start and the end log
        ' entries.
        Dim Method_Name As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

            ' One instance serves both lookups below: the business-type code list and the account
            ' list.
            Dim flayer As New NichijouCommonFLayer

            '業種名の取得
            _cdList = flayer.SearchCdList("001", "AA01")

            '変更チェック用の仕訳・勘定科目を取得
            _swkList = New AA01FLayer().SearchSwkList()
            _swkListCount = _swkList
            ' The account list is filtered by the saved business type and the three saved
            ' side-business flags, so it reflects the stored record, not later screen choices. It
            ' must be read before UpdateToroku overwrites these fields.
            _knjkmkList = flayer.SearchKnjkmkList(CByte(_khnjhTbl.Gysh_kbn), CBool(_khnjhTbl.Fdsnchntikng_flg), _
                                                  CBool(_khnjhTbl.Nogykng_flg), CBool(_khnjhTbl.Szgenkaksn_flg), "AA01")

            '▼▼事業情報の表示▼▼
            Me.TxtJgynusiMei.Text = _khnjhTbl.Jgynusi_mei
            Me.TxtJgynusiKana.Text = _khnjhTbl.Jgynusi_kana
            Me.TxtJgyshoMei.Text = _khnjhTbl.Jgysho_mei
            Me.TxtKainNo.Text = _khnjhTbl.Kain_no

            '年度は作成済みデータでは変更しない
            Me.TxtKaikNend.Text = CStr(_tmpKaikNend)
            Me.TxtKaikNend.Enabled = False

            '業種のComboBoxのデータセット
            Me.CmbGysh.DataSource = _cdList
            Me.CmbGysh.DisplayMember = "out_cd"
            Me.CmbGysh.ValueMember = "in_cd"
            ' Codes are right-trimmed before they are matched against _tmpGyshKbn, so padded codes
            ' still match. When nothing matches, SelectedValue is not set and the combo keeps the
            ' selection that binding gave it.
            Dim gysh As T006_cd = _cdList.FirstOrDefault(Function(cd) RTrim(cd.In_cd) = _tmpGyshKbn)
            If gysh IsNot Nothing Then
                Me.CmbGysh.SelectedValue = gysh.In_cd
            End If

            '不動産所得・農業所得・製造原価の有無（Flg1：無、Flg2：有）
            Me.RdiFdsnchntikngFlg1.Checked = Not CBool(_khnjhTbl.Fdsnchntikng_flg)
            Me.RdiFdsnchntikngFlg2.Checked = CBool(_khnjhTbl.Fdsnchntikng_flg)
            Me.RdiNogykngFlg1.Checked = Not CBool(_khnjhTbl.Nogykng_flg)
            Me.RdiNogykngFlg2.Checked = CBool(_khnjhTbl.Nogykng_flg)
            Me.RdiSzgenkaksnFlg1.Checked = Not CBool(_khnjhTbl.Szgenkaksn_flg)
            Me.RdiSzgenkaksnFlg2.Checked = CBool(_khnjhTbl.Szgenkaksn_flg)

            '今期の消費税（Flg1：免税、Flg2：課税 Kbn1：一般、Kbn2：簡易）
            Me.RdiTndshhizFlg1.Checked = Not _tmpTndshhizFlg
            Me.RdiTndshhizFlg2.Checked = _tmpTndshhizFlg
            ' The method buttons are usable only when the period is taxable. Any method code other
            ' than "1" selects Kbn2: for example "2" checks Kbn2, while an exempt period leaves
            ' both unchecked.
            Me.RdiTndshhizKbn1.Enabled = _tmpTndshhizFlg
            Me.RdiTndshhizKbn2.Enabled = _tmpTndshhizFlg
            Me.RdiTndshhizKbn1.Checked = _tmpTndshhizFlg AndAlso _tmpTndshhizKbn = "1"
            Me.RdiTndshhizKbn2.Checked = _tmpTndshhizFlg AndAlso _tmpTndshhizKbn <> "1"

            '次期の消費税
            Me.RdiJndshhizFlg1.Checked = Not _tmpJndshhizFlg
            Me.RdiJndshhizFlg2.Checked = _tmpJndshhizFlg
            Me.RdiJndshhizKbn1.Enabled = _tmpJndshhizFlg
            Me.RdiJndshhizKbn2.Enabled = _tmpJndshhizFlg
            Me.RdiJndshhizKbn1.Checked = _tmpJndshhizFlg AndAlso _tmpJndshhizKbn = "1"
            Me.RdiJndshhizKbn2.Checked = _tmpJndshhizFlg AndAlso _tmpJndshhizKbn <> "1"

            '変更前の選択を退避（Rdi*_Clickで同じ選択の再クリックを判定する）
            _CurrentRdiFdsnKngFlg = If(RdiFdsnchntikngFlg1.Checked, RdiFdsnchntikngFlg1.Name, RdiFdsnchntikngFlg2.Name)
            _CurrentRdiNogyKngFlg = If(RdiNogykngFlg1.Checked, RdiNogykngFlg1.Name, RdiNogykngFlg2.Name)
            _CurrentRdiSzgenkaksnFlg = If(RdiSzgenkaksnFlg1.Checked, RdiSzgenkaksnFlg1.Name, RdiSzgenkaksnFlg2.Name)

        Catch ex As Exception
            ' The exception reaches the caller unchanged, and the Finally block still writes the
            ' end log.
            Throw
        Finally
            _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 決算書データ（データ区分2）の事業情報を画面に表示する（変更モード）
    ''' 決算書データは消費税の記帳を持たないため、消費税の設定は変更できない。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateKesan()

        Dim Method_Name As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(Method_Name, "METHOD_START", Nothing, Nothing)

            ' The whole screen is first filled as for accounting data. Only afterwards are the tax
            ' titles and the manufacturing-cost pair greyed out, so the stored values stay visible
            ' but the cost choice cannot be changed.
            SetUpdateKaikei()

            Me.LblTndshhizTitle.Enabled = False
            Me.LblJndshhizTitle.Enabled = False
            Me.RdiSzgenkaksnFlg1.Enabled = False
            Me.RdiSzgenkaksnFlg2.Enabled = False

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(Method_Name, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' 更新登録（開いているデータの事業情報を更新する）
    ''' </summary>
    ''' <returns>True：更新した</returns>
    ''' <remarks></remarks>
    Private Function UpdateToroku() As Boolean

        Dim methodName As String = MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The stored flags are captured before the screen values overwrite _khnjhTbl, because
            ' the comparisons further down need both the before and the after values.
            Dim befFdsn As Boolean = CBool(_khnjhTbl.Fdsnchntikng_flg)
            Dim befNogy As Boolean = CBool(_khnjhTbl.Nogykng_flg)
            Dim befSzgen As Boolean = CBool(_khnjhTbl.Szgenkaksn_flg)

            '画面の入力値を基本情報に設定
            _khnjhTbl.Jgysho_mei = NXStringUtil.Trim(TxtJgyshoMei.Text)                           '事業所名
            _khnjhTbl.Jgynusi_mei = NXStringUtil.Trim(TxtJgynusiMei.Text)                         '事業主名
            _khnjhTbl.Jgynusi_kana = NXStringUtil.Trim(TxtJgynusiKana.Text)                       '事業主名カナ
            _khnjhTbl.Kain_no = NXStringUtil.Trim(TxtKainNo.Text)                                 '会員番号
            ' A business type must be selected and its trimmed code must convert to a Byte.
            ' Otherwise CByte throws and the exception goes to the caller before anything is
            ' saved.
            _khnjhTbl.Gysh_kbn = CByte(RTrim(CStr(CmbGysh.SelectedValue)))                        '業種区分
            _khnjhTbl.Fdsnchntikng_flg = RdiFdsnchntikngFlg2.Checked                            '不動産所得
            _khnjhTbl.Nogykng_flg = RdiNogykngFlg2.Checked                                      '農業所得
            _khnjhTbl.Szgenkaksn_flg = RdiSzgenkaksnFlg2.Checked                                '製造原価
            _khnjhTbl.Tndshhiz_flg = Not RdiTndshhizFlg1.Checked
            ' The method code is written only for a taxable period: Kbn1 gives 1 and Kbn2 gives 2.
            ' For an exempt period the stored method code is left as it was.
            If RdiTndshhizFlg2.Checked Then
                _khnjhTbl.Tndshhiz_kbn = If(RdiTndshhizKbn1.Checked, 1, 2)
            End If
            _khnjhTbl.Jndshhiz_flg = Not RdiJndshhizFlg1.Checked
            If RdiJndshhizFlg2.Checked Then
                _khnjhTbl.Jndshhiz_kbn = If(RdiJndshhizKbn1.Checked, 1, 2)
            End If
            _khnjhTbl.Sishksnusr_mei = UserInfo.UserId

            Dim aA01_FLayer As New AA01FLayer()

            '基本情報の更新（使用する税率はT014のまま）
            aA01_FLayer.UpdateKhnjh(_khnjhTbl, False, aA01_FLayer.GetAvailable消費税率FromT014税区分制御())

            '兼業を始めた場合は兼業の科目を使用可能にする
            If Not befFdsn AndAlso _khnjhTbl.Fdsnchntikng_flg Then
                aA01_FLayer.UpdateFdsnchntikngFlg("005", "009")
            End If
            If Not befNogy AndAlso _khnjhTbl.Nogykng_flg Then
                aA01_FLayer.UpdateNogykngFlg("006", "010")
            End If
            If Not befSzgen AndAlso _khnjhTbl.Szgenkaksn_flg Then
                aA01_FLayer.UpdateSzgenkaksnFlg("601", "602", "603", "605", "609", "610", "611", "612", _
                                                "613", "614", "615", "616", "617", "618", "619")
            End If

            '兼業をやめた場合は兼業の決算書データを削除する
            Dim fdsnOff As Boolean = befFdsn AndAlso Not _khnjhTbl.Fdsnchntikng_flg
            Dim nogyOff As Boolean = befNogy AndAlso Not _khnjhTbl.Nogykng_flg
            If fdsnOff OrElse nogyOff Then
                aA01_FLayer.ChangeKengyo(fdsnOff, nogyOff)
            End If

            aA01_FLayer.UpdateKeigenSeigyo(_khnjhTbl)

            ' The saved record is put back into the session under NCJ.IF_KhnjhTbl, which
            ' AB02Form_Load reads, so later screens see the new tax flags.
            BRASession.SetAttribute("NCJ.IF_KhnjhTbl", _khnjhTbl)

            ' With the data saved, the Enter button is disabled and the change flag is cleared
            ' until the user edits again.
            BtnEnter.Enabled = False
            _hasChanged = False

            ' Every path that does not throw returns True.
            Return True
        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

#End Region

End Class

End Namespace
