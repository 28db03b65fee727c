Imports System.IO
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Flayer

Namespace Global.Cylelix.BRA
Partial Public Class DbKrksCommonPLayer

#Region "繰越チェック"

    ''' <summary>
    ''' 翌年への繰り越しができるかをチェックする
    ''' </summary>
    ''' <param name="owner">メッセージの親画面（一括処理では Nothing：確認せずに上書きする）</param>
    ''' <param name="messageIdList">繰り越しできない理由のメッセージID（先頭が表示される）</param>
    ''' <param name="gamenId">画面ID</param>
    ''' <param name="ksnukiFlg">繰越先に同じ名前のデータがある（上書きする）場合 True</param>
    ''' <param name="skFileNm">繰越先ファイル名</param>
    ''' <param name="skFolder">繰越先フォルダ（絶対パス、またはマスタデータフォルダからの相対パス）</param>
    ''' <returns>繰り越してよい場合 True</returns>
    ''' <remarks>上書きを確認した結果はセッション「NCJ.IF_KRKS_OVERWRITE_FLG」に置く。</remarks>
    Public Function CheckOnDbKrks(ByVal owner As IWin32Window, ByVal messageIdList As List(Of String), ByVal gamenId As String,
                                  ByRef ksnukiFlg As Boolean, ByVal skFileNm As String, ByVal skFolder As String) As Boolean
        ' ksnukiFlg is cleared first, so every early return leaves it False, including the True
        ' return when no file exists; only the confirmed-overwrite path sets it True.
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim sdfFLayer As New SdfFileCommonFLayer()

        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)
            ksnukiFlg = False

            '繰越先フォルダの存在チェック
            Dim absolutePath As String = skFolder
            ' A relative folder name is resolved against the master data folder by
            ' GetMasterAbsolutePath; a rooted path is used as given.
            If Not Path.IsPathRooted(skFolder) Then
                absolutePath = sdfFLayer.GetMasterAbsolutePath(skFolder)
            End If
            If Not Directory.Exists(absolutePath) Then
                ' Each failing check adds one message ID and returns at once, so later checks
                ' never run after the first failure.
                messageIdList.Add("DAM007E")
                Return False
            End If

            '繰越先に同じ名前のデータがあるか
            If Not File.Exists(sdfFLayer.JoinPath(absolutePath, skFileNm)) Then
                Return True
            End If

            '他で使用中のデータには上書きしない
            Dim skIdx As T500_idx = sdfFLayer.SearchT500IdxByKey(gamenId, skFileNm, sdfFLayer.GetMasterRelativePath(absolutePath, False))
            If skIdx IsNot Nothing AndAlso skIdx.Ht_flg Then
                messageIdList.Add("IBM036W")
                Return False
            End If

            '上書きの確認
            If owner IsNot Nothing AndAlso BRAMsgBox.Show(owner, "DBM002W", skFileNm) <> DialogResult.Yes Then
                messageIdList.Add("")
                Return False
            End If
            ksnukiFlg = True
            ' This method sets the session flag only here and never resets it.
            BRASession.SetAttribute("NCJ.IF_KRKS_OVERWRITE_FLG", True)
            Return True

        Catch ex As BRASystemException
            ' A BRASystemException passes through unchanged; any other exception is logged and
            ' replaced by ZZM499E.
            Throw
        Catch ex As Exception
            _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
            Throw New BRASystemException("ZZM499E", Nothing)
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try
    End Function

#End Region

End Class
End Namespace
