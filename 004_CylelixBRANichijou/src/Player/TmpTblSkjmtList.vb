Imports GrapeCity.Win.MultiRow

Namespace Player
Partial Public Class TmpTblSkjmtList
    Inherits GrapeCity.Win.MultiRow.Template

    ''' <summary>
    ''' Cell and section fields stay Nothing until InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub
End Class
End Namespace
