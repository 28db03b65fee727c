' Wraps an NXLogger built from the "NXExLog" setting so each info entry carries the Windows user
' name, a class name fixed at construction and a method name given per call. A configuration error
' while building the logger, or a runtime error while writing, is shown in a message box and ends
' the whole process.
Imports System
Imports System.Windows.Forms
Imports Hitachi.Cocktail.NXpand.Util
Imports Hitachi.Cocktail.NXpand.Common
Imports Hitachi.Cocktail.NXpand.Base

Namespace Common

    ''' <summary>
    ''' 移行用のログ出力クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BRAJimuLogger
        Private _logger As NXLogger

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(currentClassName As String)
            Try
                _logger = New NXLogger("NXExLog")
                _logger.ClientIPAddress = Nothing
                _logger.UserID = SystemInformation.UserName
                _logger.CurrentClassName = currentClassName
            Catch ex As NXConfigurationException
                MessageBox.Show(ex.Message, "ブルーリターンＡ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(0)
            End Try
        End Sub

        ''' <summary>
        ''' ログを出力する
        ''' </summary>
        ''' <param name="methodName">メソッド名</param>
        ''' <param name="msg">エラーメッセージ</param>
        ''' <remarks></remarks>
        Public Sub WriteInfoLog(methodName As String, msg As String)

            Try
                ' The method name is stored on the logger before writing, so it tags this message
                ' and stays set until the next call.
                _logger.CurrentMethodName = methodName
                _logger.WriteInfoLog(msg)
            Catch ex As NXRuntimeException
                MessageBox.Show(ex.Message, "ブルーリターンＡ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(0)
            End Try

        End Sub
    End Class
End Namespace
