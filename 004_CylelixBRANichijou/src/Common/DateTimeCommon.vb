' Shared helpers that check year, month and day strings and return either the accepted value or an
' empty string. The class cannot be instantiated.
Namespace Common
''' <summary>
''' 年月日を変換するクラス
''' </summary>
Public NotInheritable Class DateTimeCommon
    ''' <summary>
    ''' The private constructor limits callers to the Shared methods.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' 0パディングを取り除いた年を返す
    ''' </summary>
    ''' <param name="year">年</param>
    ''' <returns>0パディングを取り除いた年</returns>
    Public Shared Function CovertYear(ByVal year As String) As String
        'エラーが合った場合空文字を返す
        Dim reg As New System.Text.RegularExpressions.Regex("^[0-9]+$")
        ' Accepts only all-digit input whose first digit is not 0 and returns it unchanged: "123"
        ' comes back as is, while "0123" and "12a" give "". A Nothing argument makes IsMatch throw
        ' ArgumentNullException, which this catch does not handle.
        Dim ret As String

        Try
            '入力が数字ではない場合空文字
            If Not (reg.IsMatch(year)) Then
                ret = ""
                Return ret
            End If
            '先頭が0の場合空文字
            If CInt(year.Substring(0, 1)) = 0 Then
                ret = ""
                Return ret
            Else
                ret = year
                Return ret
            End If
        Catch ex As Hitachi.Cocktail.NXpand.Common.NXIllegalArgumentException
            ret = ""
            Return ret
        End Try

    End Function

    ''' <summary>
    ''' 0パディングを取り除いた月を返す
    ''' </summary>
    ''' <param name="month">月</param>
    ''' <returns>0パディングを取り除いた月</returns>
    Public Shared Function CovertMonth(ByVal month As String) As String
        'エラーが合った場合空文字を返す
        Dim reg As New System.Text.RegularExpressions.Regex("^[0-9]+$")
        ' Leading zeros are removed by the CInt round trip, so "07" becomes "7". "00" and "13"
        ' fall outside 1 to 12 and give "". A digit string too long for Integer overflows in CInt,
        ' and that exception propagates.
        Dim ret As String

        Try
            '入力が数字ではない場合空文字
            If Not (reg.IsMatch(month)) Then
                ret = ""
                Return ret
                '月の範囲を超えている場合空文字
            ElseIf CInt(month) > 12 OrElse CInt(month) < 1 Then
                ret = ""
                Return ret
            Else
                ret = CInt(month).ToString
                Return ret
            End If
        Catch ex As Hitachi.Cocktail.NXpand.Common.NXIllegalArgumentException
            ret = ""
            Return ret
        End Try
    End Function

    ''' <summary>
    ''' 0パディングを取り除いた日を返す
    ''' </summary>
    ''' <param name="day">日</param>
    ''' <returns>0パディングを取り除いた日</returns>
    Public Shared Function CovertDay(ByVal day As String) As String
        'エラーが合った場合空文字を返す
        Dim reg As New System.Text.RegularExpressions.Regex("^[0-9]+$")
        ' The day is checked only against 1 to 31, independent of any month, so "31" is always
        ' accepted; "05" becomes "5".
        Dim ret As String

        Try
            '入力が数字ではない場合空文字
            If Not (reg.IsMatch(day)) Then
                ret = ""
                Return ret
                '日の範囲を超えている場合空文字
            ElseIf CInt(day) > 31 OrElse CInt(day) < 1 Then
                ret = ""
                Return ret
            Else
                ret = CInt(day).ToString
                Return ret
            End If
        Catch ex As Hitachi.Cocktail.NXpand.Common.NXIllegalArgumentException
            ret = ""
            Return ret
        End Try
    End Function
End Class
End Namespace
