' Compares two values by the number formed from their digits alone, as a non-generic IComparer for
' sorting. Empty or missing values sort after all others. Each call is logged at start and end.
Imports System.Text.RegularExpressions

Namespace Common
Public Class StringNumberCompare
    Implements System.Collections.IComparer
    Private _logger As Cylelix.BRA.Common.Common.BRALogger =
        New Cylelix.BRA.Common.Common.BRALogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare


        Dim methodName = System.Reflection.MethodBase.GetCurrentMethod().Name
        Try
            _logger.WriteInfoLog(methodName, "METHOD_START", Nothing, Nothing)

            ' Nothing or empty text on both sides compares equal; on one side only, that side
            ' counts as larger, so it lands last in an ascending sort.
            If (x Is Nothing OrElse "".Equals(x.ToString())) Then
            If (y Is Nothing OrElse "".Equals(y.ToString())) Then
                    Return 0
                End If
            End If

            If (x Is Nothing OrElse "".Equals(x.ToString())) Then
                Return 1
            End If

        If (y Is Nothing OrElse "".Equals(y.ToString())) Then
                Return -1
            End If

            Dim x2 As Integer
            Dim y2 As Integer
            ' Every non-digit is removed, so "A-12" becomes 12 and compares greater than "B3" (3).
            ' Each value must keep at least one digit and fit an Integer, or CInt throws and the
            ' exception propagates.
            Dim xString As String = Regex.Replace(x.ToString(), "\D", "")
            Dim yString As String = Regex.Replace(y.ToString(), "\D", "")

            x2 = CInt(xString)
            y2 = CInt(yString)

            If (x2 = y2) Then
                Return 0
            End If

            If (x2 > y2) Then
                Return +1
            End If

            Return -1

        Catch ex As Exception
            Throw
        Finally
            _logger.WriteInfoLog(methodName, "METHOD_END", Nothing, Nothing)
        End Try

    End Function
End Class
End Namespace
