' Declares an empty class with no fields, methods or behavior.
Namespace Player
Public Class TmpTblIB01HList

End Class
End Namespace
