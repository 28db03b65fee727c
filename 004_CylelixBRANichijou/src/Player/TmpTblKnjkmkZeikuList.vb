Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
Partial Public Class TmpTblKnjkmkZeikuList
    Inherits GrapeCity.Win.MultiRow.Template
End Class
End Namespace
