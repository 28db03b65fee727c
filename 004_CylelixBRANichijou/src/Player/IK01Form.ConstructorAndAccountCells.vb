' Sets up the TblSwkjrList grid on this form and reacts to edits and selection changes in it. The
' constructor stores the given code collection and replaces the grid's Return and Tab handling
' with IK01CustomNext. The three edit handlers each mark the row's MultiRowTagInfoSwkjr as
' changed. They look up the typed code in _knjkmkMstList or _knjkmkTbl and then fill or clear the
' neighbouring name and sub-code cells. Around those writes they call EndEdit and then
' BeginEdit(False), so the cells are written outside the open editor and editing resumes
' afterwards. The selection handler selects every row that shares the chosen row's Swkjr_no and
' Fkg_kbn, and it switches BtnF12 on or off.
Imports Cylelix.BRA.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
Partial Public Class IK01Form
  Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

#Region "フィールド"
  ''' <summary>ロガー</summary>
  Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

  ''' <summary>行コピー後、貼付可能な状態を保持</summary>
  Private _canRowPaste As Boolean = False

  ''' <summary>資金移動エラーチェック結果</summary>
  ''' <remarks>課題1763対応Add  必須等複数エラーが発生した場合を考慮し、String型とする</remarks>
  Private _checkResult As String = "1"

  ''' <summary>売掛金／未収金の科目キーワード設定時、税区分に変更がなくともフォーカスアウト格納センスが処理を行うために宣言</summary>
  Private _keyWordKmkFlg As Boolean = False

  ''' <summary>画面項目がロードされた場合、TRUEが設定されます</summary>
  Private _isLoad As Boolean = True

  ''' <summary>スクロールにより選択行がFALSEになった時の選択行番号を設定します</summary>
  Private _selectRowNo As Integer = 0

  ''' <summary>取引先欄コピー時、コンボボックス選択後のコントロールフォーカス制御フラグ</summary>
  Private _CmbTrhkbrChangeFinished As Boolean = True

  ''' <summary>マルチロウスクロール実行中フラグ</summary>
  Private _scrolling As Boolean = False

  ''' <summary>科目コード退避</summary> 
  Private _motoKmkCd As String = ""
  ''' <summary>科目名退避</summary> 
  Private _motoKmkName As String = ""
  ''' <summary>補助科目コード退避</summary> 
  Private _motoHjKmkCd As String = ""
  ''' <summary>補助科目名退避</summary> 
  Private _motoHjKmkName As String = ""
  ''' <summary>税区分退避</summary> 
  Private _motoZKbn As DisplayItem(Of ZeikubunCode) = DisplayItem(Of ZeikubunCode).Empty
#End Region

