' Reports whether the T020_sdfver table exists in the local database. It asks
' TableCountDLayer.SelectSdfTable for that table name and treats any returned row as proof that
' the table exists. Exceptions are rethrown without logging or wrapping.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer

Namespace Flayer
    ''' <summary>
    ''' バージョンアップ用共通Fクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ConvSdfCheckF

        Private _logger As New BRAVerUpLogger(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

        ''' <summary>
        ''' Passed unchanged to TableCountDLayer; this class does not open a transaction itself.
        ''' </summary>
        Private _dbTransaction As System.Data.SqlServerCe.SqlCeTransaction


        Private Const T020SDFVER_TABLENAME As String = "T020_sdfver"

        ''' <summary>
        ''' T020_sdfverテーブル存在チェック
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CheckExistT020sdfver() As Boolean

            Dim methodName As String = Reflection.MethodBase.GetCurrentMethod().Name

            Dim result As Boolean = False

            Try
                Dim tcDlayer As New TableCountDLayer("", _dbTransaction)

                'SDFテーブル存在チェックSQL発行(T020_sdfver)
                Dim tcDlLayerIn As New TableCountDLayer_SelectSdfTableIn
                tcDlLayerIn.Table_Name = T020SDFVER_TABLENAME

                Dim tcDlayerOut As TableCountDLayer_SelectSdfTableOut = tcDlayer.SelectSdfTable(tcDlLayerIn)
                Dim sdfList As List(Of TableCountDLayer_st) = tcDlayerOut.TableCountDLayerList

                ' One or more rows means the table was found; an empty list leaves the result
                ' False.
                If sdfList.Count > 0 Then
                    result = True
                End If

                Return result

            Catch ex As Exception
                'システムエラー
                Throw ex
            Finally
            End Try

        End Function

    End Class
End Namespace
