' Declares a public class in the Player namespace that has no members of its own.
Imports Cylelix.BRA.Nichijou
Namespace Global.Cylelix.BRA.Nichijou.Player
Public Class TmpTblIB01DList

End Class
End Namespace
