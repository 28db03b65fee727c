' Declares a GrapeCity MultiRow template that initializes its components when constructed.
Namespace Player
Public Class TmpTblMenuNyryCdList
    Inherits GrapeCity.Win.MultiRow.Template

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
