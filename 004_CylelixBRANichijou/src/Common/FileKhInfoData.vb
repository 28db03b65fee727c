' A plain record describing one file: a sequence number, file name, date-time, path and note. Each
' is held in a private field behind a get/set property with no validation.
Imports Cylelix.BRA.Common.Common

Namespace Common
Public Class FileKhInfoData
    ''' <summary>
    ''' File_no is 0 until set, and nothing here keeps it unique across instances.
    ''' </summary>
    Private _file_no As Integer
    ''' <summary>連番</summary>
    Public Property File_no() As Integer
        Get
            Return Me._file_no
        End Get
        Set(ByVal value As Integer)
            Me._file_no = value
        End Set
    End Property
    Private _file_mei As String
    ''' <summary>ファイル名</summary>
    Public Property File_mei() As String
        Get
            Return Me._file_mei
        End Get
        Set(ByVal value As String)
            Me._file_mei = value
        End Set
    End Property
    ''' <summary>
    ''' DateTime is a value type, so an unset date reads as DateTime.MinValue rather than Nothing.
    ''' </summary>
    Private _sishksn_date As DateTime
    ''' <summary>⽇時</summary>
    Public Property Sishksn_date() As DateTime
        Get
            Return Me._sishksn_date
        End Get
        Set(ByVal value As DateTime)
            Me._sishksn_date = value
        End Set
    End Property
    Private _file_path As String
    ''' <summary>パス</summary>
    Public Property File_path() As String
        Get
            Return Me._file_path
        End Get
        Set(ByVal value As String)
            Me._file_path = value
        End Set
    End Property
    Private _file_biko As String
    ''' <summary>備考</summary>
    Public Property File_biko() As String
        Get
            Return Me._file_biko
        End Get
        Set(ByVal value As String)
            Me._file_biko = value
        End Set
    End Property
End Class
End Namespace
