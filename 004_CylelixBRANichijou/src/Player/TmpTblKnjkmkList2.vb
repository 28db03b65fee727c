' Declares an empty public class with no members in the Player namespace.
Namespace Player
Public Class TmpTblKnjkmkList2
End Class
End Namespace
