' TextBox that rewrites each typed character to katakana at the window-message level and lets
' OnChar reject it before the base control sees it. WndProc converts the WM_CHAR code and passes
' it to OnChar, then either drops the message or forwards the possibly changed character.
Imports Hitachi.Cocktail.NXpand.Util

Namespace Common
''' <summary>
''' ひらがなをカタカナに変換するテキストボックス
''' </summary>
Partial Public Class KanaText
    Inherits TextBox

    ''' <summary>
    ''' With shortcuts off, clipboard shortcut keys and the context menu are disabled, so typed text
    ''' goes through the WM_CHAR filter below.
    ''' </summary>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent の呼び出しの後で初期化を追加します。
        Me.ShortcutsEnabled = False
    End Sub

    Protected Overrides Sub WndProc(ByRef msg As Message)
        Const WM_CHAR As Integer = &H102S

        If msg.Msg = WM_CHAR Then
            '入力された文字を取得
            Dim ch As String = CStr(ChrW(msg.WParam.ToInt32()))

            'カタカナに変換
            Dim katakana As String = StrConv(ch, VbStrConv.Katakana)

            '必要なら取得した文字をカタカナに置き換え
            If ch <> katakana Then
                ' Typing あ gives ア here. A character that StrConv leaves unchanged keeps its code.
                msg.WParam = CType(AscW(katakana), IntPtr)
            End If

            'KeyPressイベントを発生
            Dim e As New KeyPressEventArgs(ChrW(msg.WParam.ToInt32()))
            Me.OnChar(e)
            'イベントで e.Handled が true になっていたらキャンセル
            If e.Handled Then Exit Sub
            ' Writes KeyChar back, so an override of OnChar can substitute another character.
            msg.WParam = New IntPtr(AscW(e.KeyChar))
        End If

        MyBase.WndProc(msg)
    End Sub

    ''' <summary>
    ''' Control characters such as Backspace are never blocked. Any other character must match one
    ''' of the four NXStringUtil rule sets, or the message is dropped.
    ''' </summary>
    Protected Overridable Sub OnChar(e As KeyPressEventArgs)
        '基本的な制御文字はそのままとする
        If Char.IsControl(e.KeyChar) Then
            Exit Sub
        End If

        Dim NXstr As New NXString(e.KeyChar.ToString)

        '数字・記号・連字・拗音 - 許可
        If NXStringUtil.Consist(e.KeyChar.ToString, NXStringUtil.CharRule._9HANKAKU) Then
            'OK
        ElseIf NXStringUtil.Consist(CStr(e.KeyChar), NXStringUtil.CharRule.KIGOU) Then
            'OK
        ElseIf NXStringUtil.Consist(CStr(e.KeyChar), NXStringUtil.CharRule.RENJI) Then
            'OK
        ElseIf NXStringUtil.Consist(CStr(e.KeyChar), NXStringUtil.CharRule.YOUON) Then
            'OK
        Else
            e.Handled = True
        End If
    End Sub


End Class
End Namespace
