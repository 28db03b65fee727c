' Maps a three-character account category code to a byte giving the entry method for each account.
' The code comes either directly or from a T002_knjkmk entity's Kmk_main_cd.
Imports Cylelix.BRA.Common.Common

Namespace Common
    ''' <summary>
    ''' 科目区分をチェック
    ''' </summary>
    Public Class FskKbnChecker

#Region "clconst"
        Private _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
#End Region

        ''' <summary>
        ''' 科目区分をチェック
        ''' <para>processの内容によって、帳簿入力らしく補正する</para>
        ''' </summary>
        ''' <returns>科目ごとの帳簿入力方式</returns>
        ''' <remarks></remarks>
        Public Shared Function Check(ByVal arg科目区分Code As String) As Byte
            ' The result starts at 0, so any code not listed returns 0, including Nothing, "" or
            ' an unpadded "1".
            Dim kmkFskKbnCd As Byte = 0

            ' Matching is exact: "001" and "007" to "010" give 1, and "002" to "006" give 2.
            Select Case arg科目区分Code
                Case "001"
                    kmkFskKbnCd = 1
                Case "002"
                    kmkFskKbnCd = 2
                Case "003"
                    kmkFskKbnCd = 2
                Case "004"
                    kmkFskKbnCd = 2
                Case "005", "006"
                    kmkFskKbnCd = 2
                Case "007"
                    kmkFskKbnCd = 1
                Case "008"
                    kmkFskKbnCd = 1
                Case "009"
                    kmkFskKbnCd = 1
                Case "010"
                    kmkFskKbnCd = 1
            End Select

            Return kmkFskKbnCd

        End Function

        ''' <summary>
        ''' 科目区分をチェック
        ''' <para>processの内容によって、帳簿入力らしく補正する</para>
        ''' </summary>
        ''' <returns>科目ごとの帳簿入力方式</returns>
        ''' <remarks></remarks>
        Public Shared Function Check(ByVal t002勘定科目 As T002_knjkmk) As Byte
            ' A Nothing entity raises NullReferenceException when Kmk_main_cd is read.
            Return FskKbnChecker.Check(t002勘定科目.Kmk_main_cd)
        End Function

    End Class

End Namespace
