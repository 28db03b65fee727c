Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Player
Partial Class FH02Form

    ''' <summary>
    ''' ロード処理：呼出し元の区分の仕訳事例を読み、一覧に表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FH02Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START")

            ' All inputs come from session attributes set by the caller. CInt of a missing
            ' attribute gives 0 for either kind value.
            _khnjhTbl = CType(BRASession.GetAttribute("NCJ.IF_KhnjhTbl"), T000_khnjh)
            _t006CodeRecordList = CType(BRASession.GetAttribute("NCJ.IF_CdTbl"), List(Of T006_cd))
            _knjkmkTbl = CType(BRASession.GetAttribute("NCJ.IF_KnjkmkTbl"), List(Of T002_knjkmk))
            _fkgKbn = CInt(BRASession.GetAttribute("NCJ.NCJ_IF_FkgKbn"))
            _swkKbn = CInt(BRASession.GetAttribute("NCJ.IF_SwkKbn"))
            _swkKbnShow = _swkKbn

            ' The grid is prepared before any data is loaded or UpdateForm runs.
            InitializeMultiRow()

            '使用回数の多い順に事例を取得
            _swkjrTbl = New FH02FLayer().SearchSwkJrList2(_fkgKbn, _swkKbn)
            _swkjrTblShow = _swkjrTbl

            _eventKbn = 1
            UpdateForm()

            ' Select is enabled only when at least one case was found for these kinds.
            BtnEnter.Enabled = _swkjrTblShow.Count > 0

        Catch ex As BRASystemException
            ' A BRASystemException goes straight to the handler without an error log entry, unlike
            ' other exceptions.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END")
        End Try
    End Sub

End Class
End Namespace
