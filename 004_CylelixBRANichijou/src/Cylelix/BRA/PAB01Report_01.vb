Option Explicit On
Option Strict Off

Imports CrystalDecisions.CrystalReports.Engine
Imports System

Namespace Global.Cylelix.BRA

    ''' <summary>
    ''' Wrapper over PAB01Report_01.rpt.
    ''' </summary>
    Public Class PAB01Report_01
        Inherits ReportClass

        ''' <summary>
        ''' Returns the fixed report file name, which differs from PAB01Report only by the _01
        ''' suffix; the empty setter ignores any value.
        ''' </summary>
        Public Overrides Property ResourceName() As String
            Get
                Return "PAB01Report_01.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property

        ''' <summary>
        ''' Fixed at True; the setter does nothing.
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
        ''' The qualified name under the Cylelix.BRA namespace; it has to name the same file as
        ''' ResourceName, so any rename changes both strings.
        ''' </summary>
        Public Overrides Property FullResourceName() As String
            Get
                Return "Cylelix.BRA.PAB01Report_01.rpt"
            End Get
            Set
                'Do nothing
            End Set
        End Property
    End Class
End Namespace
