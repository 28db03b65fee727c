Namespace Player
Partial Class TmpTblKjAnbnHrList

End Class
End Namespace
