' Presets and saves three per-year options for a return, keyed by fiscal year and business-owner
' name. The load handler takes the basic-info record from the session and queries two tables
' through `_eh01Flayer` to preset three checkboxes. It then fills display text boxes with the data
' path, year, member number, main business and three yes/no flags. The confirm handler passes the
' checkbox states, with the year and name kept at load, to `SetSinkokusyo` and then closes the
' form. The load handler must therefore run first, since it creates `_eh01Flayer` and sets
' `_kaikeNend` and `_jgyosiMei`. Every handler logs start and end and sends exceptions to
' `BRAExceptionHandler`.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player

    ''' <summary>
    '''　申告書作成　動作設定ロジック部
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class EH01Form


#Region "変数設定"
        ' ロガー
        Private _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        '基本情報取得
        Private _kihonInfoTbl As T000_khnjh

        ''' <summary>
        ''' Created in the load handler and used again by the confirm handler for saving, so both
        ''' handlers work through one instance.
        ''' </summary>
        Private _eh01Flayer As EH01FLayer

        '会計年度
        Private _kaikeNend As Integer
        '事業主名
        Private _jgyosiMei As String


#End Region

#Region "フォームロード"

        Private Sub EF01Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' ロガー準備
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Try
                ' ロガー：処理開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'セッションから会計年度を取得する
                _kihonInfoTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                ' If the session holds no basic-info record, this member access throws and the
                ' Catch below reports it, leaving the rest of the controls at their designer
                ' defaults.
                _kaikeNend = Convert.ToInt32(_kihonInfoTbl.Kaik_nend)

                'セッションから事業主名を取得する
                _jgyosiMei = _kihonInfoTbl.Jgynusi_mei

                'ビジネスロジックのインスタンス作成
                _eh01Flayer = New EH01FLayer


                '決算サマリー取得テーブル-----------------------------------------------------------
                Dim _SnkknrTbl As New T207_snkknr
                ' レコードを検索
                _SnkknrTbl = _eh01Flayer.SearchKanryoTbl(_kaikeNend, _jgyosiMei)
                ' With no summary record for this year and owner, both income-tax related options
                ' start unchecked.
                If _SnkknrTbl Is Nothing Then
                    ChkJdokeisanShotoku.Checked = False
                    ChkJyufukuCheckNas.Checked = False
                Else
                    '所得税
                    If _SnkknrTbl.Shme_dblchk_flg Is Nothing Then
                        ' A Nothing flag counts as unchecked; a stored value is turned into a
                        ' Boolean with `Convert.ToBoolean`.
                        ChkJyufukuCheckNas.Checked = False
                    Else
                        ChkJyufukuCheckNas.Checked = Convert.ToBoolean(_SnkknrTbl.Shme_dblchk_flg)
                    End If

                    ' Unlike the flag above, this one is assigned without a Nothing check.
                    ChkJdokeisanShotoku.Checked = _SnkknrTbl.Aoir_sn_flg

                End If
                '----------------------------------------------------------------------------------


                '決算Y基本情報-----------------------------------------------------------
                Dim _ipnkniknrTbl As New T300_ipnkniknr
                ' レコードを検索
                _ipnkniknrTbl = _eh01Flayer.SearchKanryoTblShouhi(_kaikeNend, _jgyosiMei)
                If _ipnkniknrTbl Is Nothing Then
                    ' The consumption-tax option follows the same rule: no record means unchecked,
                    ' otherwise the record's flag is shown.
                    ChkJdokeisanShouhi.Checked = False

                Else

                    ChkJdokeisanShouhi.Checked = _ipnkniknrTbl.Aoir_sn_flg


                End If
                '----------------------------------------------------------------------------------


                'SDFマスタから指定データパスを取得
                Dim _sdfFileCommonFLayer As New SdfFileCommonFLayer
                Dim _idxTbl = BRASession.GetAttribute("NCJ.IF_IdxTbl")
                ' With no index record in the session, the master path is shown on its own;
                ' otherwise `Trkm_mei` is joined onto it, so a `Trkm_mei` of "A" shows the master
                ' path combined with "A".
                If _idxTbl Is Nothing Then
                    TxtSiteiDataPath.Text = _sdfFileCommonFLayer.GetMasterPath()
                Else
                    Dim _maePass As String = CType(_idxTbl, T500_idx).Trkm_mei
                    TxtSiteiDataPath.Text = _sdfFileCommonFLayer.JoinPath(_sdfFileCommonFLayer.GetMasterPath(), _maePass)
                End If

                ' The year is shown from the record's own field, not from the Integer converted
                ' above.
                TxtKaikNend.Text = Convert.ToString(_kihonInfoTbl.Kaik_nend)
                TxtKainNo.Text = _kihonInfoTbl.Kain_no


                '-----主事業取得ーーーーーーーーーーー
                Select Case (_kihonInfoTbl.Gysh_kbn)
                    ' Codes 1 to 10 map to business names; with no `Case Else`, any other code
                    ' leaves `TxtSyJgyo` unchanged.
                    Case = 1
                        TxtSyJgyo.Text = "小売・卸売業"
                    Case = 2
                        TxtSyJgyo.Text = "サービス"
                    Case = 3
                        TxtSyJgyo.Text = "製造業"
                    Case = 4
                        TxtSyJgyo.Text = "建設業"
                    Case = 5
                        TxtSyJgyo.Text = "飲食業"
                    Case = 6
                        TxtSyJgyo.Text = "理容・美容業"
                    Case = 7
                        TxtSyJgyo.Text = "運送業"
                    Case = 8
                        TxtSyJgyo.Text = "不動産賃貸業"
                    Case = 9
                        TxtSyJgyo.Text = "農業"
                    Case = 10
                        TxtSyJgyo.Text = "その他"
                End Select

                '-----農業兼業取得ーーーーーーーーーーー
                If _kihonInfoTbl.Nogykng_flg = True Then
                    ' Each of the three flags below is shown as "あり" when True and "なし" otherwise.
                    TxtNogykngFlg.Text = "あり"
                Else
                    TxtNogykngFlg.Text = "なし"
                End If

                '-----不動産兼業取得ーーーーーーーーーーー
                If _kihonInfoTbl.Fdsnchntikng_flg = True Then
                    TxtFdsnKngFlg.Text = "あり"
                Else
                    TxtFdsnKngFlg.Text = "なし"
                End If

                '-----消費対応取得ーーーーーーーーーーー
                If _kihonInfoTbl.Tndshhiz_flg = True Then
                    TxtShhizFlg.Text = "あり"
                Else
                    TxtShhizFlg.Text = "なし"
                End If

                ' Focus goes to the first option so the user can start toggling at once.
                ChkJdokeisanShotoku.Focus()

            Catch ex As Exception

                '例外は共通メソッドでエラー出力(スタックトレース出力)
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                '例外処理(Execute-catch内では極力例外を発生しない処理にすること)
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                ' Runs on success and on failure, so each `METHOD_START` has a matching
                ' `METHOD_END`.
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Sub

