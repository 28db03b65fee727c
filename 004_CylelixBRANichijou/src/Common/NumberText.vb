' Filters typed characters before the base TextBox sees them. WndProc turns each character message
' into a KeyPressEventArgs and passes it to OnChar. OnChar builds the text the keystroke would
' produce and marks the event handled when that text breaks the rules, and a handled message is
' dropped. OnTextChanged strips leading zeros from text that arrives by other paths, such as
' assignment in code or deleting the first digit.
Imports Hitachi.Cocktail.NXpand.Util

Namespace Common
''' <summary>
''' Text box that admits only digit keystrokes. It rejects a leading zero, and any keystroke that
''' would take the value above MaxValue, below a MinValue that more digits can no longer reach,
''' or past MaxLength.
''' </summary>
Public Class NumberText
    Inherits TextBox
#Region "定数"
    Private Const ZERO As Char = "0"c
#End Region

#Region "メンバー変数"
    Private _minValue As Decimal
    Private _maxValue As Decimal
#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

        Me.ShortcutsEnabled = False

        ' With the full Decimal range as defaults, only MaxLength and the digit rules limit input
        ' until MinValue or MaxValue is set.
        _minValue = Decimal.MinValue
        _maxValue = Decimal.MaxValue

    End Sub
#End Region

#Region "プロパティ"
    Public Property MinValue() As Decimal
        Get
            Return _minValue
        End Get
        Set(ByVal value As Decimal)
            _minValue = value
        End Set
    End Property

    Public Property MaxValue() As Decimal
        Get
            Return _maxValue
        End Get
        Set(ByVal value As Decimal)
            _maxValue = value
        End Set
    End Property

#End Region

#Region "メソッド"
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)

        ' Every leading zero is trimmed, so "007" becomes "7" and "0" becomes empty.
        Me.Text = Me.Text.TrimStart(ZERO)

    End Sub

    Protected Overrides Sub WndProc(ByRef msg As System.Windows.Forms.Message)

        ' Deal with the characters we get using the IME
        If msg.Msg = &H102 Then
            Dim e As New KeyPressEventArgs(ChrW(msg.WParam.ToInt32()))
            OnChar(e)
            ' Returning here skips MyBase.WndProc, so the rejected character never reaches the
            ' box.
            If e.Handled Then Return
        End If

        MyBase.WndProc(msg)
    End Sub

    Protected Overridable Sub OnChar(ByVal e As KeyPressEventArgs)

        ' Backspace and other control characters pass unchecked, so deletion is never blocked; a
        ' deletion that leaves a leading zero is then trimmed by OnTextChanged.
        If Char.IsControl(e.KeyChar) Then Return

        If NXStringUtil.Consist(e.KeyChar.ToString(), NXStringUtil.CharSet.NUMERIC) Then
            If (Me.SelectionStart = 0 AndAlso e.KeyChar = ZERO) Then
                e.Handled = True
                Return
            End If

            Dim value As String

            If Me.SelectionLength = 0 Then
                ' The candidate text replaces the selection with the key: Text "1234",
                ' SelectionStart 1, SelectionLength 2 and key "9" give "194".
                value = Me.Text.Substring(0, Me.SelectionStart) & e.KeyChar.ToString() & Me.Text.Substring(Me.SelectionStart)
            Else
                value = Me.Text.Substring(0, Me.SelectionStart) & e.KeyChar.ToString() & Me.Text.Substring(Me.SelectionStart + Me.SelectionLength)
            End If

            If value.Length = 0 OrElse value.Length > Me.MaxLength Then
                e.Handled = True
                Return
            End If

            Dim decimalValue As Decimal
            ' Only digits reach this point, so parsing fails only on a number too large for
            ' Decimal.
            If Not Decimal.TryParse(value, decimalValue) Then
                e.Handled = True
                Return
            End If
            ' A value below MinValue still passes while more digits can fit and it is at most
            ' MaxValue / 10. With MinValue 100, MaxValue 500 and MaxLength 3, "45" passes because
            ' 45 ≤ 50, and "451" passes because it is in range. "46" is rejected because it is
            ' below 100 and above 50.
            If decimalValue <= _maxValue AndAlso (decimalValue >= _minValue OrElse (value.Length < Me.MaxLength AndAlso decimalValue <= _maxValue / 10)) Then
                Return
            End If

            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub
#End Region
End Class
End Namespace
