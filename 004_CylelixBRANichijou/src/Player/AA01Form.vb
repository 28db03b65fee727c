' Lays out the controls and per-instance state of a form that derives from BRABusinessBaseForm,
' and provides its Dispose override. The controls include paired radio buttons (suffixes 1 and 2),
' text boxes, a combo box, four check boxes and a button. The state fields include lists of
' T001_swk, T003_swkjr and T006_cd records, an UserXmlList, connection values and a group of _tmp
' values. Dispose first releases the components container, then always hands off to the base
' class.
Imports BRCommon.Common
Imports NXLogger
Imports GrapeCity.Win.MultiRow
Imports Cylelix.BRA.Nichijou.Common
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.Common.Control

Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AA01Form
    Inherits BRA.Common.Player.BaseForm.BRABusinessBaseForm

    ''' <summary>
    ''' Holds designer-created components that need disposal; it stays Nothing if none were added,
    ''' which is why Dispose checks for it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the other part of this partial class bind to these
    ''' fields; assigning a new control to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblJndshhizTitle As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents RdiJndshhizKbn1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiJndshhizKbn2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents RdiJndshhizFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiJndshhizFlg2 As System.Windows.Forms.RadioButton
    Friend WithEvents LblTndshhizTitle As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents RdiTndshhizKbn1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiTndshhizKbn2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents RdiTndshhizFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiTndshhizFlg2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This field is typed as the project's NumberText rather than a plain TextBox.
    ''' </summary>
    Friend WithEvents TxtKaikNend As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RdiSzgenkaksnFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiSzgenkaksnFlg2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RdiNogykngFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiNogykngFlg2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RdiFdsnchntikngFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiFdsnchntikngFlg2 As System.Windows.Forms.RadioButton
    Friend WithEvents CmbGysh As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lable5 As System.Windows.Forms.Label
    Friend WithEvents TxtKainNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtJgyshoMei As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' YomiganaTextBox comes from the Microsoft.International Windows Forms library, which supplies
    ''' Japanese reading (yomigana) input support.
    ''' </summary>
    Friend WithEvents TxtJgynusiMei As Microsoft.International.Windows.Forms.YomiganaTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtJgynusiKana As Cylelix.BRA.Nichijou.Common.KanaText
    Friend WithEvents TxtJgynusiMeiSub As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxKeikasochi5pcTekiyo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxKeikasochi8pcTekiyo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShouhiKeigen8pcTorihiki As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShouhi10pcTorihiki As System.Windows.Forms.CheckBox
    Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button

#Region "定数"

#End Region

#Region "インスタンス変数"

    ''' <summary>
    ''' 現在の画面ID
    ''' </summary>
    Private _gamenId As String

    ''' <summary>
    ''' 仕訳情報テーブルリスト (削除行を復活させるために必要)
    ''' </summary>
    Private _swkList As List(Of T001_swk)

    ''' <summary>
    ''' 仕訳情報テーブルリスト(仕訳サマリで集計した件数をメモリ上に保持)
    ''' </summary>
    Private _swkListCount As List(Of T001_swk)

    ''' <summary>
    ''' 仕訳事例情報データ（仕訳形式、事業区分情報（項目１～６）の関連）
    ''' </summary>
    Private _t003ShiwakeJireiRecordList As List(Of T003_swkjr)

    ''' <summary>
    ''' コード情報テーブルリスト
    ''' </summary>
    Private _cdList As List(Of T006_cd)

    ''' <summary>
    ''' This field is a String, while _tmpKaikNend below is an Integer, so code moving values
    ''' between them must convert.
    ''' </summary>
    Private _kaikNend As String
    Private _lblVersion As String

    ''' <summary>
    ''' 新規作成モードかどうかを判定します。ダイアログ破棄時に以下の値を渡します
    ''' </summary>
    Private _sinnkiFlg As Boolean

    ''' <summary>
    ''' ニチジョウの情報XMLリスト
    ''' </summary>
    Private _xmlList As UserXmlList
    ''' <summary>
    ''' The connection string and its ConnectionState are kept per form instance.
    ''' </summary>
    Private _connStr As String
    Private _connState As ConnectionState

    ''' <summary>
    ''' The _tmp fields are plain values separate from the controls. No initializer is shown, so
    ''' each starts at its type default: 0, Nothing or False.
    ''' </summary>
    Private _tmpKaikNend As Integer
    Private _tmpGyshKbn As String
    Private _tmpTndshhizFlg As Boolean
    Private _tmpTndshhizKbn As String
    ''' <summary>
    ''' Typed as the IDictionary interface, so any implementation can be assigned. With no
    ''' initializer it is Nothing until assigned, and lookups must not run before that.
    ''' </summary>
    Private _税率ToPreviousHas経過措置XpcChecked As IDictionary(Of ZeikubunIDBaseNumber, Boolean)
    Private _tmpJndshhizFlg As Boolean
    Private _tmpJndshhizKbn As String

#End Region

    ''' <summary>
    ''' Declared as TextBoxBase, so any control derived from it can be referenced here. The display
    ''' field below is narrowed to TextBox.
    ''' </summary>
    Private orgYomiganaText As TextBoxBase 'ョミガナ編集コントロール
    Private sbrYomiganaText As TextBox 'ョミガナ表示コントロール

    ''' <summary>
    ''' Marks the method so the debugger steps over it as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the components container is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base class still disposes even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
