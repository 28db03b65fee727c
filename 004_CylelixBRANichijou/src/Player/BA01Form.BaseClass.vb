Option Strict Off
Option Explicit On

Imports Common = Cylelix.BRA.Nichijou.Common
Imports CmCm = Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Dao
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Util
Imports Hitachi.Cocktail.NXpand.Util

Namespace Player
Partial Public Class BA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

End Class
End Namespace
