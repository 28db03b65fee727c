' Edits a set of search conditions shared through BRASession under "NCJ.IF_IB01List". On load, the
' form reads that IB01List and copies each field into the text boxes, combo boxes and radio
' buttons. The confirm button copies the controls back, sets ClickBtnFlg to True and stores the
' object under the same key before closing; cancel stores it with ClickBtnFlg False, so the flag
' in the session tells the two outcomes apart. Input handlers allow only digits, move focus on
' when a box is full, and pad number and code bounds when focus leaves a box. F4 reuses the load
' routine to show default conditions without replacing the stored ones.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Hitachi.Cocktail

Namespace Player
Public Class IB01GForm

#Region "Field"
    ''' <summary>
    ''' The logger is tagged with the class name, found by reflection from the field initializer, so
    ''' every log line from these handlers carries the form's type name.
    ''' </summary>
    Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Holds the conditions object read from the session in Load; the button handlers change it in
    ''' place and write it back to the session.
    ''' </summary>
    Private _ib01List As IB01List

    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent because the checkbox only exists then; it puts a
        ' fixed prefix in front of the label text set in the designer.
        Me.chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " & Me.chkTaishoNenOnly.Text
    End Sub

#End Region

#Region "Event"

#Region "Form Event Handler"
    Private Sub IB01GForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' Each handler logs METHOD_START here and METHOD_END in Finally, so the END line is
            ' written even when an exception is handled or the method leaves early.
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ''#################################################################
            ''## 検索条件情報取得
            ''#################################################################
            _ib01List = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            ''#################################################################
            ''## 検索条件情報を検索条件コントロール値として返す
            ''#################################################################

            If _ib01List.JgynusiMei IsNot Nothing Then
                ' A Nothing field shows as an empty box rather than keeping the designer text.
                Me.TxtName.Text = _ib01List.JgynusiMei
            Else
                Me.TxtName.Text = String.Empty
            End If

            If _ib01List.KainNoFrom IsNot Nothing Then
                Me.TxtNoFrom.Text = _ib01List.KainNoFrom
            Else
                Me.TxtNoFrom.Text = String.Empty
            End If

            If _ib01List.KainNoTo IsNot Nothing Then
                Me.TxtNoTo.Text = _ib01List.KainNoTo
            Else
                Me.TxtNoTo.Text = String.Empty
            End If

            If _ib01List.KaikYear IsNot Nothing Then
                ' KaikYear is nullable, so a year that was never set leaves the box empty instead
                ' of showing 0.
                Me.TxtYear.Text = (_ib01List.KaikYear).ToString()
            Else
                Me.TxtYear.Text = String.Empty
            End If


            ' This loop picks the matching item among whatever entries CmbData has at this point;
            ' the list is rebuilt further down and the final selection is set again there.
            If _ib01List.KchuData IsNot Nothing Then
                For i As Integer = 0 To Me.CmbData.Items.Count - 1
                    If _ib01List.KchuData.Equals(Me.CmbData.Items(i)) Then
                        Me.CmbData.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                Me.CmbData.SelectedIndex = 0
            End If

            ' The session list is expected to hold entries such as "code : name". If the value is
            ' absent or of another type, AddRange throws and the Catch below reports the error.
            Dim SskCdListWithName As List(Of String) = TryCast(BRASession.GetAttribute("NCJ.IF_SskCdListWithName"), List(Of String))
            Me.cmbSskCdFrom.Items.Clear()
            Me.cmbSskCdTo.Items.Clear()
            Me.cmbSskCdFrom.Items.AddRange(SskCdListWithName.ToArray())
            Me.cmbSskCdTo.Items.AddRange(SskCdListWithName.ToArray())

            ' Selecting index 0 first means a stored code that matches no entry falls back to the
            ' first one. Each entry is cut at the first ':' and trimmed, so for "12000000 : name"
            ' the compared value is "12000000".
            If _ib01List.SskCdFrom IsNot Nothing Then
                Me.cmbSskCdFrom.SelectedIndex = 0
                For i As Integer = 0 To Me.cmbSskCdFrom.Items.Count - 1
                    Dim value As String = Me.cmbSskCdFrom.Items(i).ToString()
                    Dim arr As String() = value.Split(New [Char]() {":"c})
                    If _ib01List.SskCdFrom.Equals(NXpand.Util.NXStringUtil.Trim(arr(0))) Then
                        Me.cmbSskCdFrom.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                Me.cmbSskCdFrom.SelectedIndex = 0
            End If


            ' Uses the same matching and index-0 fallback as the lower bound, applied to the
            ' upper-bound combo.
            If _ib01List.SskCdTo IsNot Nothing Then
                Me.cmbSskCdTo.SelectedIndex = 0
                For i As Integer = 0 To Me.cmbSskCdTo.Items.Count - 1
                    Dim value As String = Me.cmbSskCdTo.Items(i).ToString()
                    Dim arr As String() = value.Split(New [Char]() {":"c})
                    If _ib01List.SskCdTo.Equals(NXpand.Util.NXStringUtil.Trim(arr(0))) Then
                        Me.cmbSskCdTo.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                Me.cmbSskCdTo.SelectedIndex = 0
            End If

            ' フォルダコンボボックスを設定する
            NichijouCommon.CreatePathComboBox(Me, Me.CmbPath)

            ' Stored paths are wrapped in backslashes, for example "\2019\", and combo items are
            ' bare names. Removing every backslash turns the example into "2019" before comparing.
            ' If no item matches, the selection made by CreatePathComboBox stays.
            If _ib01List.RelativePath IsNot Nothing Then
                Dim path As String = _ib01List.RelativePath
                path = path.Replace("\", "")
                For i As Integer = 0 To Me.CmbPath.Items.Count - 1
                    If path.Equals(Me.CmbPath.Items(i)) Then
                        Me.CmbPath.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                Me.CmbPath.SelectedIndex = 0
            End If

            If _ib01List.KeyWord IsNot Nothing Then
                ' Only the exact string " AND ", with its spaces, selects And; any other
                ' non-Nothing value selects Or.
                If " AND ".Equals(_ib01List.KeyWord) Then
                    Me.RdiAnd.Checked = True
                Else
                    Me.RdiOr.Checked = True
                End If
            Else
                Me.RdiAnd.Checked = True
            End If

            ' The checkbox is always checked on load; the stored TaishoKaikNenOnly value is not
            ' read back into it.
            Me.chkTaishoNenOnly.Checked = True

            ''#################################################################
            ''## 事業主名にフォーカス
            ''#################################################################
            Me.TxtName.Focus()

            ''#################################################################
            ''## 記帳データコンボボックスに0：無、1：有、2：全設定
            ''#################################################################
            Me.CmbData.Items.Clear()
            ' Each item begins with the flag digit. KchuData must equal an item's full text, such
            ' as "1：有", to be selected; otherwise SelectedItem matches nothing.
            Me.CmbData.Items.Add("0：無")
            Me.CmbData.Items.Add("1：有")
            Me.CmbData.Items.Add("2：全")
            Me.CmbData.SelectedItem = _ib01List.KchuData

        Catch ex As Exception
            ' The error is logged with a message id and then passed to the common handler, so an
            ' exception does not leave this handler.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
#End Region

#Region "Control Event Handler"
    Private Sub TxtYear_TextChanged(sender As Object, e As EventArgs) Handles TxtYear.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            Dim textBox As TextBox = DirectCast(sender, TextBox)

            ' CovertYear reformats the typed text. Assigning Text can raise this handler again
            ' when the converted text differs from what was typed.
            textBox.Text = DateTimeCommon.CovertYear(textBox.Text.ToString())

            '書式整形処理後の文字数がMaxLengthの場合、次のコントロールに移動する
            If textBox.Text.Length = textBox.MaxLength Then
                ' The arguments mean forward, tab stops only, nested controls and wrap around, so
                ' a full box moves focus to the next control in tab order.
                Me.SelectNextControl(textBox, True, True, True, True)
            End If

        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all these boxes: once the text reaches MaxLength, focus moves to the next
    ''' tab stop.
    ''' </summary>
    Private Sub Txt_TextChanged(sender As Object, e As EventArgs) Handles TxtName.TextChanged, TxtSskCdTo.TextChanged, TxtSskCdFrom.TextChanged,
        TxtNoFrom.TextChanged, TxtNoTo.TextChanged
        Dim textBox As TextBox = DirectCast(sender, TextBox)
        If textBox.Text.Length = textBox.MaxLength Then
            Me.SelectNextControl(textBox, True, True, True, True)
        End If
    End Sub

    Private Sub TxtNoFrom_Leave(sender As Object, e As EventArgs) Handles TxtNoFrom.Leave
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' A blank entry is left as it is; otherwise it is left-padded with zeros to 8
            ' characters, so "123" becomes "00000123". PadLeft does not shorten longer text.
            If String.IsNullOrEmpty(Me.TxtNoFrom.Text.Trim()) Then
            Else
                Me.TxtNoFrom.Text = Me.TxtNoFrom.Text.Trim().PadLeft(8, "0"c)
            End If
            ' The upper bound is always overwritten with the lower bound, even when it is blank,
            ' so one number entered alone searches for that number only.
            Me.TxtNoTo.Text = Me.TxtNoFrom.Text
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    Private Sub TxtNoTo_Leave(sender As Object, e As EventArgs) Handles TxtNoTo.Leave
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' A blank upper bound returns at once; Finally still writes the END log.
            If String.IsNullOrEmpty(Me.TxtNoTo.Text.Trim()) Then
                Exit Sub
            Else
                Me.TxtNoTo.Text = Me.TxtNoTo.Text.Trim().PadLeft(8, "0"c)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub TxtSskCdFrom_Leave(sender As Object, e As EventArgs) Handles TxtSskCdFrom.Leave
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            If String.IsNullOrEmpty(Me.TxtSskCdFrom.Text.Trim()) Then
            Else
                ' Codes are right-padded with '0', so "12" becomes "12000000", the lowest 8-digit
                ' code with that prefix. The upper box then receives the same value.
                Me.TxtSskCdFrom.Text = Me.TxtSskCdFrom.Text.Trim().PadRight(8, "0"c)
            End If
            Me.TxtSskCdTo.Text = Me.TxtSskCdFrom.Text
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub
    Private Sub TxtSskCdTo_Leave(sender As Object, e As EventArgs) Handles TxtSskCdTo.Leave
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            If String.IsNullOrEmpty(Me.TxtSskCdTo.Text.Trim()) Then
                Exit Sub
            Else
                ' The upper bound is right-padded with '9', so "12" becomes "12999999". Together
                ' with "12000000" from the lower box, the range covers every 8-digit code that
                ' starts with 12.
                Me.TxtSskCdTo.Text = Me.TxtSskCdTo.Text.Trim().PadRight(8, "9"c)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtYear.KeyPress, TxtSskCdTo.KeyPress, TxtSskCdFrom.KeyPress,
        TxtNoTo.KeyPress, TxtNoFrom.KeyPress

        ' Char.IsDigit accepts any Unicode decimal digit, so full-width digits also pass.
        ' Backspace is allowed so that text can be deleted.
        If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = ControlChars.Back Then
            '０～９、およびバックスペースであれば処理する
            e.Handled = False
        Else
            '上記以外は処理をしない
            e.Handled = True
        End If


    End Sub

    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ''#################################################################
            ''## カーソルを砂時計に設定
            ''#################################################################
            Me.Cursor = Cursors.WaitCursor

            ''#################################################################
            ''## フォーカスを遷移
            ''#################################################################
            Me.BtnEnter.Focus()

            ''#################################################################
            ''## 確定ボタンクリック時の項目チェック処理
            ''#################################################################
            Dim resCheck As Boolean = CheckOnBtnEnterClick()
            ' Focus moved to the button first so that the Leave handlers of the text boxes ran and
            ' padded their values before they are read below. A failed check restores the cursor
            ' and keeps the form open with the values unchanged.
            If resCheck = False Then
                ''#################################################################
                ''## カーソルを通常に設定
                ''#################################################################
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ''#################################################################
            ''## 画面の検索条件の値をメンバー変数に設定
            ''#################################################################
            _ib01List.JgynusiMei = Me.TxtName.Text
            If String.IsNullOrEmpty(TxtYear.Text.Trim()) Then
                _ib01List.KaikYear = Nothing
            Else
                ' The box accepts only digits, but CInt still throws on text too long for an
                ' Integer; the Catch reports that case.
                _ib01List.KaikYear = CInt(TxtYear.Text.Trim())
            End If

            ' The stored value is the whole item text, for example "2：全", which is the form Load
            ' expects when it selects the item again.
            _ib01List.KchuData = Me.CmbData.SelectedItem.ToString()
            _ib01List.KainNoFrom = Me.TxtNoFrom.Text
            _ib01List.KainNoTo = Me.TxtNoTo.Text

            ' The code bounds come from the combo boxes, not the text boxes. The part before the
            ' first ':' is trimmed, the same way Load matches entries.
            _ib01List.SskCdFrom = NXpand.Util.NXStringUtil.Trim(NXpand.Util.NXStringUtil.Trim(Me.cmbSskCdFrom.SelectedItem.ToString().Split(New [Char]() {":"c})(0)))
            _ib01List.SskCdTo = NXpand.Util.NXStringUtil.Trim(NXpand.Util.NXStringUtil.Trim(Me.cmbSskCdTo.SelectedItem.ToString().Split(New [Char]() {":"c})(0)))

            ' "すべて" means no folder filter, so it is stored as Nothing. Any other folder is
            ' wrapped in backslashes, the reverse of the stripping done in Load.
            If CmbPath.SelectedItem.Equals("すべて") Then
                _ib01List.RelativePath = Nothing
            Else
                _ib01List.RelativePath = "\" & CmbPath.SelectedItem.ToString() & "\"
            End If

            If Me.RdiAnd.Checked Then
                _ib01List.KeyWord = " AND "
            Else
                _ib01List.KeyWord = " OR "
            End If
            ' True marks that the conditions were confirmed rather than cancelled.
            _ib01List.ClickBtnFlg = True

            _ib01List.TaishoKaikNenOnly = Me.chkTaishoNenOnly.Checked

            ''#################################################################
            ''## 画面の検索条件の値をセッションに設定
            ''#################################################################
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)

            ''#################################################################
            ''## カーソルを通常に設定
            ''#################################################################
            Me.Cursor = Cursors.Default

            ''#################################################################
            ''## 本画面をクローズ
            ''#################################################################
            Me.Close()

        Catch ex As Exception
            ' The cursor is restored here as well, because an exception skips the normal restore
            ' before Close.
            Me.Cursor = Cursors.Default
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ''#################################################################
            ''## フォーカスを遷移
            ''#################################################################
            Me.BtnEsc.Focus()

            ''#################################################################
            ''## クリック時フラグに「False：クリックなし」を設定
            ''#################################################################
            _ib01List.ClickBtnFlg = False
            ''#################################################################
            ''## 画面の検索条件の値をセッションに設定
            ''#################################################################
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            ''#################################################################
            ''## 本画面をクローズ
            ''#################################################################
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

    Private Sub BtnF4_Click(sender As Object, e As EventArgs) Handles BtnF4.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ''#################################################################
            ''## 画面の検索条件の値をセッションに設定
            ''#################################################################

            Dim bakIB01List As IB01List = _ib01List

            ' Defaults come from InitIB01List. They are put into the session only so that
            ' IB01GForm_Load, which reads from the session, fills every control from them.
            Dim iB05C As New IB01FLayer("IB01C")
            _ib01List = iB05C.InitIB01List()
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            ' Running Load again also clears and refills the code and folder combos, rebuilds the
            ' data combo, and focuses the name box.
            IB01GForm_Load(Nothing, Nothing)

            ' The original object goes back to both the session and the field, so F4 changes only
            ' the controls. The stored conditions change only when the confirm button is clicked.
            BRASession.SetAttribute("NCJ.IF_IB01List", bakIB01List)
            _ib01List = bakIB01List
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

#End Region

#End Region

#Region "Method"
    Private Function CheckOnBtnEnterClick() As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")
            ' The name is trimmed before checking, so surrounding spaces do not affect the result.
            Dim trimJgyNusiMei As String = NXpand.Util.NXStringUtil.Trim(TxtName.Text)
            '==========================================
            '外字チェック 不適切文字が有る場合のエラーを返す
            '==========================================
            Dim Kyuji As Boolean = NXpand.Util.NXStringUtil.Contain(trimJgyNusiMei, 131072)
            ' When Contain reports a match, message AZM022E is shown, focus returns to the name
            ' box, and False keeps the dialog open.
            If Kyuji Then
                '外字が入力されています。
                BRAMsgBox.Show(Me, "AZM022E")
                TxtName.Focus()
                Return False
            End If
        Catch
            ' Exceptions are rethrown so that the caller's handler logs and reports them; this
            ' method only adds its own START and END log lines.
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
        ' Reached when the name passes the check; the caller then copies the controls into the
        ' conditions object.
        Return True
    End Function
#End Region

End Class
End Namespace
