' Lets the user edit a set of search conditions kept in an IB01List object stored in BRASession
' under "NCJ.IF_IB01List". Load fetches that object and copies each field into the controls. The
' Enter button copies the control values back, sets ClickBtnFlg to True and stores the object
' again. The Esc button stores it with ClickBtnFlg False and leaves the other fields unchanged. F4
' resets the controls by putting a freshly initialised list in the session, re-running Load, and
' then restoring the original object. The radio buttons decide whether the key combo and value box
' are usable, and several text boxes move focus on when they are full.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Public Class IB03Form

    ''' <summary>
    ''' Program ID passed to IB01FLayer when the data-access object is built.
    ''' </summary>
    Private Const CON_PGID As String = "IB03"   'プログラムID
    ''' <summary>
    ''' The logger is named from the declaring type through reflection, so every entry carries this
    ''' class's name without a hard-coded string.
    ''' </summary>
    Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' Supplies the code lists used to fill the two combos, and the initialised IB01List that F4
    ''' uses for its reset.
    ''' </summary>
    Private _fLayer As New IB01FLayer(CON_PGID)
    ''' <summary>
    ''' Shared condition object. Load sets it before anything else touches it, Enter and Esc change
    ''' it and write it back, and F4 swaps it out for a moment and then restores it.
    ''' </summary>
    Private _ib01List As IB01List
    ''' <summary>
    ''' SDFファイル共通処理Iに対するデータアクセスを行うオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private _sdfComFlayer As New SdfFileCommonFLayer()

    ''' <summary>
    ''' Form_Load
    ''' </summary>
    ''' <param name="sender"/>
    ''' <param name="e"/>
    ''' <remarks></remarks>
    Private Sub IB03Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Taken through reflection so the start, end and error log entries name this handler.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Every later step reads from this object, so it has to be fetched first; DirectCast
            ' throws if the stored value is not an IB01List.
            _ib01List = DirectCast(BRASession.GetAttribute("NCJ.IF_IB01List"), IB01List)

            ' In_cd is trimmed in place so that the string comparisons further down match stored
            ' values without padding, e.g. "5 " becomes "5".
            Dim result As List(Of T006_cd) = _fLayer.GetCdListByCdKbn("020")
            For Each cd As T006_cd In result
                cd.In_cd = cd.In_cd.Trim
            Next
            Dim kgyresult As List(Of T006_cd) = _fLayer.GetCdListByCdKbn("019")
            For Each cd As T006_cd In kgyresult
                cd.In_cd = cd.In_cd.Trim
            Next

            ' SiteRadio 1 selects the begins-with button and 2 the contains button; 0 and any
            ' other value fall to the All button.
            Select Case _ib01List.SiteRadio
                Case 1
                    RdiSiteBegin.Select()
                Case 2
                    RdiSiteFukumu.Select()
                Case Else
                    RdiSiteAll.Select()
            End Select
            ' Called directly so the combo and value box are enabled or cleared to match the
            ' selected button; the handler only reads Checked, so the Nothing arguments are not
            ' used.
            RdiSite_Click(Nothing, Nothing)

            ' Assigning TxtKaikNen.Text raises TxtKaikNen_TextChanged, so the stored year is
            ' passed through CovertYear as it is shown.
            If _ib01List.KaikYear Is Nothing Then
                Me.TxtKaikNen.Text = ""
            Else
                Me.TxtKaikNen.Text = CStr(_ib01List.KaikYear)
            End If

            ' Display and value members are set before DataSource so the binding uses them from
            ' the start.
            Me.CmbGysh.DisplayMember = "out_cd"
            Me.CmbGysh.ValueMember = "in_cd"
            Me.CmbGysh.DataSource = result

            ' Gysh is turned into a decimal string through CByte and CStr, e.g. 3 gives "3", and
            ' compared with the trimmed In_cd. result is indexed directly because the combo items
            ' are that same list in the same order. If nothing matches, index 0 stays selected.
            If _ib01List.Gysh IsNot Nothing Then
                Me.CmbGysh.SelectedIndex = 0
                For index As Integer = 0 To Me.CmbGysh.Items.Count - 1
                    If result(index).In_cd.Equals(CStr(CByte(_ib01List.Gysh))) Then
                        Me.CmbGysh.SelectedIndex = index
                        Exit For
                    End If
                Next
            Else
                Me.CmbGysh.SelectedIndex = 0
            End If

            Me.CmbKgy.DisplayMember = "out_cd"
            Me.CmbKgy.ValueMember = "in_cd"
            Me.CmbKgy.DataSource = kgyresult

            ' Same search as for Gysh, except that Kgy is already a string and is compared as it
            ' is.
            If Not _ib01List.Kgy Is Nothing Then
                Me.CmbKgy.SelectedIndex = 0
                For index As Integer = 0 To Me.CmbKgy.Items.Count - 1
                    If kgyresult(index).In_cd.Equals(_ib01List.Kgy) Then
                        Me.CmbKgy.SelectedIndex = index
                        Exit For
                    End If
                Next
            Else
                Me.CmbKgy.SelectedIndex = 0
            End If

            ' The stored text is set as the selected item. Index 0 is used only when the combo has
            ' entries, because All mode clears the list in RdiSite_Click.
            If _ib01List.SiteCombo IsNot Nothing Then
                Me.CmbSiteKey.SelectedItem = _ib01List.SiteCombo
            ElseIf Me.CmbSiteKey.Items.Count > 0 Then
                Me.CmbSiteKey.SelectedIndex = 0
            End If

            ' Nothing maps to an empty box here and in the two number boxes below.
            If _ib01List.SiteValue IsNot Nothing Then
                Me.TxtSiteValue.Text = _ib01List.SiteValue
            Else
                Me.TxtSiteValue.Text = String.Empty
            End If

            If Not _ib01List.SishdnpyNoFrom Is Nothing Then
                Me.txtDnpyNoFrom.Text = CStr(_ib01List.SishdnpyNoFrom)
            Else
                Me.txtDnpyNoFrom.Text = String.Empty
            End If

            If Not _ib01List.SishdnpyNoTo Is Nothing Then
                Me.txtDnpyNoTo.Text = CStr(_ib01List.SishdnpyNoTo)
            Else
                Me.txtDnpyNoTo.Text = String.Empty
            End If

            ' Enter saves the path wrapped in backslashes, e.g. "\abc\". The backslashes are
            ' removed before matching, so "abc" is found among the combo items. If there is no
            ' match, the helper's own selection is kept.
            NichijouCommon.CreatePathComboBox(Me, Me.CmbPath)
            If _ib01List.RelativePath IsNot Nothing Then
                Dim path As String = _ib01List.RelativePath.Replace("\", String.Empty)
                For index As Integer = 0 To Me.CmbPath.Items.Count - 1
                    If path.Equals(Me.CmbPath.Items(index)) Then
                        Me.CmbPath.SelectedIndex = index
                        Exit For
                    End If
                Next
            End If

            ' With no stored value, the check box defaults to checked.
            If _ib01List.TaishoKaikNenOnly Is Nothing Then
                Me.chkTaishoNenOnly.Checked = True
            Else
                Me.chkTaishoNenOnly.Checked = CBool(_ib01List.TaishoKaikNenOnly)
            End If

        Catch ex As Exception
            ' Every handler follows this pattern: it logs the error with its message code and
            ' passes it to BRAExceptionHandler, and Finally writes the end log whether or not an
            ' error occurred.
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [Click]ラジオボタン　全て、始まる、含む
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RdiSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdiSiteAll.Click, RdiSiteBegin.Click, RdiSiteFukumu.Click
        ' Shared by all three radio buttons, and also called from Load with Nothing arguments.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' All mode removes the combo entries and empties the value box. Enter therefore saves
            ' an empty SiteValue and leaves the stored SiteCombo as it was.
            If Me.RdiSiteAll.Checked = True Then
                Me.CmbSiteKey.Items.Clear()
                Me.CmbSiteKey.Enabled = False
                Me.TxtSiteValue.Text = ""
                Me.TxtSiteValue.Enabled = False

            Else
                Me.CmbSiteKey.Enabled = True
                ' The two fixed entries are added only when the list is empty, so switching
                ' between begins-with and contains keeps the current selection.
                If Me.CmbSiteKey.Items.Count = 0 Then
                    Me.CmbSiteKey.Items.Add("会員番号")
                    Me.CmbSiteKey.Items.Add("事業主名")
                    Me.CmbSiteKey.SelectedIndex = 0
                End If
                Me.TxtSiteValue.Enabled = True
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [TextChanged]文字列チェンジ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtKaikNen_TextChanged(sender As Object, e As EventArgs) Handles TxtKaikNen.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim txb As TextBox = DirectCast(sender, TextBox)
            ' The text is converted on every change. Setting Text inside this handler raises the
            ' event again until the conversion returns the same text, because assigning an
            ' unchanged value raises no TextChanged.
            TxtKaikNen.Text = DateTimeCommon.CovertYear(TxtKaikNen.Text.ToString())
            ' Once the length reaches MaxLength, focus moves to the next control in tab order,
            ' wrapping at the end.
            If txb.Text.Length = txb.MaxLength Then
                MyBase.SelectNextControl(txb, True, True, True, True)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [TextChanged]文字列チェンジ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txt_TextChanged(sender As Object, e As EventArgs) Handles TxtSiteValue.TextChanged
        ' Same auto-advance as the year box, but without logging.
        Dim txb As TextBox = DirectCast(sender, TextBox)
        If txb.Text.Length = txb.MaxLength Then
            MyBase.SelectNextControl(txb, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' [ボタン　半角/全角]クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnF2_Click(sender As Object, e As EventArgs) Handles BtnF2.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' The IME mode flips between Hiragana and Alpha only while the value box is the active
            ' control; otherwise nothing happens.
            If Me.ActiveControl Is Me.TxtSiteValue Then
                If TxtSiteValue.ImeMode = ImeMode.Hiragana Then
                    TxtSiteValue.ImeMode = ImeMode.Alpha
                Else
                    TxtSiteValue.ImeMode = ImeMode.Hiragana
                End If
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [ボタン　確定]クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEnter_Click(sender As Object, e As EventArgs) Handles BtnEnter.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            'カーソル待機アイコン
            Me.Cursor = Cursors.WaitCursor
            ' The combo text is saved only in begin and contains modes. In All mode the combo is
            ' empty, so the earlier SiteCombo is kept.
            If Me.RdiSiteAll.Checked = True Then
                _ib01List.SiteRadio = 0
            ElseIf Me.RdiSiteBegin.Checked = True Then
                _ib01List.SiteRadio = 1
                _ib01List.SiteCombo = Me.CmbSiteKey.SelectedItem.ToString
            Else
                _ib01List.SiteRadio = 2
                _ib01List.SiteCombo = Me.CmbSiteKey.SelectedItem.ToString
            End If
            _ib01List.SiteValue = Me.TxtSiteValue.Text

            ' A blank year is saved as Nothing. Text that CInt cannot convert throws, and the
            ' Catch below then leaves the form open.
            If String.IsNullOrEmpty(Me.TxtKaikNen.Text.Trim) Then
                _ib01List.KaikYear = Nothing
            Else
                _ib01List.KaikYear = CInt(Me.TxtKaikNen.Text.Trim)
            End If
            ' SelectedValue is the In_cd string of the chosen item, converted back to a byte, e.g.
            ' "3" becomes 3.
            _ib01List.Gysh = CByte(Me.CmbGysh.SelectedValue)
            _ib01List.Kgy = Me.CmbKgy.SelectedValue.ToString
            ' Marks the conditions as confirmed; Esc sets this flag to False instead.
            _ib01List.ClickBtnFlg = True

            ' The "すべて" entry means no path filter. Any other entry is wrapped in backslashes,
            ' e.g. "abc" becomes "\abc\", which Load strips again.
            If Me.CmbPath.SelectedItem.Equals("すべて") Then
                _ib01List.RelativePath = Nothing
            Else
                _ib01List.RelativePath = "\" & Me.CmbPath.SelectedItem.ToString & "\"
            End If
            ' A missing end of the range takes the value of the other end. For example, From ""
            ' and To "120" give 120 to 120, and if both are blank, both become Nothing.
            If Me.txtDnpyNoFrom.Text.Length > 0 Then
                _ib01List.SishdnpyNoFrom = CInt(Me.txtDnpyNoFrom.Text)
            Else
                If Me.txtDnpyNoTo.Text.Length = 0 Then
                    _ib01List.SishdnpyNoFrom = Nothing
                Else
                    _ib01List.SishdnpyNoFrom = CInt(Me.txtDnpyNoTo.Text)
                End If
            End If
            If Me.txtDnpyNoTo.Text.Length > 0 Then
                _ib01List.SishdnpyNoTo = CInt(Me.txtDnpyNoTo.Text)
            Else
                If Me.txtDnpyNoFrom.Text.Length = 0 Then
                    _ib01List.SishdnpyNoTo = Nothing
                Else
                    _ib01List.SishdnpyNoTo = CInt(Me.txtDnpyNoFrom.Text)
                End If
            End If
            ' Swaps the ends so that From is not greater than To, e.g. 300 and 100 become 100 and
            ' 300.
            If _ib01List.SishdnpyNoFrom IsNot Nothing Then
                If _ib01List.SishdnpyNoTo IsNot Nothing Then
                    If _ib01List.SishdnpyNoFrom > _ib01List.SishdnpyNoTo Then
                        Dim temp As Integer? = _ib01List.SishdnpyNoFrom
                        _ib01List.SishdnpyNoFrom = _ib01List.SishdnpyNoTo
                        _ib01List.SishdnpyNoTo = temp
                    End If
                End If
            End If
            _ib01List.TaishoKaikNenOnly = Me.chkTaishoNenOnly.Checked
            ' Writes the updated object back under the same key that Load read from, before the
            ' form closes.
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            'カーソル待機アイコン停止
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            ' The cursor is reset here as well because an exception skips the reset before Close.
            Me.Cursor = Cursors.Default
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [ボタン　閉じる]クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnEsc_Click(sender As Object, e As EventArgs) Handles BtnEsc.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' No control values are copied; only the flag changes before the object is stored
            ' again.
            _ib01List.ClickBtnFlg = False
            BRASession.SetAttribute("NCJ.IF_IB01List", _ib01List)
            Me.Close()
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [フォーカス　全選択]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtDateSelectAll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtKaikNen.Click, TxtKaikNen.GotFocus
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Acts on ActiveControl rather than the sender, so whichever text box has focus gets
            ' its whole text selected.
            If TypeOf Me.ActiveControl Is TextBox Then
                TryCast(Me.ActiveControl, TextBox).SelectAll()
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [KeyPress]テキストボックスに入力できる文字に0~9とBackspaceのみ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtDnpyNoFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDnpyNoFrom.KeyPress
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' Only digits and Backspace are passed through; setting Handled to True drops any
            ' other key.
            If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [KeyPress]テキストボックスに入力できる文字に0~9とBackspaceのみ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtDnpyNoTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDnpyNoTo.KeyPress
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            ' Same digit-and-Backspace filter as for the From box.
            If Char.IsDigit(e.KeyChar) OrElse e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [Click]初期化ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnF4_Click(sender As Object, e As EventArgs) Handles BtnF4.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Keeps a reference to the current object so it can be restored after Load has run on
            ' the initial one.
            Dim tmp As IB01List = _ib01List
            'セッションデータ初期化
            BRASession.SetAttribute("NCJ.IF_IB01List", _fLayer.InitIB01List())

            ' Load reads the initial list from the session and fills every control with its
            ' defaults, rebinding both combos and refilling the path combo.
            IB03Form_Load(Nothing, Nothing)

            'セッションデータ設定
            BRASession.SetAttribute("NCJ.IF_IB01List", tmp)
            _ib01List = tmp
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' [TextChanged]文字列チェンジ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtDnpyNoFrom_TextChanged(sender As Object, e As EventArgs) Handles txtDnpyNoFrom.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim txb As TextBox = DirectCast(sender, TextBox)
            ' Same auto-advance as the other text boxes, applied to the From number.
            If txb.Text.Length = txb.MaxLength Then
                MyBase.SelectNextControl(txb, True, True, True, True)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' [TextChanged]文字列チェンジ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtDnpyNoTo_TextChanged(sender As Object, e As EventArgs) Handles txtDnpyNoTo.TextChanged
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            Dim txb As TextBox = DirectCast(sender, TextBox)
            ' Same auto-advance, applied to the To number.
            If txb.Text.Length = txb.MaxLength Then
                MyBase.SelectNextControl(txb, True, True, True, True)
            End If
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The caption is changed after InitializeComponent because the check box exists only once that
    ''' call has returned; a fixed label is put in front of the designer text.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        chkTaishoNenOnly.Text = "ブルーリターンＡ 2019 " & chkTaishoNenOnly.Text

    End Sub
End Class
End Namespace
