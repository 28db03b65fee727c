' Reads all index rows stored under the "EC01" key through SdfFileCommonFLayer and returns them as
' a list, logging METHOD_START and METHOD_END around the call. BRASystemException passes through
' unchanged, while any other exception is logged and replaced by a BRASystemException with code
' ZZM499E.
Imports System.Reflection
Imports Cylelix.BRA.Common.Common
Imports System.Data.SqlServerCe

Namespace Flayer
    Public Class EC01FLayer

        Private _logger As BRALogger

        Public Sub New()
            _logger = New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)
        End Sub

        ''' <summary>
        ''' インデクステーブルデータ取得
        ''' </summary>
        ''' <returns>indexTableList</returns>
        ''' <remarks></remarks>
        Public Function SearchIndexTblData() As List(Of T500_idx)

            Dim methodName As String = MethodBase.GetCurrentMethod().Name

            Dim indexTableList As List(Of T500_idx)
            Dim datalayer As SdfFileCommonFLayer = New SdfFileCommonFLayer()

            Try
                _logger.WriteInfoLog(methodName, "METHOD_START")

                indexTableList = New List(Of T500_idx)
                ' The result is exactly the list that SearchT500IdxAll returns for the "EC01" key.
                indexTableList = datalayer.SearchT500IdxAll("EC01")

                Return indexTableList

            Catch ex As BRASystemException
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
