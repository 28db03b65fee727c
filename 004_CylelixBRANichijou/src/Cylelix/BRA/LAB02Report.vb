Option Explicit On
Option Strict Off

Imports CrystalDecisions.CrystalReports.Engine
Imports System

Namespace Global.Cylelix.BRA

    ''' <summary>
    ''' Wrapper over LAB02Report.rpt (開始残高一覧表, printed from AC01 with LAB02Data rows).
    ''' </summary>
    Public Class LAB02Report
        Inherits ReportClass

        ''' <summary>
        ''' Returns the fixed report file name; the setter does nothing, so assigning another name
        ''' at run time has no effect and the same report is always used.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                Return "LAB02Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property

        ''' <summary>
        ''' Always True; the setter ignores assignments.
        ''' </summary>
        Public Overrides Property NewGenerator() As Boolean
            Get
                Return true
            End Get
            Set
                'Do nothing
            End Set
        End Property

        ''' <summary>
        ''' Cylelix.BRA plus the file name from ResourceName; if the report file is renamed, both
        ''' strings have to be updated together.
        ''' </summary>
        Public Overrides Property FullResourceName() As String
            Get
                Return "Cylelix.BRA.LAB02Report.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
    End Class
End Namespace
