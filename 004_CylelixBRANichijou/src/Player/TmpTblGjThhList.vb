' Defines a GrapeCity MultiRow template that adds nothing to the inherited Template.
Namespace Player
Public Class TmpTblGjThhList
    Inherits GrapeCity.Win.MultiRow.Template
End Class
End Namespace
