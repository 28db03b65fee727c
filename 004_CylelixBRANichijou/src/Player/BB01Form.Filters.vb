' Filters that test account records and tax-category display items against values the caller sets
' in public fields beforehand. One matches items to a chosen account's tax category; the other
' matches accounts by code, with or without a sub-account code.
Imports System.Data.SqlClient
Imports NXLogger
Imports NXString.NXStringUtil
Imports NXException.NXApplicationException
Imports NXMessage
Imports Cylelix.BRA.Common.Common
Imports DsBB01Form = Cylelix.BRA.Nichijou.Player.DsBB01Form
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Player.UILogic
Imports Cylelix.BRA.Nichijou.Util
Imports HikakuKekka = Cylelix.BRA.Nichijou.Player.DsBB01Form.HIKAKU_KEKKADataTable

Namespace Player

    Partial Public Class BB01Form
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

        Partial Friend Class KamokuZeikubunFilter
            ''' <summary>
            ''' Must be set before either matching method runs.
            ''' </summary>
            Public Kamoku As T002_knjkmk

            Public Function IsMatchingZeikubun(ByVal item As DisplayItem(Of ZeikubunCode)) As Boolean?
                ' An empty item never matches, so the nullable result is False here, not Nothing.
                If item.IsEmpty() Then Return False
                ' A value outside the Byte range 0 to 255 makes CByte throw rather than return
                ' False.
                Return CByte(item.Value.IDNumber) = Kamoku.Shhz_kbn
            End Function

            Public Function IsMatchingZeikubunForSelection(ByVal item As DisplayItem(Of ZeikubunCode)) As Boolean?
                If item.IsEmpty() Then Return False
                Return CByte(item.Value.IDNumber) = Kamoku.Shhz_kbn
            End Function
        End Class

        Friend Class KamokuCodeFilter
            Public HojoKamokuCode As String
            Public KamokuCode As String

            Public Function IsKamokuWithoutHojo(ByVal k As T002_knjkmk) As Boolean
                ' A sub-account code of three spaces marks an account with no sub-account.
                Return k.Kmk_cd = KamokuCode AndAlso k.Hj_kmk_cd = "   "
            End Function

            Public Function IsKamokuWithHojo(ByVal k As T002_knjkmk) As Boolean
                ' With HojoKamokuCode set to three spaces this gives the same result as
                ' IsKamokuWithoutHojo.
                Return k.Kmk_cd = KamokuCode AndAlso k.Hj_kmk_cd = HojoKamokuCode
            End Function
        End Class
    End Class

End Namespace
