' Handles the form's function keys: Esc closes the form, F4 opens the FH01 selection screen, F8
' adds a summary dictionary record, and F9 opens FG01 to pick a summary. F4, F8 and F9 read the
' debit and credit account and auxiliary codes from the first row of TblMenuNyryList. Before
' inserting, F8 runs CheckOnBtnTekiyoSetteiClick, which uses isRealKmk to test each filled side
' against the account master and then rejects a summary already stored with the same codes. Values
' go to and from FH01 and FG01 through named BRASession attributes that are set before the modal
' dialog opens and read after it closes.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Nichijou.Player
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BI02Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    Protected WithEvents TxtMenuMonth As Common.NumberText
    Protected WithEvents Label8 As Label
    Protected WithEvents TxtMenuYear As Common.NumberText
    Protected WithEvents Label9 As Label

#Region "フィールド"
    ''' <summary>
    ''' Logger named after the declaring class; the methods below write METHOD_START and METHOD_END
    ''' with it, and the handlers also write error logs under ZZM499E.
    ''' </summary>
    Dim _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
    ''' <summary>グループID</summary>
    Private _groupId(10) As Integer
    ''' <summary>仮受金区分</summary>
    Private _krKbn(2) As Integer
    ''' <summary>仮払金区分</summary>
    Private _ksKbn(2) As Integer
    ''' <summary>最トップフラグ</summary>
    Private _topGamenflg As Boolean = True
