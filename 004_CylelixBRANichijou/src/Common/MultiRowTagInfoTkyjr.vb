' Pairs a T004_tkyjr record with IsChanged and IsNewLine flags, both False until set.
Namespace Common
Public Class MultiRowTagInfoTkyjr
    Public Property Tkyjr As Global.Cylelix.BRA.Common.Common.T004_tkyjr
    Public Property IsChanged As Boolean
    Public Property IsNewLine As Boolean

End Class

End Namespace
