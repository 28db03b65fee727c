' Handles the F8 to F12 function keys on the BB01 form, each reading the journal grid TblSwkList
' and either saving a record, showing the RowEdit control, or opening a dialog (FG01Form,
' FB01Form, a BA01 form). Values pass to and from each dialog only through BRASession attributes:
' they are set before ShowDialog and read back after it closes, so the order of calls around each
' dialog matters. F11 and F12 share one pattern. They first call HenkoKakunin and, on No, reload
' through BB01Form_Load. They then check the _hasCanceled and _hasError flags, and finally clear
' _selectionChangeCommitted before doing any work. After a dialog reports a change, both store
' display settings in the session and call BB01Form_Load again.
Option Explicit On
Option Strict On

Imports Hitachi.Cocktail.NXpand.Util
Imports System.Reflection
Imports System.Text
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm


#Region "フィールド"

#End Region

#Region "コントロール"
#End Region


#Region "挿入"
    ''' <summary>
    ''' 挿入按下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BB01Form_ClickBtnF8(sender As Object, e As EventArgs) Handles Me.ClickBtnF8

        ' The method name is the key for the start, end and error log entries, so every handler
        ' here logs under its own name.
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            ' Every value here is read from SelectedRows(0) using EditedFormattedValue, so text
            ' still being typed in the cell is included. If no row is selected, the index throws
            ' and the general Catch reports it.
            Dim commonPLayer As New NichijouCommonPLayer

            '摘要名に使用できない文字が含まれる場合
            If commonPLayer.IsStringSurrogate(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue)) Then
                '警告メッセージを表示
                BRAMsgBox.Show(Me, "AZM022E")
                ' On a surrogate character the handler leaves after the warning message and writes
                ' nothing.
                Return
            End If

            ' The remaining input checks live in CheckOnBtnTekiyoSetteiClick, and a False result
            ' ends the handler silently.
            If CheckOnBtnTekiyoSetteiClick() = False Then
                Return
            End If

            ' Any answer other than Yes, including closing the box, cancels before a record object
            ' is built.
            If BRAMsgBox.Show(Me, "AZM036I") <> DialogResult.Yes Then

                Return
            End If
            'DB登録用インスタンスの作成
            Dim tkyjrTbl As New T004_tkyjr

            '件名にデータ入力
            tkyjrTbl.Tky_mei = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcTkyMei").EditedFormattedValue))

            '借方項目コードにデータ入力
            tkyjrTbl.Krkt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKrktKmkCd").EditedFormattedValue))

            '借方補助科目コードにデータ入力
            tkyjrTbl.Krkt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKrktHjKmkCd").EditedFormattedValue))

            '貸方項目コードにデータ入力
            tkyjrTbl.Kskt_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("CmcKsktKmkCd").EditedFormattedValue))

            '貸方補助科目コードにデータ入力
            tkyjrTbl.Kskt_hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcKsktHjKmkCd").EditedFormattedValue))

            'ログインユーザIDを追加
            tkyjrTbl.Sishksnusr_mei = UserInfo.UserId

            'DB登録
            Dim flayer = New NichijouCommonFLayer
            ' Each code is trimmed before the insert, and the caller's screen ID "BB01" is passed
            ' along with the record.
            flayer.InsertTkyjr("BB01", tkyjrTbl)

        Catch ex As BRASystemException
            ' This Catch must stay above the general Exception Catch because clauses are tried in
            ' order. This path hands the exception straight to the handler without writing the
            ' ZZM499E error log entry.
            BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The end entry is written on every exit, including the early Returns above, because
            ' it sits in Finally.
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")

        End Try

    End Sub

#End Region

