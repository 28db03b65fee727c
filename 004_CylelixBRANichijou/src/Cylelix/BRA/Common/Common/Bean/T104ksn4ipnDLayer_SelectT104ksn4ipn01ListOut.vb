Imports Cylelix.BRA.Common.Common

Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T104ksn4ipnDLayer.SelectT104ksn4ipn01List の出力
    ''' </summary>
    Public Class T104ksn4ipnDLayer_SelectT104ksn4ipn01ListOut

        ''' <summary>
        ''' Holds the T104_ksn4ipn rows. The List stays Nothing until assigned, so check it before
        ''' use.
        ''' </summary>
        Public Property T104_ksn4ipnlist As List(Of T104_ksn4ipn)

    End Class

End Namespace
