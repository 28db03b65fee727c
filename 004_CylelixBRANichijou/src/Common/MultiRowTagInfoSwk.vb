' Bundles a T001_swk record with an IsChanged flag, an Integer TrkNo and an IsRowNothing flag.
Namespace Common
Public Class MultiRowTagInfoSwk
    Public Property Swk As Global.Cylelix.BRA.Common.Common.T001_swk
    Public Property IsChanged As Boolean
    Public Property TrkNo As Integer
    Public Property IsRowNothing As Boolean
End Class
End Namespace
