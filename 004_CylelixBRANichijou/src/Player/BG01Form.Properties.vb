Option Explicit On

Imports Densan.Reams.BR.BRCommon
Imports Densan.Reams.BR.BRKSCommon
Imports Hitachi.Cocktail.NXpand
Imports Cylelix.BRA
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Nichijou.Common.Consts


Namespace Player
    ''' <summary>
    '''  日常処理・各項目内容の照会・変更のForm(帳簿)の分割クラス
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class BG01Form
        Inherits BRABusinessBaseForm

#Region "プロパティ"

#End Region

    End Class
End Namespace
