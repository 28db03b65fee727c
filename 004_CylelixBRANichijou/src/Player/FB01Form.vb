' Declares the designer-managed controls and a few private state fields of a partial form class
' derived from BRABaseForm, and overrides Dispose to release the designer's component container.
' Every control is a Friend WithEvents field, so Handles clauses in other parts of this partial
' class can bind to its events. Many inputs come in Start/End pairs, with a separate Label between
' the two bounds. Option Strict Off allows late binding and implicit narrowing conversions
' throughout this file.
Option Strict Off
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Player
Imports Cylelix.BRA.Common.Player.BaseForm
Imports Cylelix.BRA.Common.Player.UserContorl
Imports Cylelix.BRA.Nichijou.Common

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FB01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles
    ''' bindings to the new control. Replacing a control at run time therefore keeps its handlers
    ''' working without manual AddHandler calls.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbKjKmkFskKbn As System.Windows.Forms.ComboBox
    Friend WithEvents BtnKjKmkEnd As System.Windows.Forms.Button
    Friend WithEvents BtnKjKmkStart As System.Windows.Forms.Button
    Friend WithEvents TxtKjKmkHjCodeEnd As System.Windows.Forms.TextBox
    Friend WithEvents TxtKjKmkHjCodeStart As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblKjKmkHjNameEnd As System.Windows.Forms.Label
    Friend WithEvents LblKjKmkNameEnd As System.Windows.Forms.Label
    Friend WithEvents LblKjKmkHjNameStart As System.Windows.Forms.Label
    Friend WithEvents LblKjKmkNameStart As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbKsSwkSelect As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These NumberText fields come from Nichijou.Common. Each bound of the date range is entered
    ''' as three separate fields for year, month and day, so code reading a bound must combine all
    ''' three.
    ''' </summary>
    Friend WithEvents TxtKkEndDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkStartDay As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtKkEndMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtKkStartMonth As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtKkEndYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtKkStartYear As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RdiKhkuSelect As System.Windows.Forms.RadioButton
    Friend WithEvents RdiTkySelectElse As System.Windows.Forms.RadioButton
    Friend WithEvents BtnTkyoSsyo As System.Windows.Forms.Button
    Friend WithEvents RdiTkyoSelectAll As System.Windows.Forms.RadioButton
    Friend WithEvents CmbTkyoSelectJken As System.Windows.Forms.ComboBox
    Friend WithEvents TxtTkyoSelect As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbSyhziKbnEnd As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSyhziKbnStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKngkEnd As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtKngkStart As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents groupBoxSlipCode As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDnpyNoEnd As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents TxtDnpyNoStart As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents lblTo1 As System.Windows.Forms.Label
    Friend WithEvents CmbSohiKbnFsk As System.Windows.Forms.ComboBox
    Friend WithEvents TxtKjKmkCodeEnd As System.Windows.Forms.TextBox
    Friend WithEvents TxtKjKmkCodeStart As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These four buttons use the shared BRAButton user control rather than the standard WinForms
    ''' Button used elsewhere in this form.
    ''' </summary>
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF2 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF4 As Cylelix.BRA.Common.Player.UserContorl.BRAButton

#Region "メンバー"
    Dim _fb01List As FB01List


    '20210226　現在の画面IDをBRKSCommonの取得処理から参照出来るように設る
    Dim _gamenID As String


    '更新用の仕訳リスト

    '選択状態：キーがマウスで選択されたか
    Dim _selectFlag As Boolean

    Private _keyWordKmkObj As Cylelix.BRA.Common.Player.KeyWordKmkDialogForm

    ''' <summary>
    ''' ReadOnly allows assignment only in the declaration or a constructor of this class. Exposing
    ''' the value as IEnumerable means the sequence can be enumerated through this field but not
    ''' modified through it.
    ''' </summary>
    Private ReadOnly _available税区分CodeCollection As IEnumerable(Of Cylelix.BRA.Nichijou.Common.ZeikubunCode)
#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Dispose runs even if disposing the component
        ' container throws, so the base form's cleanup is never skipped.
        Try
            ' When disposing is False, the call comes from the finalizer, where other managed
            ' objects may already be finalized. In that case the container is left alone and only
            ' the base class is called.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The disposing flag is passed through unchanged, so the base class applies the same
            ' managed versus finalizer distinction.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
