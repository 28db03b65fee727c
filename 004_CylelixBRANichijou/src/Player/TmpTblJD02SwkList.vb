Namespace Player
''' <summary>
''' 減価償却仕訳の選択（JD02）の一覧テンプレート
''' </summary>
Partial Public Class TmpTblJD02SwkList

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

    End Sub

End Class
End Namespace
