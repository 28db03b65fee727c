' Saves and loads a user's search condition list as DataContractSerializer XML under the user
' directory's SYS\CONF folder. Loading prefers searchcondition_2019.xml and falls back to the file
' named by NCJConst.NCJ_SEARCHCONDITIONXMLNAMEOLD only when that file is absent. Saving always
' writes the 2019 file, so after one save, loads no longer read the older file. The read methods
' turn every failure into Nothing, while the write method passes failures to the caller.
Imports System
Imports System.Security.Permissions
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Linq
Imports Cylelix.BRA.Common.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Common
    Public Class BRASearchCondition

        ''' <summary>クラス内名称</summary>
        ''' <remarks></remarks>
        Private Shared ReadOnly _logger As New Lazy(Of BRALogger)(Function() New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name))

        ''' <summary>
        ''' ユーザー検索条件一覧を更新します
        ''' </summary>
        ''' <param name="userSearchCondition">ユーザー検索条件</param>
        ''' <remarks></remarks>
        Public Shared Sub SetSearchCondition(ByVal userSearchCondition As SearchConditions)

            ' メソッド名を取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\searchcondition_2019.xml"

            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(SearchConditions))

            Dim fileStream As FileStream = Nothing

            Try
                _logger.Value.WriteInfoLog(methodName, "METHOD_START")
                ' FileMode.Create truncates an existing file or creates a new one; the SYS\CONF
                ' folder must already exist, or the constructor throws.
                fileStream = New FileStream(xmlFilePath, FileMode.Create)

                serializer.WriteObject(fileStream, userSearchCondition)
                fileStream.Close()
                ' Clearing the variable after closing means the Finally block closes the stream
                ' only when serialization failed midway.
                fileStream = Nothing

                ' XML書き出し順変更
                Dim xDoc As XDocument = XDocument.Load(xmlFilePath)
                ' Loading and saving through XDocument rewrites the serializer's single-line
                ' output with LINQ to XML's default indented formatting.
                xDoc.Save(xmlFilePath)
            Catch ex As Exception
                Throw
            Finally
                If Not fileStream Is Nothing Then
                    fileStream.Close()
                End If
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Sub

        ''' <summary>
        ''' ユーザー検索条件一覧を取得します
        ''' </summary>
        ''' <returns> 取得したユーザー検索条件一覧データ</returns>
        ''' <remarks></remarks>
        Public Shared Function GetSearchCondition() As SearchConditions
            ' メソッド名を取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\searchcondition_2019.xml"

            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(SearchConditions))

            Dim fileStream As FileStream = Nothing

            Try
                _logger.Value.WriteInfoLog(methodName, "METHOD_START")
                Dim searchCondition As SearchConditions = Nothing

                ' ユーザファイルが存在する場合
                If My.Computer.FileSystem.FileExists(xmlFilePath) Then
                    fileStream = New FileStream(xmlFilePath, FileMode.Open)

                    searchCondition = CType(serializer.ReadObject(fileStream), SearchConditions)
                Else
                    ' 旧フォルダにて読み込む
                    searchCondition = GetSearchConditionOld()
                End If


                Return searchCondition
            Catch ex As Exception
                ' A missing file, an unreadable file or data that does not deserialize all end as
                ' Nothing here or in GetSearchConditionOld. Callers must therefore test for
                ' Nothing rather than catch an exception.
                Return Nothing
            Finally
                If Not fileStream Is Nothing Then
                    fileStream.Close()
                End If
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function

        ''' <summary>
        ''' ユーザー検索条件一覧を取得します(旧ファイル)
        ''' </summary>
        ''' <returns> 取得したユーザー検索条件一覧データ</returns>
        ''' <remarks></remarks>
        Public Shared Function GetSearchConditionOld() As SearchConditions
            ' メソッド名を取得
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Dim xmlFilePath As String = UserInfo.UserDirPath & "\SYS\CONF\" & NCJConst.NCJ_SEARCHCONDITIONXMLNAMEOLD

            Dim serializer As DataContractSerializer = New DataContractSerializer(GetType(SearchConditions))

            Dim fileStream As FileStream = Nothing

            Try
                _logger.Value.WriteInfoLog(methodName, "METHOD_START")
                Dim searchCondition As SearchConditions = Nothing

                ' ユーザファイルが存在する場合
                If My.Computer.FileSystem.FileExists(xmlFilePath) Then
                    fileStream = New FileStream(xmlFilePath, FileMode.Open)

                    searchCondition = CType(serializer.ReadObject(fileStream), SearchConditions)
                End If

                ' Stays Nothing when the older file does not exist either.
                Return searchCondition
            Catch ex As Exception
                Return Nothing
            Finally
                If Not fileStream Is Nothing Then
                    fileStream.Close()
                End If
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try
        End Function
    End Class
End Namespace
