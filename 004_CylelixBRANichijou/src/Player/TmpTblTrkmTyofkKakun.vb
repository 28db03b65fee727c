Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblTrkmTyofkKakun
    Inherits GrapeCity.Win.MultiRow.Template

    ''' <summary>
    ''' Parameterless constructor lets the designer and toolbox create this MultiRow template.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Template コンポーネント デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

End Class
End Namespace
