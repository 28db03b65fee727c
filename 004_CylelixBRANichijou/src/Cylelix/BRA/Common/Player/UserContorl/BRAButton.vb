Imports System.ComponentModel

Namespace Global.Cylelix.BRA.Common.Player.UserContorl
    ''' <summary>
    ''' ショートカットキー付きボタン
    ''' </summary>
    ''' <remarks>
    ''' 上段にキー名、下段に Caption を表示する。フォーム（BRABaseForm）は押されたキーと
    ''' ShortcutKey が一致するボタンをクリックする。
    ''' </remarks>
    Public Class BRAButton
        Inherits System.Windows.Forms.Button

#Region "列挙型"
        ''' <summary>
        ''' ショートカットキー
        ''' </summary>
        ''' <remarks>
        ''' 値は System.Windows.Forms.Keys と同じ。F1～F12、Escape、Enter、CTRLENTER が正式名で、
        ''' 画面が使う他の綴りは同じ値の別名として持つ（VB は大文字小文字を区別しない）。
        ''' </remarks>
        Public Enum ShortcutKeyEnum
            ''' <summary>
            ''' Every value equals the matching Keys value, so CType(key, Keys) in GetKeyLabel gives
            ''' the real key, and the enum can be compared with key data by value.
            ''' </summary>
            None = Keys.None
            F1 = Keys.F1
            F2 = Keys.F2
            F3 = Keys.F3
            F4 = Keys.F4
            F5 = Keys.F5
            F6 = Keys.F6
            F7 = Keys.F7
            F8 = Keys.F8
            F9 = Keys.F9
            F10 = Keys.F10
            F11 = Keys.F11
            F12 = Keys.F12
            F13 = Keys.F13
            Escape = Keys.Escape
            Enter = Keys.Enter
            ''' <summary>
            ''' The Control modifier bit is combined with Enter, so this value matches a full key
            ''' combination (KeyData) of Ctrl+Enter, not the plain KeyCode.
            ''' </summary>
            CTRLENTER = Keys.Control Or Keys.Enter
            InsertKey = Keys.Insert
            KanjiKey = Keys.KanjiMode
            Convert = Keys.IMEConvert
            '別名
            ESC = Escape
            KEY_ESC = Escape
            Cancel = Escape
            CloseKey = Escape
            KEY_ENTER = Enter
            ''' <summary>
            ''' RETURN is bracketed because Return is a VB keyword; it has the same value as Enter.
            ''' </summary>
            [RETURN] = Enter
            ''' <summary>
            ''' F10Key has F10's value, so GetKeyLabel's Case Else shows it as "F10" through
            ''' Keys.ToString.
            ''' </summary>
            F10Key = F10
            F11Key = F11
            ShortcutKeyF1 = F1
            ShortcutKeyF12 = F12
            ShortcutKeyF13 = F13
        End Enum
#End Region

#Region "メンバー変数"
        ''' <summary>
        ''' The default is "" rather than Nothing, so UpdateText's concatenation always has a
        ''' string.
        ''' </summary>
        Private _caption As String = String.Empty
        Private _shortcutKey As ShortcutKeyEnum = ShortcutKeyEnum.None
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.UseVisualStyleBackColor = True
            ' Centred alignment keeps both lines, the key label and the caption, centred in the
            ' button.
            Me.TextAlign = ContentAlignment.MiddleCenter
        End Sub
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' ボタンの表示名（キー名の下に表示する）
        ''' </summary>
        <DefaultValue("")>
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                ' Nothing is stored as "". Both setters rebuild Text, so the order in which the
                ' designer sets Caption and ShortcutKey does not matter.
                _caption = If(value, String.Empty)
                UpdateText()
            End Set
        End Property

        ''' <summary>
        ''' ショートカットキー
        ''' </summary>
        <DefaultValue(GetType(ShortcutKeyEnum), "None")>
        Public Property ShortcutKey As ShortcutKeyEnum
            Get
                Return _shortcutKey
            End Get
            Set(value As ShortcutKeyEnum)
                _shortcutKey = value
                UpdateText()
            End Set
        End Property
#End Region

#Region "メソッド"
        ''' <summary>
        ''' クリック処理を実行する（キー操作・画面のコードから呼ばれる）
        ''' </summary>
        ''' <param name="sender">呼び出し元（未使用）</param>
        ''' <param name="e">イベント引数（Nothing 可）</param>
        Public Overloads Sub PerformClick(sender As Object, e As EventArgs)
            ' Calls OnClick directly. It skips the enabled/visible check that the parameterless
            ' Button.PerformClick makes, so Click handlers run even for a disabled button. sender
            ' is ignored, and a Nothing e becomes EventArgs.Empty.
            Me.OnClick(If(e, EventArgs.Empty))
        End Sub

        ''' <summary>
        ''' ショートカットキーの表示名
        ''' </summary>
        Public Shared Function GetKeyLabel(key As ShortcutKeyEnum) As String
            ' The cases compare numeric values, so aliases such as CloseKey or KEY_ENTER land in
            ' the same branch as Escape or Enter.
            Select Case key
                Case ShortcutKeyEnum.None
                    Return String.Empty
                Case ShortcutKeyEnum.Escape
                    Return "Esc"
                Case ShortcutKeyEnum.Enter
                    Return "Enter"
                Case ShortcutKeyEnum.CTRLENTER
                    Return "Ctrl+Enter"
                Case ShortcutKeyEnum.InsertKey
                    Return "Ins"
                Case ShortcutKeyEnum.KanjiKey
                    Return "半/全"
                Case ShortcutKeyEnum.Convert
                    Return "変換"
                Case Else
                    ' F1 to F13 and their aliases reach this branch, and Keys.ToString gives names
                    ' such as "F5".
                    Return CType(key, Keys).ToString()
            End Select
        End Function

        ''' <summary>
        ''' キー名と Caption から表示文字列を作る
        ''' </summary>
        Protected Overridable Sub UpdateText()
            ' With no key, only the caption is shown. Otherwise the key label goes on the first
            ' line and the caption on the second: F5 with caption "登録" gives "F5" + CRLF + "登録".
            Dim label As String = GetKeyLabel(_shortcutKey)
            If label.Length = 0 Then
                Me.Text = _caption
            Else
                Me.Text = label & vbCrLf & _caption
            End If
        End Sub
#End Region
    End Class
End Namespace
