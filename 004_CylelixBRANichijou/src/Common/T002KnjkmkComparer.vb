' Treats two account records as equal when their four code strings match, whatever their instance
' identity, so they can act as keys in hashing collections. Equals and GetHashCode read the same
' four fields, which keeps equal records on equal hashes.
Imports Cylelix.BRA.Common.Common
Namespace Common
Public Class T002KnjkmkComparer
    Implements IEqualityComparer(Of T002_knjkmk)

    Public Overloads Function Equals(x As T002_knjkmk,
                                   y As T002_knjkmk) As Boolean Implements IEqualityComparer(Of T002_knjkmk).Equals
        If (x Is y) Then
            Return True
        End If

        If (x Is Nothing OrElse y Is Nothing) Then
            Return False
        End If

        ' String.Equals compares ordinally and case-sensitively, and two Nothing codes count as
        ' equal.
        If (String.Equals(x.Kmk_main_cd,
                          y.Kmk_main_cd) AndAlso
            String.Equals(x.Kmk_sub_cd,
                          y.Kmk_sub_cd) AndAlso
            String.Equals(x.Kmk_cd,
                          y.Kmk_cd) AndAlso
            String.Equals(x.Hj_kmk_cd,
                          y.Hj_kmk_cd)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overloads Function GetHashCode(knjkmk As T002_knjkmk) As Integer Implements IEqualityComparer(Of T002_knjkmk).GetHashCode
        If (knjkmk Is Nothing) Then
            Return 0
        End If

        ' A Nothing code contributes 0, consistent with Equals treating two Nothing codes as
        ' equal.
        Dim hashKMAIN As Integer =
            If(knjkmk.Kmk_main_cd Is Nothing,
            0,
            knjkmk.Kmk_main_cd.GetHashCode())
        Dim hashKSUB As Integer =
            If(knjkmk.Kmk_sub_cd Is Nothing,
            0,
            knjkmk.Kmk_sub_cd.GetHashCode())
        Dim hashKMK As Integer =
            If(knjkmk.Kmk_cd Is Nothing,
            0,
            knjkmk.Kmk_cd.GetHashCode())

        Dim hashURIAGE As Integer =
        If(knjkmk.Hj_kmk_cd Is Nothing,
        0,
        knjkmk.Hj_kmk_cd.GetHashCode())

        ' XOR ignores which field a hash came from, so records with codes swapped between fields
        ' share a hash and only Equals separates them.
        Return hashKMAIN _
            Xor hashKSUB _
            Xor hashKMK _
            Xor hashURIAGE
    End Function
End Class
End Namespace
