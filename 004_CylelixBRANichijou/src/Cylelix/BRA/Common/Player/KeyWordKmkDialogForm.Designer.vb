Namespace Global.Cylelix.BRA.Common.Player
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class KeyWordKmkDialogForm
        Inherits Cylelix.BRA.Common.Player.BaseForm.BRABaseForm

        'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.LblKeyword = New System.Windows.Forms.Label()
            Me.LsvKmkList = New System.Windows.Forms.ListView()
            Me.ClmKmkCd = New System.Windows.Forms.ColumnHeader()
            Me.ClmKmkMei = New System.Windows.Forms.ColumnHeader()
            Me.ClmHjKmkCd = New System.Windows.Forms.ColumnHeader()
            Me.ClmHjKmkMei = New System.Windows.Forms.ColumnHeader()
            Me.BtnEnter = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
            Me.BtnEsc = New Cylelix.BRA.Common.Player.UserContorl.BRAButton()
            Me.SuspendLayout()
            '
            'LblKeyword
            '
            Me.LblKeyword.AutoSize = True
            Me.LblKeyword.Location = New System.Drawing.Point(12, 12)
            Me.LblKeyword.Name = "LblKeyword"
            Me.LblKeyword.Size = New System.Drawing.Size(65, 12)
            Me.LblKeyword.TabIndex = 0
            Me.LblKeyword.Text = "キーワード："
            '
            'LsvKmkList
            '
            Me.LsvKmkList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.LsvKmkList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClmKmkCd, Me.ClmKmkMei, Me.ClmHjKmkCd, Me.ClmHjKmkMei})
            Me.LsvKmkList.FullRowSelect = True
            Me.LsvKmkList.GridLines = True
            Me.LsvKmkList.HideSelection = False
            Me.LsvKmkList.Location = New System.Drawing.Point(12, 32)
            Me.LsvKmkList.MultiSelect = False
            Me.LsvKmkList.Name = "LsvKmkList"
            Me.LsvKmkList.Size = New System.Drawing.Size(456, 260)
            Me.LsvKmkList.TabIndex = 1
            Me.LsvKmkList.UseCompatibleStateImageBehavior = False
            Me.LsvKmkList.View = System.Windows.Forms.View.Details
            '
            'ClmKmkCd
            '
            Me.ClmKmkCd.Text = "科目コード"
            Me.ClmKmkCd.Width = 80
            '
            'ClmKmkMei
            '
            Me.ClmKmkMei.Text = "勘定科目"
            Me.ClmKmkMei.Width = 140
            '
            'ClmHjKmkCd
            '
            Me.ClmHjKmkCd.Text = "補助コード"
            Me.ClmHjKmkCd.Width = 80
            '
            'ClmHjKmkMei
            '
            Me.ClmHjKmkMei.Text = "補助科目"
            Me.ClmHjKmkMei.Width = 140
            '
            'BtnEnter
            '
            Me.BtnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BtnEnter.Caption = "確定"
            Me.BtnEnter.Location = New System.Drawing.Point(354, 300)
            Me.BtnEnter.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnEnter.Name = "BtnEnter"
            Me.BtnEnter.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Enter
            Me.BtnEnter.Size = New System.Drawing.Size(55, 32)
            Me.BtnEnter.TabIndex = 2
            Me.BtnEnter.TabStop = False
            '
            'BtnEsc
            '
            Me.BtnEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BtnEsc.Caption = "閉じる"
            Me.BtnEsc.Location = New System.Drawing.Point(413, 300)
            Me.BtnEsc.MinimumSize = New System.Drawing.Size(55, 32)
            Me.BtnEsc.Name = "BtnEsc"
            Me.BtnEsc.ShortcutKey = Cylelix.BRA.Common.Player.UserContorl.BRAButton.ShortcutKeyEnum.Escape
            Me.BtnEsc.Size = New System.Drawing.Size(55, 32)
            Me.BtnEsc.TabIndex = 3
            Me.BtnEsc.TabStop = False
            '
            'KeyWordKmkDialogForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(480, 344)
            Me.Controls.Add(Me.BtnEsc)
            Me.Controls.Add(Me.BtnEnter)
            Me.Controls.Add(Me.LsvKmkList)
            Me.Controls.Add(Me.LblKeyword)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "KeyWordKmkDialogForm"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.Text = "キーワード科目検索"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents LblKeyword As System.Windows.Forms.Label
        Friend WithEvents LsvKmkList As System.Windows.Forms.ListView
        Friend WithEvents ClmKmkCd As System.Windows.Forms.ColumnHeader
        Friend WithEvents ClmKmkMei As System.Windows.Forms.ColumnHeader
        Friend WithEvents ClmHjKmkCd As System.Windows.Forms.ColumnHeader
        Friend WithEvents ClmHjKmkMei As System.Windows.Forms.ColumnHeader
        Friend WithEvents BtnEnter As Cylelix.BRA.Common.Player.UserContorl.BRAButton
        Friend WithEvents BtnEsc As Cylelix.BRA.Common.Player.UserContorl.BRAButton
    End Class
End Namespace
