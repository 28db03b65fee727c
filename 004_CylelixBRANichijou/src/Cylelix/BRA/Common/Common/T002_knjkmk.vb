Namespace Global.Cylelix.BRA.Common.Common

    Partial Public Class T002_knjkmk

        ''' <summary>
        ''' 名前で指定したプロパティの値を文字列で返す
        ''' </summary>
        ''' <param name="fieldName">プロパティ名</param>
        ''' <returns>値の文字列。該当するプロパティが無いか値が Nothing なら Nothing</returns>
        Public Function GetFieldValue(ByVal fieldName As String) As String
            ' The lookup matches the exact, case-sensitive name among public properties. A
            ' misspelt or differently cased name returns Nothing rather than throwing.
            Dim prop As System.Reflection.PropertyInfo = Me.GetType().GetProperty(fieldName)
            If prop Is Nothing Then
                Return Nothing
            End If
            Dim value As Object = prop.GetValue(Me, Nothing)
            If value Is Nothing Then
                Return Nothing
            End If
            ' The value is formatted with its own ToString under the current culture. Dates and
            ' decimals therefore follow the user's regional settings.
            Return value.ToString()
        End Function

    End Class

End Namespace
