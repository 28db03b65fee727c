' Defines byte-coded tax-rate bases, tax classification IDs and category names. Each rated ID
' equals its rate base plus 1 to 6 for 課税1 to 課税6, or plus 7 for 混合. For example, 課税3 at 税率10pc is
' 100 + 3 = 103. 非課税 and 税外等 stand outside that scheme.
Imports BRCommon.ValueObjects
Imports System.Diagnostics.CodeAnalysis

Namespace Common

    ''' <summary>
    ''' 税区分カテゴリータイプ　外部からの変更を禁止
    ''' </summary>
    Public Enum ZeikubunIDBaseNumber As Byte
        '非課税関係
        '税率

        課税以外 = 0
        税率10pc = 100
        税率8pc = 80
        税率5pc = 50
        税率軽減8pc = 180

    End Enum

    ''' <summary>
    ''' Backed by Byte, so the largest value, 187, fits under 255; any base above 248 would push its
    ''' 混合 ID past the Byte range.
    ''' </summary>
    Public Enum ZeikubunIDNumber As Byte

        課税1_税率5pc = 51
        課税2_税率5pc = 52
        課税3_税率5pc = 53
        課税4_税率5pc = 54
        課税5_税率5pc = 55
        課税6_税率5pc = 56
        混合_税率5pc = 57

        課税1_税率8pc = 81
        課税2_税率8pc = 82
        課税3_税率8pc = 83
        課税4_税率8pc = 84
        課税5_税率8pc = 85
        課税6_税率8pc = 86
        混合_税率8pc = 87

        課税1_税率10pc = 101
        課税2_税率10pc = 102
        課税3_税率10pc = 103
        課税4_税率10pc = 104
        課税5_税率10pc = 105
        課税6_税率10pc = 106
        混合_税率10pc = 107

        課税1_税率軽減8pc = 181
        課税2_税率軽減8pc = 182
        課税3_税率軽減8pc = 183
        課税4_税率軽減8pc = 184
        課税5_税率軽減8pc = 185
        課税6_税率軽減8pc = 186
        混合_税率軽減8pc = 187

        非課税 = 6
        税外等 = 8
    End Enum

    ''' <summary>
    ''' 税区分カテゴリータイプ　外部からの変更を禁止
    ''' </summary>
    Public Enum ZeikubunCategory
        課税1
        課税2
        課税3
        課税4
        課税5
        課税6
        混合
        非課税
        税外等
    End Enum

End Namespace
