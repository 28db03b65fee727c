Namespace Global.Cylelix.BRA.Common.Player.UserContorl
    ''' <summary>
    ''' 大きさに合わせて文字の大きさを変えるショートカットキー付きボタン
    ''' </summary>
    ''' <remarks>
    ''' ファンクションキー欄のボタン。表示文字列がボタンに収まらない場合は、収まるまで
    ''' フォントを小さくする（最小 6pt）。
    ''' </remarks>
    Public Class BRAReSizeButton
        Inherits BRAButton

#Region "定数"
        ''' <summary>
        ''' The loop stops once the size drops to this value. A font already at or below 6 pt is
        ''' never shrunk.
        ''' </summary>
        Private Const MIN_FONT_SIZE As Single = 6.0!
#End Region

#Region "メンバー変数"
        ''' <summary>
        ''' 縮小前のフォント（Font を設定したときに更新する）
        ''' </summary>
        Private _baseFont As Font
        ''' <summary>
        ''' Re-entrancy guard: setting Font inside FitFont raises OnFontChanged and can trigger a
        ''' resize. While the flag is True, those calls neither replace _baseFont nor start another
        ''' fit.
        ''' </summary>
        Private _fitting As Boolean = False
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The minimum size keeps the area available to the text from collapsing to almost
            ' nothing.
            Me.MinimumSize = New Size(55, 32)
        End Sub
#End Region

#Region "メソッド"
        ''' <summary>
        ''' 表示文字列を更新し、フォントを合わせる
        ''' </summary>
        Protected Overrides Sub UpdateText()
            MyBase.UpdateText()
            ' Every Text rebuild is followed by a refit, so a longer caption or key label shrinks
            ' the font right away.
            FitFont()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            ' Resizing refits starting from _baseFont, so a button that grows again can return to
            ' its full font size.
            FitFont()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            ' Only fonts set from outside FitFont become the base. The shrunk fonts FitFont
            ' assigns do not, so each fit starts from the original size.
            If Not _fitting Then
                _baseFont = Me.Font
            End If
            MyBase.OnFontChanged(e)
        End Sub

        ''' <summary>
        ''' 表示文字列がボタンの内側に収まる大きさのフォントにする
        ''' </summary>
        Private Sub FitFont()
            ' The fit is skipped while already fitting, or before the control has a positive size.
            If _fitting OrElse Me.Width <= 0 OrElse Me.Height <= 0 Then
                Return
            End If
            If _baseFont Is Nothing Then
                ' The base font is captured lazily in case OnFontChanged never ran before the
                ' first fit.
                _baseFont = Me.Font
            End If
            _fitting = True
            Try
                ' The usable area is the client size minus 6 px across and 4 px down, and never
                ' less than 1 px.
                Dim area As New Size(Math.Max(1, Me.ClientSize.Width - 6), Math.Max(1, Me.ClientSize.Height - 4))
                Dim emSize As Single = _baseFont.Size
                Dim fitted As Font = _baseFont
                ' The text is measured and the loop stops as soon as it fits; otherwise the font
                ' shrinks by 0.5 pt. From 9 pt it tries 9, 8.5, 8 and so on. When it reaches 6 pt
                ' the loop ends without measuring, and 6 pt is used even if the text still
                ' overflows.
                While emSize > MIN_FONT_SIZE
                    Dim measured As Size = TextRenderer.MeasureText(Me.Text, fitted)
                    If measured.Width <= area.Width AndAlso measured.Height <= area.Height Then
                        Exit While
                    End If
                    emSize -= 0.5!
                    fitted = New Font(_baseFont.FontFamily, emSize, _baseFont.Style)
                End While
                ' Font.Equals compares family, size and style, so Font is assigned only when the
                ' result differs, which avoids a needless FontChanged and relayout.
                If Not fitted.Equals(Me.Font) Then
                    Me.Font = fitted
                End If
            Finally
                ' The guard is reset in Finally, so an exception while measuring does not block
                ' every later fit.
                _fitting = False
            End Try
        End Sub
#End Region
    End Class
End Namespace
