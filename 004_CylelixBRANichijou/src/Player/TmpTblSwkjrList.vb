' Declares a public class with no fields, properties or methods, so its instances carry no state
' or behavior.
Namespace Player
Public Class TmpTblSwkjrList

End Class
End Namespace
