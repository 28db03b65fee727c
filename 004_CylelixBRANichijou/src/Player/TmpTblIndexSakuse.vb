' Declares an empty class in the Player namespace, with no members or behavior.
Namespace Player
Public Class TmpTblIndexSakuse

End Class
End Namespace
