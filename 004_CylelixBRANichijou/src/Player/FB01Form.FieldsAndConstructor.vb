' Declares the shared state of FB01Form: a logger, table rows for account codes and journal
' entries, an environment record, and several Boolean flags, plus a constructor that builds the
' controls and stores the tax-category codes it is given.
Imports Cylelix.BRA.Nichijou.Player.FB01Form
Imports Cylelix.BRA.Common.Common
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports Cylelix.BRA.Common.Interface
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl

Namespace Player
Partial Public Class FB01Form
    Inherits BRABaseForm

#Region "Buttons"

#Region " <<<Enter button>>> "

#End Region

#Region " <<<Esc button>>> "

#End Region

#Region " <<<F2 button>>> "

#End Region

#Region " <<<F4 button>>> "

#End Region

#End Region

    ''' <summary>
    ''' The logger is tagged with the declaring type's name, resolved by reflection when the field
    ''' is initialised.
    ''' </summary>
    Private ReadOnly _logger As New BRALogger(MethodBase.GetCurrentMethod().DeclaringType.Name)

    Private _knjKmkTbl As New List(Of T002_knjkmk)()    '勘定科目表情報
    Private _khnJhTbl As New T000_khnjh() '環境情報
    ''' <summary>
    ''' ReadOnly fixes only the list reference, so entries can still be added or removed.
    ''' </summary>
    Private ReadOnly _swkTbl As New List(Of T001_swk)()             '仕訳テーブルデータリスト

    ''' <summary>
    ''' Both amount flags start False for each new form.
    ''' </summary>
    Private _kngkStartFlag As Boolean = False
    Private _kngkEndFlag As Boolean = False

    Private autoSetRunning As Boolean = False

    Public Sub New(ByVal available税区分CodeCollection As IEnumerable(Of Common.ZeikubunCode))

        InitializeComponent()

        ' The caller's collection is stored by reference, not copied.
        _available税区分CodeCollection = available税区分CodeCollection

    End Sub


End Class
End Namespace
