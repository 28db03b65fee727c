' Defines a class whose construction consists solely of calling InitializeComponent.
Namespace Player
''' <summary>
''' 月別科目増減(小冊子1)
''' </summary><remarks></remarks>
Public Class TmpTblGtbtSykeList

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
