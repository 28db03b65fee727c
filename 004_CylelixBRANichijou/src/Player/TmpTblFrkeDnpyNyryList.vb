Namespace Player
''' <summary>
''' 振替伝票入力（BA01）の明細テンプレート
''' </summary>
Partial Public Class TmpTblFrkeDnpyNyryList

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

    End Sub

End Class
End Namespace
