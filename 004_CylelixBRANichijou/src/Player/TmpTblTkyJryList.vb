' Declares an empty public class in the Player namespace.
Namespace Player
''' <summary>
''' Marks the class as a toolbox item for visual designers.
''' </summary>
<System.ComponentModel.ToolboxItem(True)> _
Public Class TmpTblTkyJryList

End Class
End Namespace
