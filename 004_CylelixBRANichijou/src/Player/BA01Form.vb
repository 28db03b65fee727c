' Holds the designer-side declarations of a WinForms form that inherits BRABaseForm: a MultiRow
' grid, year/month/day text boxes, labels, navigation and action buttons, and the private fields
' that keep the form's state between events. Every control is declared WithEvents, so handlers
' with Handles clauses can attach to it. Dispose releases the designer's component container and
' then passes control to the base form.
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports DateSave = Cylelix.BRA.Nichijou.Player.BA01DateSave

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BA01Form : Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Protected WithEvents lets derived forms reach these controls and handle their events through
    ''' Handles clauses. Assigning a new instance to one of these fields moves the attached handlers
    ''' to that instance.
    ''' </summary>
    Protected WithEvents TblFrkeDnpyNyryList As GrapeCity.Win.MultiRow.GcMultiRow
    Protected WithEvents Lbl1 As System.Windows.Forms.Label
    Protected WithEvents TxtDay As System.Windows.Forms.TextBox
    Protected WithEvents Label4 As System.Windows.Forms.Label
    Protected WithEvents TxtMonth As System.Windows.Forms.TextBox
    Protected WithEvents Label5 As System.Windows.Forms.Label
    Protected WithEvents TxtYear As System.Windows.Forms.TextBox
    Protected WithEvents Label6 As System.Windows.Forms.Label
    Protected WithEvents lblDate As System.Windows.Forms.Label
    Protected WithEvents BtnNext As System.Windows.Forms.Button
    Protected WithEvents BtnBefore As System.Windows.Forms.Button

    ''' <summary>
    ''' Friend makes these members reachable from anywhere in the same assembly, not only from
    ''' derived forms.
    ''' </summary>
    Friend WithEvents TmpTblFrkeDnpyNyry As TmpTblFrkeDnpyNyryList
    Friend WithEvents BtnGenkaShokyaku As System.Windows.Forms.Button
    Friend WithEvents BtnKajianbun As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnKanji As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnJireiSettei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnJireiSansho As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnKamokuSettei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnkamokuSansho As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnTekiyoSettei As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnTekiyoSansho As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnGyoHenshu As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnShiwakeCho As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnTanitsuFukugo As Cylelix.BRA.Common.Player.UserContorl.BRAButton

#Region "変数"

    ''' <summary>
    ''' A class-level Dim declares a Private field, so this state lives as long as the form instance
    ''' and is shared by all of its event handlers.
    ''' </summary>
    Dim _senimotoGamen As String

    Dim _preDenpNo As String

    Dim _knjkmkMstList As List(Of Common.KnjkmkMst)
    Dim _khnjh As Cylelix.BRA.Common.Common.T000_khnjh
    Dim _knjkmkTbl As List(Of Cylelix.BRA.Common.Common.T002_knjkmk)
    Dim _copyRowReadOnly As List(Of Boolean)
    Dim _copyRowClipboard As List(Of Object)
    Dim _needClear As Boolean
    Dim _keyDownFlg As Boolean
    Dim _keyUpFlg As Boolean
    Dim _keyPressFlg As Boolean
    Dim _keyWordSeted As Boolean
    Dim _hasError As Boolean
    Dim _selectedStr As String
    Dim _lastInputRow As Integer
    Dim _lockMode As Integer
    Dim _alreadyLoad As Boolean
    Dim _hasInputedRow As Boolean
    Dim _trkNoList As List(Of Integer)
    Dim _motoHjKmkCdKasei As Boolean
    Dim _motoZeiKbnKasei As Boolean
    Dim _motoKoshinFlg As Boolean
    Dim _available税区分CodeCollection As Common.SortedZeikubunCodeCollection
#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, so managed components
            ' are not touched. The components field stays Nothing if the designer never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
