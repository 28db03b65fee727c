' Reads the full T004_tkyjr list through its data layer for the FG01 screen, with a log entry at
' the start and at the end. A failure reaches the caller only as a BRASystemException. One already
' of that type passes through unchanged. Any other exception is logged under ZZM499E and replaced.
Imports System.Reflection
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer
    Public Class FG01FLayer
        ''' <summary>共通ロガー</summary>
        Private _logger As BRALogger

        Public Sub New()
            '初期化
            _logger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        End Sub

        ''' <summary>
        ''' T004_tkyjr（科目選択情報テーブル）を取得する
        ''' </summary>
        ''' <returns>科目選択情報テーブルデータリスト</returns>
        Public Function SearchTblTkyList() As List(Of T004_tkyjr)
            Dim methodName As String = MethodBase.GetCurrentMethod().Name                       '自メソッド名

            ' The Finally block writes METHOD_END on success and on every failure path alike, so
            ' each START entry has a matching END entry.
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                'レイヤーの初期化
                Dim tkyjrDLayer As New T004tkyjrDLayer("FG01", Nothing)

                '抽出
                Dim dtT004_tkyjr As List(Of T004_tkyjr) = tkyjrDLayer.SelectT004tkyjr01List().T004_tkyjrlist

                Return dtT004_tkyjr
            Catch e As BRASystemException
                Throw e
            Catch e As Exception
                _logger.WriteErrorLog(methodName, e, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function
    End Class
End Namespace
