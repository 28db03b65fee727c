' Extends MultiRowTagInfoSwk with an Integer RowKbn, which starts at zero, beside every inherited
' member.
Namespace Common
Public Class MultiRowTagInfoSwkRow
    Inherits MultiRowTagInfoSwk

    Public Property RowKbn As Integer
End Class
End Namespace
