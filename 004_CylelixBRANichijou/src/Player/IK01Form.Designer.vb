Namespace Player
Partial Class IK01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbTrhkbr = New System.Windows.Forms.ComboBox()
        Me.BtnZeikuritsu = New System.Windows.Forms.Button()
        Me.TblSwkjrList = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.TmpTblSwkjrList1 = New Cylelix.BRA.Nichijou.Player.TmpTblSwkjrList()
        Me.BtnF1 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF2 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF7 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF9 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF10 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnF12 = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
        Me.RowEdit = New Cylelix.BRA.Common.Player.UserContorl.RowEdit()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "取引分類"
        '
        'CmbTrhkbr
        '
        Me.CmbTrhkbr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTrhkbr.FormattingEnabled = True
        Me.CmbTrhkbr.Items.AddRange(New Object() {"日常", "決算"})
        Me.CmbTrhkbr.Location = New System.Drawing.Point(72, 12)
        Me.CmbTrhkbr.Name = "CmbTrhkbr"
        Me.CmbTrhkbr.Size = New System.Drawing.Size(100, 20)
        Me.CmbTrhkbr.TabIndex = 1
        '
        'BtnZeikuritsu
        '
        Me.BtnZeikuritsu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZeikuritsu.Location = New System.Drawing.Point(700, 10)
        Me.BtnZeikuritsu.Name = "BtnZeikuritsu"
        Me.BtnZeikuritsu.Size = New System.Drawing.Size(80, 23)
        Me.BtnZeikuritsu.TabIndex = 2
        Me.BtnZeikuritsu.TabStop = False
        Me.BtnZeikuritsu.Text = "税率"
        Me.BtnZeikuritsu.UseVisualStyleBackColor = True
        '
        'TblSwkjrList
        '
        Me.TblSwkjrList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TblSwkjrList.Location = New System.Drawing.Point(12, 40)
        Me.TblSwkjrList.Name = "TblSwkjrList"
        Me.TblSwkjrList.Size = New System.Drawing.Size(768, 424)
        Me.TblSwkjrList.TabIndex = 3
        Me.TblSwkjrList.Template = Me.TmpTblSwkjrList1
        '
        'BtnF1
        '
        Me.BtnF1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF1.Caption = "印刷"
        Me.BtnF1.Location = New System.Drawing.Point(12, 476)
        Me.BtnF1.Name = "BtnF1"
        Me.BtnF1.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F1
        Me.BtnF1.Size = New System.Drawing.Size(80, 32)
        Me.BtnF1.TabIndex = 4
        Me.BtnF1.TabStop = False
        '
        'BtnF2
        '
        Me.BtnF2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF2.Caption = "半角/全角"
        Me.BtnF2.Location = New System.Drawing.Point(96, 476)
        Me.BtnF2.Name = "BtnF2"
        Me.BtnF2.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F2
        Me.BtnF2.Size = New System.Drawing.Size(80, 32)
        Me.BtnF2.TabIndex = 5
        Me.BtnF2.TabStop = False
        '
        'BtnF7
        '
        Me.BtnF7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF7.Caption = "科目参照"
        Me.BtnF7.Location = New System.Drawing.Point(180, 476)
        Me.BtnF7.Name = "BtnF7"
        Me.BtnF7.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F7
        Me.BtnF7.Size = New System.Drawing.Size(80, 32)
        Me.BtnF7.TabIndex = 6
        Me.BtnF7.TabStop = False
        '
        'BtnF9
        '
        Me.BtnF9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF9.Caption = "摘要参照"
        Me.BtnF9.Location = New System.Drawing.Point(264, 476)
        Me.BtnF9.Name = "BtnF9"
        Me.BtnF9.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F9
        Me.BtnF9.Size = New System.Drawing.Size(80, 32)
        Me.BtnF9.TabIndex = 7
        Me.BtnF9.TabStop = False
        '
        'BtnF10
        '
        Me.BtnF10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF10.Caption = "行編集"
        Me.BtnF10.Location = New System.Drawing.Point(348, 476)
        Me.BtnF10.Name = "BtnF10"
        Me.BtnF10.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F10
        Me.BtnF10.Size = New System.Drawing.Size(80, 32)
        Me.BtnF10.TabIndex = 8
        Me.BtnF10.TabStop = False
        '
        'BtnF12
        '
        Me.BtnF12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnF12.Caption = "削除"
        Me.BtnF12.Location = New System.Drawing.Point(432, 476)
        Me.BtnF12.Name = "BtnF12"
        Me.BtnF12.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.F12
        Me.BtnF12.Size = New System.Drawing.Size(80, 32)
        Me.BtnF12.TabIndex = 9
        Me.BtnF12.TabStop = False
        '
        'BtnEnter
        '
        Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEnter.Caption = "確定"
        Me.BtnEnter.Location = New System.Drawing.Point(606, 476)
        Me.BtnEnter.Name = "BtnEnter"
        Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.CTRLENTER
        Me.BtnEnter.Size = New System.Drawing.Size(80, 32)
        Me.BtnEnter.TabIndex = 10
        Me.BtnEnter.TabStop = False
        '
        'BtnEsc
        '
        Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc.Caption = "閉じる"
        Me.BtnEsc.Location = New System.Drawing.Point(690, 476)
        Me.BtnEsc.Name = "BtnEsc"
        Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
        Me.BtnEsc.Size = New System.Drawing.Size(80, 32)
        Me.BtnEsc.TabIndex = 11
        Me.BtnEsc.TabStop = False
        '
        'RowEdit
        '
        Me.RowEdit.Location = New System.Drawing.Point(560, 300)
        Me.RowEdit.Name = "RowEdit"
        Me.RowEdit.TabIndex = 12
        Me.RowEdit.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'IK01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.RowEdit)
        Me.Controls.Add(Me.BtnEsc)
        Me.Controls.Add(Me.BtnEnter)
        Me.Controls.Add(Me.BtnF12)
        Me.Controls.Add(Me.BtnF10)
        Me.Controls.Add(Me.BtnF9)
        Me.Controls.Add(Me.BtnF7)
        Me.Controls.Add(Me.BtnF2)
        Me.Controls.Add(Me.BtnF1)
        Me.Controls.Add(Me.TblSwkjrList)
        Me.Controls.Add(Me.BtnZeikuritsu)
        Me.Controls.Add(Me.CmbTrhkbr)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "IK01Form"
        Me.ShowIcon = False
        Me.Text = "仕訳事例の設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected WithEvents TblSwkjrList As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbTrhkbr As System.Windows.Forms.ComboBox
    Friend WithEvents TmpTblSwkjrList1 As TmpTblSwkjrList
    Friend WithEvents BtnF1 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF2 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF7 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF9 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF10 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnF12 As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    Friend WithEvents RowEdit As Cylelix.BRA.Common.Player.UserContorl.RowEdit
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BtnZeikuritsu As System.Windows.Forms.Button

    Private _khnjhTbl As Cylelix.BRA.Common.Common.T000_khnjh
    Private _knjkmkTbl As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T002_knjkmk)
    Private _t006CodeRecordList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T006_cd)
    Private _snimtoGamenId As String
    Private _selectedSwkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _kousinFlg As Boolean
    Private _swkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _showSwkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _knjkmkMstList As System.Collections.Generic.List(Of Cylelix.BRA.Nichijou.Common.KnjkmkMst)
    Private _copyRowClipboard As System.Collections.Generic.List(Of Object)
    Private _copyRowReadOnly As System.Collections.Generic.List(Of Boolean)
    Private _printSearchSwkKbn As Integer
    Private _selectedStr As String
    Private _keyWordSeted As Boolean
    Private _hiddenSwkjrList As System.Collections.Generic.List(Of Cylelix.BRA.Common.Common.T003_swkjr)
    Private _isKsonRowDeleted As Boolean
    Private _motoHjKmkCdKasei As Boolean
    Private _motoKoshinFlg As Boolean
    Private _motoZKbnKasei As Boolean
    Private _available税区分CodeCollection As Cylelix.BRA.Nichijou.Common.SortedZeikubunCodeCollection
End Class
End Namespace
