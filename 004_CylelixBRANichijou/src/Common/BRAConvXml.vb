' Reads sdfconv.xml from the executable's folder and returns the create and alter DDL strings
' listed for one SDF version. GetConvXml walks the sdfVer elements and keeps those whose number
' attribute equals the requested version. It appends the inner text of their createDdl and
' alterDdl elements to two ArrayLists, in document order. Start and end are logged through a
' class-wide logger that is created on first use.
Imports System
Imports System.Collections
Imports System.Xml
Imports Hitachi.Cocktail.NXpand.Common
Imports Hitachi.Cocktail.NXpand.Util
Imports Cylelix.BRA.Common.Common

Namespace Common
    Public Class BRAConvXml

        ''' <summary>クラス内名称</summary>
        Private Shared ReadOnly _logger As New Lazy(Of BRALogger)(Function() New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name))

        ''' <summary>
        ''' XML情報を取得する
        ''' </summary>
        ''' <param name="sdfVer">現在のSDFバージョン</param>
        ''' <returns>変換情報</returns>
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
        Public Function GetConvXml(ByVal sdfVer As Integer) As ConvDdl_st

            'メソッド名
            Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

            Try

                _logger.Value.WriteInfoLog(methodName, "METHOD_START")

                Dim convDdl As ConvDdl_st = New ConvDdl_st

                ' Both lists exist before the file is read, so a version with no matching sdfVer
                ' element gives two empty lists rather than Nothing.
                convDdl.ConvCreateDdl = New ArrayList
                convDdl.ConvAlterDdl = New ArrayList

                ' XML 文書の読み込み
                Dim xmlfilePath As String = My.Application.Info.DirectoryPath + "\sdfconv.xml"
                Dim xml As New XmlDocument()
                ' A missing or malformed file makes Load throw; the exception is passed on by the
                ' Catch below, and METHOD_END is still logged.
                xml.Load(xmlfilePath)

                ' ルート要素 sdfConvDdls の取得
                Dim sdfConvDdls As XmlElement = xml.DocumentElement

                ' 子要素 sdfVer の走査
                Dim sdfVers As XmlNodeList = sdfConvDdls.GetElementsByTagName("sdfVer")
                Dim foreachSdfVer As XmlElement
                Dim foreachSdfVerNumber As String
                ' GetElementsByTagName searches all descendants, so sdfVer elements are found at
                ' any depth. The match is a string comparison: for sdfVer = 3, number="3" matches
                ' but number="03" does not. An sdfVer without a number attribute makes
                ' SelectSingleNode return Nothing, and reading Value then throws. If several
                ' elements carry the same number, their statements are appended one after another.
                For Each foreachSdfVer In sdfVers

                    ' 属性 number を取得
                    foreachSdfVerNumber = foreachSdfVer.SelectSingleNode("@number").Value

                    '現在のSDFバージョンの場合処理を行う
                    If foreachSdfVerNumber = sdfVer.ToString Then

                        ' 孫要素 createDdlList の走査
                        Dim createDdlLists As XmlNodeList = foreachSdfVer.GetElementsByTagName("createDdlList")
                        Dim foreachCreateDdlList As XmlElement

                        For Each foreachCreateDdlList In createDdlLists

                            ' ひ孫要素 createDdl の走査
                            Dim createDdls As XmlNodeList = foreachCreateDdlList.GetElementsByTagName("createDdl")
                            Dim foreachCreateDdl As XmlElement

                            ' ひ孫要素の値取得
                            For Each foreachCreateDdl In createDdls
                                ' InnerText joins all text beneath the element, so any markup
                                ' inside a createDdl is dropped and only its text is kept.
                                convDdl.ConvCreateDdl.Add(foreachCreateDdl.InnerText)
                            Next
                        Next
                        ' 孫要素 alterDdlList の走査
                        Dim alterDdlLists As XmlNodeList = foreachSdfVer.GetElementsByTagName("alterDdlList")
                        Dim foreachAlterDdlList As XmlElement

                        For Each foreachAlterDdlList In alterDdlLists

                            ' ひ孫要素 alterDdl の走査
                            Dim alterDdls As XmlNodeList = foreachAlterDdlList.GetElementsByTagName("alterDdl")
                            Dim foreachAlterDdl As XmlElement

                            ' ひ孫要素の値取得
                            For Each foreachAlterDdl In alterDdls
                                convDdl.ConvAlterDdl.Add(foreachAlterDdl.InnerText)
                            Next
                        Next
                    End If
                Next

                Return convDdl

            Catch ex As Exception
                Throw ex
            Finally
                _logger.Value.WriteInfoLog(methodName, "METHOD_END")
            End Try

        End Function
    End Class

End Namespace
