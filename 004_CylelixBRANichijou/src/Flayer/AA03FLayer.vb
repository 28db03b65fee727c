' Writes records to the local SQL Server Compact database, with one transaction per call. Both
' public methods follow the same sequence. They log a start entry and open a transaction from
' DBConnection. They then create a data-layer object bound to that transaction with the "AA01"
' argument and perform the writes. Finally they commit, or roll back and rethrow on failure, and
' always log an end entry. UpdateKhnjh replaces the stored row by reading it, overwriting its
' fields, deleting the existing data and inserting the merged row.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer
Imports System.Data.SqlServerCe

Namespace Flayer
    Public Class AA03FLayer
        ''' <summary>
        ''' The logger takes the declaring class name, so its entries are tagged with this class.
        ''' </summary>
        Private _logger As BRALogger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        Public Sub InsertIdx(ByVal Tblidx As T500_idx)
            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' Starts as Nothing so the catch block can tell whether BeginTransaction succeeded
            ' before it tries to roll back.
            Dim _trans As SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)
                _trans = DBConnection.BeginTransaction()
                ' Binding the data layer to the same transaction makes the insert commit or roll
                ' back as one unit.
                Dim idxDlayer As New T500idxDLayer("AA01", _trans)
                Dim InsertIdxDLayerIn As New T500idxDLayer_InsertT500idxIn
                InsertIdxDLayerIn.T500_idx = Tblidx
                idxDlayer.InsertT500idx(InsertIdxDLayerIn)
                _trans.Commit()
            Catch ex As BRASystemException
                If _trans Is Nothing Then
                    'トランザクションがnothingの場合(createTranの時点でエラー)ロールバックなし
                Else
                    _trans.Rollback()
                End If

                Throw ex
            Finally
                ' Finally runs on both success and failure, so every METHOD_START entry gets a
                ' matching METHOD_END.
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
        Public Sub UpdateKhnjh(ByVal khnjhTbl As T000_khnjh)
            Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Dim _trans As SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(MethodName, "METHOD_START", Nothing, Nothing)
                _trans = DBConnection.BeginTransaction()
                Dim khnjhDLayer As New T000khnjhDLayer("AA01", _trans)
                ' Only the first row of this result is used as the base for the update.
                Dim selectOut As T000khnjhDLayer_SelectT000khnjh01ListOut = khnjhDLayer.SelectT000khnjh01List()

                Dim khnjhList As List(Of T000_khnjh) = selectOut.T000_khnjhlist
                ' If the list is empty this throws, and the general Exception handler rolls back
                ' and rethrows.
                Dim khnjhTblBefore As T000_khnjh = khnjhList(0)

                ' Sishksn_date takes the current time instead of the caller's value.
                Dim dtNow As DateTime = DateTime.Now

                ' Caller values are copied onto the fetched row, so any columns not assigned here
                ' keep their stored values.
                khnjhTblBefore.Seir_no = khnjhTbl.Seir_no
                khnjhTblBefore.Jgynusi_mei = khnjhTbl.Jgynusi_mei
                khnjhTblBefore.Jgynusi_kana = khnjhTbl.Jgynusi_kana
                khnjhTblBefore.Jgysho_mei = khnjhTbl.Jgysho_mei
                khnjhTblBefore.Kain_no = khnjhTbl.Kain_no
                khnjhTblBefore.Seir_no = khnjhTbl.Seir_no
                khnjhTblBefore.Gysh_kbn = khnjhTbl.Gysh_kbn
                khnjhTblBefore.Fdsnchntikng_flg = khnjhTbl.Fdsnchntikng_flg
                khnjhTblBefore.Nogykng_flg = khnjhTbl.Nogykng_flg
                khnjhTblBefore.Kaikkknstr_date = khnjhTbl.Kaikkknstr_date
                khnjhTblBefore.Kaikkknend_date = khnjhTbl.Kaikkknend_date
                khnjhTblBefore.Data_kbn = khnjhTbl.Data_kbn
                khnjhTblBefore.Kaik_nend = khnjhTbl.Kaik_nend
                khnjhTblBefore.Sishksn_date = dtNow
                khnjhTblBefore.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei

                '事前に登録されているデータをDelete
                khnjhDLayer.DeleteT000khnjh()

                ' The delete and this insert share one transaction, so a failed insert is undone
                ' together with the delete.
                Dim InsertT000khnjhDLayerIn As New T000khnjhDLayer_InsertT000khnjhIn
                InsertT000khnjhDLayerIn.T000_khnjh = khnjhTblBefore
                khnjhDLayer.InsertT000khnjh(InsertT000khnjhDLayerIn)
                _trans.Commit()
            Catch ex As BRASystemException
                If _trans Is Nothing Then
                    'トランザクションがnothingの場合(createTranの時点でエラー)ロールバックなし
                Else
                    _trans.Rollback()
                End If

                Throw ex
            Catch ex As Exception
                If _trans IsNot Nothing Then
                    _trans.Rollback()
                End If

                ' A bare Throw rethrows the original exception with its stack trace intact.
                Throw
            Finally
                _logger.WriteInfoLog(MethodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub
    End Class
End Namespace
