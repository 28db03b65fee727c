Namespace Global.Cylelix.BRA.BRKSCommon

    ''' <summary>
    ''' 決算共通の区分値
    ''' </summary>
    Public NotInheritable Class [Enum]

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 減価償却の方法（簡易）
        ''' </summary>
        Public Enum StructKani
            ''' <summary>定額法</summary>
            定額法 = 1
            ''' <summary>定率法</summary>
            定率法 = 2
        End Enum
    End Class
End Namespace
