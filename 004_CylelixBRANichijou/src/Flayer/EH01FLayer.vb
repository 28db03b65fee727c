' Records completion state for two tables in one SQL Server CE transaction and offers lookups on
' those same tables. SetSinkokusyo first reads the T207 row for the given year and name outside
' any transaction. It then opens a transaction and inserts or updates that row. Next it inserts or
' updates the single T300 row keyed by 9999 and "SYSTEM". It commits only after both writes
' succeed and rolls back on any exception. The data-layer and row fields are shared between
' methods, so each public call replaces whatever an earlier call left in them.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Common.Bean
Imports Cylelix.BRA.Common.Dlayer

Namespace Flayer

    Public Class EH01FLayer

        ''' <summary>
        ''' Named after the declaring class, so every log line from this class carries the same
        ''' source name.
        ''' </summary>
        Private _logger As BRALogger
        ''' <summary>
        ''' Holds the last T300 row read or built by SetSinkokusyo, which is the row that gets
        ''' written back.
        ''' </summary>
        Private _ipnkniknr As T300_ipnkniknr
        ''' <summary>
        ''' Holds the T207 row from SearchKanryoTbl, or a new one when the search returns Nothing.
        ''' </summary>
        Private _snkknr As T207_snkknr

        ''' <summary>
        ''' Reassigned by each method, either with or without a transaction, so its value depends on
        ''' which method ran last.
        ''' </summary>
        Private _dalayerT207 As T207snkknrDLayer
        Private _dalayerT300 As T300ipnkniknrDLayer


        Public Sub New()
            _logger = New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
        End Sub

        Public Sub SetSinkokusyo(ByRef kaikeNendo As Integer, ByRef jgynusiMei As String,
                                 ByRef hasInputedShotoku As Boolean, ByRef hasInputedShouhi As Boolean, isTyofuku As Boolean)
            Dim trans As SqlServerCe.SqlCeTransaction = Nothing

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                Dim dt As DateTime = DateTime.Now

                ' The lookup must run before the transactional data layers are created.
                ' SearchKanryoTbl overwrites _dalayerT207 with a layer that has no transaction,
                ' and the assignment below replaces it again.
                _snkknr = SearchKanryoTbl(kaikeNendo, jgynusiMei)

                trans = DBConnection.BeginTransaction()
                _dalayerT207 = New T207snkknrDLayer("EH01", trans)

                _dalayerT300 = New T300ipnkniknrDLayer("EH01", trans)

                ' No row means an insert with every key field filled. An existing row keeps its
                ' other stored values and changes only the flags, timestamp and user.
                If _snkknr Is Nothing Then
                    _snkknr = New T207_snkknr
                    Dim param1 As T207snkknrDlayer_InsertT207snkknrIn = New T207snkknrDlayer_InsertT207snkknrIn()
                    _snkknr.Kaik_nend = kaikeNendo
                    _snkknr.Jgynusi_mei = jgynusiMei
                    ' Reformats the four-digit year string from the "yyyy" pattern to the "jj"
                    ' pattern through the shared date utility.
                    _snkknr.Kaik_nend_wrk = BRADateUtil.ChangeFormat("yyyy", Convert.ToString(kaikeNendo), "jj")
                    _snkknr.Shme_dblchk_flg = isTyofuku
                    _snkknr.Aoir_sn_flg = hasInputedShotoku
                    _snkknr.Inp_slct_flg = False
                    ' The single dt captured above gives both tables the same timestamp for this
                    ' save.
                    _snkknr.Sishksn_date = dt
                    _snkknr.Sishksnusr_mei = UserInfo.UserId
                    param1.T207_snkknr = _snkknr
                    _dalayerT207.InsertT207snkknr(param1)
                Else
                    Dim param1 As New T207snkknrDlayer_UpdateT207snkknrIn()
                    _snkknr.Shme_dblchk_flg = isTyofuku
                    _snkknr.Aoir_sn_flg = hasInputedShotoku
                    _snkknr.Sishksn_date = dt
                    _snkknr.Sishksnusr_mei = UserInfo.UserId
                    param1.T207_snkknr = _snkknr
                    _dalayerT207.UpdateT207snkknr(param1)
                End If

                Dim paramT300 As New T300ipnkniknrDLayer_SelectT300ipnkniknrIn()
                Dim paramT300Out As New T300ipnkniknrDLayer_SelectT300ipnkniknrOut()
                ' The T300 row is always read and written under the fixed key 9999 and "SYSTEM",
                ' whatever year and name the caller passes. It is read through the transactional
                ' layer.
                paramT300.Kaik_nen_date = 9999
                paramT300.Jgynusi_mei = "SYSTEM"
                paramT300Out = _dalayerT300.SelectT300ipnkniknr(paramT300)
                _ipnkniknr = paramT300Out.T300_ipnkniknr
                If _ipnkniknr Is Nothing Then
                    Dim param2 As T300ipnkniknrDlayer_InsertT300ipnkniknrIn = New T300ipnkniknrDlayer_InsertT300ipnkniknrIn()
                    _ipnkniknr = New T300_ipnkniknr
                    _ipnkniknr.Kaik_nen_date = 9999
                    _ipnkniknr.Jgynusi_mei = "SYSTEM"
                    _ipnkniknr.Shohz_tio_flg = False
                    _ipnkniknr.Shohz_kni_flg = False
                    _ipnkniknr.Shohz_ipn_flg = False
                    ' The T300 flag takes hasInputedShouhi, while the T207 row above took
                    ' hasInputedShotoku.
                    _ipnkniknr.Aoir_sn_flg = hasInputedShouhi
                    _ipnkniknr.Inp_slct_flg = False
                    _ipnkniknr.Sishksn_date = dt
                    _ipnkniknr.Sishksnusr_mei = UserInfo.UserId
                    param2.T300_ipnkniknr = _ipnkniknr
                    _dalayerT300.InsertT300ipnkniknr(param2)
                Else
                    Dim param2 As T300ipnkniknrDLayer_UpdateT300ipnkniknrIn = New T300ipnkniknrDLayer_UpdateT300ipnkniknrIn()
                    _ipnkniknr.Aoir_sn_flg = hasInputedShouhi
                    _ipnkniknr.Sishksn_date = dt
                    _ipnkniknr.Sishksnusr_mei = UserInfo.UserId
                    param2.T300_ipnkniknr = _ipnkniknr
                    _dalayerT300.UpdateT300ipnkniknr(param2)
                End If

                ' Commit comes only after both tables are written, so either both changes persist
                ' or neither does.
                trans.Commit()
            Catch brae As BRAApplicationException
                ' trans stays Nothing if the failure came from SearchKanryoTbl or
                ' BeginTransaction, so there is nothing to roll back.
                If trans IsNot Nothing Then
                    trans.Rollback()
                End If
                Throw
            Catch brase As BRASystemException
                If trans IsNot Nothing Then
                    trans.Rollback()
                End If
                Throw
            Catch ex As Exception
                If trans IsNot Nothing Then
                    trans.Rollback()
                End If
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                ' Runs on success and on every failure path, so each METHOD_START has a matching
                ' METHOD_END.
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the matching T207 row, or whatever the select output holds when nothing matches;
        ''' SetSinkokusyo treats Nothing as no row. A BRAApplicationException is not caught
        ''' separately here, so it is wrapped as ZZM499E by the general handler.
        ''' </summary>
        Public Function SearchKanryoTbl(ByRef kaikeNendo As Integer, ByRef jgynusiMei As String) As T207_snkknr
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' A Nothing transaction gives a read outside any open transaction, and it also
                ' replaces the shared _dalayerT207 field.
                _dalayerT207 = New T207snkknrDLayer("EH01", Nothing)

                Dim param1 As T207snkknrDlayer_SelectT207snkknrIn = New T207snkknrDlayer_SelectT207snkknrIn()
                param1.Kaik_nend = kaikeNendo
                param1.Jgynusi_mei = jgynusiMei
                Dim paramOut As T207snkknrDlayer_SelectT207snkknrOut = New T207snkknrDlayer_SelectT207snkknrOut()
                paramOut = _dalayerT207.SelectT207snkknr(param1)
                ' The new instance is discarded at once because the select result replaces it, so
                ' a missing row returns that result rather than an empty object.
                Dim snkknr As T207_snkknr = New T207_snkknr()
                snkknr = paramOut.T207_snkknr
                Return snkknr
            Catch brase As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

        ''' <summary>
        ''' Looks up the same fixed 9999 and "SYSTEM" T300 row that SetSinkokusyo writes. Its error
        ''' handling and logging follow SearchKanryoTbl.
        ''' </summary>
        Public Function SearchKanryoTblShouhi(ByRef kaikeNendo As Integer, ByRef jgynusiMei As String) As T300_ipnkniknr
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            Try
                _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

                ' This also replaces the shared _dalayerT300 field, so a later SetSinkokusyo
                ' builds its own transactional layer rather than reusing this one.
                _dalayerT300 = New T300ipnkniknrDLayer("EH01", Nothing)

                Dim param1 As T300ipnkniknrDLayer_SelectT300ipnkniknrIn = New T300ipnkniknrDLayer_SelectT300ipnkniknrIn()
                param1.Kaik_nen_date = 9999
                param1.Jgynusi_mei = "SYSTEM"
                Dim paramOut As T300ipnkniknrDLayer_SelectT300ipnkniknrOut = New T300ipnkniknrDLayer_SelectT300ipnkniknrOut()
                paramOut = _dalayerT300.SelectT300ipnkniknr(param1)
                Dim snkknr As T300_ipnkniknr = New T300_ipnkniknr()
                snkknr = paramOut.T300_ipnkniknr
                Return snkknr
            Catch brase As BRASystemException
                Throw
            Catch ex As Exception
                _logger.WriteErrorLog(methodName, ex, "ZZM499E", Nothing)
                Throw New BRASystemException("ZZM499E", Nothing)
            Finally
                _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
            End Try
        End Function

    End Class

End Namespace