#End Region

    ''' <summary>
    ''' Keeps the caller-supplied tax category codes in a field of the form once the designer
    ''' controls exist.
    ''' </summary>
    Public Sub New(available税区分CodeCollection As IEnumerable(Of Common.ZeikubunCode))
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _available税区分CodeCollection = available税区分CodeCollection
        '呼出元から引き渡された税区分コード一覧を格納
    End Sub

    ''' <summary>
    ''' Esc:終了ボタン処理を行います。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BI02Form_ClickBtnEsc(sender As Object, e As EventArgs) Handles Me.ClickBtnEsc
        ' The method name comes from reflection so that each log line names this handler.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")
            ' _topGamenflg starts True, so by default Esc closes the form at once. When the flag
            ' is False, the user must answer Yes to BIM001I, and any other answer leaves the form
            ' open.
            If _topGamenflg = False Then
                Dim dr As DialogResult = BRAMsgBox.Show(Me, "BIM001I")
                If dr = DialogResult.Yes Then
                    'F終了処理
                    Me.Close()
                End If
            Else
                'F終了処理
                Me.Close()
            End If
        Catch ex As Exception
            '例外が発生した時の処理
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E")
            ' Errors are logged and then shown through the common handler instead of escaping the
            ' event.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 適用設定の入力チェック処理です。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckOnBtnTekiyoSetteiClick() As Boolean
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim NCJFlayer As NichijouCommonFLayer
        Dim NCJPlayer As New NichijouCommonPLayer
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            ' Loads the BB01 summary dictionary entries; the duplicate search below runs over this
            ' in-memory list.
            NCJFlayer = New NichijouCommonFLayer()
            Dim tkyjrTbl As List(Of T004_tkyjr) '摘要辞書
            tkyjrTbl = NCJFlayer.GetTkyjr("BB01")

            'ラベル本体高地コードを保存。以降でラベル高地コードの逆引きをしない。
            Dim kariKmkCd As String = If(CType(TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value, String), "")
            Dim kariHjoKmkCd As String = If(CType(TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value, String), "")
            'ラベル本体高地コードを保存。以降でラベル高地コードの逆引きをしない。

            Dim tekiyoNm As String = Trim(TxtSummary.Text)
            Dim kasiKmkCd As String = If(CType(TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value, String), "")
            Dim kasiHjoKmkCd As String = If(CType(TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value, String), "")

            ' A side is checked only when its account code is filled, first through CheckOnHKCd
            ' and then against the account master. Checking stops at the first failure and returns
            ' False.
            If "".Equals(kariKmkCd) = False Then
                If NCJPlayer.CheckOnHKCd(Me, kariKmkCd, kariHjoKmkCd, "借方補助科目コード", "1") = False Then
                    Return False
                End If
                If isRealKmk(kariKmkCd, kariHjoKmkCd, "借方科目コード", 1) = False Then
                    Return False
                End If
            End If

            If "".Equals(kasiKmkCd) = False Then
                If NCJPlayer.CheckOnHKCd(Me, kasiKmkCd, kasiHjoKmkCd, "貸方補助科目コード", "1") = False Then
                    Return False
                End If
                If isRealKmk(kasiKmkCd, kasiHjoKmkCd, "貸方科目コード", 1) = False Then
                    Return False
                End If
            End If

            '借方科目と貸方科目が同じ科目の場合、エラーメッセージを表示します。
            If "".Equals(kariKmkCd) = False AndAlso kariKmkCd.Equals(kasiKmkCd) AndAlso kariHjoKmkCd.Equals(kasiHjoKmkCd) Then
                ' The test needs a non-empty debit code, so two empty sides pass. For example,
                ' debit 100/01 against credit 100/01 fails here, while 100/01 against 100/02
                ' passes.
                BRAMsgBox.Show(Me, "AZM031E", "1")
                Return False
            End If
            '摘要辞書から摘要、各種コードが一致するデータを抽出し、一致データの有無で合否判定する。
            '逐一摘要データをしぼっていき、最後まで残ったデータがあれば否判定を行う。

            Dim sibnTkyjr = tkyjrTbl.Where(Function(tkyj) _
                                                 tkyj.Tky_mei = tekiyoNm _
                                                 )

            ' Narrows the summary matches one field at a time. A filled code must match exactly.
            ' An empty code matches only records whose field is Nothing or blank, so a dictionary
            ' row that has a code never matches an entry that leaves it empty. Main codes in the
            ' records are compared untrimmed, while auxiliary codes are trimmed before the blank
            ' test.
            Dim boriTkyjr As List(Of T004_tkyjr) 'boriTkyjr=摘要データ
            boriTkyjr = sibnTkyjr.ToList
            If "".Equals(kariKmkCd) = False Then
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                                  tkyj.Krkt_kmk_cd = kariKmkCd)
                boriTkyjr = TempTkyjr.ToList
            Else
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                    tkyj.Krkt_kmk_cd Is Nothing OrElse _
                                    tkyj.Krkt_kmk_cd = "")
                boriTkyjr = TempTkyjr.ToList
            End If

            If "".Equals(kariHjoKmkCd) = False Then
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                                 tkyj.Krkt_hj_kmk_cd = kariHjoKmkCd)
                boriTkyjr = TempTkyjr.ToList
            Else
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                    tkyj.Krkt_hj_kmk_cd Is Nothing OrElse _
                                    Trim(tkyj.Krkt_hj_kmk_cd) = "")
                boriTkyjr = TempTkyjr.ToList
            End If

            If "".Equals(kasiKmkCd) = False Then
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                                 tkyj.Kskt_kmk_cd = kasiKmkCd)
                boriTkyjr = TempTkyjr.ToList
            Else
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                    tkyj.Kskt_kmk_cd Is Nothing OrElse _
                                    tkyj.Kskt_kmk_cd = "")
                boriTkyjr = TempTkyjr.ToList
            End If

            If "".Equals(kasiHjoKmkCd) = False Then
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                                 tkyj.Kskt_hj_kmk_cd = kasiHjoKmkCd)
                boriTkyjr = TempTkyjr.ToList
            Else
                Dim TempTkyjr = boriTkyjr.Where(Function(tkyj) _
                                    tkyj.Kskt_hj_kmk_cd Is Nothing OrElse _
                                    Trim(tkyj.Kskt_hj_kmk_cd) = "")
                boriTkyjr = TempTkyjr.ToList
            End If

            ' Example: summary Rent, debit 6100 with no auxiliary, credit 1110 with auxiliary 01.
            ' A record Rent/6100/Nothing/1110/01 survives every step and triggers AZM014W. A
            ' record Rent/6100/05/1110/01 drops out at the debit auxiliary step, so it does not
            ' block registration.
            If boriTkyjr.Count > 0 Then
                BRAMsgBox.Show(Me, "AZM014W")
                Return False
            End If

            ' True means each filled side passed both checks, the two sides differ, and no
            ' identical dictionary entry exists.
            Return True


        Catch
            ' Rethrowing keeps the original stack. Finally still logs the end, and the calling
            ' handler reports the error.
            Throw
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Function
    ''' <summary>nullや空文字列を空文字に統一するロジック</summary>
    ''' <param name="objectString"></param>
    ''' <returns>スペースを取り除き、NULL値を空文字に置き換えた文字列</returns>
    ''' <remarks></remarks>
    Private Function ConverNullToEmpty(objectString As Object) As String
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            ' Nothing maps to an empty string. Any other value goes through CStr and Trim, so a
            ' cell holding only spaces also yields an empty string.
            If objectString Is Nothing Then
                Return ""
            End If

            Return Trim(CStr(objectString))

        Catch ex As Exception
            Throw ex
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' 科目マスタに存在する科目かを判定します。
    ''' </summary>
    ''' <param name="kmkCd">科目コード</param>
    ''' <param name="hjkmkCd">補助科目コード</param>
    ''' <param name="errStr">errorメッセージ用文字列（対象となる科目コードの名称）</param>
    ''' <param name="gyoSu">errorメッセージ用行数</param>
    ''' <returns>科目マスタに存在する場合True,存在しない場合False</returns>
    ''' <remarks></remarks>
    Private Function isRealKmk(kmkCd As String, hjkmkCd As String, errStr As String, gyoSu As Integer) As Boolean
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            '科目マスタから科目コードと補助科目コードが一致するデータを抽出する。
            Dim BoriTempTbl As List(Of T002_knjkmk)

            ' An empty auxiliary code matches only master rows whose auxiliary is Nothing or blank. A
            ' code that exists in the master only with auxiliaries is rejected here.
            If "".Equals(hjkmkCd) Then
                BoriTempTbl = _knjkmkTbl.Where(Function(kmk) _
                               kmk.Kmk_cd = kmkCd AndAlso _
                               (kmk.Hj_kmk_cd Is Nothing OrElse _
                                Trim(kmk.Hj_kmk_cd) = "")).ToList
            Else
                ' With an auxiliary code, both codes must match the master exactly. Master values
                ' are not trimmed on this branch, so padding in the master gives no match.
                BoriTempTbl = _knjkmkTbl.Where(Function(kmk) _
                               kmk.Kmk_cd = kmkCd AndAlso _
                               kmk.Hj_kmk_cd = hjkmkCd).ToList
            End If

            '科目マスタに該当データのない場合、エラー
            If BoriTempTbl.Count = 0 Then
                ' The message gets the field name and row number passed by the caller, so the user
                ' sees which side failed.
                BRAMsgBox.Show(Me, "AZM029E", errStr, gyoSu)
                Return False
            End If

            Return True
        Catch
            Throw
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Function

    ''' <summary>
    ''' F4:事例選択処理を行います。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BI02Form_ClickBtnF4(sender As Object, e As EventArgs) Handles Me.ClickBtnF4
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            BtnF4.Focus()

            Dim NCJFlayer As New Flayer.NichijouCommonFLayer()
            Dim Player As New NichijouCommonPLayer()
            '=== ↓修正追加↓　2012/01/17　クーポン番号 130030 ============================
            '事例仕訳辞書を取得後、セッションに仕訳辞書テーブルをセット
            Dim swkjrTbl As List(Of T003_swkjr) '事例仕訳辞書

            ' The BB01 example journal dictionary goes into the session before validation. The
            ' session therefore holds it even when the check below fails and FH01 never opens.
            swkjrTbl = NCJFlayer.GetSwkjr("BB01")
            BRASession.SetAttribute("NCJ.NCJ_IF_SwkjrTbl", swkjrTbl)

            ' When the check fails, Exit Try skips building the list and opening FH01; Finally
            ' still logs the end.
            If CheckOnBtnJireiSetteiClick() = False Then
                Exit Try
            End If


            ' A fresh list replaces the dictionary reference, so the list handed to FH01 holds
            ' exactly one record built from the current entry row.
            swkjrTbl = New List(Of T003_swkjr)
            '事例選択画面(FH01)のSWKリストに値が渡されます。
            'SWKリストのT003_swkjrにチェック条件にあてはまったレコードのデータが1レコードずつかえされます。
            'FH01ではこれをList(T003_swkjr)に格納し、FH01終了時にBI02にかえされます。

            Dim temp_swkjr As New T003_swkjr 'Listに格納する前の一時的格納場所
            '借方税区分
            Dim krkt_z_kbn = TryCast(TblMenuNyryList.Rows(0).Cells("LbcKkrktZKbn").Value, DisplayItem(Of ZeikubunCode))
            '=== ↑修正追加↑　2012/06/18　クーポン番号 132286 ============================
            If DisplayItemExtensions.IsEmpty(krkt_z_kbn) = False Then
                ' The tax category is set only when a non-empty display item is selected;
                ' otherwise the record's field keeps its default.
                temp_swkjr.Krkt_z_kbn = CType(krkt_z_kbn.Value.IDNumber, Byte?)
            End If
            ' These codes and the summary come from EditedFormattedValue, whereas the validation
            ' and F8 read Value. ConverNullToEmpty turns Nothing into an empty string and trims
            ' everything else.
            temp_swkjr.Krkt_kmk_cd = ConverNullToEmpty(TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").EditedFormattedValue)
            temp_swkjr.Krkt_hj_kmk_cd = ConverNullToEmpty(TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").EditedFormattedValue)
            '摘要名を設定
            temp_swkjr.Tky_mei = ConverNullToEmpty(TblMenuNyryList.Rows(0).Cells("LbcSummary").EditedFormattedValue)
            '貸方税区分
            Dim kskt_z_kbn = TryCast(TblMenuNyryList.Rows(0).Cells("LbcKsktZKbn").Value, DisplayItem(Of ZeikubunCode))
            If DisplayItemExtensions.IsEmpty(kskt_z_kbn) = False Then
                temp_swkjr.Kskt_z_kbn = CType(kskt_z_kbn.Value.IDNumber, Byte?)
            End If
            temp_swkjr.Kskt_kmk_cd = ConverNullToEmpty(TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").EditedFormattedValue)
            temp_swkjr.Kskt_hj_kmk_cd = ConverNullToEmpty(TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").EditedFormattedValue)
            swkjrTbl.Add(temp_swkjr)

            ' This one-record list, together with the value 1 under NCJ.IF_SwkKbn, forms the
            ' session input set for FH01 before it opens.
            BRASession.SetAttribute("NCJ.IF_FH01SwkList", swkjrTbl)

            BRASession.SetAttribute("NCJ.IF_SwkKbn", 1)

            '=== ↑修正追加↑　2012/01/17　クーポン番号 130030 ============================


            ''事例選択処理
            Using frm As New FH01Form
                ' The dialog runs modally inside Using, so the form is disposed as soon as it
                ' closes.
                frm.ShowDialog()
            End Using

        Catch ex As BRASystemException
            ' BRASystemException goes straight to the common handler with no error log entry.
            ' Other exceptions are logged with ZZM499E first.
            BRAExceptionHandler.Execute(Me, ex)

        Catch ex As Exception
            '例外が発生した時の処理
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F8:確定ボタン処理を行います。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BI02Form_ClickBtnF8(sender As Object, e As EventArgs) Handles Me.ClickBtnF8
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            Dim NCJPlayer As New NichijouCommonPLayer()
            ' IsStringSurrogate checks the raw summary text. When it returns True, the message is
            ' shown and the handler leaves, and Finally still logs the end.
            Dim result As Boolean = NCJPlayer.IsStringSurrogate(TxtSummary.Text)
            '外字存在チェック
            If result = True Then
                BRAMsgBox.Show(Me, "AZM022E")
                Exit Sub
                '内部でBRAMsgBox.Showが呼ばれる
            End If

            ' Validation runs before the confirmation, so the user is asked to confirm only an
            ' entry that passed every check.
            If CheckOnBtnTekiyoSetteiClick() = False Then
                Exit Try
            End If

            If BRAMsgBox.Show(Me, "AZM036I") <> DialogResult.Yes Then
                Exit Try
            End If

            '摘要辞書インサートレコード作成
            Dim tkyjr_rec As New T004_tkyjr

            ' Trim returns an empty string for Nothing, so empty cells are stored as empty
            ' strings. The duplicate check treats these the same as Nothing.
            tkyjr_rec.Tky_mei = Trim(TxtSummary.Text)
            tkyjr_rec.Krkt_kmk_cd = Trim(CType(TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value, String))
            tkyjr_rec.Krkt_hj_kmk_cd = Trim(CType(TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value, String))
            tkyjr_rec.Kskt_kmk_cd = Trim(CType(TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value, String))
            tkyjr_rec.Kskt_hj_kmk_cd = Trim(CType(TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value, String))
            ' The record carries the ID of the signed-in user.
            tkyjr_rec.Sishksnusr_mei = UserInfo.UserId
            ' The insert is made under BI02, while the dictionary read for validation uses BB01.
            Dim NCJFlayer As New NichijouCommonFLayer
            '摘要辞書登録
            NCJFlayer.InsertTkyjr("BI02", tkyjr_rec)

        Catch ex As BRASystemException
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            '例外が発生した時の処理
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' F9:再利用ボタン処理を行います。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BI02Form_ClickBtnF9(sender As Object, e As EventArgs) Handles Me.ClickBtnF9
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name
        Dim TransitionForm As FG01Form
        Dim TempSummary As String
        Dim KarikmkCd As String
        Dim KarihjkmkCd As String
        Dim KasikmkCd As String
        Dim KasihjkmkCd As String
        ' The selection form is created before Try so that Finally can dispose it whatever happens
        ' inside.
        TransitionForm = New FG01Form

        Try
            _logger.WriteInfoLog(MethodName, "METHOD_START")

            ' CType leaves these codes as Nothing when a cell is empty. They pass to FG01
            ' unchanged through the session keys below.
            KarikmkCd = CType(TblMenuNyryList.Rows(0).Cells("CmcKrktKmkCd").Value, String)
            KarihjkmkCd = CType(TblMenuNyryList.Rows(0).Cells("LbcKrktHjKmkCd").Value, String)

            KasikmkCd = CType(TblMenuNyryList.Rows(0).Cells("CmcKsktKmkCd").Value, String)
            KasihjkmkCd = CType(TblMenuNyryList.Rows(0).Cells("LbcKsktHjKmkCd").Value, String)

            ''選択画面遷移時の伝えたい値をセットする
            BRASession.SetAttribute("NCJ.IF_KrktKmkCode", KarikmkCd)
            BRASession.SetAttribute("NCJ.IF_KrktHjoKmkCode", KarihjkmkCd)
            BRASession.SetAttribute("NCJ.IF_KsktKmkCode", KasikmkCd)
            BRASession.SetAttribute("NCJ.IF_KsktHjoKmkCode", KasihjkmkCd)

            ''画面遷移
            TransitionForm.ShowDialog()

            '選択画面から渡された値をセットする
            TempSummary = DirectCast(BRASession.GetAttribute("NCJ.NCJ_IF_TkYo"), String)

            '読み取った値が""でなければ、そのまま摘要に値をセットする。
            If TempSummary <> "" Then
                ' With strings, <> treats Nothing as equal to an empty string, so when FG01 leaves
                ' no summary the field keeps its text. Otherwise the text is replaced and the
                ' caret moves to its end. DirectCast throws if the attribute holds a value that is
                ' not a String.
                TxtSummary.Text = TempSummary
                TxtSummary.SelectionStart = TempSummary.Length
            End If

            'セッションの値を削除する
            BRASession.RemoveAttribute("NCJ.NCJ_IF_TkYo")
        Catch ex As Exception
            '例外が発生した時の処理
            _logger.WriteErrorLog(MethodName, ex, "ZZM499E")
            ' If an error occurs before the removal, NCJ.NCJ_IF_TkYo stays in the session for the
            ' next read.
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(MethodName, "METHOD_END")
            ' Disposal comes after the end log in Finally, so FG01 is released even when reading
            ' the session fails.
            TransitionForm.Dispose()

        End Try

    End Sub

End Class
End Namespace 'Cylelix.BRA.Nichijou.Player
