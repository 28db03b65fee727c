' Writes rows prepared elsewhere and stored in the session to a Shift_JIS CSV file that the user
' picks in a save dialog, and can then open the file in Notepad. The file name and row array are
' read from the session first, and both keys are removed once the dialog finishes, whether the
' user saved or cancelled.
Imports System.IO
Imports System.Text
Imports System.Diagnostics
Imports System.Reflection

Imports Cylelix.BRA.Common.Common

Namespace Player
    Public Class FL01Form

        'ロガー
        Private _logger As BRALogger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)


        ''' <summary>
        ''' CSV出力
        ''' </summary>
        ''' <param name="SaveFileDialog"></param>
        ''' <remarks></remarks>
        Public Sub CsvOutput(SaveFileDialog As SaveFileDialog)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            ' Both start as Nothing so the Finally block closes only what was actually opened,
            ' even if a failure happens before writing starts.
            Dim st As Stream = Nothing
            Dim strSaveFileName As String
            Dim aryData As String()
            Dim dgResult As DialogResult = DialogResult.None
            Dim sw As StreamWriter = Nothing

            Try
                'ログ開始処理
                _logger.WriteInfoLog(methodName, "METHOD_START")

                'CSVファンクションから保存ファイル名を取得
                strSaveFileName = CType(Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.NCJ_IF_CsvFileName"), String)

                'CSVファンクションから出力データを取得
                aryData = CType(Cylelix.BRA.Nichijou.Common.BRASession.GetAttribute("NCJ.NCJ_IF_OutData"), String())

                SaveFileDialog.Filter = "CSVファイル(*.csv)|*.csv"
                SaveFileDialog.Title = "CSVファイルの出力先フォルダの指定"
                SaveFileDialog.FileName = strSaveFileName
                SaveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                SaveFileDialog.RestoreDirectory = True                  ' ディレクトリのデフォルトをカレントディレクトリに設定
                SaveFileDialog.CheckPathExists = True                   ' 既存のパスのみ許可
                SaveFileDialog.FilterIndex = 1
                SaveFileDialog.AddExtension = True                      ' ファイル名に拡張子を自動設定

                ' On Cancel nothing is written, but the session keys are still removed below.
                If (SaveFileDialog.ShowDialog() = DialogResult.OK) Then
                    st = SaveFileDialog.OpenFile()

                    ' ファイルの作成
                    sw = New System.IO.StreamWriter(st, Encoding.GetEncoding("Shift_JIS"))

                    'ファイルの書き込み
                    For i As Integer = 0 To aryData.Count - 1
                        ' Each element becomes one line, written exactly as stored, so elements
                        ' must already be complete CSV rows; three elements give three
                        ' newline-terminated lines.
                        sw.Write(aryData(i))
                        sw.WriteLine()
                    Next

                    ' ファイルのクローズ
                    sw.Close()
                    ' The writer was closed first, which flushes its buffered text into the
                    ' stream; the repeated closes in Finally have no further effect.
                    st.Close()

                    dgResult = BRAMsgBox.Show(Nothing, "FLM000I")
                    If dgResult = DialogResult.Yes Then
                        Dim currProces As Process = Process.Start("Notepad", SaveFileDialog.FileName)
                        ' Waits until Notepad can accept input; Close and Dispose release only the
                        ' process handle, so Notepad stays open.
                        currProces.WaitForInputIdle()
                        currProces.Close()
                        currProces.Dispose()
                    End If
                End If
                ' These keys are reached only if no exception occurred.
                Call Cylelix.BRA.Nichijou.Common.BRASession.RemoveAttribute("NCJ.NCJ_IF_CsvFileName")
                Call Cylelix.BRA.Nichijou.Common.BRASession.RemoveAttribute("NCJ.NCJ_IF_OutData")
            Catch ex As IOException
                ' Finally still runs, so END is logged.
                Throw ex
            Catch ex As Exception
                Throw ex
            Finally
                If st IsNot Nothing Then
                    st.Close()
                End If

                If sw IsNot Nothing Then
                    sw.Close()
                End If

                'ログ終了処理
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

    End Class

End Namespace
