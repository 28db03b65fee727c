Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T219ksnsynDlayer.InsertT219ksnsyn の入力
    ''' </summary>
    Public Class T219ksnsynDlayer_InsertT219ksnsynIn

        ''' <summary>
        ''' Named T219_ksnsyn but typed T219_ksn_syn, it carries that one value as the insert's
        ''' whole input.
        ''' </summary>
        Public Property T219_ksnsyn As T219_ksn_syn

    End Class

End Namespace