#End Region

#Region "確定ボタン押下"

        Private Sub BtnKakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKakutei.Click
            ' ロガー準備
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Dim Aoirsn_Shotoku As Boolean = False
            Dim Aoirsn_Shouhi As Boolean = False
            Dim jyufukucheckbool As Boolean = False
            Try
                ' ロガー：処理開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                ' The wait cursor is set before the save and restored in Finally, so a failed save
                ' does not leave it showing.
                Me.Cursor = Cursors.WaitCursor
                '2012.12.06 自動計算を行うフラグ---------Start
                'セッションから基本情報を取得する
                _kihonInfoTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                ' The three checkbox states are copied into Booleans before being passed to the
                ' save call.
                If ChkJdokeisanShotoku.Checked = True Then
                    Aoirsn_Shotoku = True
                Else
                    Aoirsn_Shotoku = False
                End If

                If ChkJdokeisanShouhi.Checked = True Then
                    Aoirsn_Shouhi = True
                Else
                    Aoirsn_Shouhi = False
                End If

                If ChkJyufukuCheckNas.Checked = True Then
                    jyufukucheckbool = True
                Else
                    jyufukucheckbool = False
                End If

                ' The argument order is year, owner name, income-tax option, consumption-tax
                ' option, then the duplicate-check option. The form closes only if this call
                ' returns; if it throws, a `BRASystemException` is shown without an error log,
                ' while any other exception is logged with `ZZM499E` and then shown, and in both
                ' cases the form stays open.
                _eh01Flayer.SetSinkokusyo(_kaikeNend, _jgyosiMei, Aoirsn_Shotoku, Aoirsn_Shouhi, jyufukucheckbool)
                '2012.12.06 自動計算を行うフラグ---------End

                Me.Close()

            Catch srlz As BRASystemException

                ' BRAシステム例外発生時処理(メッセージ表示)
                BRAExceptionHandler.Execute(Me, srlz)

            Catch ex As Exception

                '例外は共通メソッドでエラー出力(スタックトレース出力)
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                '例外処理(Execute-catch内では極力例外を発生しない処理にすること)
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                ' Restoring the cursor here covers both the closing path and the exception paths.
                Me.Cursor = Cursors.Default
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub
#End Region

#Region "メニューへボタン押下"

        Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
            ' ロガー準備
            Dim methodName As String = MethodBase.GetCurrentMethod().Name
            Try
                ' ロガー：処理開始
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' Closes without calling `SetSinkokusyo`, so option changes made on this screen
                ' are not saved.
                Me.Close()

            Catch ex As Exception
                '例外は共通メソッドでエラー出力(スタックトレース出力)
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                '例外処理(Execute-catch内では極力例外を発生しない処理にすること)
                BRAExceptionHandler.Execute(Me, ex)

            Finally
                ' Logs the end in Finally, matching the pattern of the other two handlers.
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
#End Region

    End Class

End Namespace
