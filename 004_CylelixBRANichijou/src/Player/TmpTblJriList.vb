' Provides a MultiRow template whose layout is built when it is constructed.
Namespace Player
    ''' <summary>仕訳一覧用のMultiRowテンプレートクラス</summary>
    <System.ComponentModel.ToolboxItem(True)> Partial Public Class TmpTblJriList
        Inherits GrapeCity.Win.MultiRow.Template
        ''' <summary>
        ''' Calls InitializeComponent so the template's cells are set up before any grid uses it.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub
    End Class
End Namespace
