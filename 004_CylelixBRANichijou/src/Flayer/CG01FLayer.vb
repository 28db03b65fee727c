' Two read-only lookups for CG01: the T001_swk list from SelectT001swk04List and the T012_nnjhkkmk
' list from SelectT012nnjhkkmk01List. Each method builds its D-layer object with a Nothing
' transaction and returns the D layer's list directly. A BRASystemException is passed through, and
' any other exception is logged and wrapped as BRASystemException "ZZM499E".
Imports Cylelix.BRA.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer

Namespace Flayer
    Public Class CG01FLayer

        Dim _logger As New BRALogger(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

        ''' <summary>
        '''　日常スワップデータリスト取得処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchSwkList() As List(Of T001_swk)

            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                Dim result As List(Of T001_swk) = New List(Of T001_swk)
                Dim swkDlayer As New T001swkDLayer("CG01", Nothing)
                Dim daoOut As T001swkDLayer_SelectT001swk04ListOut = swkDlayer.SelectT001swk04List()

                result = daoOut.T001_swklist

                Return result

            Catch exSys As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                ' Written in Finally, so the end log also appears after the Return above and after
                ' a thrown error.
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

        ''' <summary>
        ''' 年次予定項目リスト取得処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SearchNnjhkkmkList() As List(Of T012_nnjhkkmk)

            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                Dim result As List(Of T012_nnjhkkmk) = New List(Of T012_nnjhkkmk)
                Dim nnjhkkmkDlayer As New T012nnjhkkmkDLayer("CG01", Nothing)
                Dim daoOut As T012nnjhkkmkDLayer_SelectT012nnjhkkmk01ListOut = nnjhkkmkDlayer.SelectT012nnjhkkmk01List()

                result = daoOut.T012_nnjhkkmklist

                Return result

            Catch exSys As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E")
                Throw New BRASystemException("ZZM499E")
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function

    End Class
End Namespace
