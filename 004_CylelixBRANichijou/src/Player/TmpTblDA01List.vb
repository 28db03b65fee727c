' Defines a component listed in the designer toolbox and set up by designer-generated
' initialization.
Namespace Player
    <System.ComponentModel.ToolboxItem(True)> _
    Public Class TmpTblDA01List

        Public Sub New()
            MyBase.New()

            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()
        End Sub

    End Class
End Namespace
