Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T331swkinfoDlayer.SelectT331swkinfo01List の出力
    ''' </summary>
    Public Class T331swkinfoDlayer_SelectT331swkinfo01ListOut

        ''' <summary>
        ''' Holds the T331_swk_info rows returned by the select; the List is Nothing until the layer
        ''' assigns it.
        ''' </summary>
        Public Property T331_swkinfolist As List(Of T331_swk_info)

    End Class

End Namespace
