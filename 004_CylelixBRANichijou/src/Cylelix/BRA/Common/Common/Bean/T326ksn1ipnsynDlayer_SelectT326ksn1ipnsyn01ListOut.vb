Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T326ksn1ipnsynDlayer.SelectT326ksn1ipnsyn01List の出力
    ''' </summary>
    Public Class T326ksn1ipnsynDlayer_SelectT326ksn1ipnsyn01ListOut

        ''' <summary>
        ''' Holds the T326_ksn1ipn_syn rows from the select; unlike its sibling beans, this property
        ''' name has no underscore after the table prefix.
        ''' </summary>
        Public Property T326ksn1ipnsynlist As List(Of T326_ksn1ipn_syn)

    End Class

End Namespace