#Region "慣行対応TRAC 4074 取引先設定時にマウスドラッグで対象項目を選択中に取引先選択画面を表示した場合、キー押下で選択値が変更される現象への対応"
  ''' <summary>
  '''     コンボボックスをマウスで選択したかを表します。
  ''' </summary>
  Private _comboMouseSelected As Boolean = False

  ''' <summary>
  '''     このフォームで活動中のコンボボックスを表します。
  '''     calendar取引先への対応(2014/08/27 コード 取引先の追加による追加対応)
  ''' </summary>
  Private _Pre_CmbTrhkbr_Value As Integer = 0
#End Region

  ''' <summary>昨日データの補助科目コード退避</summary>
  Private _preHjKrCd As String = "" 'TRAC 6824対応Add 反映漏れ修正

  ''' <summary>昨日データの補助科目コード退避</summary>
  Private _preHjKsCd As String = "" 'TRAC 6824対応Add 反映漏れ修正

#Region "インスタンス生成"
  ''' <summary>
  ''' InitializeMultiRow works on TblSwkjrList, so it runs after InitializeComponent has built the
  ''' form's controls.
  ''' </summary>
  Public Sub New(available税区分CodeCollection As Common.SortedZeikubunCodeCollection)
    InitializeComponent()

    Me._available税区分CodeCollection = available税区分CodeCollection

    ' マルチロウ関連初期処理
    Me.InitializeMultiRow()
  End Sub
#End Region

#Region "マルチロウ関連"
  ''' <summary>
  ''' マルチロウ関連の初期処理を行う
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub InitializeMultiRow()
    Dim myMethodName = Reflection.MethodBase.GetCurrentMethod().Name

    ' The Finally block writes METHOD_END even when an exception leaves the Try, so every START
    ' log entry has a matching END entry.
    Try
      '<<< メソッド処理開始
      _logger.WriteInfoLog(myMethodName, "METHOD_START", Nothing, Nothing)

      '既定の改行コードを解除
      Me.TblSwkjrList.ShortcutKeyManager.Unregister(Keys.Return)
      ' Both keys are unregistered before they are registered again, so the grid's built-in Return
      ' and Tab actions no longer run alongside the custom ones.
      Me.TblSwkjrList.ShortcutKeyManager.Unregister(Keys.Tab)

      '個別業務が定義した改行コードを設定
      Me.TblSwkjrList.ShortcutKeyManager.Register(New IK01CustomNext(Keys.Return), Keys.Return)
      ' Each key gets its own IK01CustomNext built with the key it is bound to, so the same class
      ' serves both Return and Tab.
      Me.TblSwkjrList.ShortcutKeyManager.Register(New IK01CustomNext(Keys.Tab), Keys.Tab)
    Catch ex As Exception
      Throw ex
    Finally
      '>>>  メソッド処理終了
      _logger.WriteInfoLog(myMethodName, "METHOD_END", Nothing, Nothing)
    End Try

  End Sub

#Region "コンボボックスのイベント"

  ''' <summary>
  ''' 科目コードの値変更のイベント
  ''' </summary>
  ''' <param name="rowIndex">行インデックス</param>
  ''' <remarks></remarks>
  Private Sub CmcKsktCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
    Dim myMethodName = Reflection.MethodBase.GetCurrentMethod().Name

    Dim recKnjkmkMst As Common.KnjkmkMst
    Dim recKnjkmk As T002_knjkmk

    ' Stays -1 unless the edited text exactly matches a combo item. Later steps use -1 to tell
    ' typed text apart from a pick in the drop-down list.
    Dim hitIdx As Integer = -1

    Dim kmk_cd As String
    Dim hj_kmk_cd As String

    ' SetBegin  ADD 2014/03/04 保守修正(プランNo.106)
    ' 科目候補を表示するために追加定義
    Dim kmkCmb As GrapeCity.Win.MultiRow.ComboBoxCell
    Dim workList As List(Of T002_knjkmk)

    ' Matches text whose first character is in the range U+FF61 to U+FF9F, the halfwidth katakana
    ' block. Only the first character is tested.
    Dim REG_HANKAKU As New Text.RegularExpressions.Regex("^[\uFF61-\uFF9F].*") '課題141対応Add

    ' Matches text made only of ASCII letters and digits. Combined with IsNumeric, it picks out
    ' mixed text such as "AB1" while letting "101" through.
    Dim REG_ALPHANUM As New Text.RegularExpressions.Regex("^[A-Za-z0-9]+$") '課題1040対応Add
    ' SetEnd

    Try

      '<<< メソッド処理開始
      _logger.WriteInfoLog(myMethodName, "METHOD_START", Nothing, Nothing)

      ' 変更フラグに変更を設定する
      CType(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True

      ' Reads EditedFormattedValue, the text still being typed, rather than the committed Value.
      ' Null becomes "" and is then trimmed.
      kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue)) ' 2014/06/10 表示時半角スペースはTrimされる。

      ' SetBegin ADD 2014/03/04 保険修正(プランNo.106)
      ' 科目コードのテキスト入力は不可としているが、
      ' TRACモード時、予測対応のため数字4桁目まで入力する
      ' comboにF4ヘルプで科目マスタへの反映処理が行われており、
      ' 機能させず、カレント行のみに項目内容を反映する
      If kmk_cd = "" OrElse REG_HANKAKU.IsMatch(kmk_cd) OrElse (REG_ALPHANUM.IsMatch(kmk_cd) AndAlso Not IsNumeric(kmk_cd)) Then
        ' Empty text, text starting with halfwidth kana, or alphanumeric text that is not numeric
        ' leaves the row untouched. BeginInvoke queues 資金表枠設定 to run after this event finishes,
        ' and the method returns at once.
        Me.BeginInvoke(New MethodInvoker(AddressOf 資金表枠設定))
        Return '2014/06/20 対応追加
      Else
        kmkCmb = TryCast(Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd"), GrapeCity.Win.MultiRow.ComboBoxCell)
        ' Looks up the edited text among the combo items. A miss gives -1 and sends control to the
        ' name search below.
        hitIdx = kmkCmb.Items.IndexOf(kmkCmb.EditedFormattedValue)

        If hitIdx <> -1 Then
          ' コンボで選択された科目マスタのレコードを取得
          recKnjkmkMst = Me._knjkmkMstList(hitIdx)

          Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = recKnjkmkMst.KjkmkCd
          Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = recKnjkmkMst.KjkmkMei
          Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = recKnjkmkMst.HjkmkCd
          Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = recKnjkmkMst.HjkmkMei
        Else
          'SetBegin 課題 849 2014/06/20
          workList = (From item As T002_knjkmk In Me._knjkmkTbl Where item.Kmk_mei.Contains(kmk_cd)).ToList()

          If workList.Count = 0 Then '該当データなし
            ' The editor is closed before the cells are written, so the open editor cannot write
            ' its text back over the cleared values.
            Me.TblSwkjrList.EndEdit()

            Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = ""
            Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = ""
            Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
            Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""

            '税区分を空にする 2015/03/06
            Me.TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
            Me.TblSwkjrList.BeginEdit(False)
            Return 'EARLY RETURN
          Else
            '科目コード桁数が3桁の場合のみ反映
            If kmk_cd.Length = 3 Then
              Me.TblSwkjrList.EndEdit()

              Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value = kmk_cd
              Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = workList(0).Kmk_mei
              'SetEnd   課題 849 2014/06/20
            Else
              '456主栄Redmine2598 科目名の入力をしたときに科目名が一致する科目があった場合でも科目名のみに反映する
              Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktKmkMei").Value = ""
              Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
              Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""

              '税区分を空にする 2015/03/06
              Me.TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
              Me.TblSwkjrList.BeginEdit(False)
              Return 'EARLY RETURN
            End If
          End If
        End If
      End If
      ' SetEnd

      '科目コードクリア時の考慮
      kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd").Value))

      If Not "".Equals(kmk_cd) Then

        '補助科目コード
        hj_kmk_cd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value))
        ' With a sub code, the record must match both codes; without one, it must have a blank
        ' Hjkmk_cd. If nothing matches, indexing the empty list throws, and the Catch passes the
        ' exception on.
        If Not "".Equals(hj_kmk_cd) Then
          '補助科目コードを基に科目レコードを取得
          recKnjkmk = (From item As T002_knjkmk In Me._knjkmkTbl
                       Where item.Kmk_cd = kmk_cd _
                       AndAlso item.Hjkmk_cd = hj_kmk_cd Select item).ToList()(0)
        Else
          recKnjkmk = (From item As T002_knjkmk In Me._knjkmkTbl
                          Where item.Kmk_cd = kmk_cd _
                          AndAlso NXStringUtil.Trim(item.Hjkmk_cd) = BRAConst.EMPTY_STR Select item).ToList()(0)
        End If

        '補助科目有り無し区分 ==1(有り)の場合、補助科目へフォーカス移動
        If recKnjkmk.Hj_kmk_umu_kbn = 1 OrElse
                           Not NXStringUtil.Trim(recKnjkmk.Hj_kmk_cd).Equals("") Then

          '補助科目がある場合
          Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly = False

          ' 補助科目へのフォーカス移動 ADD 2014/03/07 保守修正(ALLUP5279)
          If Me.TblSwkjrList.CurrentCell IsNot Nothing AndAlso (Me.TblSwkjrList.CurrentCell.Name = "TbcKsktHjKmkCd") Then
            ' Editing reopens only when focus already sits on the sub-code cell. The focus move
            ' itself is left to IK01CustomNext below.
            Me.TblSwkjrList.BeginEdit(False)
          End If
        Else
          '補助科目がない場合
          Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").ReadOnly = True
        End If

        '課題119対応Modify     -　消費税による性質変化の対応
        If _khnjhTbl.Tndshhiz_flg = True AndAlso _khnjhTbl.Tndshhiz_kbn = 1 Then
          ' A record with no Shhz_kbn gets item 0. Otherwise the item whose IDNumber equals
          ' Shhz_kbn is picked; items with a null Value never match because of the ?. operator.
          If recKnjkmk.Shhz_kbn Is Nothing Then
            Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktZKbn").ReadOnly = False

            Me.TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
          Else
            Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktZKbn").ReadOnly = False

            Me.TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKsktZKbn").SelectComboItem(
                Function(item As DisplayItem(Of ZeikubunCode)) item.Value?.IDNumber = recKnjkmk.Shhz_kbn)
          End If
        ElseIf _khnjhTbl.Tndshhiz_flg = True AndAlso _khnjhTbl.Tndshhiz_kbn = 2 Then
          If recKnjkmk.Knikz_flg = True Then
            Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktZKbn").ReadOnly = False

            Me.TblSwkjrList.CurrentRow.ComboBoxCell("CmcKsktZKbn").SelectComboItem(
                Function(item As DisplayItem(Of ZeikubunCode)) item.Value?.IDNumber = recKnjkmk.Shhz_kbn)
          Else
            Me.TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
            Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktZKbn").ReadOnly = True
          End If
        Else
          Me.TblSwkjrList.Rows(rowIndex).ComboBoxCell("CmcKsktZKbn").SelectComboItem(0)
          Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktZKbn").ReadOnly = True
        End If
      End If

      ' SetBegin  ADD 2014/03/04 保守修正(プランNo.106)
      Dim complete As New IK01CustomNext(Keys.Return)
      ' A 3-character code that came from the name search, not from the combo, runs the same step
      ' as pressing Return and then reopens the editor on the cell it lands on.
      If kmk_cd.Length = 3 AndAlso hitIdx = -1 Then
        complete.Execute(Me.TblSwkjrList)
        Me.TblSwkjrList.BeginEdit(False)
        Exit Sub
      ElseIf hitIdx <> -1 AndAlso getCurrentMultiRow.EditingControl IsNot Nothing Then
        Dim hitCBox As GrapeCity.Win.MultiRow.ComboBoxEditingControl = TryCast(getCurrentMultiRow.EditingControl, GrapeCity.Win.MultiRow.ComboBoxEditingControl)
        ' An active editor that is not a combo editor ends the method here.
        If hitCBox Is Nothing Then Exit Sub

        If kmk_cd.Length = 3 OrElse "".Equals(kmk_cd) Then
          ' Moving on while the drop-down list is open would take focus away from a list the user
          ' is still browsing. So the Return step runs only when the list is closed and the code
          ' is 3 characters long or empty.
          If Not hitCBox.DroppedDown Then
            complete.Execute(Me.TblSwkjrList)
            Me.TblSwkjrList.BeginEdit(False)
          End If
        End If

      End If
      ' SetEnd
    Catch ex As Exception
      ' A bare Throw keeps the original stack trace. Handling is left to the caller.
      Throw
    Finally
      '>>> メソッド処理終了
      _logger.WriteInfoLog(myMethodName, "METHOD_END", Nothing, Nothing)
    End Try

  End Sub

  ''' <summary>
  ''' 勘定科目コートと補助科目コードの組み合わせは一意、
  ''' ただし補助科目コードはNullがある
  ''' 1)補助科目有り無し区分==1(有り)かつ科目補助科目が非入力の場合、
  '''   勘定科目コードと補助科目コードの組み合わせは一意でなく
  ''' </summary>
  ''' <param name="rowIndex">行インデックス</param>
  ''' <remarks></remarks>
  Private Sub TbcKrkthjkmkCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
    Dim myMethodName = Reflection.MethodBase.GetCurrentMethod().Name

    Dim kmkCd As String
    Dim hjkmkCd As String
    Dim recKnjkmk As List(Of T002_knjkmk)
    Dim hjkmkShu As List(Of T002_knjkmk)

    Try
      '<<< メソッド処理開始
      _logger.WriteInfoLog(myMethodName, "METHOD_START", Nothing, Nothing)

      ' 変更フラグに変更を設定する
      CType(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True


      '科目名、補助科目名を初期化する
      kmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKrktKmkCd").EditedFormattedValue))

      ' SetBegin 課題１６２対処 2014/02/21
      If kmkCd.Length <> 3 Then
        ' The CmcKrktKmkCd code must be exactly 3 characters before any sub-code lookup, e.g. "12"
        ' clears the sub code and its name and returns.
        Me.TblSwkjrList.EndEdit()
        'SetEnd
        Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
        Me.TblSwkjrList.BeginEdit(False)

        Exit Sub
      End If

      hjkmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").EditedFormattedValue))

      '補助科目コードを基に科目レコードを取得
      recKnjkmk = (From item As T002_knjkmk In Me._knjkmkTbl
                   Where item.Kmk_cd = kmkCd _
                   AndAlso item.Hjkmk_cd = hjkmkCd Select item).ToList()

      '補助科目種別を基に科目レコードを取得
      hjkmkShu = (From item As T002_knjkmk In Me._knjkmkTbl
                   Where item.Kmk_cd = kmkCd _
                   AndAlso item.Hj_kmk_cd_shu = BRAConst.FLG_YES Select item).ToList()

      ' The sub code is cleared only when neither list has a record. A code with a FLG_YES record
      ' keeps whatever sub code was typed.
      If recKnjkmk.Count = 0 AndAlso hjkmkShu.Count = 0 Then
        '該当データなし
        Me.TblSwkjrList.EndEdit()

        Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = ""
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""
        Me.TblSwkjrList.BeginEdit(False)

        Exit Sub
      ElseIf hjkmkCd.Length = 3 AndAlso recKnjkmk.Count > 0 Then
        '補助科目コード桁数が3桁の場合のみ反映
        Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKrktHjKmkCd").Value = hjkmkCd
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = recKnjkmk(0).Kmk_mei
        Me.TblSwkjrList.BeginEdit(False)
      Else
        '存在する場合
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKrktHjKmkMei").Value = ""

        Me.TblSwkjrList.BeginEdit(False)
      End If

    Catch ex As Exception
      Throw
    Finally
      '<<< メソッド処理終了
      _logger.WriteInfoLog(myMethodName, "METHOD_END", Nothing, Nothing)
    End Try
  End Sub

  ''' <summary>
  ''' 補助科目コードの値が変更されたら科目名を変更する
  ''' 勘定科目コートと補助科目コードの組み合わせは一意、
  ''' ただし補助科目コードはNullがある
  ''' 1)補助科目有り無し区分==1(有り)かつ科目補助科目が非入力の場合、
  '''   勘定科目コードと補助科目コードの組み合わせは一意でなく
  ''' </summary>
  ''' <param name="rowIndex">行インデックス</param>
  ''' <remarks></remarks>
  Private Sub TbcKskthjkmkCd_CellEditedFormattedValueChanged(ByVal rowIndex As Integer)
    Dim myMethodName = Reflection.MethodBase.GetCurrentMethod().Name

    Dim kmkCd As String
    Dim hjkmkCd As String
    Dim recKnjkmk As List(Of T002_knjkmk)
    Dim hjkmkShu As List(Of T002_knjkmk)

    Try
      '<<< メソッド処理開始
      _logger.WriteInfoLog(myMethodName, "METHOD_START", Nothing, Nothing)

      ' 変更フラグに変更を設定する
      CType(Me.TblSwkjrList.Rows(rowIndex).Tag, MultiRowTagInfoSwkjr).IsChanged = True

      ' Follows the same rules as TbcKrkthjkmkCd_CellEditedFormattedValueChanged, applied to the
      ' CmcKsktKmkCd and TbcKsktHjKmkCd cells.
      kmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("CmcKsktKmkCd").EditedFormattedValue))

      ' SetBegin 課題１６２対処 2014/02/21
      If kmkCd.Length <> 3 Then
        Me.TblSwkjrList.EndEdit()
        'SetEnd
        Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
        Me.TblSwkjrList.BeginEdit(False)

        Exit Sub
      End If

      hjkmkCd = NXStringUtil.Trim(ConverNullToEmpty(Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").EditedFormattedValue))

      '補助科目コードを基に科目レコードを取得
      recKnjkmk = (From item As T002_knjkmk In Me._knjkmkTbl
                    Where item.Kmk_cd = kmkCd _
                    AndAlso item.Hjkmk_cd = hjkmkCd Select item).ToList()

      '補助科目種別を基に科目レコードを取得
      hjkmkShu = (From item As T002_knjkmk In Me._knjkmkTbl
                    Where item.Kmk_cd = kmkCd _
                    AndAlso item.Hj_kmk_cd_shu = BRAConst.FLG_YES Select item).ToList()

      If recKnjkmk.Count = 0 AndAlso hjkmkShu.Count = 0 Then
        '該当データなし
        Me.TblSwkjrList.EndEdit()

        Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = ""
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""
        Me.TblSwkjrList.BeginEdit(False)

        Exit Sub
      ElseIf hjkmkCd.Length = 3 AndAlso recKnjkmk.Count > 0 Then
        '補助科目コード桁数が3桁の場合のみ反映
        Me.TblSwkjrList.EndEdit()

        Me.TblSwkjrList.Rows(rowIndex).Cells("TbcKsktHjKmkCd").Value = hjkmkCd
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = recKnjkmk(0).Kmk_mei
        Me.TblSwkjrList.BeginEdit(False)
      Else
        '存在する場合
        Me.TblSwkjrList.Rows(rowIndex).Cells("LbcKsktHjKmkMei").Value = ""

        Me.TblSwkjrList.BeginEdit(False)
      End If

    Catch ex As Exception
      Throw
    Finally
      '<<< メソッド処理終了
      _logger.WriteInfoLog(myMethodName, "METHOD_END", Nothing, Nothing)
    End Try
  End Sub

  ''' <summary>
  ''' 選択行の色変更を行う
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  Private Sub TblSwkjrList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TblSwkjrList.SelectionChanged
    Dim myMethodName = Reflection.MethodBase.GetCurrentMethod().Name

    Dim selectedRowSwkjr As T003_swkjr
    Dim displayRowSwkjr As T003_swkjr
    Dim rowSeikyujouhouList As List(Of Integer) = New List(Of Integer)


    Try
      '<<< メソッド処理開始
      _logger.WriteInfoLog(myMethodName, "METHOD_START", Nothing, Nothing)

      ' 選択行がない場合は処理を終了する
      If Me.TblSwkjrList.SelectedRows.Count <= 0 Then
        Exit Sub
      End If

      '編集確定時はタグ情報が無いため処理を行わない
      If Me.TblSwkjrList.SelectedRows(0).Tag Is Nothing Then
        ' ソート系科目処理追加 2014/04/16
        Me.BtnF12.Enabled = True
        Exit Sub
      End If

      ' 新規登録行を行追加以外で選択した場合の動作対応 2014/04/01
      If CType(Me.TblSwkjrList.SelectedRows(0).Tag, MultiRowTagInfoSwkjr).IsNewLine Then
        Me.BtnF12.Enabled = True

      Else
        Me.BtnF12.Enabled = False

        selectedRowSwkjr = CType(Me.TblSwkjrList.SelectedRows(0).Tag, MultiRowTagInfoSwkjr).Swkjr
        ' MultiSelect must be on before the loop, or setting Selected on several rows could not
        ' keep them all selected.
        Me.TblSwkjrList.MultiSelect = True

        ' Every row with the same Swkjr_no and Fkg_kbn as the selected one becomes selected, and
        ' all others are deselected. For example, three rows sharing Swkjr_no 5 and Fkg_kbn 1 are
        ' highlighted together.
        For i As Integer = 0 To Me.TblSwkjrList.Rows.Count - 1
          ' Each row's Tag is read as a MultiRowTagInfoSwkjr. A row without a Tag raises an
          ' exception here, which the Catch below handles.
          displayRowSwkjr = CType(Me.TblSwkjrList.Rows(i).Tag, MultiRowTagInfoSwkjr).Swkjr
          If displayRowSwkjr.Swkjr_no = selectedRowSwkjr.Swkjr_no AndAlso displayRowSwkjr.Fkg_kbn = selectedRowSwkjr.Fkg_kbn Then
            Me.TblSwkjrList.Rows(i).Selected = True
          Else
            Me.TblSwkjrList.Rows(i).Selected = False
          End If
        Next
      End If
    Catch ex As Exception
      ' Because this is a Handles event handler, errors are logged with ZZM499E and passed to
      ' BRAExceptionHandler instead of being rethrown.
      _logger.WriteErrorLog(myMethodName, ex, "ZZM499E", Nothing)
      BRAExceptionHandler.Execute(Me, ex)
    Finally
      '<<< メソッド処理終了
      _logger.WriteInfoLog(myMethodName, "METHOD_END", Nothing, Nothing)
    End Try
  End Sub

#End Region


#End Region

End Class
End Namespace
