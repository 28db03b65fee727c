' Reacts to edits on the AA01Form controls and checks the input before the form's data is
' registered. Change handlers set the shared _hasChanged flag and enable BtnEnter. The radio Click
' handlers compare the click with the _Current… fields. Outside _sinnkiFlg and _IsFormLoading,
' they scan _knjkmkList and _swkList for rows with certain FldSpcBunruiCd codes; when any are
' found they show AAM000E and switch back to the matching …2 radio. TxtJgynusiMei_YomiganaChanged
' appends newly captured reading text to TxtJgynusiKana, guarded by a marker file.
' CheckOnBtnTorokuClick returns False at the first rule that fails, and OpenTmpSdf and CloseTmpSdf
' must be called as a pair.
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player.BaseDlg
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Common.ControlUtil

Namespace Player
Partial Public Class AA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

#Region "---フィールド---"

#End Region 'フィールド

#Region "---イベント---"
    ''' <summary>
    ''' ユーザー操作で項目内容に変更がなされたときに発火する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub InputValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The method name is read by reflection so the START, END and error log entries carry this
        ' handler's name; every handler here uses the same Try/Catch/Finally logging shape.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' This handler only ever sets _hasChanged to True and turns BtnEnter on; it never
            ' clears either of them.
            _hasChanged = True
            Me.BtnEnter.Enabled = True

        Catch ex As Exception
            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    Private Sub ShohizeiRdoChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' BtnZeikuritsu is hidden only when both RdiTndshhizFlg1 and RdiJndshhizFlg1 are
            ' checked; any other combination, such as only one of them checked, leaves the button
            ' visible.
            If Me.RdiTndshhizFlg1.Checked AndAlso Me.RdiJndshhizFlg1.Checked Then
                Me.BtnZeikuritsu.Visible = False
            Else
                Me.BtnZeikuritsu.Visible = True
            End If

        Catch ex As Exception
            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' 事業主名(カナ)と事業主名(漢字)の振り仮名を同期する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtJgynusiMei_YomiganaChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtJgynusiMei.YomiganaChanged

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        ' The path is declared outside the Try so that Finally can still reach it after an
        ' exception.
        Dim CancelFlagFilePath As String = Nothing
        ' This is set only after this call has created the marker, so Finally never deletes a
        ' marker that belongs to an earlier call which made this call return early.
        Dim isFlagCreated As Boolean = False

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            '--------既に事業主名に同期警告が表示されている間は再描画を抑止--------
            CancelFlagFilePath = UserInfo.UserDirPath & "\SYS\CONF\Yomigana.err"
            ' While the marker exists, a nested YomiganaChanged returns at once. That Return still
            ' runs Finally, which leaves the file in place because isFlagCreated is still False.
            If IO.File.Exists(CancelFlagFilePath) Then
                Return
            End If
            '--------既に事業主名に同期警告が表示されている間は再描画を抑止--------

            '同期警告表示時、連続でダイアログが表示されてしまうバグを回避。
            IO.File.Create(CancelFlagFilePath).Close()
            ' From here on, Finally is responsible for removing the marker if anything below
            ' throws.
            isFlagCreated = True

            Dim newstr As String 'キャプチャ操作によって挿入された文字列
            Dim newKanastr As String 'キャプチャ操作によって挿入された文字列
            Dim newMeistr As String '必要なら事業主名(漢字)に同期する文字列
            Dim isYomiganaValid As Boolean '挿入された文字列の振り仮名が有効かどうか。
            ' _lastCaptured holds the full captured text as of the previous event, so only the
            ' newly added tail gets appended to the kana box.
            Dim lastCaptured_L As String = _lastCaptured
            Dim textCaptured As String = TxtJgynusiMei.TextCaptured
            ' For example, a _lastCaptured of "AB" and a TextCaptured of "ABC" give a newstr of
            ' "C". If TextCaptured is shorter than _lastCaptured, Substring throws, the Catch
            ' reports the error, and _lastCaptured keeps its old value.
            newstr = textCaptured.Substring(lastCaptured_L.Length)

            ' NXStringUtil.Consist with the &H400C mask decides whether newstr is accepted; when
            ' it is rejected, TxtJgynusiKana is left unchanged.
            isYomiganaValid = NXStringUtil.Consist(newstr, &H400C) '"～"も許可

            If isYomiganaValid Then

                newKanastr = TxtJgynusiKana.Text + newstr

                ' Appending can exceed the box limit. For example, with a MaxLength of 10, nine
                ' existing characters plus a three-character newstr make 12, so only the first 10
                ' are kept and the rest of newstr is dropped.
                If newKanastr.Length > TxtJgynusiKana.MaxLength Then
                    TxtJgynusiKana.Text = newKanastr.Substring(0, TxtJgynusiKana.MaxLength)
                Else
                    TxtJgynusiKana.Text = newKanastr
                End If

            End If

            ' This is updated whether or not newstr was accepted, so rejected text is not offered
            ' again on the next event.
            _lastCaptured = TxtJgynusiMei.TextCaptured

            ' The marker is removed on this success path. An exception after the Create is
            ' handled in Finally, which removes the file this call created.
            If IO.File.Exists(CancelFlagFilePath) Then
                IO.File.Delete(CancelFlagFilePath)
            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            ' The Exists test is needed because on the normal path the file has usually been
            ' deleted already.
            If isFlagCreated AndAlso IO.File.Exists(CancelFlagFilePath) Then
                IO.File.Delete(CancelFlagFilePath)
            End If

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    Private Sub RdiFdsnchntikngFlg1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiFdsnchntikngFlg1.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim FudousanShotokuGaku_ShiharaiNushi As Decimal = 0 '不動産所得額（支払主）
        Dim FudousanShotokuGaku_Uke As Decimal = 0 '不動産所得額（受取人）

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' This returns early when _CurrentRdiFdsnKngFlg already names this radio; this handler
            ' reads that field but never assigns it.
            If RdiFdsnchntikngFlg1.Name.Equals(_CurrentRdiFdsnKngFlg) Then
                Return
            End If
            '"開始残高入力"、若しくはフォーム読込中の動作なら、このアラートは出さない
            If Not _sinnkiFlg And Not _IsFormLoading Then

                '収入種類に不動産等が含まれている伝票がある場合、エラーアラートを表示する事で
                '変更を行わないようにする

                FudousanShotokuGaku_ShiharaiNushi = (From knjkmk As T002_knjkmk In _knjkmkList
                                                     Where (String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Chinryousen_Waribiki_ShiharaiNushi) Or
                                                            String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Sonota_ShiharaiNushi)) And
                                                           (knjkmk.GetFieldValue("FldTni") <= 3)).Sum(Function(knjkmk As T002_knjkmk) knjkmk.TaisyakuGk)

                ' The sum above adds TaisyakuGk over _knjkmkList rows with either of the two
                ' ShiharaiNushi codes, and this one adds ShrGk over rows with either of the two
                ' Uke codes. Both keep only rows with FldTni <= 3. For example, a row of 100 with
                ' FldTni 2 and a row of 500 with FldTni 4 give a total of 100.
                FudousanShotokuGaku_Uke = (From knjkmk As T002_knjkmk In _knjkmkList
                                           Where (String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Chinryousen_Waribiki_Uke) Or
                                                  String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Sonota_Uke)) And
                                                 (knjkmk.GetFieldValue("FldTni") <= 3)).Sum(Function(knjkmk As T002_knjkmk) knjkmk.ShrGk)

                ' Each T001_swk is paired with each of its ListKanjyoumkst rows, and the swk is
                ' kept once per row that matches any of the four codes with FldTni <= 3. A swk
                ' with two matching rows therefore appears twice, which does not matter because
                ' only Count is tested.
                Dim swkLstContainsSpcBunrui As List(Of T001_swk)
                If Me._swkList IsNot Nothing Then
                    swkLstContainsSpcBunrui = (From joinRow In (From swk As T001_swk In Me._swkList
                                                                 From knjkmk As T002_knjkmk In swk.ListKanjyoumkst
                                                                ) Where (String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Chinryousen_Waribiki_ShiharaiNushi) Or
                                                                         String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Sonota_ShiharaiNushi) Or
                                                                         String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Chinryousen_Waribiki_Uke) Or
                                                                         String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Sonota_Uke)) And
                                                                         (joinRow.knjkmk.GetFieldValue("FldTni") <= 3)).Select(Function(joinRow) joinRow.swk).ToList()
                Else
                    ' A null _swkList counts as having no matching entries, so only the two sums
                    ' can block the change.
                    swkLstContainsSpcBunrui = New List(Of T001_swk)
                End If

                ' Any matching entry or a positive sum blocks the change. Zero or negative sums
                ' alone do not: for example, sums of 0 and -50 with no matching entry let
                ' RdiFdsnchntikngFlg1 stay selected.
                If swkLstContainsSpcBunrui.Count > 0 OrElse
                        FudousanShotokuGaku_ShiharaiNushi > 0 OrElse
                            FudousanShotokuGaku_Uke > 0 Then

                    BRAMsgBox.Show(Me, "AAM000E")

                    '変更前の値に戻す
                    RdiFdsnchntikngFlg2.Checked = True
                    ' After the message, checking RdiFdsnchntikngFlg2 and moving focus to it puts
                    ' the selection back to the other radio.
                    RdiFdsnchntikngFlg2.Focus()
                End If
            End If


        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    Private Sub RdiNogykngFlg1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiNogykngFlg1.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim FudousanShotokuGaku_ShiharaiNushi As Decimal = 0 '不動産所得額（支払主）
        Dim FudousanShotokuGaku_Uke As Decimal = 0 '不動産所得額（受取人）

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' This uses the same guard and flow as the handler above, but only the two
            ' Nougyoushotoku codes are matched; the Fudousan variable names are reused for these
            ' sums.
            If RdiNogykngFlg1.Name.Equals(_CurrentRdiNogyKngFlg) Then
                Return
            End If
            '"開始残高入力"、若しくはフォーム読込中の動作なら、このアラートは出さない
            If Not _sinnkiFlg And Not _IsFormLoading Then

                '収入種類に不動産等が含まれている伝票がある場合、エラーアラートを表示する事で
                '変更を行わないようにする

                FudousanShotokuGaku_ShiharaiNushi = (From knjkmk As T002_knjkmk In _knjkmkList
                                                     Where (String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_ShiharaiNushi)) And
                                                           (knjkmk.GetFieldValue("FldTni") <= 3)).Sum(Function(knjkmk As T002_knjkmk) knjkmk.TaisyakuGk)

                ' This is the ShrGk total for the Uke-code rows; a positive value here or in the
                ' TaisyakuGk total above refuses the click.
                FudousanShotokuGaku_Uke = (From knjkmk As T002_knjkmk In _knjkmkList
                                           Where (String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_Uke)) And
                                                 (knjkmk.GetFieldValue("FldTni") <= 3)).Sum(Function(knjkmk As T002_knjkmk) knjkmk.ShrGk)

                Dim swkLstContainsSpcBunrui As List(Of T001_swk)
                If Me._swkList IsNot Nothing Then
                    swkLstContainsSpcBunrui = (From joinRow In (From swk As T001_swk In Me._swkList
                                                                 From knjkmk As T002_knjkmk In swk.ListKanjyoumkst
                                                                ) Where (String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_ShiharaiNushi) Or
                                                                         String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_Uke)) And
                                                                         (joinRow.knjkmk.GetFieldValue("FldTni") <= 3)).Select(Function(joinRow) joinRow.swk).ToList()
                Else
                    ' As above, a null _swkList means only the two sums decide.
                    swkLstContainsSpcBunrui = New List(Of T001_swk)
                End If

                If swkLstContainsSpcBunrui.Count > 0 OrElse
                        FudousanShotokuGaku_ShiharaiNushi > 0 OrElse
                            FudousanShotokuGaku_Uke > 0 Then

                    BRAMsgBox.Show(Me, "AAM000E")

                    '変更前の値に戻す
                    RdiNogykngFlg2.Checked = True
                    ' The refused click is undone by checking RdiNogykngFlg2 and giving it focus.
                    RdiNogykngFlg2.Focus()

                End If

            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    Private Sub RdiSzgenkaksnFlg1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiSzgenkaksnFlg1.Click

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim FudousanShotokuGaku_ShiharaiNushi As Decimal = 0 '不動産所得額（支払主）
        Dim FudousanShotokuGaku_Uke As Decimal = 0 '不動産所得額（受取人）

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ' Only this handler of the three also writes its _Current field, and it does so on
            ' success further down.
            If RdiSzgenkaksnFlg1.Name.Equals(_CurrentRdiSzgenkaksnFlg) Then
                Return
            End If

            '"開始残高入力"、若しくはフォーム読込中の動作なら、このアラートは出さない
            If Not _sinnkiFlg And Not _IsFormLoading Then

                '収入種類に不動産等が含まれている伝票がある場合、エラーアラートを表示する事で
                '変更を行わないようにする
                '※農業所得の変更により、生産緑地関連の特例の「可」フラグが変更された際にも
                'エラーアラートを表示するとの仕様

                FudousanShotokuGaku_ShiharaiNushi = (From knjkmk As T002_knjkmk In _knjkmkList
                                                     Where (String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_ShiharaiNushi)) And
                                                           (knjkmk.GetFieldValue("FldTni") <= 3)).Sum(Function(knjkmk As T002_knjkmk) knjkmk.TaisyakuGk)

                ' This uses the same two Nougyoushotoku codes as RdiNogykngFlg1_Click, so the same
                ' data refuses a change on either radio pair.
                FudousanShotokuGaku_Uke = (From knjkmk As T002_knjkmk In _knjkmkList
                                           Where (String.Equals(knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_Uke)) And
                                                 (knjkmk.GetFieldValue("FldTni") <= 3)).Sum(Function(knjkmk As T002_knjkmk) knjkmk.ShrGk)

                Dim swkLstContainsSpcBunrui As List(Of T001_swk)
                If Me._swkList IsNot Nothing Then
                    swkLstContainsSpcBunrui = (From joinRow In (From swk As T001_swk In Me._swkList
                                                                 From knjkmk As T002_knjkmk In swk.ListKanjyoumkst
                                                                ) Where (String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_ShiharaiNushi) Or
                                                                         String.Equals(joinRow.knjkmk.GetFieldValue("FldSpcBunruiCd"), SpcBunruiCd_Nougyoushotoku_Uke)) And
                                                                         (joinRow.knjkmk.GetFieldValue("FldTni") <= 3)).Select(Function(joinRow) joinRow.swk).ToList()
                Else
                    ' With no _swkList, only the two sums can refuse the click.
                    swkLstContainsSpcBunrui = New List(Of T001_swk)
                End If

                If swkLstContainsSpcBunrui.Count > 0 OrElse
                        FudousanShotokuGaku_ShiharaiNushi > 0 OrElse
                            FudousanShotokuGaku_Uke > 0 Then

                    BRAMsgBox.Show(Me, "AAM000E")

                    '変更前の値に戻す
                    RdiSzgenkaksnFlg2.Checked = True
                    ' A refused click leaves _CurrentRdiSzgenkaksnFlg as it was and puts the
                    ' selection back on RdiSzgenkaksnFlg2.
                    RdiSzgenkaksnFlg2.Focus()
                Else
                    ' Only a click that passes the check is recorded. Later clicks on
                    ' RdiSzgenkaksnFlg1 then return at the guard above until something else
                    ' changes _CurrentRdiSzgenkaksnFlg.
                    _CurrentRdiSzgenkaksnFlg = RdiSzgenkaksnFlg1.Name
                End If

            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    Private Sub RdiTndshhizKbn1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiTndshhizKbn1.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' When _sinnkiFlg is set, choosing RdiTndshhizKbn1 also checks RdiJndshhizKbn1, so the
            ' two groups start out matching. Otherwise the second group is left to the user.
            If _sinnkiFlg = True Then
                RdiJndshhizKbn1.Checked = True
            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    Private Sub RdiTndshhizKbn2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiTndshhizKbn2.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' This mirrors the Kbn2 choice into RdiJndshhizKbn2 in the same way, and again only
            ' when _sinnkiFlg is set.
            If _sinnkiFlg = True Then
                RdiJndshhizKbn2.Checked = True
            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    Private Sub RdiJndshhizKbn1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiJndshhizKbn1.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Under _sinnkiFlg, choosing RdiJndshhizKbn1 while RdiTndshhizKbn1 is not checked
            ' shows AAM007W. It is only a message, so the choice is kept.
            If _sinnkiFlg = True AndAlso RdiTndshhizKbn1.Checked = False Then
                BRAMsgBox.Show(Me, "AAM007W")
            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub

    Private Sub RdiJndshhizKbn2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RdiJndshhizKbn2.Click
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' This is the same warning for the Kbn2 pair: RdiJndshhizKbn2 is chosen while
            ' RdiTndshhizKbn2 is not checked.
            If _sinnkiFlg = True AndAlso RdiTndshhizKbn2.Checked = False Then
                BRAMsgBox.Show(Me, "AAM007W")
            End If

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try
    End Sub
