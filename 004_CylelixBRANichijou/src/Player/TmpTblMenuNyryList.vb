' Declares an empty class in the Player namespace.
Namespace Player
''' <summary>
''' It has no members, so instances hold no state.
''' </summary>
Public Class TmpTblMenuNyryList

End Class
End Namespace
