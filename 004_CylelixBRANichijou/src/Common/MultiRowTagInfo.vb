' Holds one T002_knjkmk record with a RootIconState; the three constants name values 0 to 2,
' though any Integer is accepted.
Namespace Common
Public Class MultiRowTagInfo
    Public Const ROOT_ICON_STATE_NOTHING As Integer = 0
    Public Const ROOT_ICON_STATE_PLUS As Integer = 1
    Public Const ROOT_ICON_STATE_MINUS As Integer = 2
    Public Property CurrentKmk As Global.Cylelix.BRA.Common.Common.T002_knjkmk
    Public Property RootIconState As Integer

End Class
End Namespace
