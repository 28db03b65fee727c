' Converts a year string through BRADateUtil.ChangeFormat from the format "JJ" to "yyyy", and
' reports any failure as BRAApplicationException.
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Hitachi.Cocktail.NXpand.Util

Namespace Common

Public Class EditDate

    Public Shared Function EditNengo2(ByVal year As String) As String
        ' changeFormatメソッドの第１引数（フォーマット）に渡す変数
        Dim toFormatStr As String = "yyyy"
        ' changeFormatメソッドの第３引数（変換元フォーマット）に渡す変数
        Dim fromFormatStr As String = "JJ"

        ' 日付 NXDateFormatオブジェクト
        Dim toFormat As NXDateFormatAttribute = Nothing
        Dim fromFormat As NXDateFormatAttribute = Nothing
        Dim date1 As String = Nothing

        Try
            ' 日付フォーマットを取得
            toFormat = NXDateFormatAttribute.DEFAULT
            fromFormat = NXDateFormatAttribute.DEFAULT

            ' 和暦から西暦に変換する
            date1 = BRADateUtil.ChangeFormat(toFormatStr, year, fromFormatStr)

            ' 変換した年を返す
            Return date1
        Catch ex As Exception
            ' Every exception from the conversion is replaced by the single message code COM003E,
            ' whatever its cause. The original exception is neither logged nor attached.
            Throw New BRAApplicationException("COM003E")
        End Try

    End Function

End Class
End Namespace
