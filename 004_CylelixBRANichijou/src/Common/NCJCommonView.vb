' Groups one T000_khnjh record, one T009_nyryklock record and lists of T001_swk and T002_knjkmk
' records; both lists are Nothing until a caller assigns them.
Namespace Common
Public Class NCJCommonView

    Public Property KhnjhTbl As Global.Cylelix.BRA.Common.Common.T000_khnjh
    Public Property SwkList As List(Of Global.Cylelix.BRA.Common.Common.T001_swk)
    Public Property KnjkmkList As List(Of Global.Cylelix.BRA.Common.Common.T002_knjkmk)
    Public Property NyryklockTbl As Global.Cylelix.BRA.Common.Common.T009_nyryklock

End Class
End Namespace
