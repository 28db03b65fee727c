Namespace Player
<System.ComponentModel.ToolboxItem(True)> _
Partial Class TmpTblNyrykJrList
    Inherits GrapeCity.Win.MultiRow.Template
End Class
End Namespace
