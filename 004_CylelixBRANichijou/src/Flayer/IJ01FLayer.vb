' Saves the IJ01 screen's Pswd_cd into the stored T000_khnjh row within one transaction. The row
' is read, only Pswd_cd and the updater name and time are replaced, and the whole row is written
' back.
Imports Cylelix.BRA.Nichijou.Flayer
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dlayer
Imports Cylelix.BRA.Common.Common.Bean

Namespace Flayer
    ''' <summary>
    '''     日次更新画面のFlayer層(IJ01)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class IJ01FLayer

        ''' <summary>ロガー</summary>
        Private _logger As BRALogger = New BRALogger(Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)


        ''' <summary>
        '''     T000_khnjh の更新
        ''' </summary>
        ''' <remarks></remarks>

        Public Sub UpdateKhnjh(khnjhTbl As T000_khnjh)

            Const METHOD_NAME As String = NameOf(UpdateKhnjh)
            Dim sqlTransaction As SqlServerCe.SqlCeTransaction = Nothing
            Try
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_START")

                Dim Now As DateTime = DateTime.Now
                sqlTransaction = DBConnection.BeginTransaction

                Dim T000KhnjhDlayer As New T000khnjhDLayer("IJ01", sqlTransaction)
                Dim tKhnjhout As T000khnjhDLayer_SelectT000khnjh01ListOut = T000KhnjhDlayer.SelectT000khnjh01List
                Dim T000KhnjhList As List(Of T000_khnjh) = tKhnjhout.T000_khnjhlist
                Dim T000khnjhDLayer_In As New T000khnjhDLayer_UpdateT000khnjhIn
                Dim Tbl As T000_khnjh
                ' An empty T000 table makes this index throw; the catch rolls back and raises
                ' BRASystemException "ZZM499E".
                Tbl = T000KhnjhList(0)
                ' The value is stored exactly as the caller passed it, with no conversion or check
                ' here.
                Tbl.Pswd_cd = khnjhTbl.Pswd_cd
                Tbl.Sishksn_date = Now
                Tbl.Sishksnusr_mei = khnjhTbl.Sishksnusr_mei
                T000khnjhDLayer_In.T000_khnjh = Tbl
                T000KhnjhDlayer.UpdateT000khnjh(T000khnjhDLayer_In)
                sqlTransaction.Commit()
            Catch ex As System.Exception
                ' Rollback runs only when BeginTransaction succeeded. An error other than
                ' BRASystemException is logged and replaced below.
                If sqlTransaction Is Nothing Then

                Else
                    sqlTransaction.Rollback()
                End If
                If TypeOf ex Is BRASystemException Then
                    'BRASystemExceptionは上位に投げる
                    Throw
                Else
                    'ロギングする
                    _logger.WriteErrorLog(METHOD_NAME, ex, "ZZM499E")

                    'メッセージIDをリソースから抽出し、例外をスローする
                    Throw New BRASystemException("ZZM499E")
                End If
            Finally
                _logger.WriteInfoLog(METHOD_NAME, "METHOD_END")
            End Try

        End Sub


    End Class
End Namespace
