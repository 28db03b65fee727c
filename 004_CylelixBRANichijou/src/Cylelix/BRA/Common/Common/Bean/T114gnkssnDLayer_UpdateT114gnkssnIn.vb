Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T114gnkssnDLayer.UpdateT114gnkssn の入力
    ''' </summary>
    Public Class T114gnkssnDLayer_UpdateT114gnkssnIn

        ''' <summary>
        ''' Wraps one T114_gnkssn value, which is the only data the update input carries.
        ''' </summary>
        Public Property T114_gnkssn As T114_gnkssn

    End Class

End Namespace