#End Region 'イベント

#Region "---メソッド---"

    ''' <summary>
    ''' チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTorokuClick() As Boolean

        ' ret stays False unless every check below passes; each failing check returns False right
        ' after its message.
        Dim ret As Boolean
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The checks use the trimmed text; the TxtJgynusiMei box itself is not rewritten.
            Dim jigyousu_name As String = NXStringUtil.Trim(TxtJgynusiMei.Text)
            ' SelectedIndex is -1 when nothing is chosen, which never equals 8, so the index-8
            ' check below is then skipped.
            Dim gyoushu As Integer = CmbGysh.SelectedIndex

            ' szgenkaksn is True when RdiSzgenkaksnFlg2 is checked; together with CmbGysh at index
            ' 8, this leads to AAM016E.
            Dim szgenkaksn As Boolean = RdiSzgenkaksnFlg2.Checked

            ' 入力チェック
            If jigyousu_name.Length = 0 Then
                BRAMsgBox.Show(Me, "AZM000E", "事業主名")
                Return False
            End If

            ' 生産緑地関連の特例が｢否｣、かつ「生産緑地」の場合はエラーとする
            If gyoushu = 8 Then
                ' 切迫：8,生産緑地（則第三〇条第二号）
                If szgenkaksn Then
                    ' 生産緑地関連の特例：1：否、事業主名
                    BRAMsgBox.Show(Me, "AAM016E")

                    Return False
                End If
            End If

            ' NXStringUtil.Contain with the &H20000 mask is applied to both TxtJgynusiMei and
            ' TxtJgyshoMei; a hit shows AZM022E and moves focus to that box.
            Dim Contains As Boolean = NXStringUtil.Contain(jigyousu_name, &H20000)
            If Contains Then
                BRAMsgBox.Show(Me, "AZM022E")
                TxtJgynusiMei.Focus()
                Return False
            End If

            Dim JgyshoMei As String = NXStringUtil.Trim(TxtJgyshoMei.Text)

            Contains = NXStringUtil.Contain(JgyshoMei, &H20000)
            If Contains Then
                BRAMsgBox.Show(Me, "AZM022E")
                TxtJgyshoMei.Focus()
                Return False
            End If

            Dim kainNo As String = NXStringUtil.Trim(TxtKainNo.Text)
            ' An empty or 8-character number is left alone, and any other length is zero-padded on
            ' the left: for example, "123" becomes "00000123". Nine or more characters stay
            ' unchanged because PadLeft never shortens, and this step never fails the check.
            If kainNo.Length = 0 Or kainNo.Length = 8 Then
                'NOP
            Else
                TxtKainNo.Text = kainNo.PadLeft(8, "0"c)
            End If

            ' The year is checked in order on the trimmed text. Empty gives AZM000E, below
            ' NCJConst.NCJ_NENDO gives AAM001E, above "2050" gives AAM002E, and above NCJ_NENDO +
            ' 1 asks AAM003W.
            Dim kaikNend As String = NXStringUtil.Trim(TxtKaikNend.Text)

            ' 入力チェック
            If kaikNend.Length = 0 Then
                BRAMsgBox.Show(Me, "AZM000E", "会計年")
                Return False

            ElseIf kaikNend.CompareTo(NCJConst.NCJ_NENDO) < 0 Then
                BRAMsgBox.Show(Me, "AAM001E", "対象年度")
                Return False

            ElseIf kaikNend.CompareTo("2050") > 0 Then
                BRAMsgBox.Show(Me, "AAM002E", "対象年度")
                Return False

            ElseIf kaikNend.CompareTo(CStr(CInt(NCJConst.NCJ_NENDO) + 1)) > 0 AndAlso kaikNend.CompareTo("2050") <= 0 Then
                ' These are string comparisons; for example, "2051".CompareTo("2050") is positive,
                ' so 2051 is already stopped by AAM002E before this branch. Any answer to AAM003W
                ' other than Yes returns False.
                Dim result As DialogResult = BRAMsgBox.Show(Me, "AAM003W")

                If result <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If

            End If

            ' Outside _sinnkiFlg, once _swkListCount holds any entries, the year must still equal
            ' the stored _kaikNend. For example, existing entries with a changed year give
            ' AAM005E.
            If Me._sinnkiFlg = False AndAlso _swkListCount.Count > 0 AndAlso kaikNend.Equals(Me._kaikNend) = False Then

                BRAMsgBox.Show(Me, "AAM005E")
                Return False
            End If

            ret = True

        Catch ex As Exception

            ' The exception is rethrown unchanged, so the caller's handler reports it and no value
            ' is returned; Finally still writes METHOD_END.
            Throw

        Finally
            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

        Return ret

    End Function


