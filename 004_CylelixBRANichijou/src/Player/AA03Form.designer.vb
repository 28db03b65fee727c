Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AA03Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.RdiNogykngFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiNogykngFlg2 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RdiFdsnchntikngFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiFdsnchntikngFlg2 = New System.Windows.Forms.RadioButton
        Me.CmbGysh = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Lable5 = New System.Windows.Forms.Label
        Me.TxtKainNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtJgynusiMei = New Microsoft.International.Windows.Forms.YomiganaTextBox(Me.components)
        Me.TxtJgyshoMei = New System.Windows.Forms.TextBox
        Me.TxtJgynusiKana = New Cylelix.BRA.Nichijou.Common.KanaText
        Me.TxtKaikNend = New Cylelix.BRA.Nichijou.Common.NumberText
        Me.TxtJgynusiMeiSub = New System.Windows.Forms.TextBox
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblKhJhD
        '
        Me.LblKhJhD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        '
        'PibCircle
        '
        Me.PibCircle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitle.Size = New System.Drawing.Size(156, 20)
        Me.LblTitle.Text = "決算書新規作成"
        '
        'LblKhJhU
        '
        Me.LblKhJhU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        '
        'PibHito
        '
        Me.PibHito.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        '
        'PibTitleR
        '
        Me.PibTitleR.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        '
        'PibTitleL
        '
        Me.PibTitleL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.CmbGysh)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Lable5)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(395, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 132)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "業種設定"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RdiNogykngFlg1)
        Me.Panel3.Controls.Add(Me.RdiNogykngFlg2)
        Me.Panel3.Location = New System.Drawing.Point(165, 96)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(198, 25)
        Me.Panel3.TabIndex = 80
        '
        'RdiNogykngFlg1
        '
        Me.RdiNogykngFlg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiNogykngFlg1.AutoSize = True
        Me.RdiNogykngFlg1.Checked = True
        Me.RdiNogykngFlg1.Location = New System.Drawing.Point(5, 3)
        Me.RdiNogykngFlg1.Name = "RdiNogykngFlg1"
        Me.RdiNogykngFlg1.Size = New System.Drawing.Size(91, 20)
        Me.RdiNogykngFlg1.TabIndex = 80
        Me.RdiNogykngFlg1.TabStop = True
        Me.RdiNogykngFlg1.Tag = "80"
        Me.RdiNogykngFlg1.Text = "していない"
        Me.RdiNogykngFlg1.UseVisualStyleBackColor = True
        '
        'RdiNogykngFlg2
        '
        Me.RdiNogykngFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiNogykngFlg2.AutoSize = True
        Me.RdiNogykngFlg2.Location = New System.Drawing.Point(116, 3)
        Me.RdiNogykngFlg2.Name = "RdiNogykngFlg2"
        Me.RdiNogykngFlg2.Size = New System.Drawing.Size(76, 20)
        Me.RdiNogykngFlg2.TabIndex = 85
        Me.RdiNogykngFlg2.Tag = "85"
        Me.RdiNogykngFlg2.Text = "している"
        Me.RdiNogykngFlg2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RdiFdsnchntikngFlg1)
        Me.Panel2.Controls.Add(Me.RdiFdsnchntikngFlg2)
        Me.Panel2.Location = New System.Drawing.Point(165, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(198, 25)
        Me.Panel2.TabIndex = 70
        '
        'RdiFdsnchntikngFlg1
        '
        Me.RdiFdsnchntikngFlg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiFdsnchntikngFlg1.AutoSize = True
        Me.RdiFdsnchntikngFlg1.Checked = True
        Me.RdiFdsnchntikngFlg1.Location = New System.Drawing.Point(5, 3)
        Me.RdiFdsnchntikngFlg1.Name = "RdiFdsnchntikngFlg1"
        Me.RdiFdsnchntikngFlg1.Size = New System.Drawing.Size(91, 20)
        Me.RdiFdsnchntikngFlg1.TabIndex = 70
        Me.RdiFdsnchntikngFlg1.TabStop = True
        Me.RdiFdsnchntikngFlg1.Tag = "70"
        Me.RdiFdsnchntikngFlg1.Text = "していない"
        Me.RdiFdsnchntikngFlg1.UseVisualStyleBackColor = True
        '
        'RdiFdsnchntikngFlg2
        '
        Me.RdiFdsnchntikngFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiFdsnchntikngFlg2.AutoSize = True
        Me.RdiFdsnchntikngFlg2.Location = New System.Drawing.Point(116, 3)
        Me.RdiFdsnchntikngFlg2.Name = "RdiFdsnchntikngFlg2"
        Me.RdiFdsnchntikngFlg2.Size = New System.Drawing.Size(76, 20)
        Me.RdiFdsnchntikngFlg2.TabIndex = 75
        Me.RdiFdsnchntikngFlg2.Tag = "75"
        Me.RdiFdsnchntikngFlg2.Text = "している"
        Me.RdiFdsnchntikngFlg2.UseVisualStyleBackColor = True
        '
        'CmbGysh
        '
        Me.CmbGysh.DropDownHeight = 200
        Me.CmbGysh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGysh.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbGysh.FormattingEnabled = True
        Me.CmbGysh.IntegralHeight = False
        Me.CmbGysh.Items.AddRange(New Object() {"", "小売・卸売業", "製造業", "理容・美容業", "飲食業", "建設業", "サービス業", "運送業", "農業", "不動産賃貸業", "その他"})
        Me.CmbGysh.Location = New System.Drawing.Point(165, 20)
        Me.CmbGysh.Name = "CmbGysh"
        Me.CmbGysh.Size = New System.Drawing.Size(198, 24)
        Me.CmbGysh.TabIndex = 60
        Me.CmbGysh.Tag = "60"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "農　 業 　を 　兼 　業："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(156, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "不動産賃貸業を兼業："
        '
        'Lable5
        '
        Me.Lable5.AutoSize = True
        Me.Lable5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lable5.Location = New System.Drawing.Point(11, 23)
        Me.Lable5.Name = "Lable5"
        Me.Lable5.Size = New System.Drawing.Size(152, 16)
        Me.Lable5.TabIndex = 0
        Me.Lable5.Text = "業　　　　　　　　　 種："
        '
        'TxtKainNo
        '
        Me.TxtKainNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKainNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKainNo.Location = New System.Drawing.Point(149, 183)
        Me.TxtKainNo.MaxLength = 8
        Me.TxtKainNo.Name = "TxtKainNo"
        Me.TxtKainNo.ShortcutsEnabled = False
        Me.TxtKainNo.Size = New System.Drawing.Size(77, 23)
        Me.TxtKainNo.TabIndex = 40
        Me.TxtKainNo.Tag = "40"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(12, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 19)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "事　 業　 主 　名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(13, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 19)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "会　 員 　番　 号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(196, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 16)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "年"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(13, 214)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 19)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "会　　　計　　　年"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(127, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(128, 215)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 15)
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(128, 185)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 15)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "："
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 15)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "フ　　リ　　ガ　　ナ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(10, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 16)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "事業所名（屋号）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(127, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 15)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(127, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 15)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "："
        '
        'TxtJgynusiMei
        '
        Me.TxtJgynusiMei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgynusiMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtJgynusiMei.Location = New System.Drawing.Point(148, 124)
        Me.TxtJgynusiMei.MaxLength = 12
        Me.TxtJgynusiMei.Name = "TxtJgynusiMei"
        Me.TxtJgynusiMei.ShortcutsEnabled = False
        Me.TxtJgynusiMei.Size = New System.Drawing.Size(210, 23)
        Me.TxtJgynusiMei.TabIndex = 10
        Me.TxtJgynusiMei.Tag = "10"
        Me.TxtJgynusiMei.TextCapturedPreferredConversion = CType(2, Microsoft.International.Windows.Forms.PreferredConversion)
        '
        'TxtJgyshoMei
        '
        Me.TxtJgyshoMei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgyshoMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtJgyshoMei.Location = New System.Drawing.Point(148, 154)
        Me.TxtJgyshoMei.MaxLength = 14
        Me.TxtJgyshoMei.Name = "TxtJgyshoMei"
        Me.TxtJgyshoMei.ShortcutsEnabled = False
        Me.TxtJgyshoMei.Size = New System.Drawing.Size(211, 23)
        Me.TxtJgyshoMei.TabIndex = 30
        Me.TxtJgyshoMei.Tag = "30"
        '
        'TxtJgynusiKana
        '
        Me.TxtJgynusiKana.BackColor = System.Drawing.SystemColors.Control
        Me.TxtJgynusiKana.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgynusiKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.TxtJgynusiKana.Location = New System.Drawing.Point(148, 96)
        Me.TxtJgynusiKana.MaxLength = 24
        Me.TxtJgynusiKana.Name = "TxtJgynusiKana"
        Me.TxtJgynusiKana.ShortcutsEnabled = False
        Me.TxtJgynusiKana.Size = New System.Drawing.Size(211, 23)
        Me.TxtJgynusiKana.TabIndex = 20
        Me.TxtJgynusiKana.Tag = "20"
        '
        'TxtKaikNend
        '
        Me.TxtKaikNend.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKaikNend.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKaikNend.Location = New System.Drawing.Point(149, 212)
        Me.TxtKaikNend.MaxLength = 4
        Me.TxtKaikNend.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKaikNend.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtKaikNend.Name = "TxtKaikNend"
        Me.TxtKaikNend.ShortcutsEnabled = False
        Me.TxtKaikNend.Size = New System.Drawing.Size(41, 23)
        Me.TxtKaikNend.TabIndex = 50
        Me.TxtKaikNend.Tag = "50"
        Me.TxtKaikNend.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtJgynusiMeiSub
        '
        Me.TxtJgynusiMeiSub.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgynusiMeiSub.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtJgynusiMeiSub.Location = New System.Drawing.Point(149, 124)
        Me.TxtJgynusiMeiSub.Name = "TxtJgynusiMeiSub"
        Me.TxtJgynusiMeiSub.Size = New System.Drawing.Size(210, 23)
        Me.TxtJgynusiMeiSub.TabIndex = 82
        Me.TxtJgynusiMeiSub.Visible = False
        '
        'AA03Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TxtJgynusiMeiSub)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtJgynusiKana)
        Me.Controls.Add(Me.TxtJgyshoMei)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtJgynusiMei)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtKaikNend)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtKainNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label8)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AA03Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "決算書新規作成"
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.TxtKainNo, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TxtKaikNend, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.TxtJgynusiMei, 0)
        Me.Controls.SetChildIndex(Me.Label17, 0)
        Me.Controls.SetChildIndex(Me.Label18, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.TxtJgyshoMei, 0)
        Me.Controls.SetChildIndex(Me.TxtJgynusiKana, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.PibTitleR, 0)
        Me.Controls.SetChildIndex(Me.PibTitleL, 0)
        Me.Controls.SetChildIndex(Me.PibCircle, 0)
        Me.Controls.SetChildIndex(Me.LblTitle, 0)
        Me.Controls.SetChildIndex(Me.PibHito, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhU, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhD, 0)
        Me.Controls.SetChildIndex(Me.TxtJgynusiMeiSub, 0)
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtKaikNend As Cylelix.BRA.Nichijou.Common.NumberText
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RdiNogykngFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiNogykngFlg2 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RdiFdsnchntikngFlg1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdiFdsnchntikngFlg2 As System.Windows.Forms.RadioButton
    Friend WithEvents CmbGysh As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lable5 As System.Windows.Forms.Label
    Friend WithEvents TxtKainNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtJgynusiKana As Cylelix.BRA.Nichijou.Common.KanaText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtJgynusiMei As Microsoft.International.Windows.Forms.YomiganaTextBox
    Friend WithEvents TxtJgyshoMei As System.Windows.Forms.TextBox
    Friend WithEvents TxtJgynusiMeiSub As System.Windows.Forms.TextBox
End Class
End Namespace
