' Keeps the per-user settings list in user_2019.xml under the user directory's SYS\CONF folder,
' serialized with DataContractSerializer. SetUserXml overwrites that file and re-saves it through
' XDocument. GetUserXmlOld reads the older file named by NCJConst.NCJ_USERXMLNAMEOLD. When that
' file is absent or cannot be read, it builds a fresh user_2019.xml from an edition-specific
' template. LicenseCheck reads a registry value and only shows a message when the value is empty.
Imports System
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Reflection
Imports System.Runtime.Serialization
Imports Cylelix.BRA.Nichijou.Common
Imports Hitachi.Cocktail.NXpand.Base
Imports System.Security.Permissions
Imports System.Xml
Imports System.Xml.Linq
Imports Cylelix.BRA.Common.Common

Namespace Common
    ''' <summary>
    ''' ユーザー情報XML管理クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BRAUserXml

        ''' <summary>クラス内名称</summary>
        Private Shared ReadOnly _logger As New Lazy(Of BRALogger)(Function() New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name))

        ''' <summary>
        ''' ユーザー情報XML一覧の書き込み
        ''' </summary>
        ''' <param name="userXmlList">ユーザ情報XML一覧データ</param>
        ''' <remarks></remarks>
        Public Shared Sub SetUserXml(ByVal userXmlList As UserXmlList)

            ' メソッド名を取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\user_2019.xml"

            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(UserXmlList))

            Dim fileStream As FileStream = Nothing

            Try

                _logger.Value.WriteInfoLog(methodName, "METHOD_START")

                fileStream = New FileStream(xmlFilePath, FileMode.Create)

                serializer.WriteObject(fileStream, userXmlList)
                fileStream.Close()
                ' Closing and clearing the stream before the reload frees the file for XDocument
                ' and leaves the Finally block nothing to close on success. The re-save gives the
                ' file LINQ to XML's default indented formatting.
                fileStream = Nothing

                ' XML書き出し順変更
                Dim xDoc As XDocument = XDocument.Load(xmlFilePath)
                xDoc.Save(xmlFilePath)

            Catch ex As Exception
                Throw
            Finally
                If fileStream IsNot Nothing Then
                    fileStream.Close()
                End If
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Sub

        ''' <summary>
        ''' ユーザー情報XML一覧取得(旧ファイル)
        ''' </summary>
        ''' <returns>ユーザー情報XML一覧データ</returns>
        ''' <remarks></remarks>
        Public Shared Function GetUserXmlOld() As UserXmlList

            ' メソッド名を取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\" & NCJConst.NCJ_USERXMLNAMEOLD

            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(UserXmlList))

            Dim fileStream As FileStream = Nothing
            Dim userXmlList As UserXmlList = Nothing

            Try
                _logger.Value.WriteInfoLog(methodName, "METHOD_START")

                ' ユーザファイルが存在する場合
                If My.Computer.FileSystem.FileExists(xmlFilePath) Then
                    fileStream = New FileStream(xmlFilePath, FileMode.Open)

                    userXmlList = CType(serializer.ReadObject(fileStream), UserXmlList)
                Else
                    ' 存在しない場合ブランクユーザXMLファイル作成
                    userXmlList = getBlankUserXmlList()
                End If

                ' A failure while opening or deserializing the older file falls to the Catch,
                ' which returns the blank list instead. An error inside getBlankUserXmlList is not
                ' caught there and reaches the caller, with the Finally block still closing the
                ' stream and logging.
                Return userXmlList
            Catch ex As Exception

                ' 存在しない場合ブランクユーザXMLファイル作成
                Return getBlankUserXmlList()

            Finally
                If fileStream IsNot Nothing Then
                    fileStream.Close()
                End If
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' ブランクユーザXMLファイルを作成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function getBlankUserXmlList() As UserXmlList

            'アプリケーションパス設定
            Dim copyUserXMLPath As String = ""
            Dim edition As New EditionCheck()

            If edition.GetSecretariatNetEdition() = True Then
                ' The template paths are relative, so they resolve against the process's current
                ' working directory rather than the executable's folder.
                copyUserXMLPath = ".\CONF\user.xml_Secretariat"
            Else
                copyUserXMLPath = ".\CONF\user.xml_Member"
            End If
            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\user_2019.xml"
            ' Overwrite is True, so any existing user_2019.xml is replaced. The list is then read
            ' from the copy, so the returned data matches what is now on disk.
            My.Computer.FileSystem.CopyFile(copyUserXMLPath, xmlFilePath, True)

            ' (BRA設定項目初期化)-----------------------------------
            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(UserXmlList))
            Dim userXmlList As UserXmlList
            ' コピーしたユーザファイルを読み込む
            Using fileStream As FileStream = New FileStream(xmlFilePath, FileMode.Open)
                ' The Using block closes the copied file even when deserialization throws; that
                ' exception is not caught in this method.
                userXmlList = CType(serializer.ReadObject(fileStream), UserXmlList)
            End Using
            '-----------------------------------


            Return userXmlList
        End Function


        ''' <summary>
        ''' ライセンスチェック
        ''' </summary>
        ''' <param name="keyName">キー</param>
        ''' <param name="valueName">値</param>
        ''' <remarks></remarks>
        Private Shared Sub LicenseCheck(ByVal keyName As String, ByVal valueName As String)

            Dim keyValue As String = Nothing
            ' Registry.GetValue returns Nothing when the key does not exist, and the given
            ' default, here Nothing, when the value is absent. CStr keeps Nothing as Nothing.
            keyValue = CStr(My.Computer.Registry.GetValue(keyName, valueName, Nothing))

            ' A missing or empty value only shows message "AZM064I" through BRAMsgBox; nothing is
            ' thrown, so the caller continues either way.
            If String.IsNullOrEmpty(keyValue) = True Then
                ' ライセンス情報が取得できない場合
                BRAMsgBox.Show(Nothing, "AZM064I")
            End If
        End Sub
    End Class
End Namespace
