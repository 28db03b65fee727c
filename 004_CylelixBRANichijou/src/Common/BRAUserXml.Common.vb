Imports System.IO
Imports System.Runtime.Serialization
Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Nichijou.Common

    ''' <summary>
    ''' ユーザー情報XML管理クラス（現在のファイルの読み込み）
    ''' </summary>
    Partial Public Class BRAUserXml

        ''' <summary>
        ''' ユーザー情報XML一覧取得
        ''' </summary>
        ''' <returns>ユーザー情報XML一覧データ（ファイルがない場合はテンプレートから作成する）</returns>
        Public Shared Function GetUserXml() As UserXmlList

            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
            ' The settings file is read from SYS\CONF under the user folder, and its name comes
            ' from NCJConst.NCJ_USERXMLNAME.
            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\" & NCJConst.NCJ_USERXMLNAME
            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(UserXmlList))

            Try
                _logger.Value.WriteInfoLog(methodName, "METHOD_START")

                ' If the file is missing, nothing is read and the list built by
                ' getBlankUserXmlList is returned instead.
                If Not File.Exists(xmlFilePath) Then
                    Return getBlankUserXmlList()
                End If
                ' The file is opened for reading only, and the stream is disposed when the Using
                ' block returns.
                Using fileStream As FileStream = New FileStream(xmlFilePath, FileMode.Open, FileAccess.Read)
                    ' If the file does not deserialize as a UserXmlList, the exception goes to the
                    ' caller after the Finally writes the end log.
                    Return CType(serializer.ReadObject(fileStream), UserXmlList)
                End Using
            Finally
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function
    End Class
End Namespace
