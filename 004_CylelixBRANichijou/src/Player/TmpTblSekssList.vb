' Defines a MultiRow grid template; its constructor builds the layout through InitializeComponent.
Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
Public Class TmpTblSekssList
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

End Class
End Namespace
