' Tests T001_swk records by comparing their Dnpy_main_no with a number held as text.
Option Strict Off
Imports System.Math
Imports BRCommon.Common
Imports BRM
Namespace Player
Partial Public Class BG01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    Partial Friend Class DnpyMainNoFilter
        Public DnpyMainNo As String

        Public Function IsMatch(ByVal s As Cylelix.BRA.Common.Common.T001_swk) As Boolean
            ' A non-numeric DnpyMainNo makes CInt throw rather than return False.
            Return CInt(DnpyMainNo) = s.Dnpy_main_no
        End Function
    End Class
End Class
End Namespace
