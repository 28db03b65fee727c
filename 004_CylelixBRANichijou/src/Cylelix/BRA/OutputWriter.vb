Imports System.IO
Imports System.Text

Namespace Global.Cylelix.BRA

''' <summary>
''' 出力ライター
''' </summary>
''' <remarks>
''' データコンテキストの処理の間に書かれた出力を、デバッグ出力へ書き出す。Using で囲んで使い、
''' 破棄されると書き残しを出し切る。
''' </remarks>
Public Class OutputWriter
    Inherits StringWriter

    ''' <summary>
    ''' 書き残しをデバッグ出力へ出して破棄する
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The buffer is written out only on an explicit Dispose and only when it holds text, so an
        ' empty writer writes nothing.
        If disposing AndAlso Me.GetStringBuilder().Length > 0 Then
            Debug.Write(Me.ToString())
            ' Once the buffer is emptied, a second Dispose call finds nothing left and writes
            ' nothing more.
            Me.GetStringBuilder().Clear()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
