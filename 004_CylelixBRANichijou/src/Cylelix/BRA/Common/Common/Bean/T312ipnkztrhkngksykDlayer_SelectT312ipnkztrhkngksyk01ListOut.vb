Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T312ipnkztrhkngksykDlayer.SelectT312ipnkztrhkngksyk01List の出力
    ''' </summary>
    Public Class T312ipnkztrhkngksykDlayer_SelectT312ipnkztrhkngksyk01ListOut

        ''' <summary>
        ''' Holds the T312_ipnkztrhkngksyk rows returned by the select; the List is Nothing until
        ''' the layer assigns one, so callers check before looping.
        ''' </summary>
        Public Property T312_ipnkztrhkngksyklist As List(Of T312_ipnkztrhkngksyk)

    End Class

End Namespace
