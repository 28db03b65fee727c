' Holds a fixed set of string identifiers, which the class summary calls screen IDs, as
' compile-time constants for other code to compare against or pass along. The class has no state
' or behaviour of its own. Every member is a Public Const whose text equals its name, and a
' private constructor keeps the class from being instantiated.
Option Strict On
Option Explicit On
Option Infer On

Namespace Common

''' <summary>
''' NYK画面IDクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class NCJGamenId

    ''' <summary>
    ''' Each value is spelled exactly like its constant name, so keep the two in step when adding an
    ''' entry. Because these are Const, callers get the string copied in at compile time, so
    ''' changing a value means rebuilding dependent code.
    ''' </summary>
    Public Const AA01 As String = "AA01"
    Public Const AA02 As String = "AA02"
    Public Const AA03 As String = "AA03"
    Public Const AB01 As String = "AB01"
    Public Const AB02 As String = "AB02"
    Public Const AB03 As String = "AB03"
    Public Const AC01 As String = "AC01"
    Public Const BA01 As String = "BA01"
    Public Const BB01 As String = "BB01"
    Public Const BC01 As String = "BC01"
    Public Const BG01 As String = "BG01"
    Public Const BI02 As String = "BI02"
    Public Const CA01 As String = "CA01"
    Public Const CA02 As String = "CA02"
    Public Const CB01 As String = "CB01"
    Public Const CB02 As String = "CB02"
    Public Const CC02 As String = "CC02"
    Public Const CD01 As String = "CD01"
    Public Const CD02 As String = "CD02"
    Public Const CE01 As String = "CE01"
    Public Const CF01 As String = "CF01"
    Public Const CG01 As String = "CG01"
    Public Const DA01 As String = "DA01"
    Public Const DB01 As String = "DB01"
    Public Const DD01 As String = "DD01"
    Public Const EA01 As String = "EA01"
    Public Const EA02 As String = "EA02"
    Public Const EC01 As String = "EC01"
    Public Const EC02 As String = "EC02"
    Public Const EC03 As String = "EC03"
    Public Const EC04 As String = "EC04"
    Public Const EH01 As String = "EH01"
    Public Const EF01 As String = "EF01"
    Public Const FB01 As String = "FB01"
    Public Const FF01 As String = "FF01"
    Public Const FG01 As String = "FG01"
    Public Const FG02 As String = "FG02"
    Public Const FH01 As String = "FH01"
    Public Const FH02 As String = "FH02"
    Public Const FK01 As String = "FK01"
    Public Const FL01 As String = "FL01"
    Public Const GA01 As String = "GA01"
    Public Const GA02 As String = "GA02"
    Public Const GA03 As String = "GA03"
    Public Const GB01 As String = "GB01"
    Public Const HA01 As String = "HA01"
    ''' <summary>
    ''' The IB01 entries carry a trailing letter from A to I, which makes them five characters long
    ''' while the others are four.
    ''' </summary>
    Public Const IB01A As String = "IB01A"
    Public Const IB01B As String = "IB01B"
    Public Const IB01C As String = "IB01C"
    Public Const IB01D As String = "IB01D"
    Public Const IB01E As String = "IB01E"
    Public Const IB01F As String = "IB01F"
    Public Const IB01G As String = "IB01G"
    Public Const IB01H As String = "IB01H"
    Public Const IB01I As String = "IB01I"
    Public Const IB03 As String = "IB03"
    Public Const IE01 As String = "IE01"
    Public Const IG01 As String = "IG01"
    Public Const IH01 As String = "IH01"
    Public Const II01 As String = "II01"
    Public Const IJ01 As String = "IJ01"
    Public Const IJ02 As String = "IJ02"
    Public Const IK01 As String = "IK01"
    Public Const IL01 As String = "IL01"
    Public Const IM01 As String = "IM01"
    Public Const IN01 As String = "IN01"
    Public Const IN02 As String = "IN02"
    Public Const IP01 As String = "IP01"
    Public Const IP02 As String = "IP02"
    Public Const IS01 As String = "IS01"
    Public Const IT01 As String = "IT01"
    ''' <summary>
    ''' The list is not strictly alphabetical (JD02 precedes JA01, EH01 precedes EF01), so search it
    ''' fully before adding an entry, since a repeated name will not compile.
    ''' </summary>
    Public Const JD02 As String = "JD02"
    Public Const JA01 As String = "JA01"

    ''' <summary>
    ''' Private and empty so no instance can be created, leaving members reachable only as
    ''' NCJGamenId.AA01 and so on.
    ''' </summary>
    Private Sub New()
    End Sub
End Class
End Namespace
