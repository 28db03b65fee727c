' These are the handlers for the F7, F9, F10 and F11 buttons on the form's journal grid,
' TblSkjmtList. Each one passes its inputs to a child dialog through BRASession attributes and
' opens that dialog modally. After the dialog closes, it reads the result back from the session
' and writes it into the grid's current row or reloads the form. When a result is applied, the
' row's MultiRowTagInfoSwkRow tag is marked IsChanged, BtnEnter is enabled and the update flag is
' set in the session. Result keys are removed after they are read, so a later press cannot pick up
' a stale answer.
Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "Member"

    '共通ロガー

    'キーワード設定済みフラグ

    '開始日付（起算日）

    '終了日付（起算日）

    '表示選択フラグ

    'タイトル科目

    '基本情報テーブル

    '科目マスタリスト

    '日常　処理対象となる仕訳クラスリスト

    '更新フラグ

#End Region

#Region "QA 2824"

    ''' <summary>
    ''' [F7 ボタンのイベントハンドラ] 画面遷移(項目)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BG01Form_ClickBtnF7(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF7
        Dim objMthdNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Every handler wraps its body the same way: a start log, then any exception is logged
        ' with code "ZZM499E" and passed to BRAExceptionHandler.Execute instead of propagating out
        ' of the event.
        Try
            _logger.WriteInfoLog(objMthdNam, "METHOD_START")

            'FG02を呼び出し
            Common.BRASession.SetAttribute("NCJ.IF_FG02SenimotoGamen", _gamenId)
            ' These three keys must be set before ShowDialog, because FG02Form reads them while it
            ' is open; the subject list _knjkmkList is what it offers for selection.
            Common.BRASession.SetAttribute("NCJ.IF_ButtonKbnFlag", 3)
            Common.BRASession.SetAttribute("NCJ.IF_ToFg02KmkList", Me._knjkmkList)
            Dim form As New FG02Form
            form.ShowDialog()
            ' ShowDialog blocks until FG02 closes, so the selection is already in the session when
            ' the next lines run.
            form.Dispose()

            '10.1.2 教修WF対応 No.64 ADD Start
            'キーワードが１つのとき、科目コードにキーワードセット
            Dim tmpValue As List(Of Cylelix.BRA.Common.Common.T002_knjkmk) = Common.BRASession.GetAttribute("NCJ.IF_FG02SelectedKmkList")
            ' A Nothing result means nothing was picked; the handler only refocuses the grid and
            ' returns, so the row is not marked changed and the update flag is left as it was.
            If tmpValue Is Nothing Then
                Me.TblSkjmtList.Focus()
                Return
            Else
                ' ADD 2013/9/2 PMタスクNo.686 対応 ------------------------------------------ START
                _keyWordSeted = True
                ' ADD 2013/9/2 PMタスクNo.686 対応 ------------------------------------------ END
                Dim kmkMstRow As Cylelix.BRA.Common.Common.T002_knjkmk = tmpValue.Item(0)
                ' Only the first selected entry is used, and its codes are resolved again through
                ' _nchjCmmn.GetKnjkmkMst. An empty list would throw at Item(0) and end in the
                ' Catch block.
                Dim KnjkmkBusr As Common.KnjkmkMst = _nchjCmmn.GetKnjkmkMst(kmkMstRow.Kmk_cd, kmkMstRow.Hj_kmk_cd)
                ' 2014/3/13 WF対応 ------------------------------------------------------- START
                Me.TblSkjmtList.EndEdit() ' 科目確定

                ' EndEdit above commits any open cell edit first, so these writes are not
                ' overwritten by the grid's pending editor value.
                Me.TblSkjmtList.CurrentRow.Cells("CmcKmkCd").Value = KnjkmkBusr.KjkmkCd
                Me.TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").Value = KnjkmkBusr.HjkmkCd
                Me.TblSkjmtList.CurrentRow.Cells("LbcKmkMei").Value = KnjkmkBusr.KjkmkMei
                Me.TblSkjmtList.CurrentRow.Cells("LbcHjKmkMei").Value = KnjkmkBusr.HjkmkMei
                ' 2014/3/13 WF対応 ------------------------------------------------------- E N D

                '10.1.0 UPD-S 2013/04/01
                Me.CmcKmkCd_CellEditedFormattedValueChanged(Me.TblSkjmtList.CurrentRow.Index)

                ' Removing the key keeps a selection from one F7 press from being applied again on
                ' the next press when the dialog returns nothing.
                Common.BRASession.RemoveAttribute("NCJ.IF_FG02SelectedKmkList")
            End If
            '10.1.2 教修WF対応 No.64 ADD End

            '更新ボタン使用可
            Me.BtnEnter.Enabled = True

            ' Setting IsChanged on the row's tag records that this row was edited by the dialog.
            Dim row As Common.MultiRowTagInfoSwkRow = Me.TblSkjmtList.CurrentRow.Tag
            row.IsChanged = True

            '更新フラグ
            _koshinFlg = True
            ' The update flag is kept both in the field and in the session, so other screens that
            ' read "NCJ.IF_KoshinFlg" see the change.
            Common.BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
            '10.1.0 UPD-E 2013/04/01

        Catch ex As Exception
            _logger.WriteErrorLog(objMthdNam, ex, "ZZM499E")
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' Finally runs even after the early Return, so every start log has a matching end log.
            _logger.WriteInfoLog(objMthdNam, "METHOD_END")
        End Try

    End Sub

    ''' <summary>
    ''' 元帳ボタンのイベントハンドラ
    ''' [F9:元帳 ボタン押下]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' -----------------------------------------------
    ''' 改訂履歴
    ''' 　 作成　2010/09/02
    ''' -----------------------------------------------
    Private Sub BG01Form_ClickBtnF9(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF9
        Dim objMthdNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim hj_kmk_cd As String
        Dim kmk_cd As String

        Try
            _logger.WriteInfoLog(objMthdNam, "METHOD_START")

            '科目コードを取得
            'DA派生元は更新されないを撤廃、科目コードの取得元に空文字をセットされないよう修正
            kmk_cd = ConverNullToEmpty(Me.TblSkjmtList.CurrentRow.Cells("CmcKmkCd").EditedFormattedValue)
            ' EditedFormattedValue is read rather than Value, so a code still being typed in the
            ' cell is included.
            hj_kmk_cd = ConverNullToEmpty(Me.TblSkjmtList.CurrentRow.Cells("TbcHjKmkCd").EditedFormattedValue)

            ' Commas are stripped before the zero-defaulting conversion; for example "1,200"
            ' becomes "1200" and then 1200, and an empty cell becomes 0.
            Dim rowKrkt As Decimal = _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(Me.TblSkjmtList.CurrentRow.Cells("TbcKrktMoney").Value).Replace(",", ""))
            Dim rowKskt As Decimal = _nchjCmmn.ConverNullEmptyToZero(ConverNullToEmpty(Me.TblSkjmtList.CurrentRow.Cells("TbcKsktMoney").Value).Replace(",", ""))
            ' With no amount on the row, all four ledger keys are first defaulted to three spaces.
            ' They are only replaced when the row's subject is found in _knjkmkList with Fsk_kbn 1
            ' or 2; any other value leaves the spaces.
            If rowKrkt = 0 AndAlso rowKskt = 0 Then
                Common.BRASession.SetAttribute("NCJ.IF_KrktKmkCode", "   ")
                Common.BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", "   ")
                Common.BRASession.SetAttribute("NCJ.IF_KsktKmkCode", "   ")
                Common.BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", "   ")

                '科目コードを取得
                If Not String.IsNullOrWhiteSpace(kmk_cd) Then
                    Dim targetKnjkmkList As List(Of Cylelix.BRA.Common.Common.T002_knjkmk)
                    ' The subsidiary code only narrows the lookup when the title subject has one;
                    ' otherwise only Kmk_cd is matched and the first hit is used.
                    If String.IsNullOrWhiteSpace(_titleKmk.Hj_kmk_cd) Then
                        targetKnjkmkList = Me._knjkmkList.Where(Function(d) d.Kmk_cd = kmk_cd).ToList()
                    Else
                        targetKnjkmkList = Me._knjkmkList.Where(Function(d) d.Kmk_cd = kmk_cd AndAlso d.Hj_kmk_cd = hj_kmk_cd).ToList()
                    End If
                    If targetKnjkmkList.Count > 0 Then
                        ' With Fsk_kbn 1, the row's subject goes to the Krkt keys and the title
                        ' subject goes to the Kskt keys; Fsk_kbn 2 swaps the two.
                        If targetKnjkmkList(0).Fsk_kbn = 1 Then
                            Common.BRASession.SetAttribute("NCJ.IF_KrktKmkCode", kmk_cd)
                            Common.BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", hj_kmk_cd)
                            Common.BRASession.SetAttribute("NCJ.IF_KsktKmkCode", _titleKmk.Kmk_cd)
                            Common.BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", _titleKmk.Hj_kmk_cd)
                        ElseIf targetKnjkmkList(0).Fsk_kbn = 2 Then
                            Common.BRASession.SetAttribute("NCJ.IF_KrktKmkCode", _titleKmk.Kmk_cd)
                            Common.BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", _titleKmk.Hj_kmk_cd)
                            Common.BRASession.SetAttribute("NCJ.IF_KsktKmkCode", kmk_cd)
                            Common.BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", hj_kmk_cd)
                        End If
                    End If
                End If
            ElseIf rowKrkt > 0 Then
                ' A positive TbcKrktMoney puts the title subject on the Krkt side and the row's
                ' subject on the Kskt side. This is the opposite pairing from Fsk_kbn 1 above.
                Common.BRASession.SetAttribute("NCJ.IF_KrktKmkCode", _titleKmk.Kmk_cd)
                Common.BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", _titleKmk.Hj_kmk_cd)
                Common.BRASession.SetAttribute("NCJ.IF_KsktKmkCode", kmk_cd)
                Common.BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", hj_kmk_cd)
            ElseIf rowKskt > 0 Then
                ' This branch is reached only when rowKrkt is not positive. If neither amount is
                ' positive but one is nonzero, for example -500 and 0, none of the four keys is
                ' written by this handler.
                Common.BRASession.SetAttribute("NCJ.IF_KrktKmkCode", kmk_cd)
                Common.BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", hj_kmk_cd)
                Common.BRASession.SetAttribute("NCJ.IF_KsktKmkCode", _titleKmk.Kmk_cd)
                Common.BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", _titleKmk.Hj_kmk_cd)
            End If

            ' FG01Form reads the four ledger keys set above; whatever text it returns is left
            ' under "NCJ.NCJ_IF_TkYo".
            Dim form As New FG01Form
            form.ShowDialog()
            form.Dispose()

            ' 2014/3/13 WF対応 ------------------------------------------------------- START
            Me.TblSkjmtList.EndEdit()
            ' 2014/3/13 WF対応 ------------------------------------------------------- E N D

            If Not "".Equals(Common.BRASession.GetAttribute("NCJ.NCJ_IF_TkYo")) Then
                ' Any result other than an empty string, including Nothing, is copied into
                ' TbcTkyMei, and the row is then marked changed. Unlike F7, the _koshinFlg field
                ' is not set here; only the session flag is.
                Me.TblSkjmtList.CurrentRow.Cells("TbcTkyMei").Value = Common.BRASession.GetAttribute("NCJ.NCJ_IF_TkYo")
                Me.BtnEnter.Enabled = True
                Me.BtnF8.Enabled = True

                Dim row As Common.MultiRowTagInfoSwkRow = Me.TblSkjmtList.CurrentRow.Tag
                row.IsChanged = True

                '更新フラグ
                Common.BRASession.SetAttribute("NCJ.IF_KoshinFlg", True)
            End If

            ' 2014/3/13 WF対応 ------------------------------------------------------- START
            Me.TblSkjmtList.BeginEdit(False)
            ' 2014/3/13 WF対応 ------------------------------------------------------- E N D
            Common.BRASession.RemoveAttribute("NCJ.NCJ_IF_TkYo")

        Catch ex As Exception
            ' Any failure is logged and passed to the common handler, the same as the other
            ' buttons.
            _logger.WriteErrorLog(objMthdNam, ex, "ZZM499E")
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(objMthdNam, "METHOD_END")
        End Try

    End Sub


    ''' <summary>
    ''' [F10:入力規制ボタン]押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------
    ''' 改訂履歴
    ''' 　 作成　2010/07/20
    ''' -----------------------------------------------
    Private Sub BG01Form_ClickBtnF10(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF10
        Dim objMthdNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(objMthdNam, "METHOD_START")

            '4.5.1 REQ-UT00026_行挿入機能追加  ADD START
            'BG02.vbに続く

            'ボタンのフォーカス消去
            Me.BtnF10.Focus()

            '入力規制ボタン押下した時、B01.NULLにフォーカス制御と入力規制エリア表示制御を行う
            Me.RowEdit.Visible = True

        Catch ex As Exception
            _logger.WriteErrorLog(objMthdNam, ex, "ZZM499E")
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The end log is written whether or not showing the area fails.
            _logger.WriteInfoLog(objMthdNam, "METHOD_END")
        End Try

    End Sub


    ''' <summary>
    ''' [F11:日付検索 ボタン押下]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BG01Form_ClickBtnF11(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClickBtnF11
        Dim objMthdNam As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Try
            _logger.WriteInfoLog(objMthdNam, "METHOD_START")

            'ボタンのフォーカス消去
            Me.BtnF11.Focus()

            'TBLにフォーカスをセット
            Me.TblSkjmtList.Focus()

            'BG02連続ポップアップ対応
            _preSelectDenpNo = ""
            ' Both values are reset before HenkoKakunin, so the checks below only react to what
            ' happens during this press.
            _hasError = False
            '仮データが存在し変更がある場合、仮データ削除をする。
            If Me.HenkoKakunin() = Windows.Forms.DialogResult.No Then
                ' A No answer reloads the form through BG01Form_Load.
                BG01Form_Load(Nothing, Nothing)
            End If

            '2019/05/01 WF対応#6572 ADD Start
            If Me._hasCanceled = True Then
                ' The cancel flag is cleared as it is consumed, so the next F11 press is not
                ' blocked by it.
                Me._hasCanceled = False
                Return
            End If
            '2019/05/01 WF対応#6572 ADD End

            'エラーが発生していたらCancel
            If _hasError Then
                Return
            End If

            'BD51より
            '前画面から引き継ぎ
            Dim dataFB01 As Common.FB01List
            '初回遷移時
            If Common.BRASession.GetAttribute("NCJ.IF_FB01List") Is Nothing Then
                ' On the first search there is no FB01List in the session yet, so a blank one is
                ' created.
                dataFB01 = New Common.FB01List
            Else
                dataFB01 = CType(Common.BRASession.GetAttribute("NCJ.IF_FB01List"), Common.FB01List)
            End If

            ' The date parts are stored as plain unpadded strings; for example a start date in
            ' April gives KkStartMonth "4".
            dataFB01.KkStartYear = (_stkkFrom.Year).ToString
            dataFB01.KkStartMonth = (_stkkFrom.Month).ToString
            dataFB01.KkStartDay = (_stkkFrom.Day).ToString
            dataFB01.KkEndYear = (_stkkTo.Year).ToString
            dataFB01.KkEndMonth = (_stkkTo.Month).ToString
            dataFB01.KkEndDay = (_stkkTo.Day).ToString
            dataFB01.KsSwkSelect = _ksnFlg.ToString
            Common.BRASession.SetAttribute("NCJ.IF_FB01List", dataFB01)

            ' The screen id sent to FB01 is _gamenId and _printTitle joined with "_".
            Common.BRASession.SetAttribute("NCJ.IF_GamenID", _gamenId & "_" & _printTitle)
            ' 消費税増税対応　2014/5/31 ---------------------------- START ----- 
            '               データは、日付検索で選択された情報になります
            Dim frm As New FB01Form(Me._available税区分CodeCollection)
            frm.ShowDialog()
            frm.Dispose()

            ' FB01 reports through "NCJ.IF_SelectFlag" whether a search was confirmed; if it was
            ' not, nothing is reloaded.
            Dim selectedFlag As Boolean = DirectCast(Common.BRASession.GetAttribute("NCJ.IF_SelectFlag"), Boolean)
            If selectedFlag Then
                _swkList = CType(Common.BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of Cylelix.BRA.Common.Common.T001_swk))

                '仕訳編集元フラグ 「0」移動元画面（科目仕訳帳）
                Common.BRASession.SetAttribute("NCJ.IF_SkjmtHenshumotoFlg", 0)

                '仕訳編集移動元 仕訳情報を引数に追加
                Common.BRASession.SetAttribute("NCJ.IF_SbrkmzmSwkTbl", Me._swkList)

                ' The list is read again after the dialog closes, so _ksnFlg takes whatever
                ' display selection was made in FB01.
                dataFB01 = CType(Common.BRASession.GetAttribute("NCJ.IF_FB01List"), Common.FB01List)
                Me._ksnFlg = dataFB01.KsSwkSelect
                ' 表示選択用に処理
                Common.BRASession.SetAttribute("NCJ.IF_SelKsnSriswk", Me._ksnFlg)
                '差分フラグ初期化
                Common.BRASession.RemoveAttribute("NCJ.IF_SwkTbl_BeforeKian")
                ' Removing the previous snapshot and clearing the initial-display flag must happen
                ' before BG01Form_Load below, which reloads from the new search data.
                Common.BRASession.SetAttribute("NCJ.IF_ShokiHyoji", False)

                '2014/10/17 ショートカットキー対応 ADD START
                'ショートカットキー「F11」使用有無判定フラグセット
                Me._F11KensakuFlg = True
                ' The F11 flag is kept both in the field and in the session.
                Common.BRASession.SetAttribute("NCJ.IF_F11_KENSAKU_FLG", Me._F11KensakuFlg)
                '2014/10/17 ショートカットキー対応 ADD END

                '画面表示
                'BD01 起算日 FB01仕訳検索のデータ再読込み
                BG01Form_Load(Nothing, Nothing)

                '2019/05/01 WF対応#7621 ADD Start
                'WF対応#7621 前回設定された起算日と同一ではない場合
                If _nchjCmmn.checkFB01ListInitValue(_khnjhTbl, dataFB01) = False Then
                    '仕訳の日付にカーソルをセットする
                    For Each row In Me.TblSkjmtList.Rows
                        ' When the base dates differ from the previous ones, the cursor goes to
                        ' the date of the first row whose tag RowKbn is 1.
                        If CType(row.Tag, Common.MultiRowTagInfoSwkRow).RowKbn = 1 Then
                            Me.TblSkjmtList.CurrentCellPosition = New GrapeCity.Win.MultiRow.CellPosition(row.Index, "TbcDenpdateDay")
                            ' BeginEdit(True) opens the date cell with its text selected, so a new
                            ' day can be typed over it straight away.
                            Me.TblSkjmtList.BeginEdit(True)
                            GoTo NEXT_PROCESS
                        End If
                    Next
' The GoTo stops at the first matching row. If no row matches, the cursor stays where the reload
' left it.
NEXT_PROCESS:
                End If
                '2019/05/01 WF対応#7621 ADD END
            End If
            ' 消費税増税対応　2014/5/31 ---------------------------- E N D   -----

        Catch ex As Exception
            _logger.WriteErrorLog(objMthdNam, ex, "ZZM499E")
            Cylelix.BRA.Common.Player.BRAExceptionHandler.Execute(Me, ex)
        Finally
            ' The end log is also written on the early Returns for a cancel or an error.
            _logger.WriteInfoLog(objMthdNam, "METHOD_END")
        End Try

    End Sub

#End Region

End Class
End Namespace