#Region "1件挿入"
    ''' <summary>
    ''' 1件挿入
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BB01Form_ClickBtnF9(sender As Object, e As EventArgs) Handles Me.ClickBtnF9

        ' These four codes come from CurrentRow, not SelectedRows, so the row with the cell cursor
        ' is what FG01 receives.
        Dim KrktKmkCode As String
        Dim KrktHjoKmkCode As String
        Dim KsktKmkCode As String
        Dim KsktHjoKmkCode As String
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            KrktKmkCode = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("CmcKrktKmkCd").EditedFormattedValue)
            KrktHjoKmkCode = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKrktHjKmkCd").EditedFormattedValue)
            KsktKmkCode = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("CmcKsktKmkCd").EditedFormattedValue)
            KsktHjoKmkCode = ConverNullToEmpty(TblSwkList.CurrentRow.Cells("TbcKsktHjKmkCd").EditedFormattedValue)

            'FG01画面に渡すパラメータを設定
            BRASession.SetAttribute("NCJ.IF_KrktKmkCode", KrktKmkCode)
            BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", KrktHjoKmkCode)
            BRASession.SetAttribute("NCJ.IF_KsktKmkCode", KsktKmkCode)
            BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", KsktHjoKmkCode)

            'FG01Form起動
            Dim fg01Form As New FG01Form
            ' ShowDialog blocks until FG01Form closes, so the session reads below see whatever the
            ' dialog left behind.
            fg01Form.ShowDialog()

            '最終行が編集されている場合に確定する
            TblSwkList.EndEdit()

            'FG01で"取引名登録"ボタンが押されたら、エンター押下時と同様rowEditの編集を行う
            If ("".Equals(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo"))) = False Then

                ' When a non-empty name is returned, it goes into the description cell and the
                ' Enter button is enabled. The row tag is also marked changed and the session
                ' update flag is set, matching what an Enter edit would do. The name attribute is
                ' removed afterwards so a later F9 does not reuse it.
                TblSwkList.CurrentRow.Cells("TbcTkyMei").Value = CType(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo"), String)
                BtnEnter.Enabled = True
                CType(TblSwkList.CurrentRow.Tag, MultiRowTagInfoSwk).IsChanged = True
                '社内処理) 切替行が無い場合を表すフラグを　IsRowNothing: False に設定する
                CType(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).IsRowNothing = False

                '更新フラグをオンにする
                BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)

            End If
            'データグリッドの編集モードを解除
            TblSwkList.BeginEdit(False)
            '取引名を削除する
            BRASession.RemoveAttribute("NCJ.NCJ_IF_TkYo")

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub

#End Region

#Region "記号欄挿入"
    ''' <summary>
    ''' 記号欄挿入
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BB01Form_ClickBtnF10(sender As Object, e As EventArgs) Handles Me.ClickBtnF10

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Dim SelectedRows As Boolean() = New Boolean(3) {}

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            'BtnF10にfocus
            Me.BtnF10.Focus()

            ' Shows only the RowEdit control; no grid data or session value is touched.
            RowEdit.Visible = True

        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub

#End Region

#Region "参照"
    ''' <summary>
    ''' 参照
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BB01Form_ClickBtnF11(sender As Object, e As EventArgs) Handles Me.ClickBtnF11

        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            'キーにフォーカスを設定
            Me.BtnF11.Focus()

            '起動時処理
            _gamenLoad = True

            ' On No, the form is reloaded first. Then the flags checked below decide whether to
            ' continue.
            If Me.HenkoKakunin = DialogResult.No Then

                BB01Form_Load(Nothing, Nothing)

            End If
            ' The cancel flag is reset here so the next key press starts clean.
            ' _selectionChangeCommitted is cleared on every path out of these checks.
            If Me._hasCanceled Then

                Me._hasCanceled = False
                Me._selectionChangeCommitted = False
                Return

            End If
            ' _hasError is left as it is; only the selection flag is cleared before leaving.
            If _hasError = True Then

                Me._selectionChangeCommitted = False

                Return
            End If

            _selectionChangeCommitted = False

            Dim fb01List As FB01List = Nothing

            ' An FB01List already in the session is reused, so its other filter values survive.
            ' The period and _ksnFlg are always overwritten. The parts are written without zero
            ' padding, e.g. month 4 becomes "4".
            If BRASession.GetAttribute("NCJ.IF_FB01List") Is Nothing Then
                fb01List = New FB01List
            Else
                fb01List = CType(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)
            End If
            fb01List.KkStartYear = _stkkFrom.Year.ToString
            fb01List.KkStartMonth = _stkkFrom.Month.ToString
            fb01List.KkStartDay = _stkkFrom.Day.ToString
            fb01List.KkEndYear = _stkkTo.Year.ToString
            fb01List.KkEndMonth = _stkkTo.Month.ToString
            fb01List.KkEndDay = _stkkTo.Day.ToString
            fb01List.KsSwkSelect = _ksnFlg.ToString
            BRASession.SetAttribute("NCJ.IF_FB01List", fb01List)
            ' The caller ID and the filter object must both be in the session before FB01Form is
            ' created.
            BRASession.SetAttribute("NCJ.IF_GamenID", "BB01")

            ' The dialog receives the same tax-class code collection this form holds.
            Dim fb01form = New FB01Form(_available税区分CodeCollection)
            fb01form.ShowDialog()

            Dim selectFlag = DirectCast(BRASession.GetAttribute("NCJ.IF_SelectFlag"), Boolean)
            ' The returned list is sorted before use. Index 0 of CmbHyojiJun orders by date, then
            ' main number, then sub-number; any other index orders by main number, then
            ' sub-number. OrderBy is stable, so rows with equal keys keep their returned order,
            ' e.g. two entries with the same date and numbers 5 and 3 come out as 3, then 5.
            Dim sourceSwkList = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))

            '表示順を取得する

            If CmbHyojiJun.SelectedIndex = 0 Then
                '日付順
                sourceSwkList = sourceSwkList.OrderBy(Function(value) value.Denp_date).ThenBy(Function(value) value.Dnpy_main_no).ThenBy(Function(value) value.Dnpy_renno).ToList()
            Else
                '伝票番号順
                sourceSwkList = sourceSwkList.OrderBy(Function(value) value.Dnpy_main_no).ThenBy(Function(value) value.Dnpy_renno).ToList()
            End If

            ' Only a confirmed selection replaces the data. The edit-source flag is set to 0,
            ' which F12 later checks before calling GetSbrkmzmSwk, and the sorted list is stored.
            If selectFlag = True Then
                BRASession.SetAttribute("NCJ.IF_SwkHenshumotoFlg", 0)
                BRASession.SetAttribute("NCJ.IF_SbrkmzmSwkTbl", sourceSwkList)

                fb01List = CType(BRASession.GetAttribute("NCJ.IF_FB01List"), FB01List)
                ' _ksnFlg is re-read from the session's FB01List after the dialog, so the value
                ' left there wins over the one written before ShowDialog.
                _ksnFlg = CInt(fb01List.KsSwkSelect)
                BRASession.SetAttribute("NCJ.IF_SelKsnSriswk", _ksnFlg)

                '2010.04.28 Add 全画面一括化
                BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                ' Mode and order indices are stored before BB01Form_Load runs, so they are in the
                ' session when the form reloads.
                BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
                BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)

                BB01Form_Load(Nothing, Nothing)

            End If

            ' Focus returns to the grid on every path that reaches here; the early Returns above
            ' skip it.
            TblSwkList.Focus()


        Catch ex As Exception
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try

    End Sub


