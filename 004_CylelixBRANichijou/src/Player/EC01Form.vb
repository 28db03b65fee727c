' Runs a maintenance selection screen that turns four list buttons on or off by scanning index
' rows and checking whether each row's data file exists on disk. EC01FLayer supplies the index
' rows, SdfFileCommonFLayer builds the file paths, and the scan stores its verdicts in four
' Boolean fields before copying them to the buttons. The scan runs when the form is first shown
' and again after each modal maintenance dialog closes, so the buttons reflect what that dialog
' changed. A fifth button empties the TAIHI folder after the user confirms, and another button
' closes the form.
Imports Cylelix.BRA.Common.Common
Imports System.IO
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Player
Namespace Player
Public Class EC01Form
    ''' <summary>
    ''' The logger is tagged with the declaring type's name, obtained through reflection, so every
    ''' log line from this form carries the class name.
    ''' </summary>
    Dim _logger As New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
    ''' <summary>
    ''' These four flags hold the computed enabled state for BtnTaishouList1 to BtnTaishouList4;
    ''' each scan in EC01Form_Load rewrites all four.
    ''' </summary>
    Dim _isEnabledBtn1 As Boolean
    Dim _isEnabledBtn2 As Boolean
    Dim _isEnabledBtn3 As Boolean
    Dim _isEnabledBtn4 As Boolean

    ''' <summary>
    ''' This Load handler has an empty body; the button state is computed from the Shown handler
    ''' instead.
    ''' </summary>
    Private Sub MyEC01Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' 「保守対象選択」画面ロード
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub EC01Form_Load(sender As Object, e As EventArgs)
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim filename As String = ""
        Dim filepath As String = ""
        Dim rowCount As Integer = 0
        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            Dim myflayer = New EC01FLayer()

            Dim indexData As List(Of T500_idx) = New List(Of T500_idx)

            indexData = myflayer.SearchIndexTblData()
            ' The shared SSK code list receives the complete search result, before the open-file
            ' filter below narrows the local list.
            Cylelix.BRA.Nichijou.Common.NichijouCommon.SetSskCdList(indexData)
            ' When there are no index rows, nothing can be maintained, so all four buttons end up
            ' disabled.
            If indexData.Count = 0 Then
                _isEnabledBtn1 = False
                _isEnabledBtn2 = False
                _isEnabledBtn3 = False
                _isEnabledBtn4 = False
            Else
                Dim sdfFileCommonFlayer As New SdfFileCommonFLayer
                _isEnabledBtn1 = False
                _isEnabledBtn2 = False
                _isEnabledBtn3 = False
                _isEnabledBtn4 = False
                ' Inside this branch the flags are first cleared, then raised by the scan. For example,
                ' with three rows of which two files exist and one is missing, buttons 1, 2 and 4
                ' are enabled.
                For rowCount = 0 To indexData.Count - 1
                    ' The full path is the master folder resolved from Trkm_mei, then a backslash,
                    ' then File_mei.
                    filepath = sdfFileCommonFlayer.GetMasterAbsolutePath(indexData(rowCount).Trkm_mei)
                    filename = indexData(rowCount).File_mei
                    filepath = filepath & "\" & filename
                    ' One existing file is enough to enable buttons 1 and 4, and one missing file
                    ' is enough to enable button 2; the flags are never lowered again inside the
                    ' loop.
                    If File.Exists(filepath) Then
                        _isEnabledBtn1 = True
                        _isEnabledBtn4 = True
                    Else
                        _isEnabledBtn2 = True
                    End If
                Next
                ' The filter only applies while a database connection is open. It runs after the
                ' file scan, so it affects button 3 alone.
                If DBConnection.GetConnectionState = ConnectionState.Open Then
                    Dim currentOpenSdfFileName As String = System.IO.Path.GetFileName(UserInfo.SdfFilePath)
                    Dim currentOpenMasterPathName As String = sdfFileCommonFlayer.GetMasterRelativePath(Cylelix.BRA.Nichijou.Common.BRAUserXml.GetUserXml().SdffileOpenPath, True)

                    ' The row matching the currently open SDF file and its master path is dropped.
                    ' For example, if that row is the only one with Ht_flg set, button 3 stays
                    ' disabled.
                    indexData = (From idx In indexData Where Not (idx.File_mei = currentOpenSdfFileName AndAlso idx.Trkm_mei = currentOpenMasterPathName) Select idx).ToList
                End If

                For Each idx As T500_idx In indexData
                    If idx.Ht_flg = True Then
                        _isEnabledBtn3 = True
                    End If
                Next

            End If

            ' Only buttons 1 to 4 are set here; BtnTaishouList5 keeps whatever enabled state it
            ' already has.
            If _isEnabledBtn1 Then
                BtnTaishouList1.Enabled = True
            Else
                BtnTaishouList1.Enabled = False
            End If

            If _isEnabledBtn2 Then
                BtnTaishouList2.Enabled = True
            Else
                BtnTaishouList2.Enabled = False
            End If

            If _isEnabledBtn3 Then
                BtnTaishouList3.Enabled = True
            Else
                BtnTaishouList3.Enabled = False
            End If

            If _isEnabledBtn4 Then
                BtnTaishouList4.Enabled = True
            Else
                BtnTaishouList4.Enabled = False
            End If

        Catch ex As BRASystemException
            ' A BRASystemException goes straight to the handler without an error log entry, while
            ' any other exception is first logged with ZZM499E.
            BRAExceptionHandler.Execute(Me, ex)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 【 保守へ】の「インデックス及び実体データ削除対象一覧」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnTaishouList1_Click(sender As System.Object, e As System.EventArgs) Handles BtnTaishouList1.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            ' ShowDialog blocks until EC02Form closes, so the rescan below sees whatever that
            ' dialog changed.
            Dim frmEC02 As New EC02Form
            frmEC02.ShowDialog()
            ' This handler clears its own flag before rescanning, and the scan recomputes
            ' every flag.
            _isEnabledBtn1 = False
            EC01Form_Load(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 【 保守へ】の「インデックス情報に対する実体データが無い一覧」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnTaishouList2_Click(sender As System.Object, e As System.EventArgs) Handles BtnTaishouList2.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            Dim frmEC03 As New EC03Form
            frmEC03.ShowDialog()
            ' After EC03Form closes, the scan is rerun so the buttons match the current files and
            ' index rows.
            _isEnabledBtn2 = False
            EC01Form_Load(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 【 保守へ】の「排他制御中の対象一覧」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnTaishouList3_Click(sender As System.Object, e As System.EventArgs) Handles BtnTaishouList3.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            Dim frmEC04 As New EC04Form
            frmEC04.ShowDialog()
            ' After EC04Form closes, the rescan recomputes button 3 from the Ht_flg values,
            ' leaving out the open file.
            _isEnabledBtn3 = False
            EC01Form_Load(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' メニューへボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnMenuHe_Click(sender As Object, e As EventArgs) Handles BtnMenuHe.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")


            ' Closing the form returns control to the caller; the Finally block still writes
            ' METHOD_END.
            Me.Close() 'フォームを閉じる

        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub


    ''' <summary>
    ''' 【 保守へ】の「組織コード・備考メンテナンス」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnTaishouList4_Click(sender As System.Object, e As System.EventArgs) Handles BtnTaishouList4.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            Dim frmEC05 As New EC05Form
            frmEC05.ShowDialog()
            ' After EC05Form closes, the rescan refreshes all four buttons.
            _isEnabledBtn4 = False
            EC01Form_Load(Nothing, Nothing)
        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    ''' <summary>
    ''' 【 保守へ】の「TAIHIフォルダのクリア」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub BtnTaishouList5_Click(sender As System.Object, e As System.EventArgs) Handles BtnTaishouList5.Click
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        Try
            _logger.WriteInfoLog(method, "METHOD_START")

            ' Answering No to the ECM015W confirmation ends the handler before any file is
            ' touched; the Finally block still logs the method end.
            If BRAMsgBox.Show(Me, "ECM015W") = DialogResult.No Then
                Exit Sub
            End If
            ' The folder is the USER\TAIHI subfolder of the user directory. If that folder does
            ' not exist, enumeration throws, the outer Catch reports the error, and ECM016I is not
            ' shown.
            Dim taihiDirectory As DirectoryInfo = _
                                New DirectoryInfo(UserInfo.UserDirPath + "\USER\TAIHI")
            ' EnumerateFiles lists only files directly in TAIHI; subfolders and their contents are
            ' left in place.
            For Each _taihiFile As FileInfo In taihiDirectory.EnumerateFiles
                Try
                    ' A file that raises UnauthorizedAccessException is skipped and the loop goes
                    ' on. Any other exception, such as an IOException, leaves the loop and goes to
                    ' the outer Catch, so the remaining files are not deleted.
                    File.Delete(_taihiFile.FullName)
                Catch ex2 As System.UnauthorizedAccessException
                End Try
            Next

            ' ECM016I is shown only after the loop has finished without an uncaught exception.
            BRAMsgBox.Show(Me, "ECM016I")


        Catch ex As Exception
            _logger.WriteErrorLog(method, ex, "ZZM499E")
            BRAExceptionHandler.Execute(Me, ex)
        Finally
            _logger.WriteInfoLog(method, "METHOD_END")
        End Try
    End Sub

    Private Sub EC01Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown fires after the form first appears, and it reuses the same scan that the button
        ' handlers rerun after their dialogs close.
        EC01Form_Load(sender, e)
    End Sub
End Class
End Namespace