#End Region 'メソッド

    Private Sub TxtJgynusiKana_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtJgynusiKana.GotFocus

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' The kana box uses the window colour only while it has focus, and
            ' TxtJgynusiKana_LostFocus sets it back to SystemColors.Control.
            Me.TxtJgynusiKana.BackColor = SystemColors.Window

        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub

    Private Sub TxtJgynusiKana_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtJgynusiKana.LostFocus

        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Me.TxtJgynusiKana.BackColor = SystemColors.Control
        Catch ex As Exception

            '例外ログ
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

            'Common.Player.BRAExceptionHandler.Executeに例外を渡すと、BRA側でログ出力＆メッセージ出力の制御を行います。
            'ユーザー向けメッセージは、Common.Player.BRAExceptionHandlerクラスを参照してください。
            BRAExceptionHandler.Execute(Me, ex)
        Finally

            'ログ
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

        End Try

    End Sub


    ''' <summary>
    ''' テンプレートSDFファイルの切り替え起動（現在接続している）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OpenTmpSdf()
        ' 接続先SDFファイルパス取得
        _connStr = UserInfo.SdfFilePath

        '現在の状態をコピー
        '開く前にCloseしておく
        _connState = DBConnection.GetConnectionState
        ' The current path and connection state are saved in _connStr and _connState before
        ' closing, and CloseTmpSdf restores both, so the two must be paired. Calling OpenTmpSdf
        ' twice in a row would save the template path as the one to restore.
        DBConnection.CloseDB()

        '接続先SDFファイルパス設定
        'テンプレート用SDFファイル
        UserInfo.SdfFilePath = _xmlList.TemplateFilePath
    End Sub

    ''' <summary>
    ''' テンプレートSDFファイルの終了
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CloseTmpSdf()
        '事前にテンプレートSDFファイルをCLOSE
        DBConnection.CloseDB()

        ' 接続先SDFファイル復元
        UserInfo.SdfFilePath = _connStr

        'OpenTmpSDFで、CloseしていたDBを元に戻す
        If _connState = ConnectionState.Open Then
            ' GetConnection is called only when the saved state was Open, so a connection that was
            ' closed before OpenTmpSdf stays closed.
            DBConnection.GetConnection()
        End If

    End Sub

End Class
End Namespace
