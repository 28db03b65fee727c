' Holds only a private logger, named by reflection after the class that declares it.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Nichijou.Common

Namespace Player

    ''' <summary>
    ''' Renaming this class also renames its logger.
    ''' </summary>
    Public Class FB01FLayer

        ''' <summary>
        ''' ロガー
        ''' </summary>
        Dim _logger As New BRALogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)

    End Class

End Namespace
