' Edits a set of search conditions held in one IB01List object that is shared with the rest of the
' program through BRASession under the key "NCJ.IF_IB01List". Load copies that object into the
' text boxes, the organisation-code combos, the folder combo, the AND/OR radios and the checkbox.
' While the user types, key, text and focus handlers allow only digits in the numeric boxes, move
' focus on once a box is full, pad codes, and copy each "from" value into its "to" partner. Enter
' validates the input, writes the controls back into the same object, sets ClickBtnFlg to True,
' stores the object and closes the form. Esc stores it with the flag False, so the caller reads
' the session entry after the form closes and uses the flag to tell a confirmed search from a
' cancel.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Common.Common.DateTimeUtils
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
''' <summary>
''' The form holds no search state of its own beyond _ib01List; every exit path writes that object
''' back to the session under the same key it was read from.
''' </summary>
Public Class IB01CForm

    ''' <summary>
    ''' ロガー
    ''' </summary>
    ''' <remarks></remarks>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    ''' <summary>
    ''' Read from the session in Load and changed in place by BtnEnter_Click and BtnEsc_Click.
    ''' BtnF4_Click swaps it for a while, so it must be set before any button handler runs.
    ''' </summary>
    Private _ib01List As IB01List
#Region "画面ロード処理"
    ''' <summary>
    ''' Also called directly by BtnF4_Click with Nothing arguments, so it may depend only on session
    ''' state and not on sender or e. Setting a full-length value into a box raises its TextChanged
    ''' handler, which can move focus, and that is why focus is placed on the year box only after
    ''' all fields are filled. Any exception goes to the Catch block, and the controls not yet
    ''' reached keep their previous contents.
    ''' </summary>
    Private Sub IB01CForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            '引き継ぎによる初期値のセットを行う
            _ib01List = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            '会計年
            If _ib01List.KaikYear IsNot Nothing Then
                ' A missing year gives an empty box, which BtnEnter_Click turns back into Nothing.
                txtKaikeinen.Text = CStr(_ib01List.KaikYear)
            Else
                txtKaikeinen.Text = String.Empty
            End If

            '事業主名
            If _ib01List.JgynusiMei IsNot Nothing Then
                TxtName.Text = _ib01List.JgynusiMei
            Else
                TxtName.Text = String.Empty
            End If

            '会員番号（自）
            If _ib01List.KainNoFrom IsNot Nothing Then
                TxtNoFrom.Text = _ib01List.KainNoFrom
            Else
                TxtNoFrom.Text = String.Empty
            End If
            '会員番号（至）
            If _ib01List.KainNoTo IsNot Nothing Then
                TxtNoTo.Text = _ib01List.KainNoTo
            Else
                TxtNoTo.Text = String.Empty
            End If
            '最終更新日・開始
            If _ib01List.SishksnDateFrom IsNot Nothing Then
                ' Only the date part is shown and the time of day is dropped. ToString gives no
                ' leading zeros, so month 4 shows as "4", and BtnEnter_Click pads it back to "04".
                Dim from As Date = CType(_ib01List.SishksnDateFrom, Date)
                TxtDateStartYYYY.Text = from.Year.ToString
                TxtDateStartMM.Text = from.Month.ToString
                TxtDateStartDD.Text = from.Day.ToString
            Else
                TxtDateStartYYYY.Text = String.Empty
                TxtDateStartMM.Text = String.Empty
                TxtDateStartDD.Text = String.Empty
            End If
            '最終更新日・終了
            If _ib01List.SishksnDateTo IsNot Nothing Then
                ' The end date is split the same way. Its stored time is also ignored here, and
                ' BtnEnter_Click sets it to 23:59:59 again.
                Dim to1 As Date = CType(_ib01List.SishksnDateTo, Date)
                TxtDateEndYYYY.Text = to1.Year.ToString
                TxtDateEndMM.Text = to1.Month.ToString
                TxtDateEndDD.Text = to1.Day.ToString
                TxtDateEndYYYY.Text = to1.Year.ToString
            Else
                TxtDateEndYYYY.Text = String.Empty
                TxtDateEndMM.Text = String.Empty
                TxtDateEndDD.Text = String.Empty
            End If
            '組織コード（自）
            Dim list As List(Of String) = TryCast(BRASession.GetAttribute("NCJ.IF_SskCdListWithName"), List(Of String))
            ' Both combos are cleared first because this routine runs again when the reset button
            ' is used; without the clear, the items would be added twice.
            cmbSskCdFrom.Items.Clear()
            cmbSskCdTo.Items.Clear()
            cmbSskCdFrom.Items.AddRange(list.ToArray())
            cmbSskCdTo.Items.AddRange(list.ToArray())
            If _ib01List.SskCdFrom IsNot Nothing Then
                ' Index 0 is selected first so that an unmatched code still leaves a valid
                ' selection. The loop then compares the stored code with the trimmed text before
                ' the first colon; for example, an item "A1 :Sales" matches the code "A1".
                cmbSskCdFrom.SelectedIndex = 0
                Dim compare() As String
                Dim i As Integer
                For i = 0 To cmbSskCdFrom.Items.Count() - 1
                    Dim item As String = cmbSskCdFrom.Items(i).ToString()
                    compare = item.Split(CType(":", Char))
                    If (_ib01List.SskCdFrom.Equals(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(compare(0)))) Then
                        cmbSskCdFrom.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                cmbSskCdFrom.SelectedIndex = 0
            End If
            '組織コード（至）
            If _ib01List.SskCdTo IsNot Nothing Then
                ' Same matching as the "from" combo, with its own fallback to the first entry.
                cmbSskCdTo.SelectedIndex = 0
                Dim compare() As String
                Dim i As Integer
                For i = 0 To cmbSskCdTo.Items.Count() - 1
                    Dim item As String = cmbSskCdTo.Items(i).ToString()
                    compare = item.Split(CType(":", Char))
                    If (_ib01List.SskCdTo.Equals(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(compare(0)))) Then
                        cmbSskCdTo.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                cmbSskCdTo.SelectedIndex = 0
            End If

            'フォルダ
            NichijouCommon.CreatePathComboBox(Me, CmbPath)
            '選択されたフォルダのみを表示する場合
            If _ib01List.RelativePath IsNot Nothing Then
                ' BtnEnter_Click stores a folder as "\name\", so removing every backslash gives
                ' back the combo text; for example, "\docs\" becomes "docs". If no item matches,
                ' the selection stays as the helper left it.
                Dim strPath As String = _ib01List.RelativePath
                strPath = strPath.Replace("\", "")
                Dim i As Integer
                For i = 0 To CmbPath.Items.Count - 1
                    If strPath.Equals(CmbPath.Items(i)) Then
                        CmbPath.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' With no stored folder, the first entry is selected.
                CmbPath.SelectedIndex = 0
            End If

            '伝票番号（自）
            If _ib01List.SishdnpyNoFrom IsNot Nothing Then
                ' Slip numbers are stored as nullable integers and shown without padding.
                txtDnpyNoFrom.Text = CStr(_ib01List.SishdnpyNoFrom)
            Else
                txtDnpyNoFrom.Text = String.Empty
            End If
            '伝票番号（至）
            If _ib01List.SishdnpyNoTo IsNot Nothing Then
                txtDnpyNoTo.Text = CStr(_ib01List.SishdnpyNoTo)
            Else
                txtDnpyNoTo.Text = String.Empty
            End If

            'キーワード
            If _ib01List.KeyWord IsNot Nothing Then
                ' KeyWord holds the literal joiner, spaces included. Any value other than exactly
                ' " AND " selects OR, and a missing value defaults to AND.
                If " AND ".Equals(_ib01List.KeyWord) Then
                    RdiAnd.Checked = True
                Else
                    RdiOr.Checked = True
                End If
            Else
                RdiAnd.Checked = True
            End If

            'ブルーリターン
            If _ib01List.TaishoKaikNenOnly Is Nothing Then
                ' A missing flag defaults the checkbox to checked; otherwise the stored Boolean is
                ' used.
                chkTaishoNenOnly.Checked = True
            Else
                chkTaishoNenOnly.Checked = CType(_ib01List.TaishoKaikNenOnly, Boolean)
            End If


            '会計年設定後にフォーカス設定
            txtKaikeinen.Focus()

        Catch ex As Exception
            ' Failures are logged under a fixed message code and shown by the common exception
            ' handler; the form stays open.
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "最終更新日の終了タブに開始タブの日付をコピーする"
    ''' <summary>
    ''' Runs when focus leaves any of the three start-date boxes. Once all three are non-empty, it
    ''' overwrites the end date with the start date, so a one-day range is proposed. Leaving a start
    ''' box again later overwrites an end date the user has already edited.
    ''' </summary>
    Private Sub CopyDate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TxtDateStartDD.Leave, TxtDateStartMM.Leave, TxtDateStartYYYY.Leave
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            ' A partly filled start date copies nothing, so the end date keeps its old value.
            If (Not String.IsNullOrEmpty(TxtDateStartYYYY.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateStartMM.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateStartDD.Text)) Then
                '終了日タブの初期設定
                TxtDateEndYYYY.Text = TxtDateStartYYYY.Text
                TxtDateEndMM.Text = TxtDateStartMM.Text
                TxtDateEndDD.Text = TxtDateStartDD.Text

            End If

            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "最終更新日の年月日に全角が入力された場合の対応  BRA-310 2012/01/16"

    ''' <summary>
    ''' Shared by the start and end year boxes; sender tells which one fired. Assigning the
    ''' converted text raises TextChanged again only when the text actually changes, so the handler
    ''' runs once more on the converted value.
    ''' </summary>
    Private Sub TxtDateYYYY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles TxtDateStartYYYY.TextChanged, TxtDateEndYYYY.TextChanged
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            Dim tb As TextBox = DirectCast(sender, TextBox)
            tb.Text = DateTimeCommon.CovertYear(tb.Text.ToString)
            'MaxLengthだけ入力されたら次の項目へ
            If tb.Text.Length = tb.MaxLength Then
                ' SelectNextControl moves forward through tab stops, includes nested controls and
                ' wraps at the end of the form.
                SelectNextControl(tb, True, True, True, True)
            End If
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the year handler, using the month converter for both month boxes.
    ''' </summary>
    Private Sub TxtDateMM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
           Handles TxtDateStartMM.TextChanged, TxtDateEndMM.TextChanged
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            Dim tb As TextBox = DirectCast(sender, TextBox)
            tb.Text = DateTimeCommon.CovertMonth(tb.Text.ToString)
            'MaxLengthだけ入力されたら次の項目へ
            If tb.Text.Length = tb.MaxLength Then
                SelectNextControl(tb, True, True, True, True)
            End If
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the year handler, using the day converter for both day boxes.
    ''' </summary>
    Private Sub TxtDateDD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles TxtDateStartDD.TextChanged, TxtDateEndDD.TextChanged
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            Dim tb As TextBox = DirectCast(sender, TextBox)
            tb.Text = DateTimeCommon.CovertDay(tb.Text.ToString)

            'MaxLengthだけ入力されたら次の項目へ
            If tb.Text.Length = tb.MaxLength Then
                SelectNextControl(tb, True, True, True, True)
            End If
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "各フォーカス移動時処理"

    ''' <summary>
    ''' These boxes get no text conversion, only the move to the next box once the text reaches
    ''' MaxLength.
    ''' </summary>
    Private Sub Txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TxtNoFrom.TextChanged, TxtNoTo.TextChanged, TxtName.TextChanged, TxtSskCdFrom.TextChanged, TxtSskCdTo.TextChanged, txtDnpyNoFrom.TextChanged, txtDnpyNoTo.TextChanged

        '入力必須・最大バイト数に達した場合、次の項目へ
        Dim tb As TextBox = DirectCast(sender, TextBox)
        'MaxLengthだけ入力されたら次の項目へ
        If tb.Text.Length = tb.MaxLength Then
            SelectNextControl(tb, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Pads the member number on the left to eight digits; for example, "123" becomes "00000123",
    ''' and longer input is left as it is. The result is then always copied to TxtNoTo, so clearing
    ''' "from" also clears "to".
    ''' </summary>
    Private Sub TxtNoFrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNoFrom.Leave
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            '会員番号の入力がない場合、ゼロ詰め処理を行わない
            If String.IsNullOrEmpty(TxtNoFrom.Text.Trim()) Then

            Else
                '入力値の左側にゼロを詰める
                TxtNoFrom.Text = TxtNoFrom.Text.Trim().PadLeft(8, "0"c)
            End If

            '会員番号（自）に入力された値を、会員番号（至）にセットする
            TxtNoTo.Text = TxtNoFrom.Text
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only pads the "to" number; nothing is copied back to "from". Empty input leaves the box
    ''' empty.
    ''' </summary>
    Private Sub TxtNoTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNoTo.Leave
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            '会員番号の入力がない場合、ゼロ詰め処理を行わない
            If String.IsNullOrEmpty(TxtNoTo.Text.Trim()) Then
                Exit Sub
            End If
            '入力値の左側にゼロを詰める
            TxtNoTo.Text = TxtNoTo.Text.Trim().PadLeft(8, "0"c)
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pads the organisation code on the right with zeros; for example, "12" becomes "12000000".
    ''' The result is copied into TxtSskCdTo as a starting value.
    ''' </summary>
    Private Sub TxtSskCdFrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSskCdFrom.Leave
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            '組織コードの入力がない場合、ゼロ詰め処理を行わない
            If String.IsNullOrEmpty(TxtSskCdFrom.Text.Trim()) Then

            Else
                '左側1バイト目から入力値をセットし、右側にゼロを詰める
                TxtSskCdFrom.Text = Me.TxtSskCdFrom.Text.Trim().PadRight(8, "0"c)
            End If

            '組織コード（自）に入力された値を、組織コード（至）にセットする
            TxtSskCdTo.Text = TxtSskCdFrom.Text
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pads on the right with nines; for example, "12" becomes "12999999". Paired with the zero
    ''' padding of "from", a short prefix therefore spans every eight-digit code that starts with
    ''' it. A value copied from "from" is already eight long and is left unchanged.
    ''' </summary>
    Private Sub TxtSskCdTo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSskCdTo.Leave
        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            '組織コードの入力がない場合、詰め処理を行わない
            If String.IsNullOrEmpty(TxtSskCdTo.Text.Trim()) Then
                Exit Sub
            End If
            '左側1バイト目から入力値をセットし、右側に9を詰める
            TxtSskCdTo.Text = Me.TxtSskCdTo.Text.Trim().PadRight(8, "9"c)
            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
#End Region

#Region "各コントロールのキー押下処理"

    ''' <summary>
    ''' Suppresses every key except digits and backspace in the number, code and date boxes.
    ''' Char.IsDigit also accepts full-width digits, which the date converters then handle, and
    ''' pasted text does not pass through this handler. txtKaikeinen and the slip-number boxes are
    ''' not in this list.
    ''' </summary>
    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNoFrom.KeyPress, TxtNoTo.KeyPress, TxtSskCdFrom.KeyPress, TxtSskCdTo.KeyPress, TxtDateStartYYYY.KeyPress, TxtDateStartMM.KeyPress, TxtDateStartDD.KeyPress, TxtDateEndYYYY.KeyPress, TxtDateEndMM.KeyPress, TxtDateEndDD.KeyPress
        '数字または、バックスペース入力のみ受け付ける
        If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

#End Region
#Region "独自処理"

    ''' <summary>
    ''' Order: validate, copy each control into _ib01List, mark the click, store the object in the
    ''' session, then close. If any step throws, the Catch block leaves the form open with the
    ''' object partly updated.
    ''' </summary>
    Private Sub BtnEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnter.Click

        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            Cursor = Cursors.WaitCursor
            ' Moving focus to the button first raises Leave on the box being edited, so its
            ' padding and copying finish before the values are read.
            BtnEnter.Focus()
            ' On a failed check, the check routine has already shown the message and focused the
            ' field, so only the cursor is restored.
            If Not CheckOnBtnTorokuClick() Then
                Cursor = Cursors.Default
                Exit Sub
            End If



            '会計年
            If txtKaikeinen.TextLength > 0 Then
                ' CInt throws on non-numeric text, because this box has no key filter; such an
                ' error is handled by the Catch block.
                _ib01List.KaikYear = CInt(txtKaikeinen.Text)
            Else
                _ib01List.KaikYear = Nothing
            End If
            '事業主名
            _ib01List.JgynusiMei = TxtName.Text
            '会員番号（自）
            _ib01List.KainNoFrom = TxtNoFrom.Text
            '会員番号（至）
            _ib01List.KainNoTo = TxtNoTo.Text
            '最終更新日・開始
            If Not String.IsNullOrEmpty(TxtDateStartYYYY.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateStartMM.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateStartDD.Text) Then
                ' Any filled part builds a date. Each part is zero-padded to fit the exact format,
                ' for example year "5" becomes "0005", and the start is set to 00:00:00. The
                ' provider is Nothing, so the current culture is used.
                _ib01List.SishksnDateFrom = Date.ParseExact(TxtDateStartYYYY.Text.PadLeft(4, "0"c) & "/" & _
                                                            TxtDateStartMM.Text.PadLeft(2, "0"c) & "/" & _
                                                            TxtDateStartDD.Text.PadLeft(2, "0"c) & " 00:00:00", _
                                                            "yyyy/MM/dd HH:mm:ss", Nothing)
            Else
                _ib01List.SishksnDateFrom = Nothing
            End If

            '最終更新日・終了
            If Not String.IsNullOrEmpty(TxtDateEndYYYY.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateEndMM.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateEndDD.Text) Then
                ' The end is set to 23:59:59 so that a range ending on that day includes the whole
                ' day.
                _ib01List.SishksnDateTo = Date.ParseExact(TxtDateEndYYYY.Text.PadLeft(4, "0"c) & "/" & _
                                                          TxtDateEndMM.Text.PadLeft(2, "0"c) & "/" & _
                                                          TxtDateEndDD.Text.PadLeft(2, "0"c) & " 23:59:59", _
                                                          "yyyy/MM/dd HH:mm:ss", Nothing)
            Else
                _ib01List.SishksnDateTo = Nothing
            End If

            '組織コード（自）
            Dim compare() As String = Me.cmbSskCdFrom.SelectedItem.ToString.Split(CType(":", Char))
            ' Stores only the text before the first colon, trimmed, as the organisation code.
            _ib01List.SskCdFrom = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(compare(0)))

            '組織コード（至）
            Dim compareTo() As String = Me.cmbSskCdTo.SelectedItem.ToString.Split(CType(":", Char))
            ' Same extraction for the "to" combo.
            _ib01List.SskCdTo = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(compareTo(0)))

            'キーワード
            If RdiAnd.Checked Then
                ' The stored joiner is exactly the string that Load compares against.
                _ib01List.KeyWord = " AND "
            Else
                _ib01List.KeyWord = " OR "
            End If


            '初期フレームに遷移したことを判断するフラグを設定する。
            _ib01List.ClickBtnFlg = True

            'フォルダ
            If CmbPath.SelectedItem.Equals("すべて") Then

                ' The "すべて" entry maps to Nothing, which means no folder filter. Any other entry
                ' is wrapped in backslashes, the reverse of the stripping done in Load.
                _ib01List.RelativePath = Nothing
            Else
                _ib01List.RelativePath = "\" & CmbPath.SelectedItem.ToString() & "\"
            End If


            '伝票番号（自）
            If txtDnpyNoFrom.Text.Length > 0 Then
                ' When only one slip number is filled, the missing bound takes the other's value,
                ' so a single number searches exactly that number; for example, only "to" = 50
                ' gives 50 to 50.
                _ib01List.SishdnpyNoFrom = CInt(txtDnpyNoFrom.Text)
            Else
                If txtDnpyNoTo.Text.Length = 0 Then
                    _ib01List.SishdnpyNoFrom = Nothing
                Else
                    _ib01List.SishdnpyNoFrom = CInt(txtDnpyNoTo.Text)
                End If
            End If

            '伝票番号（至）
            If txtDnpyNoTo.Text.Length > 0 Then
                ' Mirror of the "from" rule: an empty "to" takes the "from" value.
                _ib01List.SishdnpyNoTo = CInt(txtDnpyNoTo.Text)
            Else
                If txtDnpyNoFrom.Text.Length = 0 Then
                    _ib01List.SishdnpyNoTo = Nothing
                Else
                    _ib01List.SishdnpyNoTo = CInt(txtDnpyNoFrom.Text)
                End If
            End If

            ' Holds a bound during the swap below.
            Dim tmp As Integer?
            ' Reversed slip bounds are swapped rather than rejected; for example, 90 to 10 becomes
            ' 10 to 90. Reversed dates are rejected instead, by the check routine.
            If _ib01List.SishdnpyNoFrom IsNot Nothing AndAlso _
                _ib01List.SishdnpyNoTo IsNot Nothing AndAlso _
                _ib01List.SishdnpyNoFrom > _ib01List.SishdnpyNoTo Then
                tmp = _ib01List.SishdnpyNoFrom
                _ib01List.SishdnpyNoFrom = _ib01List.SishdnpyNoTo
                _ib01List.SishdnpyNoTo = tmp
            End If
            ' The checkbox state is always stored, so the Nothing default used in Load applies
            ' only to an object that was never confirmed here.
            _ib01List.TaishoKaikNenOnly = chkTaishoNenOnly.Checked

            '初期化された検索条件のセッションを作成する。
            '戻るボタンなどから判断される。ボタンをクリックをすることによって、フラグをtrueに変更する
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            Cursor = Cursors.Default
            ' Closing after the session write lets the caller read the updated object and the True
            ' flag.
            Me.Close()

        Catch ex As Exception
            Cursor = Cursors.Default
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Does not copy the controls into the object; the conditions read in Load go back unchanged
    ''' apart from ClickBtnFlg.
    ''' </summary>
    Private Sub BtnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc.Click

        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            BtnEsc.Focus()
            ' A False flag tells the caller the dialog was cancelled.
            _ib01List.ClickBtnFlg = False
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            Me.Close()

        Catch ex As Exception

            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Checks run in a fixed order: the name, the start date, the end date, then the date order.
    ''' The first failure shows its message, focuses the field involved and returns False.
    ''' Exceptions are rethrown to BtnEnter_Click's Catch block.
    ''' </summary>
    Private Function CheckOnBtnTorokuClick() As Boolean
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            ' 機種依存文字チェック 事業主名
            Dim strTxt As String = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Trim(Me.TxtName.Text)
            ' The trimmed name is tested by the string utility's Contain with a fixed value; a
            ' True result rejects the name with message AZM022E.
            Dim bErr As Boolean = Hitachi.Cocktail.NXpand.Util.NXStringUtil.Contain(strTxt, 131072)
            If bErr Then
                BRAMsgBox.Show(Me, "AZM022E", New String() {})
                TxtName.Focus()
                Return False
            End If

            ' 日付の必須チェック「TxtDateStartYYYY」から「TxtDateStartDD」
            If Not String.IsNullOrEmpty(TxtDateStartYYYY.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateStartMM.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateStartDD.Text) Then
                ' A date with any part filled is checked as a whole, so a partly filled date still
                ' reaches the check with its empty parts padded to zeros, such as month "00".
                Dim bOk As Boolean = DateTimeUtils.CheckDateExist(TxtDateStartYYYY.Text.PadLeft(4, "0"c), _
                                                                  TxtDateStartMM.Text.PadLeft(2, "0"c), _
                                                                  TxtDateStartDD.Text.PadLeft(2, "0"c))
                If Not bOk Then
                    BRAMsgBox.Show(Me, "AZM010E", New String() {"最終更新日開始年月日"})
                    TxtDateStartYYYY.Focus()
                    Return False
                End If
            End If
            If Not String.IsNullOrEmpty(TxtDateEndYYYY.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateEndMM.Text) OrElse _
               Not String.IsNullOrEmpty(TxtDateEndDD.Text) Then
                ' The end date gets the same existence check, with its own label in the message.
                Dim bOk As Boolean = DateTimeUtils.CheckDateExist(TxtDateEndYYYY.Text.PadLeft(4, "0"c), _
                                                                  TxtDateEndMM.Text.PadLeft(2, "0"c), _
                                                                  TxtDateEndDD.Text.PadLeft(2, "0"c))
                If Not bOk Then
                    BRAMsgBox.Show(Me, "AZM010E", New String() {"最終更新日終了年月日"})
                    TxtDateEndYYYY.Focus()
                    Return False
                End If
            End If

            ' 最終更新日の前後関係
            If (Not String.IsNullOrEmpty(TxtDateStartYYYY.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateStartMM.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateStartDD.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateEndYYYY.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateEndMM.Text)) AndAlso _
               (Not String.IsNullOrEmpty(TxtDateEndDD.Text)) Then

                ' 日付の前後関係
                Dim from As Date
                ' The "yyyy/M/d" format also accepts the two-digit month and day produced by the
                ' padding.
                from = Date.ParseExact(TxtDateStartYYYY.Text.PadLeft(4, "0"c) & "/" & _
                                       TxtDateStartMM.Text.PadLeft(2, "0"c) & "/" & _
                                       TxtDateStartDD.Text.PadLeft(2, "0"c), _
                                       "yyyy/M/d", Nothing)
                Dim to1 As Date
                to1 = Date.ParseExact(TxtDateEndYYYY.Text.PadLeft(4, "0"c) & "/" & _
                                      TxtDateEndMM.Text.PadLeft(2, "0"c) & "/" & _
                                      TxtDateEndDD.Text.PadLeft(2, "0"c), _
                                      "yyyy/M/d", Nothing)
                ' Only a start later than the end fails, so equal dates pass.
                If from > to1 Then
                    BRAMsgBox.Show(Me, "AZM016E", New String() {})
                    TxtDateStartYYYY.Focus()
                    Return False
                End If
            End If
            '次に処理が進む
            Return True

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Selects all text when a date box is clicked or gains focus, so typing replaces the old
    ''' value. It uses ActiveControl rather than sender, which on Click is the box that was clicked.
    ''' </summary>
    Private Sub TxtDateSelectAll(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles TxtDateStartDD.Click, TxtDateStartMM.Click, TxtDateStartYYYY.Click, TxtDateEndDD.Click, TxtDateEndMM.Click, TxtDateEndYYYY.Click, _
    TxtDateStartDD.GotFocus, TxtDateStartMM.GotFocus, TxtDateStartYYYY.GotFocus, TxtDateEndDD.GotFocus, TxtDateEndMM.GotFocus, TxtDateEndYYYY.GotFocus

        '------------------------------------------------------------------------
        'フォーカスが来た時に全選択する
        '------------------------------------------------------------------------

        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            'フォーカスが来たコントロール
            If TypeOf Me.ActiveControl Is TextBox Then
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If

            Exit Sub
        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

#Region "初期化ボタンのクリック処理"
    ''' <summary>
    ''' Resets the controls by showing a fresh default object through Load, then restores the
    ''' previous object in both the field and the session. The screen then shows the defaults while
    ''' _ib01List still holds the old conditions: Enter overwrites them from the controls, and Esc
    ''' returns them unchanged.
    ''' </summary>
    Private Sub BtnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnF4.Click

        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)

            Dim tmpIb01List As IB01List = _ib01List
            ' The default object comes from the flayer created with "IB01C".
            _ib01List = (New IB01FLayer("IB01C")).InitIB01List()
            ' Load reads _ib01List from the session, so the fresh object must be stored there
            ' before the call.
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            IB01CForm_Load(Nothing, Nothing)

            ' The session entry and the field are restored after Load, so the reset changes
            ' nothing outside the form until Enter is pressed.
            BRASession.SetAttribute("NCJ.IF_IB01List", tmpIb01List)
            _ib01List = tmpIb01List

        Catch ex As Exception
            _logger.WriteErrorLog(strMethodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' When the year box is full, focus goes directly to the name box instead of to the next tab
    ''' stop.
    ''' </summary>
    Private Sub txtKaikeinen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKaikeinen.TextChanged

        '終了
        Dim strMethodName As String = Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(strMethodName, "METHOD_START", Nothing, Nothing)
            '必須・最大バイト数に達した場合、次の項目へ
            If txtKaikeinen.TextLength = txtKaikeinen.MaxLength Then
                TxtName.Focus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(strMethodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The checkbox caption gets a fixed prefix. This must come after InitializeComponent, because
    ''' the designer code sets the caption that is being prefixed.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " & Me.chkTaishoNenOnly.Text
    End Sub
End Class
End Namespace