#End Region

#Region "各振伝票作成ボタン"

    ''' <summary>
    ''' 各振伝票・貸借一致伝票作成ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub BB01Form_ClickBtnF12(sender As Object, e As EventArgs) Handles Me.ClickBtnF12

        Dim denpDateStrDay As String
        Dim denpDate As Date
        Dim METHOD_NAME As String = MethodBase.GetCurrentMethod().Name
        Dim denpDateString, denpDateStrMonth As String

        ' denpDate starts at the default Date and is replaced only when a valid date is built
        ' below.
        denpDate = New Date

        Try
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

            ''ボタンにフォーカスを設定
            Me.BtnF12.Focus()

            If HenkoKakunin() = DialogResult.No Then

                BB01Form_Load(Nothing, Nothing)

            End If

            If _hasCanceled Then
                _hasCanceled = False
                _selectionChangeCommitted = False
                ' Exit Try jumps past End Try, so the Finally log still runs but the grid focus at
                ' the end is skipped.
                Exit Try

            End If

            If _hasError Then

                ' Unlike F11, which sets _gamenLoad before its checks, this handler sets it only
                ' on the error path.
                _gamenLoad = True
                _selectionChangeCommitted = False


                Exit Try

            End If


            'ListTK101.SelectedIndexChangeメソッドを通過させないためのフラグ
            _selectionChangeCommitted = False

            '遷移先に渡すswk一覧
            Dim swkList As New List(Of T001_swk)

            ' In any mode other than index 0, one T001_swk is built per selected row. In mode 0
            ' the list stays empty, and only the first selected row's date parts go to the
            ' session.
            If CmbModeHenshu.SelectedIndex <> 0 Then

                For index As Integer = 0 To TblSwkList.SelectedRows.Count - 1

                    Dim tmpSwk = New T001_swk()

                    ' The year, month and day come from three separate cells and are trimmed
                    ' before validation.
                    denpDateString = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcDenpdateYear").EditedFormattedValue))
                    denpDateStrMonth = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcDenpdateMonth").EditedFormattedValue))
                    denpDateStrDay = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcDenpdateDay").EditedFormattedValue))

                    '日付の作成
                    If DateTimeUtils.CheckDateExist(denpDateString, denpDateStrMonth, denpDateStrDay) Then
                        ' A date that passes CheckDateExist is joined as "year/month/day" and
                        ' parsed with DateTime.Parse. Otherwise the date field of _khnjhTbl is
                        ' used instead.
                        Dim denpDateStrBuilder As New StringBuilder
                        denpDateStrBuilder.Append(denpDateString)
                        denpDateStrBuilder.Append("/")
                        denpDateStrBuilder.Append(denpDateStrMonth)
                        denpDateStrBuilder.Append("/")
                        denpDateStrBuilder.Append(denpDateStrDay)
                        denpDate = DateTime.Parse(denpDateStrBuilder.ToString())
                        tmpSwk.Denp_date = denpDate
                    Else
                        tmpSwk.Denp_date = DateTime.Parse(CType(_khnjhTbl.Kaikkknend_date, String))
                    End If

                    '仕訳作成ルーチン用変数に値を設定する
                    tmpSwk.Dnpy_main_no = CInt(SakujoHosiKeigen(CType(TblSwkList.SelectedRows(index).Cells("TbcDenpNo").EditedFormattedValue, String)))
                    ' Main account codes use the edited display value, while sub-account codes,
                    ' amounts and the description use the cell Value.
                    tmpSwk.Krkt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("CmcKrktKmkCd").EditedFormattedValue)
                    tmpSwk.Krkt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcKrktHjKmkCd").Value)
                    ' Thousands separators are stripped before the Decimal conversion, e.g.
                    ' "1,234,000" becomes 1234000. An empty amount is stored as 0.
                    If ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcKrktMoney").Value).Equals("") = False Then
                        tmpSwk.Krkt_kmk_kngk = CType(ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcKrktMoney").Value).Replace(",", ""), Decimal)
                    Else
                        tmpSwk.Krkt_kmk_kngk = 0
                    End If
                    tmpSwk.Kskt_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("CmcKsktKmkCd").EditedFormattedValue)
                    tmpSwk.Kskt_hj_kmk_cd = ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcKsktHjKmkCd").Value)
                    If ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcKsktMoney").Value).Equals("") = False Then
                        tmpSwk.Kskt_kmk_kngk = CType(ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcKsktMoney").Value).Replace(",", ""), Decimal)
                    Else
                        tmpSwk.Kskt_kmk_kngk = 0
                    End If

                    ' 2010.04.28 Add 明細行挿入
                    tmpSwk.Tky_mei = ConverNullToEmpty(TblSwkList.SelectedRows(index).Cells("TbcTkyMei").Value)

                    '消費税情報の引き渡し
                    tmpSwk.Fti_jh_kbn = DirectCast(TblSwkList.SelectedRows(index).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn

                    ' The tax-class cells hold DisplayItem(Of ZeikubunCode). Only a non-empty item
                    ' sets the Byte? field; an empty one leaves the field as T001_swk initialised
                    ' it.
                    Dim krktZeiKbn = TryCast(TblSwkList.SelectedRows(index).Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    If Not krktZeiKbn.IsEmpty = True Then
                        tmpSwk.Krkt_z_kbn = CType(krktZeiKbn.Value.IDNumber, Byte?)
                    End If

                    Dim ksktZeiKbn = TryCast(TblSwkList.SelectedRows(index).Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    If Not ksktZeiKbn.IsEmpty = True Then
                        tmpSwk.Kskt_z_kbn = CType(ksktZeiKbn.Value.IDNumber, Byte?)
                    End If

                    '値が設定されたインスタンスを格納
                    swkList.Add(tmpSwk)

                Next

            Else
                ' In mode 0 the two-digit year cell is widened by prefixing "20", e.g. "NN"
                ' becomes "20NN". An empty cell becomes "2000". Month and day are passed through
                ' unchanged.
                denpDateString = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcDenpdateYear").EditedFormattedValue))
                denpDateStrMonth = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcDenpdateMonth").EditedFormattedValue))
                denpDateStrDay = NXStringUtil.Trim(ConverNullToEmpty(TblSwkList.SelectedRows(0).Cells("TbcDenpdateDay").EditedFormattedValue))

                If "".Equals(denpDateString) Then
                    denpDateString = "2000"
                Else
                    denpDateString = "20" & denpDateString
                End If

                ' These three values use attribute names ending in To_BA01 and are set before any
                ' BA01 form is created.
                BRASession.SetAttribute("NCJ.IF_Year_To_BA01", denpDateString)
                BRASession.SetAttribute("NCJ.IF_Month_To_BA01", denpDateStrMonth)
                BRASession.SetAttribute("NCJ.IF_Day_To_BA01", denpDateStrDay)
            End If

            ''swk一覧をセッションに登録
            BRASession.SetAttribute("NCJ.IF_BA01SwkList", swkList)

            ' The update flag is reset to False before the dialog, so only a True value set while
            ' the dialog is open triggers the reload below.
            BRASession.SetAttribute("NCJ.IF_BA01_KoshinFlg", False)

            If CmbModeHenshu.SelectedIndex = 0 Then
                ' Mode 0 always opens the composite transfer form in Shinki mode, with caller ID
                ' "BB01".
                Dim BA01 As Form = BA01Form.CreateFuridenFukugo(NCJConst.NCJBA01DisplayMode.Shinki, "BB01", _available税区分CodeCollection)

                BA01.ShowDialog()
            Else
                Dim BA01 As Form

                ' 仕訳区分が 1 または 2 の場合は振替伝票作成へ。それ以外は決算仕訳作成へ。
                If CType(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 1 OrElse
                   CType(TblSwkList.SelectedRows(0).Tag, MultiRowTagInfoSwk).Swk.Fti_jh_kbn = 2 Then
                    ' Only the first selected row's Fti_jh_kbn chooses the form, even when several
                    ' rows with different values are selected.
                    BA01 = BA01Form.CreateFuridenFukugo(NCJConst.NCJBA01DisplayMode.Kizon, "BB01", _available税区分CodeCollection)
                Else
                    BA01 = BA01Form.CreateKessanshiwakeFukugo(NCJConst.NCJBA01DisplayMode.Kizon, "BB01", _available税区分CodeCollection)
                End If

                BA01.ShowDialog()
            End If

            ' The Nothing check guards the DirectCast, since a missing attribute would not convert
            ' to Boolean here.
            If Not BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg") Is Nothing Then
                If DirectCast(BRASession.GetAttribute("NCJ.IF_BA01_KoshinFlg"), Boolean) = True Then

                    ' The first selected row's slip number is saved before BB01Form_Load runs, so
                    ' it is still available after the grid is reloaded.
                    _preSelectDenpNo = CType(TblSwkList.SelectedRows(0).Cells("TbcDenpNo").EditedFormattedValue, String)

                    '更新前の摘要欄情報を取得
                    If Not BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg") Is Nothing Then
                        ' GetSbrkmzmSwk runs only when the edit-source flag is 0, the value F11
                        ' stores after a confirmed selection.
                        If DirectCast(BRASession.GetAttribute("NCJ.IF_SwkHenshumotoFlg"), Integer) = 0 Then
                            Me.GetSbrkmzmSwk()
                        End If
                    End If

                    '2010.04.28 Add 全画面一括化
                    BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)
                    BRASession.SetAttribute("NCJ.IF_GamenHyojiMode", CmbModeHenshu.SelectedIndex)
                    BRASession.SetAttribute("NCJ.IF_GamenHyojiJun", CmbHyojiJun.SelectedIndex)

                    ' Display mode and order go into the session first, for the same reason as in
                    ' F11, and then the form reloads.
                    BB01Form_Load(Nothing, Nothing)
                End If
            End If

            ' Reached after either dialog branch, whether or not a reload happened.
            TblSwkList.Focus()

        Catch ex As Exception
            ' Any failure, including a bad number or date conversion above, is logged as ZZM499E
            ' and then handed to the common handler.
            _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
        End Try


    End Sub

#End Region

End Class
End Namespace
