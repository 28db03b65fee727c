' Shows a list of journal records taken from the session in a MultiRow grid, lets the user delete
' the selected rows, and can reload the list. Load reads the plan record, the code list and the
' record list from BRASession, then queries the account master and the records for the plan's
' accounting period through NichijouCommonFLayer. F10 deletes the selected rows through DeleteSwk,
' using the account list that Load filled, and then enables F11. F11 reloads the list through
' IP00CommonPLayer, using flags read from the session. Enter and Esc both close the form, but they
' clean up different session keys.
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports System.Text.RegularExpressions
Imports GrapeCity.Win.MultiRow

Namespace Player
    Public Class IP02Form

        ''' <summary>
        ''' The logger is tagged with this class's name, found by reflection, so every log entry
        ''' from this form carries IP02Form.
        ''' </summary>
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        Private _khnjhTbl As T000_khnjh = New T000_khnjh    '勘定科目計画テーブル
        Private _jfkswkList As List(Of JfkswkList)         '自分の中に持ち、起動されたフォームを使えるようにしておく
        Private _knjkmkList As List(Of T002_knjkmk)       '勘定科目マスター
        Private _t006CodeRecordList As List(Of T006_cd)     'コードマスター情報
        ''' <summary>
        ''' This is a reused buffer. It is cleared before and after each delete, so it holds keys
        ''' only while DeleteSwk runs.
        ''' </summary>
        Private _deleteSwkList As New List(Of T001_swk)     '削除データ用リスト
        Private _all_swklist As List(Of T001_swk)

        Public Sub New()
            InitializeComponent()
            AddHandler BtnF1.Click, AddressOf BtnF1_Click
        End Sub

        ''' <summary>
        ''' フォームが立ち上がった時の処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub IP02Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")
                '初期表示設定
                TblJfkSelectList.ViewMode = ViewMode.ListBox

                ' These values come from session keys that the caller sets. If a key is absent,
                ' CType yields Nothing, and the next member access throws into the generic catch.
                _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                _t006CodeRecordList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
                _jfkswkList = CType(BRASession.GetAttribute("NCJ.IF_swkSysSkjDataList"), List(Of JfkswkList))

                Dim nichijoucommonflayer As New NichijouCommonFLayer
                _knjkmkList = nichijoucommonflayer.SearchKnjkmkList(_khnjhTbl.Gysh_kbn, _khnjhTbl.Fdsnchntikng_flg, _khnjhTbl.Nogykng_flg, _khnjhTbl.Szgenkaksn_flg, "IP02")
                ' Kaikkknstr_date and Kaikkknend_date are Nullable; calling .Value on an empty one
                ' throws InvalidOperationException.
                _all_swklist = nichijoucommonflayer.SearchSwkList(_khnjhTbl.Kaikkknstr_date.Value, _khnjhTbl.Kaikkknend_date.Value, "IP02")

                '表に値をセットするサブルーチンに取得したデータを渡す
                SetTblJfkSelectList(_jfkswkList)

                ' F11 starts disabled, and only a confirmed delete enables it.
                BtnF11.Enabled = False

                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)

            Catch ex As BRASystemException
                ' A BRASystemException goes straight to the handler. Every other exception is
                ' logged with its code first.
                BRAExceptionHandler.Execute(Me, ex)
            Catch ex As System.Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 確定ボタンの処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub BtnEnter_Click(sender As System.Object, e As System.EventArgs) Handles BtnEnter.Click
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Enter removes only the list key. It leaves the two check flags in place and does
                ' not set IF_CloseKbn, unlike Esc.
                BRASession.RemoveAttribute("NCJ.IF_swkSysSkjDataList")

                Me.Close()

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 閉じるボタンの処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub BtEsc_Click(sender As System.Object, e As System.EventArgs) Handles BtEsc.Click

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                BRASession.RemoveAttribute("NCJ.IF_swkSysSkjDataList")
                BRASession.RemoveAttribute("NCJ.IF_chkDateFlg")
                BRASession.RemoveAttribute("NCJ.IF_chkShhzKbnFlg")

                ' Esc sets IF_CloseKbn to True, which Enter never does, so the caller can tell how
                ' the form was closed.
                BRASession.SetAttribute("NCJ.IF_CloseKbn", True)

                Me.Close()
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' C勘定日誌の表示の処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">発生したイベント</param> 
        Private Sub BtnF11_Click(sender As System.Object, e As System.EventArgs) Handles BtnF11.Click

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim _IP00CommonPLayer As New IP00CommonPLayer()
            ' Nothing assigned to a Boolean is False, so both flags start out False.
            Dim _chk_KaikkknDate As Boolean = Nothing
            Dim _chk_ShhzKbn_Flg As Boolean = Nothing
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The plan record is read again from the session instead of reusing the copy from
                ' Load.
                _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                ' If a flag key is missing, CType(Nothing, Boolean) yields False, so a missing
                ' flag reads the same as an unchecked one.
                _chk_KaikkknDate = CType(BRASession.GetAttribute("NCJ.IF_chkDateFlg"), Boolean)
                _chk_ShhzKbn_Flg = CType(BRASession.GetAttribute("NCJ.IF_chkShhzKbnFlg"), Boolean)

                Dim _C_NkjsswkList As List(Of JfkswkList) = _IP00CommonPLayer.GetIP00SwkDataList(_chk_KaikkknDate, _chk_ShhzKbn_Flg, "IP02")

                ' With zero results, F10 is disabled, the grid is emptied and F11 stays enabled so
                ' the user can try again.
                If _C_NkjsswkList.Count = 0 Then
                    'データが0件の場合
                    'キー情報を全てクリア
                    BtnF10.Enabled = False
                    TblJfkSelectList.Rows.Clear()
                Else
                    BtnF10.Enabled = True
                    ' After a successful reload, F11 stays off until the next delete enables it.
                    BtnF11.Enabled = False

                    SetTblJfkSelectList(_C_NkjsswkList)
                End If

                Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)

            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' 削除の処理
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub BtnF10_Click(sender As System.Object, e As System.EventArgs) Handles BtnF10.Click

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' Nothing changes unless the confirmation dialog returns Yes.
                Dim answer As DialogResult = BRAMsgBox.Show(Me, "AZM019I")

                If answer = System.Windows.Forms.DialogResult.Yes Then

                    Dim jfkSwk As T001_swk

                    Dim _delList As New List(Of T001_swk)

                    _deleteSwkList.Clear()

                    ' Each selected row's Tag must hold a T001_swk. Fourteen key and amount fields
                    ' are copied into a new object, so selecting 3 rows sends 3 fresh records to
                    ' DeleteSwk. With no selection, an empty list is passed.
                    For i As Integer = 0 To TblJfkSelectList.SelectedRows.Count - 1
                        jfkSwk = New T001_swk
                        jfkSwk.Kaik_nend = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Kaik_nend
                        jfkSwk.Dnpy_main_no = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Dnpy_main_no
                        jfkSwk.Dnpy_sub_no = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Dnpy_sub_no
                        jfkSwk.Denp_date = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Denp_date
                        jfkSwk.Krkt_kmk_cd = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Krkt_kmk_cd
                        jfkSwk.Krkt_hj_kmk_cd = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Krkt_hj_kmk_cd
                        jfkSwk.Krkt_kmk_kngk = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Krkt_kmk_kngk
                        jfkSwk.Kskt_kmk_cd = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Kskt_kmk_cd
                        jfkSwk.Kskt_hj_kmk_cd = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Kskt_hj_kmk_cd
                        jfkSwk.Kskt_kmk_kngk = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Kskt_kmk_kngk
                        jfkSwk.Tky_mei = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Tky_mei
                        jfkSwk.Fti_jh_kbn = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Fti_jh_kbn
                        jfkSwk.Krkt_z_kbn = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Krkt_z_kbn
                        jfkSwk.Kskt_z_kbn = CType(TblJfkSelectList.SelectedRows(i).Tag, T001_swk).Kskt_z_kbn

                        _deleteSwkList.Add(jfkSwk)

                    Next

                    Dim nichijoucommonflayer As New NichijouCommonFLayer

                    ' The stored records are deleted before the grid rows are removed. If
                    ' DeleteSwk throws, the grid keeps the rows and the catch reports the error,
                    ' and the buffer is cleared at the start of the next delete.
                    nichijoucommonflayer.DeleteSwk(_deleteSwkList, _knjkmkList)
                    _deleteSwkList.Clear()

                    ' Selected rows are removed from the grid only when MultiRow reports that the
                    ' action can run on this grid.
                    If EditingActions.DeleteSelectedRows.CanExecute(TblJfkSelectList) Then
                        EditingActions.DeleteSelectedRows.Execute(TblJfkSelectList)
                    End If

                    ' Once the last row is gone, F10 is disabled so the user cannot delete from an
                    ' empty list.
                    If TblJfkSelectList.Rows.Count = 0 Then
                        'データが0件の場合
                        'キー情報を全てクリア
                        BtnF10.Enabled = False
                        TblJfkSelectList.Rows.Clear()
                    Else
                        BtnF10.Enabled = True
                    End If

                    ' Every confirmed delete enables F11, even when rows remain, so the list can
                    ' be reloaded.
                    BtnF11.Enabled = True

                    ' The context menu is rebuilt here and after every button or grid change
                    ' elsewhere in this form.
                    Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)

                End If
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                BRAExceptionHandler.Execute(Me, ex)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' フォーカス移動の時に呼ばれる
        ''' </summary>
        ''' <param name="sender">イベント発生元</param>
        ''' <param name="e">発生したイベント</param>
        Private Sub TblJfkSelectList_CellEnter(sender As Object, e As CellEventArgs) Handles TblJfkSelectList.CellEnter
            ' Each move into a cell rebuilds the context menu from the form's current state.
            Me.ContextMenuStrip = BRACommonPlayer.GetContextMenu(Me)
        End Sub

        ''' <summary>
        ''' 検索項目テキスト作成処理
        ''' </summary>
        ''' <param name="objectString"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SakujoKeigen(objectString As String) As String
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                ' The character class holds a single character, so every occurrence of 軽 is
                ' removed. For example, "軽減軽" becomes "減". A Nothing input makes Regex.Replace
                ' throw ArgumentNullException, which is rethrown after the end log.
                Return Regex.Replace(objectString, String.Format("[{0}]", "軽"), "")

            Catch ex As System.Exception
                Throw ex
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

    End Class

End Namespace
