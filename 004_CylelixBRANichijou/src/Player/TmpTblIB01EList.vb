' Declares an empty public class in the Player namespace; it holds no members.
Namespace Player
Public Class TmpTblIB01EList

End Class
End Namespace
