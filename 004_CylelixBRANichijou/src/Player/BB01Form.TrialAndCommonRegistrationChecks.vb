' Validates journal-entry rows in the TblSwkList grid before a register or delete action, stopping
' at the first problem found. One function limits slip numbering in the trial edition. The other
' walks a range of rows and, for each row it checks, tests in a fixed order: the date parts, the
' debit amount, the debit account and sub-account against _knjkmkList, and the debit tax category.
' It then runs the same checks on the credit side, followed by an input-lock period check, a
' description check and a final test that both amounts match. On any failure it shows a message,
' gives the offending cell focus in edit mode and returns False; True means every checked row
' passed. Both functions log start and end, and the end entry is written even on an early return
' or an exception.
Option Explicit On
Option Strict On

Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player

Imports NXLog
Imports Hitachi.Jikky.BizLogic.Common.BizLogicCommon
Imports Hitachi.Cocktail.NXpand.Util
Imports System.Text
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common
Imports System.Reflection

Namespace Player
 Partial Public Class BB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "メンバ"

#End Region
    ''' <summary>
    ''' Returns False only in the trial edition, when Dnpysiban_no plus Dnpysiban_jnd_no from
    ''' _khnjhTbl exceeds 101. For example, 60 + 42 = 102 fails while 100 + 1 = 101 passes. Outside
    ''' the trial edition the result is always True.
    ''' </summary>
    Private Function CheckOnBtnTorokuSakujoTorokuEdition() As Boolean
        ' ログ出力
        Dim M_METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim _torokuedition As EditionCheck = New EditionCheck()
        Try
            _logger.WriteInfoLog(M_METHOD_NAME, "METHOD_START", Nothing, Nothing)
            '伝票行数チェック
            If _torokuedition.GetTrialEdition() Then
                If _khnjhTbl.Dnpysiban_no + _khnjhTbl.Dnpysiban_jnd_no > 101 Then
                    BRAMsgBox.Show(Me, "AZM006E")
                    ' Moves the current cell to the year column of the row held in
                    ' _torokukaishiGyo and opens it for editing, so the user lands where the
                    ' correction belongs. Every failure in this file follows the same sequence:
                    ' message, focus, edit, return False.
                    Me.TblSwkList.CurrentCellPosition = New CellPosition(_torokukaishiGyo, "TbcDenpdateYear")
                    Me.TblSwkList.BeginEdit(False)
                    Return False
                End If
            End If
            Return True
        Catch
            '例外が発生した時の処理
            Throw
        Finally
            ' ログ出力
            _logger.WriteInfoLog(M_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' 登録・削除可能かをチェックする（共通）
    ''' </summary>
    ''' <param name="startNum">チェック開始行数</param>
    ''' <param name="endNum">チェック終了行数</param>
    ''' <returns>チェック結果</returns>
    Private Function CheckOnBtnTorokuSakujoKyotsu(ByVal startNum As Integer, ByVal endNum As Integer) As Boolean
        ' ログ出力
        Dim M_METHOD_NAME As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim StrKrktKmkCd As String '借方科目コード
        Dim StrKrktHjKmkCd As String '借方補助科目コード
        Dim StrKsktKmkCd As String '貸方科目コード
        Dim StrKsktHjKmkCd As String '貸方補助科目コード
        ' Starts as the default Date and is reassigned for each validated row once its date parts
        ' pass. The tax-category and input-lock checks of that same row read it.
        Dim denpDate As Date = New Date
        Dim strTkyMei As String
        Dim typeDateCheck As Boolean
        ' Despite their names, these two hold the comma-stripped debit and credit amount texts
        ' used in the final equality check, not tax categories.
        Dim strKrktZeiKbn As String
        Dim strKsktZeiKbn As String
        Dim possible_noin As Boolean
        Dim NyryklockMode As Integer
        Dim NyryklockTbl As T009_nyryklock
        Dim KhnjhTbl As T000_khnjh
        Try
            _logger.WriteInfoLog(M_METHOD_NAME, "METHOD_START", Nothing, Nothing)

            ' The input-lock settings are read from session attributes set elsewhere. DirectCast
            ' to Integer needs the stored value to be a boxed Integer, and a value of another type
            ' throws here, which the Catch rethrows.
            NyryklockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
            NyryklockTbl = CType(BRASession.GetAttribute("NCJ.IF_NyryklockTbl"), T009_nyryklock)
            KhnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

            '科目名取得に使用する
            Dim commonBizLogic As NichijouCommonPLayer = New NichijouCommonPLayer()

            '借方税区分、貸方税区分のチェックに使用する
            Dim zeikubunCodeValidator As New ZeikubunComboBoxValidator("AZM041E") '項目'は必須です。

            ' The range includes both ends. When startNum is greater than endNum, the body never
            ' runs and the function returns True.
            For i As Integer = startNum To endNum
                Dim swkRow As GrapeCity.Win.MultiRow.Row = Me.TblSwkList.Rows.Item(i)
                Dim rowTag As MultiRowTagInfoSwk = CType(swkRow.Tag, MultiRowTagInfoSwk)

                ' Within a range, only rows whose tag reports IsChanged are validated. A single
                ' requested row (startNum = endNum) is validated whatever its IsChanged state.
                If rowTag.IsChanged OrElse (startNum = endNum) Then

                    '年月日を設定
                    Dim typeDateYear As String = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcDenpdateYear").EditedFormattedValue))
                    '伝票番号
                    Dim typeDateNo As String = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcDenpNo").EditedFormattedValue))
                    Dim typeDateMonth As String

                    '伝票日付年が入力されていることをチェック（年）
                    If "".Equals(typeDateYear) Then
                        BRAMsgBox.Show(Me, "AZM041E", "年", typeDateNo) '項目'は必須です。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateYear")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If
                    '伝票日付月が入力されていることをチェック
                    typeDateMonth = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcDenpdateMonth").EditedFormattedValue))
                    '月が入力されていること
                    If "".Equals(typeDateMonth) Then
                        BRAMsgBox.Show(Me, "AZM041E", "月", typeDateNo) '項目'は必須です。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateMonth")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If
                    '伝票日付日が入力されていることをチェック
                    Dim typeDateDD As String = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcDenpdateDay").EditedFormattedValue))
                    '日が入力されていること
                    If "".Equals(typeDateDD) Then
                        BRAMsgBox.Show(Me, "AZM041E", "日", typeDateNo) '項目'は必須です。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateDay")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If
                    '日付等チェック
                    If Not DateTimeUtils.CheckDateExist(typeDateYear, typeDateMonth, typeDateDD) Then
                        BRAMsgBox.Show(Me, "AZM011E", "伝票日付年月日", typeDateNo) '項目'は不正です。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateYear")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '借方金額が入力されていることをチェック
                    Dim typeKrktMoney As String = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcKrktMoney").EditedFormattedValue))
                    ' A non-numeric or empty amount resets the cell value to 0 and sets the text
                    ' to Nothing. CDec(Nothing) evaluates to 0, so "abc" leaves the cell at 0 and
                    ' reaches the AZM040E message below. A numeric text of 0 fails the same way.
                    If IsNumeric(typeKrktMoney) = False Then
                        swkRow.Cells("TbcKrktMoney").Value = 0
                        typeKrktMoney = Nothing
                    End If
                    '空チェック
                    If "".Equals(typeKrktMoney) OrElse CDec(typeKrktMoney) = 0 Then
                        BRAMsgBox.Show(Me, "AZM040E", typeDateNo) '金額を入力してください。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcKrktMoney")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '借方科目コードが入力されていることをチェック
                    StrKrktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("CmcKrktKmkCd").EditedFormattedValue))

                    If "".Equals(StrKrktKmkCd) Then
                        BRAMsgBox.Show(Me, "AZM041E", "借方科目コード", typeDateNo) '項目'は必須です。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "CmcKrktKmkCd")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '借方補助科目コードを取得
                    StrKrktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcKrktHjKmkCd").EditedFormattedValue))
                    '借方補助科目コードのチェック
                    possible_noin = commonBizLogic.CheckOnHKCd(Me, StrKrktKmkCd, StrKrktHjKmkCd, "借方補助科目コード", typeDateNo)
                    If possible_noin = False Then
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcKrktHjKmkCd")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '補助科目コードなし
                    Dim result As List(Of T002_knjkmk)
                    ' With no sub-account code, the account must exist as a master entry whose
                    ' Hkmk_code_kbn is 0. With a sub-account code, the exact account and
                    ' sub-account pair must exist. An empty result reports AZM043E on the account
                    ' code cell, even when the sub-account caused the miss.
                    If "".Equals(StrKrktHjKmkCd) Then
                        result = Me._knjkmkList.Where(Function(kmk)
                                                          Return kmk.Kmk_code = StrKrktKmkCd AndAlso
                                                             kmk.Hkmk_code_kbn = 0
                                                      End Function).ToList()
                    Else
                        result = Me._knjkmkList.Where(Function(kmk)
                                                          Return kmk.Kmk_code = StrKrktKmkCd AndAlso
                                                              kmk.Hkmk_code = StrKrktHjKmkCd
                                                      End Function).ToList()
                    End If

                    '科目マスタに登録されていることをチェック
                    If result.Count = 0 Then
                        BRAMsgBox.Show(Me, "AZM043E", "借方科目コード", typeDateNo)
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "CmcKrktKmkCd")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    ' The date is built as year/month/day joined by slashes. CheckDateExist has
                    ' already passed, so the parts form an existing date. denpDate feeds the
                    ' tax-category check and the input-lock check.
                    Dim strDate As New StringBuilder
                    strDate.Append(typeDateYear)
                    strDate.Append("/")
                    strDate.Append(typeDateMonth)
                    strDate.Append("/")
                    strDate.Append(typeDateDD)
                    denpDate = DateTime.Parse(strDate.ToString())

                    '借方税区分を取得
                    Dim krktZeiKbn As DisplayItem(Of ZeikubunCode) = TryCast(swkRow.Cells("CmcKrktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    Dim krktZeiKbnVal As ZeikubunCode
                    If krktZeiKbn.IsEmpty Then
                        krktZeiKbnVal = Nothing
                    Else
                        krktZeiKbnVal = krktZeiKbn.Value
                    End If
                    ' CellUpdateDenpyoNo is called immediately before each tax-category
                    ' validation, on both the debit and the credit side.
                    CellUpdateDenpyoNo()
                    ' The validator receives the slip date and the account pair along with the tax
                    ' code, so whether a code passes can depend on the date and the account.
                    If Not zeikubunCodeValidator.ValidateInteractive(denpDate, StrKrktKmkCd, StrKrktHjKmkCd, krktZeiKbnVal, "借方税区分", typeDateNo) Then
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "CmcKrktZeiKbn")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '貸方科目コードが入力されていることをチェック
                    StrKsktKmkCd = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("CmcKsktKmkCd").EditedFormattedValue))

                    ' The credit side repeats the debit checks in the same order: code,
                    ' sub-account code, master lookup and tax category. It reuses denpDate from
                    ' this row.
                    If "".Equals(StrKsktKmkCd) Then
                        BRAMsgBox.Show(Me, "AZM041E", "貸方科目コード", typeDateNo) ' 項目'は必須です。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "CmcKsktKmkCd")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '貸方補助科目コードを取得
                    StrKsktHjKmkCd = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcKsktHjKmkCd").EditedFormattedValue))
                    '貸方補助科目コードのチェック
                    possible_noin = commonBizLogic.CheckOnHKCd(Me, StrKsktKmkCd, StrKsktHjKmkCd, "貸方補助科目コード", typeDateNo)
                    If possible_noin = False Then
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcKsktHjKmkCd")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '科目マスタに登録されていることをチェック
                    '補助科目コードなし
                    If "".Equals(StrKsktHjKmkCd) Then
                        result = Me._knjkmkList.Where(Function(kmk)
                                                          Return kmk.Kmk_code = StrKsktKmkCd AndAlso
                                                             kmk.Hkmk_code_kbn = 0
                                                      End Function).ToList()
                    Else
                        result = Me._knjkmkList.Where(Function(kmk)
                                                          Return kmk.Kmk_code = StrKsktKmkCd AndAlso
                                                              kmk.Hkmk_code = StrKsktHjKmkCd
                                                      End Function).ToList()
                    End If

                    If result.Count = 0 Then
                        BRAMsgBox.Show(Me, "AZM043E", "貸方科目コード", typeDateNo)
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "CmcKsktKmkCd")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '貸方税区分を取得
                    Dim ksktZeiKbn As DisplayItem(Of ZeikubunCode) = TryCast(swkRow.Cells("CmcKsktZeiKbn").Value, DisplayItem(Of ZeikubunCode))
                    Dim ksktZeiKbnVal As ZeikubunCode
                    If ksktZeiKbn.IsEmpty Then
                        ksktZeiKbnVal = Nothing
                    Else
                        ksktZeiKbnVal = ksktZeiKbn.Value
                    End If
                    CellUpdateDenpyoNo()
                    If Not zeikubunCodeValidator.ValidateInteractive(denpDate, StrKsktKmkCd, StrKsktHjKmkCd, ksktZeiKbnVal, "貸方税区分", typeDateNo) Then
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "CmcKsktZeiKbn")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                    '貸方金額が入力されていることをチェック
                    typeKrktMoney = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcKsktMoney").EditedFormattedValue))
                    If IsNumeric(typeKrktMoney) = False Then
                        swkRow.Cells("TbcKsktMoney").Value = 0
                        typeKrktMoney = Nothing
                    End If
                    '数値チェック
                    If "".Equals(typeKrktMoney) OrElse CDec(typeKrktMoney) = 0 Then
                        BRAMsgBox.Show(Me, "AZM040E", typeDateNo)  '金額を入力してください。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcKsktMoney")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If


                    ' In lock mode 1, the slip date is rejected when it falls inside any of three
                    ' periods. Each bound is inclusive, and a period is ignored unless both its
                    ' start and end are set. With period 1 running from S to E and the others
                    ' unset, a slip dated E is rejected while the day after E passes. Any other
                    ' mode skips this check. AndAlso binds tighter than OrElse, so the
                    ' unparenthesised third period groups the same way as the first two.
                    If NyryklockMode = 1 Then
                        If (NyryklockTbl.Kkn1str_date IsNot Nothing AndAlso NyryklockTbl.Kkn1str_date <= denpDate AndAlso NyryklockTbl.Kkn1end_date IsNot Nothing AndAlso NyryklockTbl.Kkn1end_date >= denpDate) OrElse
                            (NyryklockTbl.Kkn2str_date IsNot Nothing AndAlso NyryklockTbl.Kkn2str_date <= denpDate AndAlso NyryklockTbl.Kkn2end_date IsNot Nothing AndAlso NyryklockTbl.Kkn2end_date >= denpDate) OrElse
                            NyryklockTbl.Kkn3str_date IsNot Nothing AndAlso NyryklockTbl.Kkn3str_date <= denpDate AndAlso NyryklockTbl.Kkn3end_date IsNot Nothing AndAlso NyryklockTbl.Kkn3end_date >= denpDate Then
                            BRAMsgBox.Show(Me, "AZM018E", typeDateNo) '入力ロックされています
                            Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcDenpdateYear")
                            Me.TblSwkList.BeginEdit(False)
                            Return False
                        End If
                    End If

                    '摘要チェック 4.17 ADD START
                    strTkyMei = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcTkyMei").EditedFormattedValue))

                    ' Only the trimmed description text is tested. A True result from
                    ' NXStringUtil.Contain with option 131072 blocks the row and focuses
                    ' TbcTkyMei; typeDateCheck merely carries that result.
                    typeDateCheck = NXStringUtil.Contain(strTkyMei, 131072) 'I20141114H
                    If typeDateCheck = True Then
                        BRAMsgBox.Show(Me, "AZM042E", typeDateNo) '摘要は頭に￥か数字は登録できません。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcTkyMei")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If
                    '4.17 ADD END

                    '借方金額と貸方金額が一致することをチェックする
                    strKrktZeiKbn = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcKrktMoney").EditedFormattedValue)).Replace(",", "")
                    strKsktZeiKbn = NXStringUtil.Trim(ConverNullToEmpty(swkRow.Cells("TbcKsktMoney").EditedFormattedValue)).Replace(",", "")
                    If Not strKrktZeiKbn.Equals(strKsktZeiKbn) Then
                        BRAMsgBox.Show(Me, "AZM040E", typeDateNo)  '金額を入力してください。
                        Me.TblSwkList.CurrentCellPosition = New CellPosition(i, "TbcKrktMoney")
                        Me.TblSwkList.BeginEdit(False)
                        Return False
                    End If

                End If
            Next
            ' Reached only when every row in the range was either skipped as unchanged or passed
            ' all the checks.
            Return True
        Catch
            '例外が発生した時の処理
            Throw
        Finally
            ' ログ出力
            _logger.WriteInfoLog(M_METHOD_NAME, "METHOD_END", Nothing, Nothing)
        End Try

    End Function
End Class
End Namespace
