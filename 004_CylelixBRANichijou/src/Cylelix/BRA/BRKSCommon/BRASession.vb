Namespace Global.Cylelix.BRA.BRKSCommon.Common

    ''' <summary>
    ''' 決算共通のセッションデータ（"KSC.*" のキー）を保持する
    ''' </summary>
    ''' <remarks>日次のセッション（Cylelix.BRA.Nichijou.Common.BRASession）とは別の領域。</remarks>
    Public NotInheritable Class BRASession

        ''' <summary>
        ''' One Hashtable shared by the whole process; a value stays until it is removed or
        ''' overwritten, and every access locks this table.
        ''' </summary>
        Private Shared ReadOnly _session As New Hashtable

        ''' <summary>
        ''' No instances; all access goes through the shared methods.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' セッションデータの取得（ないキーは Nothing）
        ''' </summary>
        ''' <param name="name">キー値</param>
        Public Shared Function GetAttribute(ByVal name As String) As Object
            SyncLock _session
                ' The indexer returns Nothing for a missing key, so a missing key and a stored
                ' Nothing read the same.
                Return _session(name)
            End SyncLock
        End Function

        ''' <summary>
        ''' セッションデータの設定
        ''' </summary>
        ''' <param name="name">キー値</param>
        ''' <param name="value">設定データ</param>
        Public Shared Sub SetAttribute(ByVal name As String, ByVal value As Object)
            SyncLock _session
                ' Setting through the indexer adds a new key or replaces the old value; a repeated
                ' key raises no error.
                _session(name) = value
            End SyncLock
        End Sub

        ''' <summary>
        ''' セッションデータの削除
        ''' </summary>
        ''' <param name="name">キー値</param>
        Public Shared Sub RemoveAttribute(ByVal name As String)
            SyncLock _session
                ' Removing a key that is not present does nothing.
                _session.Remove(name)
            End SyncLock
        End Sub
    End Class
End Namespace
