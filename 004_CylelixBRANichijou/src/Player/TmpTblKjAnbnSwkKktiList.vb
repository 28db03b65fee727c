' Provides a constructor that only initializes the class's components through InitializeComponent.
Namespace Player
Public Class TmpTblKjAnbnSwkKktiList

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

    End Sub

End Class
End Namespace
