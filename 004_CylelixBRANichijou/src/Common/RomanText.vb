' Text input control that filters typed characters before the base control sees them. Copy and
' paste shortcuts are turned off, and each character message (258) is passed through OnChar.
' OnChar lets control characters through as they are, converts characters that pass the first
' NXStringUtil.Consist check with ConvertAlphabetZenkakuToHankaku and lowercases them, lowercases
' characters that pass the second check, and marks every other character as handled so that it is
' dropped.
Namespace Common
Public Class RomanText
    Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.ShortcutsEnabled = False            ' コピペを不能にする
    End Sub
    '半角加算するってこったよね仕方ねえ
    Protected Overrides Sub WndProc(ByRef msg As System.Windows.Forms.Message)
        Select Case msg.Msg
            Case 258  '処理を奪ったるぞー
                'KeyPressEventArgsを作成する
                Dim e As New System.Windows.Forms.KeyPressEventArgs( _
                    ChrW(msg.WParam.ToInt32()))
                '全角から半角に変換
                OnChar(e)
                '処理済みならそれで終了
                If e.Handled Then
                    ' Returning without calling MyBase.WndProc discards the keystroke entirely.
                    Exit Sub
                End If
                'KeyCharを書き換えたらメッセージも書き換える
                msg.WParam = New System.IntPtr(AscW(e.KeyChar))
        End Select

        MyBase.WndProc(msg)
    End Sub
    Protected Overridable Sub OnChar(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'コントロールキーか
        If Char.IsControl(e.KeyChar) Then
            Exit Sub
        End If
        Dim keyc = New Hitachi.Cocktail.NXpand.Util.NXString(e.KeyChar.ToString)
        Select Case True
            Case Hitachi.Cocktail.NXpand.Util.NXStringUtil.Consist(e.KeyChar.ToString, &H1)   '半角英字
                keyc.ConvertAlphabetZenkakuToHankaku()
                e.KeyChar = keyc.ToString().ToLower
            Case Hitachi.Cocktail.NXpand.Util.NXStringUtil.Consist(e.KeyChar, &H1000)        'ローマ数字
                e.KeyChar = keyc.ToString().ToLower
            Case Else
                e.Handled = True
        End Select
    End Sub
End Class
End Namespace
