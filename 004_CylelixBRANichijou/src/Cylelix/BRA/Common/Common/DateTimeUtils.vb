Imports System.Globalization
Imports System.Windows.Forms

Namespace Global.Cylelix.BRA.Common.Common

    ''' <summary>
    ''' 日付ユーティリティ
    ''' </summary>
    Public NotInheritable Class DateTimeUtils

        ''' <summary>
        ''' The private constructor blocks instances; the class only groups a Shared check.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 年・月・日が実在する日付か判定する
        ''' </summary>
        ''' <param name="year">年（西暦）</param>
        ''' <param name="month">月</param>
        ''' <param name="day">日</param>
        ''' <returns>実在する日付なら True（空・数字以外・範囲外は False）</returns>
        Public Shared Function CheckDateExist(year As String, month As String, day As String) As Boolean
            Dim y, m, d As Integer
            ' NumberStyles.None accepts digits only: "05" gives 5, while " 5", "+5", "-1", "" and
            ' Nothing make TryParse return False, so the method returns False.
            If Not Integer.TryParse(year, NumberStyles.None, CultureInfo.InvariantCulture, y) OrElse
                Not Integer.TryParse(month, NumberStyles.None, CultureInfo.InvariantCulture, m) OrElse
                Not Integer.TryParse(day, NumberStyles.None, CultureInfo.InvariantCulture, d) Then
                Return False
            End If
            ' The year limits keep Date.DaysInMonth from throwing, since it accepts only 1 to
            ' 9999; "0000" gives 0 and is rejected here.
            If y < 1 OrElse y > 9999 OrElse m < 1 OrElse m > 12 OrElse d < 1 Then
                Return False
            End If
            ' The day's upper bound comes from the calendar: "2023","02","29" gives 29 > 28 and
            ' False, while "2024","02","29" gives True.
            Return d <= Date.DaysInMonth(y, m)
        End Function
    End Class

    ''' <summary>
    ''' 年の書式変換ユーティリティ
    ''' </summary>
    Public NotInheritable Class BRADateUtil

        ''' <summary>元号（開始年の新しい順）</summary>
        Private Shared ReadOnly ERA_START_YEARS As Integer() = {2019, 1989, 1926, 1912, 1868}

        ''' <summary>
        ''' The private constructor blocks instances; the class only holds Shared conversion code.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 年の書式を変換する
        ''' </summary>
        ''' <param name="fromFormat">変換元の書式（"yyyy"：西暦4桁）</param>
        ''' <param name="value">年</param>
        ''' <param name="toFormat">変換先の書式（"JJ" / "jj"：和暦の年2桁、"yyyy"：西暦4桁）</param>
        ''' <returns>変換した年</returns>
        ''' <remarks>和暦はその年の年末時点の元号で数える（2019年は令和元年 = "01"）。</remarks>
        Public Shared Function ChangeFormat(fromFormat As String, value As String, toFormat As String) As String
            ' The comparison is ordinal and case-sensitive, so only "yyyy" is accepted as the
            ' source format and "YYYY" throws.
            If Not "yyyy".Equals(fromFormat) Then
                Throw New FormatException("unsupported format: " & fromFormat)
            End If
            ' NumberStyles.None with Parse throws FormatException for "", signs or spaces and
            ' OverflowException for more digits than Integer holds.
            Dim year As Integer = Integer.Parse(value, NumberStyles.None, CultureInfo.InvariantCulture)
            ' A "yyyy" target pads to four digits: "987" becomes "0987" and "2024" stays "2024".
            If "yyyy".Equals(toFormat) Then
                Return year.ToString("0000", CultureInfo.InvariantCulture)
            End If
            ' This comparison ignores case, so "JJ" and "jj" both select the era form; "YYYY"
            ' fails the ordinal check above and is rejected here.
            If Not "JJ".Equals(toFormat, StringComparison.OrdinalIgnoreCase) Then
                Throw New FormatException("unsupported format: " & toFormat)
            End If
            ' The array runs newest first, so the first start year not after the given year wins:
            ' 2019 gives 2019 - 2019 + 1 = 1, so "01"; 1988 skips 2019 and 1989 and gives 1988 -
            ' 1926 + 1 = 63, so "63".
            For Each startYear As Integer In ERA_START_YEARS
                If year >= startYear Then
                    ' "00" pads to at least two digits but does not cut longer counts, so 2120
                    ' gives 102 and returns the three characters "102".
                    Return (year - startYear + 1).ToString("00", CultureInfo.InvariantCulture)
                End If
            Next
            ' Reached only for years before the last start year, for example 1867, or 0 from
            ' "0000".
            Throw New FormatException("year out of range: " & value)
        End Function
    End Class

    ''' <summary>
    ''' テキストボックスの入力チェック
    ''' </summary>
    Public NotInheritable Class TextBoxCommon

        ''' <summary>
        ''' The private constructor blocks instances; all checks here are Shared.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 半角数字だけの文字列か判定する（空は False）
        ''' </summary>
        ''' <param name="value">文字列</param>
        Public Shared Function IsNumeric(value As String) As Boolean
            If String.IsNullOrEmpty(value) Then
                Return False
            End If
            ' Only ASCII '0' to '9' pass, so full-width digits and other Unicode digits that
            ' Char.IsDigit accepts make this return False.
            Return value.All(Function(c) c >= "0"c AndAlso c <= "9"c)
        End Function

        ''' <summary>
        ''' 月のテキストボックスに文字を入力できるか判定する（数字2桁まで、1～12）
        ''' </summary>
        ''' <param name="textBox">月のテキストボックス</param>
        ''' <param name="keyChar">入力された文字</param>
        Public Shared Function CanInputCharIntoMonthTextBox(textBox As TextBox, keyChar As Char) As Boolean
            ' The month limit is 12, so "1" followed by '3' builds "13" and is refused.
            Return CanInputChar(textBox, keyChar, 12)
        End Function

        ''' <summary>
        ''' 日のテキストボックスに文字を入力できるか判定する（数字2桁まで、1～31）
        ''' </summary>
        ''' <param name="textBox">日のテキストボックス</param>
        ''' <param name="keyChar">入力された文字</param>
        Public Shared Function CanInputCharIntoDayTextBox(textBox As TextBox, keyChar As Char) As Boolean
            ' The day limit is 31 whatever the month, so "31" is accepted while typing even for
            ' February; CheckDateExist decides the real date.
            Return CanInputChar(textBox, keyChar, 31)
        End Function

        ''' <summary>
        ''' 入力後の文字列が 2桁以内かつ上限以下の数字になるか判定する（制御文字は常に可）
        ''' </summary>
        Private Shared Function CanInputChar(textBox As TextBox, keyChar As Char, maxValue As Integer) As Boolean
            ' Backspace and other control characters always pass, so deleting is never blocked
            ' even when the text would become empty.
            If Char.IsControl(keyChar) Then
                Return True
            End If
            ' Any non-digit that is not a control character is refused before the text is built.
            If keyChar < "0"c OrElse keyChar > "9"c Then
                Return False
            End If
            ' A Nothing Text is treated as empty, so the first digit builds a one-character
            ' string.
            Dim text As String = If(textBox.Text, "")
            ' SelectionStart is clamped to the text length so that Remove and Insert below cannot
            ' throw.
            Dim start As Integer = Math.Min(textBox.SelectionStart, text.Length)
            ' The selection length is clamped to the characters left after start, so start plus
            ' length never passes the end.
            Dim length As Integer = Math.Min(textBox.SelectionLength, text.Length - start)
            ' This builds the text as it would be after the key press: the selection is replaced
            ' by the key, so selecting "12" and typing '5' gives "5".
            Dim newText As String = text.Remove(start, length).Insert(start, keyChar.ToString())
            ' More than two characters is refused: with "12" and the caret at the end, '3' gives
            ' "123" and returns False.
            If newText.Length > 2 Then
                Return False
            End If
            ' Only the upper limit is checked, so "0" and "00" pass while typing; CheckDateExist
            ' rejects a month or day of 0.
            Return Integer.Parse(newText, CultureInfo.InvariantCulture) <= maxValue
        End Function
    End Class
End Namespace
