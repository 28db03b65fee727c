' Declares an empty Friend class IB04Form in the Cylelix.BRA namespace.
Imports Cylelix.BRA.Nichijou
Namespace Global.Cylelix.BRA
Friend Class IB04Form

End Class
End Namespace
