' Pairs a T005_mnnyryk record with IsChanged and IsNewLine flags, both False until set.
Namespace Common
Public Class MultiRowTagInfoMnnyryk
    Public Property Mnnyryk As Global.Cylelix.BRA.Common.Common.T005_mnnyryk
    Public Property IsChanged As Boolean
    Public Property IsNewLine As Boolean

End Class
End Namespace
