' Pairs a T003_swkjr record with IsChanged and IsNewLine flags, both False until set.
Namespace Common
Public Class MultiRowTagInfoSwkjr
    Public Property Swkjr As Global.Cylelix.BRA.Common.Common.T003_swkjr
    Public Property IsChanged As Boolean
    Public Property IsNewLine As Boolean

End Class
End Namespace
