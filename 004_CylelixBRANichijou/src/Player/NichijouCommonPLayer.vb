Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Imports Hitachi.Cocktail.NXpand.Util

Imports GrapeCity.Win.MultiRow


Namespace Player

    ''' <summary>
    ''' 日計表Playerクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class NichijouCommonPLayer
        'ログ出力クラス生成
        Private _logger As BRA.Common.Common.BRALogger = New BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)


        ''' <summary>
        ''' 文字列にサロゲート文字が含まれているかチェックする
        ''' </summary>
        ''' <remarks></remarks>
        Public Function IsStringSurrogate(ByVal value As String) As Boolean
            ' メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                ' メソッド開始をログに出力する
                _logger.WriteInfoLog(methodName,
                    "METHOD_START", Nothing, Nothing)

                If value Is Nothing OrElse value = "" Then
                    Return False
                End If

                Return NXStringUtil.Contain(value, &H20000)
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName,
                    "METHOD_END", Nothing, Nothing)
            End Try
        End Function


        ''' <summary>
        ''' <para>処理名：ロック済科目データの取得</para>
        ''' <para>【引数】</para>
        ''' <para>formId:FormId</para>
        ''' </summary>
        ''' <param name="form">Form</param>
        ''' <remarks></remarks>
        Public Sub GetSwkLockKnjkmk(
            ByVal form As System.Windows.Forms.Form,
            ByVal formId As String)
            '   メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim flayer As NichijouCommonFLayer
            Dim view As NCJCommonView
            Dim nyryklockMode As Integer
            Dim result As DialogResult
            Try
                flayer = New NichijouCommonFLayer

                '入力区分モード取得    
                If BRASession.GetAttribute("NCJ.IF_NyryklockMode") Is Nothing Then
                    Dim dataNyryklock As BRA.Common.Common.T009_nyryklock = flayer.GetNyrykLock(formId)
                    If dataNyryklock.Nyryklock_flg = True Then
                        result = BRAMsgBox.Show(form, "AZM003I")
                        If result = DialogResult.Yes Then
                            nyryklockMode = 1        'ロックありモード
                        Else
                            nyryklockMode = 0        '閲覧専用モード
                        End If
                    Else
                        nyryklockMode = 2
                    End If
                Else
                    nyryklockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
                End If
                '   入力区分モード取得

                view = flayer.GetNichijouCommonView(formId, nyryklockMode)

                'Session設定
                BRASession.SetAttribute("NCJ.IF_KhnjhTbl", view.KhnjhTbl)
                BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", view.KnjkmkList)
                BRASession.SetAttribute("NCJ.IF_SwkTbl", view.SwkList)
                BRASession.SetAttribute("NCJ.IF_NyryklockTbl", view.NyryklockTbl)
                BRASession.SetAttribute("NCJ.IF_NyryklockMode", nyryklockMode)
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' <para>処理名：期間内ロック済科目データの取得</para>
        ''' <para>【引数】</para>
        ''' <para>formId:FormId</para>
        ''' <para>stkkFrom:集計期間(From)</para>
        ''' <para>stkkTo:集計期間(To)</para>
        ''' <para>ksnFlg: フラグ</para>
        ''' </summary>
        ''' <param name="form">Form</param>
        ''' <remarks></remarks>
        Public Sub GetSwkLockKnjkmkKikan(
            ByVal form As System.Windows.Forms.Form,
            ByVal formId As String,
            ByVal stkkFrom As Date,
            ByVal stkkTo As Date,
            ByVal ksnFlg As Integer)

            '   メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim flayer As NichijouCommonFLayer
            Dim view As NCJCommonView
            Dim nyryklockMode As Integer
            Dim result As DialogResult
            Dim tmpkhnjh As T000_khnjh

            Try

                flayer = New NichijouCommonFLayer
                '入力区分モード取得    
                If BRASession.GetAttribute("NCJ.IF_NyryklockMode") Is Nothing Then
                    Dim dataNyryklock As BRA.Common.Common.T009_nyryklock = flayer.GetNyrykLock(formId)

                    If dataNyryklock.Nyryklock_flg = True Then
                        result = BRAMsgBox.Show(form, "AZM003I")
                        If result = DialogResult.Yes Then
                            nyryklockMode = 1        'ロックありモード
                        Else
                            nyryklockMode = 0        '閲覧専用モード
                        End If
                    Else
                        nyryklockMode = 2

                    End If
                Else
                    nyryklockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
                End If
                '   入力区分モード取得

                '初期表示
                If BRASession.GetAttribute("NCJ.IF_ShokiHyoji") Is Nothing Then

                    tmpkhnjh = flayer.GetKhnjh(formId)

                    stkkFrom = tmpkhnjh.Kaiszndksete_date
                    stkkTo = tmpkhnjh.Kaikkknend_date
                    ksnFlg = 1

                End If

                view = flayer.GetNichijouCommonViewKikan(formId, nyryklockMode, stkkFrom, stkkTo, ksnFlg)

                'Session設定
                BRASession.SetAttribute("NCJ.IF_KhnjhTbl", view.KhnjhTbl)
                BRASession.SetAttribute("NCJ.IF_KnjkmkTbl", view.KnjkmkList)
                BRASession.SetAttribute("NCJ.IF_SwkTbl", view.SwkList)
                BRASession.SetAttribute("NCJ.IF_NyryklockTbl", view.NyryklockTbl)
                BRASession.SetAttribute("NCJ.IF_NyryklockMode", nyryklockMode)
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' <para>処理名：期間内仕訳データの取得</para>
        ''' <para>【引数】</para>
        ''' <para>formId:FormId</para>
        ''' <para>stkkFrom:集計期間(From)</para>
        ''' <para>stkkTo:集計期間(To)</para>
        ''' <para>ksnFlg: フラグ</para>
        ''' </summary>
        ''' <param name="form">Form</param>
        ''' <remarks></remarks>
        Public Sub GetSwkKikan(
            ByVal form As System.Windows.Forms.Form,
            ByVal formId As String,
            ByVal stkkFrom As Date,
            ByVal stkkTo As Date,
            ByVal ksnFlg As Integer)

            '   メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim flayer As NichijouCommonFLayer
            Dim view As NCJCommonView
            Dim nyryklockMode As Integer

            Try

                flayer = New NichijouCommonFLayer

                '入力区分モード取得    
                nyryklockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)
                '   入力区分モード取得

                view = flayer.GetNichijouCommonViewKikan(formId, nyryklockMode, stkkFrom, stkkTo, ksnFlg)

                'Session設定
                BRASession.SetAttribute("NCJ.IF_SwkTbl_BeforeKian", view.SwkList)
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Sub

        ''' <summary>
        ''' <para>処理名：補助科目必須チェック</para>
        ''' <para>補助科目を使用する科目で補助科目が未指定の場合、エラーとする</para>
        ''' </summary>
        Public Function CheckOnHKCd(ByVal form As Form, ByVal kmkCd As String, ByVal hjkmkCd As String, ByVal message As String, ByVal errKasyo As String) As Boolean
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim knjkmk As List(Of T002_knjkmk)
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                SetCheckedKmk(kmkCd, hjkmkCd)

                '科目の中に存在するなら
                Dim knjkmks As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                knjkmk = knjkmks.Where(
                Function(k) (
                    k.Kmk_cd = kmkCd AndAlso k.Hj_kmk_cd = "   "
                    )).ToList
                If knjkmk.Count = 0 Then  '科目データなし
                    Return True
                End If

                '補助科目有無区分が「1」で、且つ補助科目が指定されていない場合
                'エラー
                If knjkmk(0).Hj_kmk_umu_kbn = 1 AndAlso
                        "".Equals(hjkmkCd) Then
                    If "BA01".Equals(form.Name.Substring(0, 4)) Then
                        BRAMsgBox.Show(form, "AZM001E", message, errKasyo)
                    Else
                        BRAMsgBox.Show(form, "AZM041E", message, errKasyo)
                    End If
                    Return False
                End If

                Return True
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' <para>処理名：課税取引（課税売上等）集計対象/非対象判定処理</para>
        ''' <para>【引数】</para>
        ''' <para>（１）伝票日付：伝票日付を設定</para>
        ''' <para>（２）科目CD：科目コードを設定</para>
        ''' <para>（３）補助科目コード：補助科目コードを設定</para>
        ''' <para>【戻り値】　集計対象or非対象(True=集計対象/False=集計対象外)</para>
        ''' </summary>
        ''' <remarks></remarks>
        Public Function HanteiZeiKbnCheckTaisho(ByVal denpDate As Date, ByVal kmkCd As String, ByVal hjkmkCd As String) As Boolean
            '   メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim tndshhiz_flg As Boolean
            Dim tndshhiz_kbn As Integer
            Dim znDmst As T002_knjkmk
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim khnjTbl As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
                '科目     Session取得 IF_KnjkmkTbl
                Dim knjkmkMstList As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                '対象期間内の場合
                If (denpDate >= khnjTbl.Kaiszndksete_date AndAlso
                   denpDate <= khnjTbl.Kaikkknend_date) Then
                    tndshhiz_flg = khnjTbl.Tndshhiz_flg
                    tndshhiz_kbn = khnjTbl.Tndshhiz_kbn
                ElseIf denpDate > khnjTbl.Kaikkknend_date Then
                    tndshhiz_flg = khnjTbl.Jndshhiz_flg
                    tndshhiz_kbn = khnjTbl.Jndshhiz_kbn
                Else
                    tndshhiz_flg = khnjTbl.Tndshhiz_flg
                    tndshhiz_kbn = khnjTbl.Tndshhiz_kbn
                End If
                If tndshhiz_flg = True Then
                    If tndshhiz_kbn = 1 Then
                        Return True
                    End If
                    '科目マスター取得
                    znDmst = proofListOfT002knjkmk((From k In knjkmkMstList
                                                    Where k.Kmk_cd = kmkCd AndAlso
                                                          NXStringUtil.Trim(k.Hj_kmk_cd) = NXStringUtil.Trim(hjkmkCd)
                                                    ).ToList)(0)
                    If znDmst.Knikz_flg = True Then
                        Return True
                    Else
                        Return False
                    End If
                End If
                Return False
            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' <para>処理名：伝票内の借方・貸方の科目件数を取得する</para>
        ''' </summary>
        ''' <param name="swkList">起票済み仕訳</param>
        ''' <param name="dnpyMainNo">伝票№</param>
        ''' <param name="titleKbn">1:借方にタイトル科目 それ以外:貸方にタイトル科目</param>
        ''' <param name="titleCount">タイトル側の件数</param>
        ''' <param name="aiteCount">相手側の件数</param>
        ''' <remarks></remarks>
        Public Sub GetSwkTaishakuCount(ByVal swkList As List(Of T001_swk), ByVal dnpyMainNo As Integer, ByVal titleKbn As Integer,
                                       ByRef titleCount As Integer, ByRef aiteCount As Integer)
            'メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            titleCount = 0
            aiteCount = 0

            Try
                '処理の開始ログを出力
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim denpSwkList As List(Of T001_swk) = (From swk In swkList
                                                        Where swk.Dnpy_main_no = dnpyMainNo
                                                        ).ToList

                If titleKbn = 1 Then
                    For i As Integer = 0 To denpSwkList.Count - 1
                        If Not String.IsNullOrWhiteSpace(denpSwkList(i).Krkt_kmk_cd) Then
                            titleCount = titleCount + 1
                        End If
                        If Not String.IsNullOrWhiteSpace(denpSwkList(i).Kskt_kmk_cd) Then
                            aiteCount = aiteCount + 1
                        End If
                    Next
                Else
                    For j As Integer = 0 To denpSwkList.Count - 1
                        If Not String.IsNullOrWhiteSpace(denpSwkList(j).Kskt_kmk_cd) Then
                            titleCount = titleCount + 1
                        End If
                        If Not String.IsNullOrWhiteSpace(denpSwkList(j).Krkt_kmk_cd) Then
                            aiteCount = aiteCount + 1
                        End If
                    Next
                End If
            Catch ex As Exception
                Throw
            Finally
                '処理の終了ログを出力
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub


        ''' <summary>
        ''' <para>処理名：選択した科目・補助科目のDisplayNameを取得</para>
        ''' </summary>
        Public Function GetKmkName(ByVal titleKmk As T002_knjkmk, ByRef kmkCd As String, ByRef kmkName As String) As String

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim displayMember As String = ""
            kmkCd = ""
            kmkName = ""

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If String.IsNullOrWhiteSpace(titleKmk.Hj_kmk_cd) Then

                    kmkCd = titleKmk.Kmk_cd
                    kmkName = titleKmk.Kmk_mei
                    displayMember = kmkCd & " " & kmkName
                Else
                    Dim knjkmk As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                    kmkName = proofListOfString((From k In knjkmk
                           Where k.Kmk_cd = titleKmk.Kmk_cd AndAlso
                                 k.Hj_kmk_cd = "   "
                           Select k.Kmk_mei
                     ).ToList())(0)
                    kmkName = kmkName & " / " & titleKmk.Kmk_mei
                    kmkCd = titleKmk.Kmk_cd & "-" & titleKmk.Hj_kmk_cd
                    displayMember = kmkCd & " " & kmkName
                End If
                Return displayMember
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function


        ''' <summary>科目マスターを取得する
        ''' </summary>
        ''' <param name="kmkCd">科目コード</param>
        ''' <param name="hjKmkCd">補助科目コード</param>
        ''' <returns>科目マスター</returns>
        ''' <remarks>摘要用にDisplayMemberプロパティを付け足し。</remarks>
        Public Function GetKnjkmkMst(ByVal kmkCd As String, ByVal hjKmkCd As String) As KnjkmkMst

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim hjKmkMei As String
            Dim kjKmkMei As String
            Dim result As New KnjkmkMst

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                Dim knjkmk As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                kjKmkMei = proofListOfString((From k In knjkmk
                       Where k.Kmk_cd = kmkCd AndAlso
                             k.Hj_kmk_cd = "   "
                       Select k.Kmk_mei
                     ).ToList())(0)

                If String.IsNullOrWhiteSpace(hjKmkCd) Then
                    '＠Ｓ　0140 - < BA01F_NewRow > ADD BEGIN
                    result.DisplayMember = kmkCd

                    '＠Ｅ　0140 - < BA01F_NewRow > ADD EMD
                    result.KjkmkMei = kjKmkMei
                    result.KjkmkCd = kmkCd
                    result.HjkmkMei = ""
                    result.HjkmkCd = hjKmkCd
                    result.KwdKanaMei = ""
                    result.KwdRomanMei = ""
                    Return result
                Else
                    hjKmkMei = proofListOfString((From k In knjkmk
                           Where k.Kmk_cd = kmkCd AndAlso
                                 k.Hj_kmk_cd = hjKmkCd
                           Select k.Kmk_mei
                     ).ToList())(0)
                    '＠Ｓ　0140 - < BA01F_NewRow > ADD BEGIN

                    result.DisplayMember = kmkCd
                    '＠Ｅ　0140 - < BA01F_NewRow > ADD EMD
                    result.KjkmkMei = kjKmkMei
                    result.KjkmkCd = kmkCd
                    result.HjkmkMei = hjKmkMei
                    result.HjkmkCd = hjKmkCd
                    result.KwdKanaMei = ""
                    result.KwdRomanMei = ""
                    Return result
                End If
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' <para>処理名：ボタンに設定した科目コードを取得する</para>
        ''' </summary>
        ''' <param name="buttonInfo">ボタンに設定した科目情報</param>
        ''' <returns>科目コード</returns>
        ''' <remarks></remarks>
        Public Function GetKmkCdByButtonInfo(ByVal buttonInfo As String) As String
            'メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim kmkCd As String = ""

            Try
                '処理の開始ログを出力
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If String.Equals(buttonInfo, "Btn22_1BC01") Then
                    kmkCd = "100"
                ElseIf String.Equals(buttonInfo, "Btn22_2BC01") Then
                    kmkCd = "102"
                ElseIf String.Equals(buttonInfo, "Btn22_3BC01") Then
                    kmkCd = "101"
                ElseIf String.Equals(buttonInfo, "Btn22_4BC01") Then
                    kmkCd = "107"
                Else
                    kmkCd = "201"
                End If

                Return kmkCd
            Catch ex As Exception
                Throw
            Finally
                '処理の終了ログを出力
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' DisplayItemインスタンスの作成
        ''' </summary>
        ''' <param name="code">税区分コード</param>
        ''' <returns>DisplayItem インスタンス</returns>
        ''' <remarks></remarks>
        Public Function Create税区分DisplayItem(ByVal code As ZeikubunCode) As BRA.Common.Player.DisplayItem(Of ZeikubunCode)
            'メソッド名の取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

            'ログの出力(開始)
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Try
                Return New BRA.Common.Player.DisplayItem(Of ZeikubunCode)(code,
                                                                       Function(lcode) lcode.DisplayFullName)

            Catch appEx As BRA.Common.Common.BRAApplicationException
                Throw

            Catch sysEx As BRA.Common.Common.BRASystemException
                Throw
            Catch ex As Exception
                '  異常の場合でログを出力し、処理を中止する
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                '  エラーメッセージを表示し、処理を中止する
                Throw New BRA.Common.Common.BRASystemException("ZZM499E", ex, Nothing)
            Finally
                'ログの出力（終了）
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' コンボボックス用税区分リストの作成(名称は 〔コード〕名称)
        ''' </summary>
        ''' <param name="sortedCodeIte">コード順に名称リストを取得するための列挙可能オブジェクト</param>
        ''' <returns>プレイヤーオブジェクトのリスト</returns>
        ''' <remarks></remarks>
        Public Function Create税区分ComboBoxList(ByVal sortedCodeIte As IEnumerable(Of ZeikubunCode)) As List(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode))
            'メソッド名の取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

            'ログの出力(開始)
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Try
                Return (From code In sortedCodeIte
                        Select Create税区分DisplayItem(code)).ToList
            Catch appEx As BRA.Common.Common.BRAApplicationException
                Throw

            Catch sysEx As BRA.Common.Common.BRASystemException
                Throw
            Catch ex As Exception
                '  異常の場合でログを出力し、処理を中止する
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                '  エラーメッセージを表示し、処理を中止する
                Throw New BRA.Common.Common.BRASystemException("ZZM499E", ex, Nothing)
            Finally
                'ログの出力（終了）
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' コンボボックス用税区分リストの作成(名称は 〔コード〕名称)　先頭に空白行追加の場合
        ''' </summary>
        ''' <param name="sortedCodeIte">コード順に名称リストを取得するための列挙可能オブジェクト</param>
        ''' <returns>プレイヤーオブジェクトのリスト</returns>
        ''' <remarks></remarks>
        Public Function Create税区分ComboBoxListWithBlank(ByVal sortedCodeIte As IEnumerable(Of ZeikubunCode)) As List(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode))
            'メソッド名の取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

            'ログの出力(開始)
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            Try
                Dim tmpList = Create税区分ComboBoxList(sortedCodeIte)
                Dim emptyList = New List(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode))
                emptyList.Add(BRA.Common.Player.DisplayItem(Of ZeikubunCode).Empty)

                Return (emptyList.Concat(tmpList)).ToList
            Catch appEx As BRA.Common.Common.BRAApplicationException
                Throw

            Catch sysEx As BRA.Common.Common.BRASystemException
                Throw
            Catch ex As Exception
                '  異常の場合でログを出力し、処理を中止する
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)

                '  エラーメッセージを表示し、処理を中止する
                Throw New BRA.Common.Common.BRASystemException("ZZM499E", ex, Nothing)
            Finally
                'ログの出力（終了）
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function
        ''' <summary>
        ''' 引数(科目）が起票済み仕訳にある場合に、その科目を含む仕訳のリストを返す
        ''' </summary>
        ''' <param name="swkList">起票済み仕訳</param>
        ''' <param name="titleKmk">タイトルの科目</param>
        ''' <param name="sortBy">並べる順番(0:日付,1:伝票№)</param>
        ''' <param name="hojoKmkMode">補助科目考慮有無(0:考慮なし, 1:考慮あり)</param>
        ''' <remarks></remarks>
        Public Function CreateSwkListByKmk(swkList As List(Of T001_swk), titleKmk As T002_knjkmk, ByVal sortBy As Integer,
                                           ByVal hojoKmkMode As Integer) As List(Of T001_swk)
            Dim taishakuCount As Integer = 0
            Dim titleCount As Integer = 0
            Dim aiteCount As Integer = 0
            Dim result As List(Of T001_swk)
            Dim tmpTitleSwk As T001_swk
            Dim tmpResult As New List(Of T001_swk)
            Dim kaishiZndkList As New List(Of T001_swk)

            tmpTitleSwk = New T001_swk
            'メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try

                '処理の開始ログを出力
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If hojoKmkMode = 0 Then
                    tmpResult = (From swk In swkList
                                                Where (swk.Krkt_kmk_cd = titleKmk.Kmk_cd) OrElse
                                                      (swk.Kskt_kmk_cd = titleKmk.Kmk_cd)
                                                ).ToList
                Else
                    tmpResult = (From swk In swkList
                                                Where (swk.Krkt_kmk_cd = titleKmk.Kmk_cd AndAlso
                                                       swk.Krkt_hj_kmk_cd = titleKmk.Hj_kmk_cd) OrElse
                                                       (swk.Kskt_kmk_cd = titleKmk.Kmk_cd AndAlso
                                                       swk.Kskt_hj_kmk_cd = titleKmk.Hj_kmk_cd)
                                                ).ToList
                End If
                For i As Integer = 0 To tmpResult.Count - 1
                    tmpTitleSwk = tmpResult(i)
                    If hojoKmkMode = 0 Then
                        If String.Equals(tmpTitleSwk.Krkt_kmk_cd, titleKmk.Kmk_cd) Then
                            '借方に科目がくる
                            taishakuCount = 1
                        Else
                            '借方に科目がこない
                            taishakuCount = 2
                        End If
                    Else
                        '借方科目・借方補助科目がタイトル科目と一致した場合
                        If String.Equals(tmpTitleSwk.Krkt_kmk_cd, titleKmk.Kmk_cd) AndAlso
                           String.Equals(tmpTitleSwk.Krkt_hj_kmk_cd, titleKmk.Hj_kmk_cd) Then
                            '借方に科目がくる
                            taishakuCount = 1
                        Else
                            '借方に科目がこない
                            taishakuCount = 2
                        End If
                    End If

                    If tmpResult(i).Fti_jh_kbn = 2 OrElse tmpResult(i).Fti_jh_kbn = 4 Then
                        Call GetSwkTaishakuCount(swkList, tmpTitleSwk.Dnpy_main_no, taishakuCount, titleCount, aiteCount)

                        Dim flg As Boolean = False
                        Dim krktKmkCd As String = tmpTitleSwk.Krkt_kmk_cd.ToString
                        Dim ksktKmkCd As String = tmpTitleSwk.Kskt_kmk_cd.ToString
                        Dim krktHjKmkCd As String = tmpTitleSwk.Krkt_hj_kmk_cd.ToString
                        Dim ksktHjKmkCd As String = tmpTitleSwk.Kskt_hj_kmk_cd.ToString

                        If (hojoKmkMode = 0 AndAlso krktKmkCd = ksktKmkCd) OrElse
                           (hojoKmkMode = 1 AndAlso krktKmkCd = ksktKmkCd AndAlso krktHjKmkCd = ksktHjKmkCd) Then
                            If (titleCount = 1 AndAlso aiteCount > 1) OrElse (titleCount > 1 AndAlso aiteCount = 1) Then
                                flg = True
                            End If
                        Else
                            If (titleCount = 1 AndAlso aiteCount > 1) Then
                                flg = True
                            End If
                        End If
                        If (flg = True) Then
                            kaishiZndkList = (From swk In swkList
                                    Where swk.Kaik_nend = tmpTitleSwk.Kaik_nend AndAlso
                                          swk.Dnpy_main_no = tmpTitleSwk.Dnpy_main_no
                                    ).ToList
                        End If
                        For j As Integer = 0 To kaishiZndkList.Count - 1
                            If tmpResult.Contains(kaishiZndkList(j)) Then
                            Else
                                tmpResult.Add(kaishiZndkList(j))
                            End If
                        Next
                    End If
                Next

                If tmpResult.Count > 0 Then
                    If sortBy = 0 Then
                        tmpResult = (From t001 In tmpResult
                                Order By t001.Denp_date,
                                t001.Dnpy_main_no,
                                t001.Dnpy_sub_no).ToList
                    Else
                        tmpResult = (From t001 In tmpResult
                                Order By t001.Dnpy_main_no,
                                t001.Dnpy_sub_no).ToList
                    End If
                End If
                result = tmpResult
                Return result
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

            End Try
        End Function

        ''' <summary>
        ''' 仕訳データの複製
        ''' </summary>
        ''' <param name="swk">複製元の仕訳</param>
        ''' <returns>複製した仕訳</returns>
        Public Function swkClone(ByVal swk As T001_swk) As T001_swk
            Dim result As New T001_swk()
            result.Denp_date = swk.Denp_date
            result.Dnpy_main_no = swk.Dnpy_main_no
            result.Dnpy_sub_no = swk.Dnpy_sub_no
            result.Fti_jh_kbn = swk.Fti_jh_kbn
            result.Kaik_nend = swk.Kaik_nend
            result.Krkt_hj_kmk_cd = swk.Krkt_hj_kmk_cd
            result.Krkt_kmk_cd = swk.Krkt_kmk_cd
            result.Krkt_kmk_kngk = swk.Krkt_kmk_kngk
            result.Krkt_z_kbn = swk.Krkt_z_kbn
            result.Kskt_hj_kmk_cd = swk.Kskt_hj_kmk_cd
            result.Kskt_kmk_cd = swk.Kskt_kmk_cd
            result.Kskt_kmk_kngk = swk.Kskt_kmk_kngk
            result.Kskt_z_kbn = swk.Kskt_z_kbn
            result.Shse_cnt = swk.Shse_cnt
            result.Sishksn_date = swk.Sishksn_date
            result.Sishksnusr_mei = swk.Sishksnusr_mei
            result.Tky_mei = swk.Tky_mei

            If result.Krkt_kmk_kngk Is Nothing Then
                result.Krkt_kmk_kngk = 0
            End If

            If result.Kskt_kmk_kngk Is Nothing Then
                result.Kskt_kmk_kngk = 0
            End If
            Return result
        End Function
        ''' <summary>
        ''' 引数１：科目
        ''' 引数2：補助科目
        ''' 課税売上の集計対象の時、True　それ以外の時、False
        ''' </summary>
        ''' <param name="kmkCd">科目コード</param>
        ''' <param name="hjKmkCd">補助科目コード</param>
        ''' <param name="denpDate">伝票日付</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetKnikzFlg(ByVal kmkCd As String, ByVal hjKmkCd As String, ByVal denpDate As Date, khjh As T000_khnjh) As Boolean
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim Tndshhiz_flg As Boolean
            Try
                Dim kmk As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))

                'フラグを取得
                Dim knikz_flg As Boolean? = proofListOfT002knjkmk((From k In kmk
                                                                 Where (k.Kmk_cd = kmkCd AndAlso NXStringUtil.Trim(k.Hj_kmk_cd) = NXStringUtil.Trim(hjKmkCd))
                                                                 ).ToList())(0).Knikz_flg

                '登録日が対象期間内の場合
                If denpDate <= khjh.Kaikkknend_date Then
                    Tndshhiz_flg = True
                    If khjh.Tndshhiz_flg = Tndshhiz_flg Then
                        Dim knnTndshhiz_kbn_co1 = 1
                        If khjh.Tndshhiz_kbn = knnTndshhiz_kbn_co1 Then
                            GoTo [TRUE]  ' True(課税売上されている)の動き
                        End If
                        Dim knnTndshhiz_kbn_co2 = 2
                        If khjh.Tndshhiz_kbn = knnTndshhiz_kbn_co2 Then
                            Dim knnknikz_flg = True
                            If knikz_flg = knnknikz_flg Then
                                GoTo [TRUE]  ' True(課税売上されている)の動き
                            End If
                        End If
                    End If
                End If

                '登録日が対象期間内でない場合且つ補正が「する」の場合
                If denpDate > khjh.Kaikkknend_date AndAlso khjh.Jndshhiz_flg = True Then

                    '補正区分が「１」 の場合
                    If khjh.Jndshhiz_kbn = 1 Then
                        GoTo [TRUE]  ' True(課税売上されている)の動き
                        '補正区分が「２」 の場合
                    ElseIf khjh.Jndshhiz_kbn = 2 AndAlso knikz_flg = True Then
                        GoTo [TRUE]  ' True(課税売上されている)の動き
                    End If
                End If

                GoTo [FALSE]  ' False(課税売上されていない)の動き

                'True(課税売上されている)の動き
[TRUE]:
                Return True

                'False(課税売上されていない)の動き
[FALSE]:
                Return False

            Catch ex As Exception
                Throw
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try

        End Function

        ''' <summary>
        ''' 画面クリア（1行）
        ''' </summary>
        ''' <param name="multiRow">マルチローオブジェクト</param>
        Public Sub ClearRow(ByRef multiRow As GcMultiRow, ByVal rowInd As Integer)
            Dim nyryklockMode As Integer
            Dim gamenHyoujiMode As Integer
            '入力モード取得    
            nyryklockMode = DirectCast(BRASession.GetAttribute("NCJ.IF_NyryklockMode"), Integer)

            gamenHyoujiMode = DirectCast(BRASession.GetAttribute("NCJ.IF_GamenHyojiMode"), Integer)


            If nyryklockMode <> 0 AndAlso gamenHyoujiMode = 0 Then

                multiRow.Rows(rowInd).DefaultCellStyle = _
                    New NamedCellStyle("RowsDefaultCellStyle2")

            End If

            multiRow.SetValue(rowInd, "TbcDenpNo", "")
            multiRow.SetValue(rowInd, "TbcKrktMoney", "")
            multiRow.SetValue(rowInd, "TbcKsktMoney", "")
            multiRow.SetValue(rowInd, "CmcKmkCd", "")
            multiRow.SetValue(rowInd, "TbcHjKmkCd", "")
            multiRow.SetValue(rowInd, "LbcKmkMei", "")
            multiRow.SetValue(rowInd, "LbcHjKmkMei", "")

            multiRow(rowInd, "TbcTkyKbMei").Visible = False

            multiRow.SetValue(rowInd, "LbcSshkZndk", "")
            multiRow.SetValue(rowInd, "LbcFkgKbn", "")
        End Sub

        ''' <summary>
        ''' 行に仕訳データの編集
        ''' </summary>
        ''' <param name="targetForm">対象画面</param>
        Public Sub HenshuFromSwkToRow(ByRef targetForm As BG01Form, ByVal rowInd As Integer, ByRef sshkzndk As Decimal,
        ByVal currentSwk As T001_swk, skjmtData As SkjmtData,
        ByVal knjkmkMstList As List(Of KnjkmkMst),
        ByVal sorted税区分CodeIte As IEnumerable(Of ZeikubunCode))

            Dim multiRow As GcMultiRow = targetForm.TblSkjmtList

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim flayer As NichijouCommonFLayer = New NichijouCommonFLayer

            Dim tekiyouMoji As String
            Dim condition As String

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim swkTbl As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SwkTbl"), List(Of T001_swk))
                Dim currentSkjmt As List(Of T001_swk) = CType(BRASession.GetAttribute("NCJ.IF_SkjmtList"), List(Of T001_swk))
                Dim knjkmkTbl As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
                Dim setKknStrDate As Date = DirectCast(BRASession.GetAttribute("NCJ.IF_SetKknStrDate"), Date)
                Dim titleKmk As T002_knjkmk = CType(BRASession.GetAttribute("NCJ.IF_TitleKmk"), T002_knjkmk)
                Dim hojoKmkMode As Integer = DirectCast(BRASession.GetAttribute("NCJ.IF_HojoKmkMode"), Integer)
                Dim khnjhTbl As T000_khnjh = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)

                Dim playerNichijouCommon As NichijouCommonPLayer = New NichijouCommonPLayer()
                Dim itemList As IList(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode)) = playerNichijouCommon.Create税区分ComboBoxListWithBlank(sorted税区分CodeIte)
                '伝票日付(年)
                multiRow.SetValue(rowInd, "TbcDenpdateYear", currentSwk.Denp_date.Date.Year.ToString.Substring(2, 2))
                '伝票日付(月)
                multiRow.SetValue(rowInd, "TbcDenpdateMonth", currentSwk.Denp_date.Date.Month.ToString)
                '伝票日付(日)
                multiRow.SetValue(rowInd, "TbcDenpdateDay", currentSwk.Denp_date.Date.Day.ToString)

                If currentSwk.Fti_jh_kbn = 3 OrElse currentSwk.Fti_jh_kbn = 4 Then
                    tekiyouMoji = "*"
                Else
                    tekiyouMoji = ""
                End If

                '軽減税率の仕訳がある場合、「軽」を表示する。
                condition = ""

                Dim Tmp As List(Of T001_swk) = (From swk As T001_swk In swkTbl
                                                            Where currentSwk.Dnpy_main_no = swk.Dnpy_main_no).ToList()
                For Each swk As T001_swk In Tmp
                    If flayer.CheckUsedShohizei(khnjhTbl, swk) = True Then
                        If Common.ZeikubunCode.Check軽減(swk.Krkt_z_kbn) OrElse Common.ZeikubunCode.Check軽減(swk.Kskt_z_kbn) Then
                            condition = "軽"
                            Exit For
                        End If
                    End If
                Next

                '伝票№
                multiRow.SetValue(rowInd, "TbcDenpNo", tekiyouMoji & condition & currentSwk.Dnpy_main_no.ToString)
                multiRow(rowInd, "TbcDenpNo").ReadOnly = True

                '摘要
                multiRow.SetValue(rowInd, "TbcTkyMei", currentSwk.Tky_mei)
                multiRow(rowInd, "TbcTkyMei").Style.TextAlign = MultiRowContentAlignment.TopLeft
                Dim dpi As Single
                If BRASession.GetAttribute("NCJ.IF_DPI") Is Nothing Then
                    dpi = 96
                Else
                    dpi = DirectCast(BRASession.GetAttribute("NCJ.IF_DPI"), Single)
                End If
                Dim userXml = BRAUserXml.GetUserXml()
                Dim DefaultSize As Double = 11.25
                If userXml.UseLargeFont Then
                    DefaultSize = 14.25
                End If
                If Not String.IsNullOrWhiteSpace(skjmtData.TkyKbu) Then
                    multiRow(rowInd, "TbcTkyMei").Style.Font = New Font("MS UI Gothic", 840 / dpi, FontStyle.Regular, GraphicsUnit.Point, 128)
                    multiRow.SetValue(rowInd, "TbcTkyKbMei", skjmtData.TkyKbu)
                    multiRow(rowInd, "TbcTkyKbMei").Visible = True
                Else
                    multiRow(rowInd, "TbcTkyMei").Style.Font = New Font("MS UI Gothic", DefaultSize * 96 / dpi, FontStyle.Regular, GraphicsUnit.Point, 128)
                End If
                For knjInd As Integer = 0 To knjkmkMstList.Count - 1
                    Dim knjkmkMst As KnjkmkMst = knjkmkMstList(knjInd)
                    DirectCast(multiRow(rowInd, "CmcKmkCd"), ComboBoxCell).Items.Add(knjkmkMst.DisplayMember)
                Next

                '科目
                multiRow.SetValue(rowInd, "CmcKmkCd", skjmtData.KmkCode)
                If String.IsNullOrWhiteSpace(skjmtData.HojoKmkCode) Then
                    multiRow(rowInd, "TbcHjKmkCd").ReadOnly = True
                Else
                    multiRow.SetValue(rowInd, "TbcHjKmkCd", skjmtData.HojoKmkCode.Trim)
                End If

                'タイトル科目と同じ科目の場合
                If (hojoKmkMode = 0 AndAlso String.Equals(titleKmk.Kmk_cd, skjmtData.KmkCode)) OrElse
                   (hojoKmkMode = 1 AndAlso String.Equals(titleKmk.Kmk_cd, skjmtData.KmkCode) AndAlso
                   String.Equals(titleKmk.Hj_kmk_cd, skjmtData.HojoKmkCode)) Then
                    multiRow(rowInd, "CmcKmkCd").ReadOnly = True
                    multiRow(rowInd, "TbcHjKmkCd").ReadOnly = True

                End If
                For Each dnkbn As BRA.Common.Player.DisplayItem(Of ZeikubunCode) In itemList
                    multiRow.Rows(rowInd).ComboBoxCell("CmcZeiKbn").Items.Add(dnkbn)
                    multiRow.Rows(rowInd).ComboBoxCell("CmcKrktZeiKbn").Items.Add(dnkbn)
                    multiRow.Rows(rowInd).ComboBoxCell("CmcKsktZeiKbn").Items.Add(dnkbn)
                Next
                '税区分
                If skjmtData.ZKbn Is Nothing Then
                    multiRow.Rows(rowInd).ComboBoxCell("CmcZeiKbn").SelectComboItem(0)
                Else
                    multiRow.Rows(rowInd).ComboBoxCell("CmcZeiKbn").SelectComboItem(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode))(
                        Function(item As BRA.Common.Player.DisplayItem(Of ZeikubunCode)) As Boolean?
                            If item.IsEmpty Then
                                Return False
                            End If
                            Return CByte(item.Value.IDNumber) = skjmtData.ZKbn
                        End Function)
                End If
                If String.Equals(skjmtData.ZKbnKsFlg, "1") Then
                    multiRow(rowInd, "CmcZeiKbn").ReadOnly = True
                End If

                '借方税区分
                If skjmtData.KrktZKbn Is Nothing Then
                    multiRow.Rows(rowInd).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(0)
                Else
                    multiRow.Rows(rowInd).ComboBoxCell("CmcKrktZeiKbn").SelectComboItem(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode))(
                        Function(item As BRA.Common.Player.DisplayItem(Of ZeikubunCode)) As Boolean?
                            If item.IsEmpty Then
                                Return False
                            End If
                            Return CByte(item.Value.IDNumber) = skjmtData.KrktZKbn
                        End Function)
                End If
                If String.Equals(skjmtData.KrktZKbnKsFlg, "1") Then
                    multiRow(rowInd, "CmcKrktZeiKbn").ReadOnly = True
                End If

                '貸方税区分
                If skjmtData.KsktZKbn Is Nothing Then
                    multiRow.Rows(rowInd).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(0)
                Else
                    multiRow.Rows(rowInd).ComboBoxCell("CmcKsktZeiKbn").SelectComboItem(Of BRA.Common.Player.DisplayItem(Of ZeikubunCode))(
                        Function(item As BRA.Common.Player.DisplayItem(Of ZeikubunCode)) As Boolean?
                            If item.IsEmpty Then
                                Return False
                            End If
                            Return CByte(item.Value.IDNumber) = skjmtData.KsktZKbn
                        End Function)
                End If
                If String.Equals(skjmtData.KsktZKbnKsFlg, "1") Then
                    multiRow(rowInd, "CmcKsktZeiKbn").ReadOnly = True
                End If


                '科目
                multiRow.SetValue(rowInd, "LbcKmkMei", skjmtData.KmkName)
                '補助科目
                multiRow.SetValue(rowInd, "LbcHjKmkMei", skjmtData.HojoKmkName)
                If Not String.IsNullOrEmpty(skjmtData.KrktKngk) Then
                    multiRow.SetValue(rowInd, "TbcKrktMoney", NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", ConverNullEmptyToZero(skjmtData.KrktKngk)))
                    multiRow(rowInd, "CmcKsktZeiKbn").ReadOnly = True

                End If

                If Not String.IsNullOrEmpty(skjmtData.KsktKngk) Then
                    multiRow.SetValue(rowInd, "TbcKsktMoney", NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", ConverNullEmptyToZero(skjmtData.KsktKngk)))

                    multiRow(rowInd, "CmcKrktZeiKbn").ReadOnly = True
                End If
                If titleKmk.Fsk_kbn = 1 Then
                    If ConverNullEmptyToZero(skjmtData.KrktKngk) > 0 Then
                        sshkzndk = sshkzndk + ConverNullEmptyToZero(skjmtData.KrktKngk)
                    Else
                        sshkzndk = sshkzndk - ConverNullEmptyToZero(skjmtData.KsktKngk)

                    End If
                Else
                    If ConverNullEmptyToZero(skjmtData.KrktKngk) > 0 Then
                        sshkzndk = sshkzndk - ConverNullEmptyToZero(skjmtData.KrktKngk)
                    Else
                        sshkzndk = sshkzndk + ConverNullEmptyToZero(skjmtData.KsktKngk)

                    End If
                End If

                '差引残高
                multiRow.SetValue(rowInd, "LbcSshkZndk", NXNumberFormat.Format("-###,###,###,###,##0", "+--,.\,.", sshkzndk))

                DirectCast(multiRow.Rows(rowInd), Section).Tag = New MultiRowTagInfoSwkRow
                DirectCast(DirectCast(multiRow.Rows(rowInd), Section).Tag, MultiRowTagInfoSwkRow).IsChanged = False
                DirectCast(DirectCast(multiRow.Rows(rowInd), Section).Tag, MultiRowTagInfoSwkRow).RowKbn = 1
                DirectCast(DirectCast(multiRow.Rows(rowInd), Section).Tag, MultiRowTagInfoSwkRow).Swk = currentSwk

            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        Public Function ConverNullToEmpty(ByVal objectString As Object) As String
            ' メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try
                If objectString Is Nothing Then
                    Return ""
                Else
                    Return NXStringUtil.Trim(CStr(objectString))
                End If
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' 文字が計算できるに
        ''' </summary>
        ''' <param name="objectString">["123456789","",nothing]</param>
        ''' <returns>[123456789,0,0]</returns>
        ''' <remarks></remarks>
        Public Function ConverNullEmptyToZero(ByVal objectString As String) As Decimal
            ' メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                If String.IsNullOrEmpty(objectString) Then
                    Return 0
                End If
                Return CDec(objectString)
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' <para>データファイルのバージョンをチェックする</para>
        ''' </summary>
        Public Function CheckFileVer(ByVal t000Khnjh As T000_khnjh) As Boolean
            '  メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim ret As Boolean = True
            Dim edano As Integer = 0
            Dim zndefaultver As Integer = 0

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                'フラグを初期化する。
                BRASession.SetAttribute("NCJ.NCJ_IF_NEWERSDFDATA_FLG", False)

                Dim strEdaNo As String = ""

                If t000Khnjh.Seir_no IsNot Nothing Then
                    If t000Khnjh.Seir_no.Length > 2 Then
                        strEdaNo = t000Khnjh.Seir_no.Substring(0, 2)
                    End If
                End If

                '枝番が12の場合、チェック不要のためスキップ
                If "12".Equals(strEdaNo) Then
                    Return ret

                End If

                edano = CInt("2019")

                Try

                    Dim dlayer As T020sdfverDlayer = New T020sdfverDlayer("", Nothing)
                    Dim result As T020sdfverDLayer_SelectT020sdfver01ListOut = Nothing

                    result = dlayer.SelectT020sdfver01List
                    If result.T020_sdfverlist.Count > 0 Then
                        zndefaultver = CInt(result.T020_sdfverlist(0).Sdf_ver)
                    Else
                        zndefaultver = 9999
                    End If
                Catch ex As Exception
                    zndefaultver = 9999

                End Try

                If (edano < zndefaultver) Then
                    ret = False
                    BRASession.SetAttribute("NCJ.NCJ_IF_NEWERSDFDATA_FLG", True)

                End If
                Return ret
            Catch ex As Exception
                Throw
            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' <para>Excel帳票を作成するため、バージョンが取得する。</para>
        ''' </summary>
        Public Function getExeVer() As String

            Dim edChk As New EditionCheck
            Dim exeVer As String = ""

            If edChk.GetProductEdition Then                           '正規版である場合
                exeVer = PackageEnv.ProductEdition.BuildVersion
            ElseIf edChk.GetTrialEdition Then                         '体験版である場合
                exeVer = PackageEnv.TrialEdition.BuildVersion
            ElseIf edChk.GetSingleCAEdition Then                      '単体版（会計）である場合
                exeVer = PackageEnv.SingleCAEdition.BuildVersion
            ElseIf edChk.GetSingleREdition Then                       '単体版（給与）である場合
                exeVer = PackageEnv.SingleREdition.BuildVersion
            ElseIf edChk.GetSecretariatNetEdition Then                      '事業団版である場合
                exeVer = PackageEnv.SecretariatNetEdition.BuildVersion
            ElseIf edChk.GetProductACEdition Then                      '標準版AC版である場合
                exeVer = PackageEnv.ProductACEdition.BuildVersion
            Else
                exeVer = "..."

            End If

            Return (exeVer)
        End Function

        Public Function add3Month(ByVal motoDate As Date) As Date
            '  メソッド名称の設定
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try

                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
                Dim sb As New System.Text.StringBuilder
                Dim reDate As Date
                Dim year As Integer = motoDate.Year
                Dim month As Integer = motoDate.Month
                sb = sb.Append(year.ToString)
                sb = sb.Append("/")
                sb = sb.Append(month.ToString)
                sb = sb.Append("/")
                sb = sb.Append("01")
                reDate = Date.Parse(sb.ToString)
                reDate = reDate.AddMonths(4)
                reDate = reDate.AddDays(-1)

                Return reDate

            Catch ex As Exception
                Throw

            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)

            End Try

        End Function

        ''' <summary>
        ''' マルチロー全体のフォントサイズを設定する。
        ''' </summary>
        ''' <param name="multiRow">マルチローオブジェクト</param>
        Public Sub SetMutiRowFont(ByRef multiRow As GcMultiRow)
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim dpi As Single
            Dim ns As CellStyle
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                If BRASession.GetAttribute("NCJ.IF_DPI") Is Nothing Then
                    Return
                End If

                dpi = DirectCast(BRASession.GetAttribute("NCJ.IF_DPI"), Single)

                For Each ns In multiRow.NamedCellStyles.Values()
                    ns.Font = New Font("MS UI Gothic", 1080 / dpi, FontStyle.Regular)
                Next
            Catch ex As Exception
                Throw

            Finally
                ' メソッド終了をログに出力する
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub




        ''' <summary>
        ''' <para>処理名：前期以前残高（貸借）からを取得する。</para>
        ''' </summary>
        Public Function SetKrKsSumForBCBG(
                                    ByVal titleKmk As T002_knjkmk,
                                    ByVal kszndkKrkt As Decimal,
                                    ByVal kszndkKskt As Decimal
                                    ) As Decimal()

            Dim krkt As Decimal = 0 '借方金額
            Dim kskt As Decimal = 0 '貸方金額

            Dim result As Decimal()

            If titleKmk.Fsk_kbn = 1 Then
                If kszndkKrkt >= 0 Then
                    krkt = kszndkKrkt
                Else

                    kskt = -kszndkKrkt
                End If
            Else
                If kszndkKskt >= 0 Then
                    kskt = kszndkKskt
                Else
                    krkt = -kszndkKskt

                End If
            End If

            result = New Decimal(1) {}
            result(0) = krkt
            result(1) = kskt

            Return result
        End Function


        ''' <summary>
        ''' <para>処理名：複数仕訳がある場合、チェック処理</para>
        ''' </summary>
        ''' <param name="_gmhjMode">画面補助科目使用モード(0：使用なし)</param>
        ''' <param name="_hojokmkMode">補助科目モード(0：使用なし)</param>
        ''' <param name="_skjmtList">Sessionに設定済のデータ(SkjmtList)</param>
        ''' <param name="_swkList">Sessionに設定済のデータ(SwkTbl)</param>
        ''' <remarks></remarks>
        Public Function checkMultiSwk(ByVal _gmhjMode As Integer, _
                           ByVal _hojokmkMode As Integer, _
                           ByVal _skjmtList As List(Of T001_swk), _
                           ByVal _swkList As List(Of T001_swk)) As Boolean

            Dim swkList As List(Of T001_swk)
            Dim msg As System.Text.StringBuilder
            Dim krktSwkList As List(Of T001_swk)
            Dim ksktSwkList As List(Of T001_swk)

            If (_gmhjMode = 0 AndAlso _
                _hojokmkMode = 0) Then

                swkList = New List(Of T001_swk)
                swkList = (From swk As T001_swk In _skjmtList
                            Where swk.Krkt_kmk_cd = swk.Kskt_kmk_cd
                            ).ToList


                If swkList.Count <> 0 Then
                    msg = New System.Text.StringBuilder
                    For Each swk As T001_swk In swkList
                        If swk.Fti_jh_kbn = 2 OrElse swk.Fti_jh_kbn = 4 Then

                            '同じ伝票の借方・貸方の件数をチェック
                            krktSwkList = (From tmpSwk As T001_swk In _swkList
                                           Where tmpSwk.Dnpy_main_no = swk.Dnpy_main_no AndAlso
                                                 tmpSwk.Krkt_kmk_cd <> "   "
                                           ).ToList

                            ksktSwkList = (From tmpswk As T001_swk In _swkList
                                           Where tmpswk.Dnpy_main_no = swk.Dnpy_main_no AndAlso
                                                 tmpswk.Kskt_kmk_cd <> "   "
                                           ).ToList

                            If krktSwkList.Count = 1 AndAlso ksktSwkList.Count > 1 Then
                            ElseIf krktSwkList.Count > 1 AndAlso ksktSwkList.Count = 1 Then
                                msg.Append(swk.Dnpy_main_no)
                                msg.Append(" ")
                            End If
                        End If
                    Next

                    If msg.Length > 0 Then
                        Return False
                    End If
                End If
            End If
            Return True
        End Function

        ''' <summary>
        ''' 条件がDBの初期値と一致するかチェックする
        ''' </summary>
        ''' <param name="khnjhTbl">T000_khnjh</param>
        ''' <returns>初期値と一致する場合、True</returns>
        Public Function checkFB01ListInitValue(khnjhTbl As T000_khnjh, userFB01List As FB01List) As Boolean
            Dim dbFB01List As New FB01List
            Dim kkStart As Date
            Dim kkEnd As Date

            kkStart = khnjhTbl.Kaiszndksete_date
            kkEnd = khnjhTbl.Kaikkknend_date

            dbFB01List.KkStartYear = kkStart.Year.ToString
            dbFB01List.KkStartMonth = kkStart.Month.ToString
            dbFB01List.KkStartDay = kkStart.Day.ToString

            dbFB01List.KkEndYear = kkEnd.Year.ToString
            dbFB01List.KkEndMonth = kkEnd.Month.ToString
            dbFB01List.KkEndDay = kkEnd.Day.ToString

            If checkBlank(userFB01List.DnpyNoStart) = False Then
                Return False
            End If
            If checkBlank(userFB01List.DnpyNoEnd) = False Then
                Return False
            End If
            If userFB01List.KkStartYear = dbFB01List.KkStartYear Then
                If userFB01List.KkStartMonth = dbFB01List.KkStartMonth Then
                    If userFB01List.KkStartDay = dbFB01List.KkStartDay Then
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
            If userFB01List.KkEndYear = dbFB01List.KkEndYear Then
                If userFB01List.KkEndMonth = dbFB01List.KkEndMonth Then
                    If userFB01List.KkEndDay = dbFB01List.KkEndDay Then
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If

            If "1".Equals(NXStringUtil.Trim(userFB01List.KsSwkSelect)) Then
            Else
                Return False
            End If

            If checkBlank(userFB01List.KjKmkCodeStart) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkCodeEnd) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkNameStart) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkNameEnd) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkHjCodeStart) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkHjCodeEnd) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkHjNameStart) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KjKmkHjNameEnd) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KngkStart) = False Then
                Return False
            End If
            If checkBlank(userFB01List.KngkEnd) = False Then
                Return False
            End If
            If userFB01List.SyhziKbnStart.IsEmpty = False Then
                Return False
            End If

            If userFB01List.SyhziKbnEnd.IsEmpty = False Then
                Return False
            End If

            If userFB01List.TkyoSelectAll = False Then
                Return False
            End If

            If userFB01List.TkyoSelectElse = True Then
                Return False
            End If
            If checkBlank(userFB01List.TkyoSelect) = False Then
                Return False
            End If

            If "1".Equals(NXStringUtil.Trim(userFB01List.TkyoSelectJken)) Then
            Else
                Return False
            End If


            If userFB01List.KhkuSelect = True Then
                Return False
            End If


            Return True
        End Function


        Private Function checkBlank(ByVal value As String) As Boolean
            If value Is Nothing OrElse value.Trim.Equals("") Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' <para>処理名：科目Validationチェック</para>
        ''' </summary>
        ''' <param name="kmkMei">科目名称</param>
        ''' <param name="umeji">行＋エラー項目</param>
        ''' <remarks></remarks>
        Public Sub validateKmk(ByRef kmkMei As List(Of String), ByVal umeji() As String)
            If kmkMei.Count = 0 Then
                _logger.WriteErrorLog(System.Reflection.MethodBase.GetCurrentMethod.Name, Nothing, "AZM060W", umeji)

                '  メッセージボックスにて警告を表示する
                BRAMsgBox.Show(Nothing, "AZM060W", umeji)
                kmkMei.Add("")
            End If

        End Sub

        ''' <summary>
        ''' <para>処理名：仕訳Validationチェック</para>
        ''' </summary>
        ''' <param name="swk">起票済み仕訳</param>
        ''' <remarks></remarks>
        Public Sub validateSwk(ByVal swk As T001_swk)
            Dim myKnjkmk As List(Of T002_knjkmk) = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            Dim kmkMei As List(Of String)
            If (Not "   ".Equals(swk.Krkt_kmk_cd)) Then
                kmkMei = (From knjkmk In myKnjkmk
                     Where knjkmk.Kmk_cd = swk.Krkt_kmk_cd AndAlso
                           knjkmk.Hj_kmk_cd = "   "
                     Select knjkmk.Kmk_mei
                    ).ToList
                validateKmk(kmkMei, New String() {swk.Dnpy_main_no.ToString, swk.Krkt_kmk_cd})
            End If
            If (Not "   ".Equals(swk.Krkt_hj_kmk_cd)) Then
                kmkMei = (From knjkmk In myKnjkmk
                     Where knjkmk.Kmk_cd = swk.Krkt_kmk_cd AndAlso
                           knjkmk.Hj_kmk_cd = swk.Krkt_hj_kmk_cd
                     Select knjkmk.Kmk_mei
                    ).ToList
                validateKmk(kmkMei, New String() {swk.Dnpy_main_no.ToString, swk.Krkt_kmk_cd & "-" & swk.Krkt_hj_kmk_cd})
            End If
            If (Not "   ".Equals(swk.Kskt_kmk_cd)) Then
                kmkMei = (From knjkmk In myKnjkmk
                     Where knjkmk.Kmk_cd = swk.Kskt_kmk_cd AndAlso
                           knjkmk.Hj_kmk_cd = "   "
                     Select knjkmk.Kmk_mei
                    ).ToList
                validateKmk(kmkMei, New String() {swk.Dnpy_main_no.ToString, swk.Kskt_kmk_cd})
            End If
            If (Not "   ".Equals(swk.Kskt_hj_kmk_cd)) Then
                kmkMei = (From knjkmk In myKnjkmk
                     Where knjkmk.Kmk_cd = swk.Kskt_kmk_cd AndAlso
                           knjkmk.Hj_kmk_cd = swk.Kskt_hj_kmk_cd
                     Select knjkmk.Kmk_mei
                    ).ToList
                validateKmk(kmkMei, New String() {swk.Dnpy_main_no.ToString, swk.Kskt_kmk_cd & "-" & swk.Kskt_hj_kmk_cd})
            End If

        End Sub

        Public Function proofListOfString(ByVal src As List(Of String)) As List(Of String)
            If src Is Nothing OrElse src.Count = 0 Then
                proofListOfString = New List(Of String)
                proofListOfString.Add("")
            Else
                proofListOfString = src
            End If
        End Function

        Public Function proofListOfT002knjkmk(ByVal src As List(Of T002_knjkmk)) As List(Of T002_knjkmk)
            If src Is Nothing OrElse src.Count = 0 Then
                proofListOfT002knjkmk = New List(Of T002_knjkmk)
                Dim K As New T002_knjkmk
                K.Kmk_mei = ""
                K.Kmk_cd = "   "
                K.Hj_kmk_cd = "   "
                proofListOfT002knjkmk.Add(K)
            Else
                proofListOfT002knjkmk = src
            End If
        End Function


    End Class
End Namespace
