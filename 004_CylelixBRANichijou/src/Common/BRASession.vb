Imports System.Collections

Namespace Common
    ''' <summary>
    ''' セッションデータを保持する
    ''' </summary>
    ''' <remarks></remarks>
    Public NotInheritable Class BRASession
        'メンバー変数
        Private Shared _session As New Hashtable

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' セッションデータの取得
        ''' </summary>
        ''' <param name="name">キー値</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetAttribute(ByVal name As String) As Object
            ' A missing key and a key stored with Nothing both return Nothing and cannot be told
            ' apart.
            If _session.ContainsKey(name) Then
                Return _session(name)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' セッションデータの設定
        ''' </summary>
        ''' <param name="name">キー値</param>
        ''' <param name="value">設定データ</param>
        ''' <remarks></remarks>
        Public Shared Sub SetAttribute(ByVal name As String, ByVal value As Object)
            ' Adds the key or overwrites its value. A Nothing name throws ArgumentNullException.
            _session(name) = value
        End Sub

        ''' <summary>
        ''' セッション関連データの削除
        ''' </summary>
        ''' <param name="key">キー値</param>
        ''' <remarks></remarks>
        Public Shared Sub RemoveAttribute(ByVal key As String)
            ' Removing a key that is absent does nothing.
            _session.Remove(key)
        End Sub

        ''' <summary>
        ''' セッション関連の全データを削除する
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub RemoveAll()
            ' All callers share this one static table, and it is replaced here rather than
            ' cleared.
            _session = New Hashtable
        End Sub
    End Class
End Namespace
