Namespace Global.Cylelix.BRA.Common.Common.Bean

    ''' <summary>
    ''' T002knjkmkDLayer.UpdateT002knjkmk03 の入力
    ''' </summary>
    Public Class T002knjkmkDLayer_UpdateT002knjkmk03In

        ''' <summary>
        ''' Fifteen separate String codes, numbered 1 through 15, are passed together into the
        ''' update. Any of them left unassigned stays Nothing rather than an empty string.
        ''' </summary>
        Public Property Kmk_cd1 As String
        Public Property Kmk_cd2 As String
        Public Property Kmk_cd3 As String
        Public Property Kmk_cd4 As String
        Public Property Kmk_cd5 As String
        Public Property Kmk_cd6 As String
        Public Property Kmk_cd7 As String
        Public Property Kmk_cd8 As String
        Public Property Kmk_cd9 As String
        Public Property Kmk_cd10 As String
        Public Property Kmk_cd11 As String
        Public Property Kmk_cd12 As String
        Public Property Kmk_cd13 As String
        Public Property Kmk_cd14 As String
        ''' <summary>
        ''' This is the last of the fifteen slots, so a caller setting only Kmk_cd1 to Kmk_cd3
        ''' leaves this one Nothing.
        ''' </summary>
        Public Property Kmk_cd15 As String

    End Class

End Namespace
