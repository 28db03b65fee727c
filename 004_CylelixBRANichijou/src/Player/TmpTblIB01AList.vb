' Declares an empty public class in the Player namespace with no members.
Namespace Player
Public Class TmpTblIB01AList

End Class
End Namespace
