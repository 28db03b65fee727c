Namespace Player
Partial Class AA01Form
    Inherits Cylelix.BRA.Common.Player.BaseForm.BRABusinessBaseForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxShouhiKeigen8pcTorihiki = New System.Windows.Forms.CheckBox
        Me.CheckBoxShouhi10pcTorihiki = New System.Windows.Forms.CheckBox
        Me.CheckBoxKeikasochi8pcTekiyo = New System.Windows.Forms.CheckBox
        Me.CheckBoxKeikasochi5pcTekiyo = New System.Windows.Forms.CheckBox
        Me.LblJndshhizTitle = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.RdiJndshhizKbn1 = New System.Windows.Forms.RadioButton
        Me.RdiJndshhizKbn2 = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.RdiJndshhizFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiJndshhizFlg2 = New System.Windows.Forms.RadioButton
        Me.LblTndshhizTitle = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.RdiTndshhizKbn1 = New System.Windows.Forms.RadioButton
        Me.RdiTndshhizKbn2 = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.RdiTndshhizFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiTndshhizFlg2 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.RdiSzgenkaksnFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiSzgenkaksnFlg2 = New System.Windows.Forms.RadioButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.RdiNogykngFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiNogykngFlg2 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RdiFdsnchntikngFlg1 = New System.Windows.Forms.RadioButton
        Me.RdiFdsnchntikngFlg2 = New System.Windows.Forms.RadioButton
        Me.CmbGysh = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Lable5 = New System.Windows.Forms.Label
        Me.TxtKainNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtJgyshoMei = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtJgynusiMei = New Microsoft.International.Windows.Forms.YomiganaTextBox(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtJgynusiMeiSub = New System.Windows.Forms.TextBox
        Me.BtnZeikuritsu = New System.Windows.Forms.Button
        Me.TxtJgynusiKana = New Cylelix.BRA.Nichijou.Common.KanaText
        Me.TxtKaikNend = New Cylelix.BRA.Nichijou.Common.NumberText
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.LblJndshhizTitle.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.LblTndshhizTitle.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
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
        Me.LblTitle.Size = New System.Drawing.Size(152, 20)
        Me.LblTitle.Text = "事業情報の設定"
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnZeikuritsu)
        Me.GroupBox2.Controls.Add(Me.CheckBoxShouhiKeigen8pcTorihiki)
        Me.GroupBox2.Controls.Add(Me.CheckBoxShouhi10pcTorihiki)
        Me.GroupBox2.Controls.Add(Me.CheckBoxKeikasochi8pcTekiyo)
        Me.GroupBox2.Controls.Add(Me.CheckBoxKeikasochi5pcTekiyo)
        Me.GroupBox2.Controls.Add(Me.LblJndshhizTitle)
        Me.GroupBox2.Controls.Add(Me.LblTndshhizTitle)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(13, 255)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(755, 212)
        Me.GroupBox2.TabIndex = 96
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "消費税設定"
        '
        'CheckBoxShouhiKeigen8pcTorihiki
        '
        Me.CheckBoxShouhiKeigen8pcTorihiki.AutoSize = True
        Me.CheckBoxShouhiKeigen8pcTorihiki.Location = New System.Drawing.Point(393, 244)
        Me.CheckBoxShouhiKeigen8pcTorihiki.Name = "CheckBoxShouhiKeigen8pcTorihiki"
        Me.CheckBoxShouhiKeigen8pcTorihiki.Size = New System.Drawing.Size(236, 20)
        Me.CheckBoxShouhiKeigen8pcTorihiki.TabIndex = 142
        Me.CheckBoxShouhiKeigen8pcTorihiki.Text = "消費税率8%(軽減)分の取引有り"
        Me.CheckBoxShouhiKeigen8pcTorihiki.UseVisualStyleBackColor = True
        Me.CheckBoxShouhiKeigen8pcTorihiki.Visible = False
        '
        'CheckBoxShouhi10pcTorihiki
        '
        Me.CheckBoxShouhi10pcTorihiki.AutoSize = True
        Me.CheckBoxShouhi10pcTorihiki.Location = New System.Drawing.Point(393, 220)
        Me.CheckBoxShouhi10pcTorihiki.Name = "CheckBoxShouhi10pcTorihiki"
        Me.CheckBoxShouhi10pcTorihiki.Size = New System.Drawing.Size(202, 20)
        Me.CheckBoxShouhi10pcTorihiki.TabIndex = 141
        Me.CheckBoxShouhi10pcTorihiki.Text = "消費税率10%分の取引有り"
        Me.CheckBoxShouhi10pcTorihiki.UseVisualStyleBackColor = True
        Me.CheckBoxShouhi10pcTorihiki.Visible = False
        '
        'CheckBoxKeikasochi8pcTekiyo
        '
        Me.CheckBoxKeikasochi8pcTekiyo.AutoSize = True
        Me.CheckBoxKeikasochi8pcTekiyo.Location = New System.Drawing.Point(39, 245)
        Me.CheckBoxKeikasochi8pcTekiyo.Name = "CheckBoxKeikasochi8pcTekiyo"
        Me.CheckBoxKeikasochi8pcTekiyo.Size = New System.Drawing.Size(275, 20)
        Me.CheckBoxKeikasochi8pcTekiyo.TabIndex = 141
        Me.CheckBoxKeikasochi8pcTekiyo.Text = "経過措置の適用有り(8%分の取引有り)"
        Me.CheckBoxKeikasochi8pcTekiyo.UseVisualStyleBackColor = True
        Me.CheckBoxKeikasochi8pcTekiyo.Visible = False
        '
        'CheckBoxKeikasochi5pcTekiyo
        '
        Me.CheckBoxKeikasochi5pcTekiyo.AutoSize = True
        Me.CheckBoxKeikasochi5pcTekiyo.Location = New System.Drawing.Point(39, 220)
        Me.CheckBoxKeikasochi5pcTekiyo.Name = "CheckBoxKeikasochi5pcTekiyo"
        Me.CheckBoxKeikasochi5pcTekiyo.Size = New System.Drawing.Size(275, 20)
        Me.CheckBoxKeikasochi5pcTekiyo.TabIndex = 140
        Me.CheckBoxKeikasochi5pcTekiyo.Text = "経過措置の適用有り(5%分の取引有り)"
        Me.CheckBoxKeikasochi5pcTekiyo.UseVisualStyleBackColor = True
        Me.CheckBoxKeikasochi5pcTekiyo.Visible = False
        '
        'LblJndshhizTitle
        '
        Me.LblJndshhizTitle.Controls.Add(Me.Label14)
        Me.LblJndshhizTitle.Controls.Add(Me.Panel7)
        Me.LblJndshhizTitle.Controls.Add(Me.Label15)
        Me.LblJndshhizTitle.Controls.Add(Me.Panel8)
        Me.LblJndshhizTitle.Location = New System.Drawing.Point(386, 31)
        Me.LblJndshhizTitle.Name = "LblJndshhizTitle"
        Me.LblJndshhizTitle.Size = New System.Drawing.Size(340, 124)
        Me.LblJndshhizTitle.TabIndex = 116
        Me.LblJndshhizTitle.TabStop = False
        Me.LblJndshhizTitle.Text = "翌年"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(18, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "課税方式　："
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.RdiJndshhizKbn1)
        Me.Panel7.Controls.Add(Me.RdiJndshhizKbn2)
        Me.Panel7.Location = New System.Drawing.Point(135, 79)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(188, 25)
        Me.Panel7.TabIndex = 130
        Me.Panel7.Tag = "130"
        '
        'RdiJndshhizKbn1
        '
        Me.RdiJndshhizKbn1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiJndshhizKbn1.AutoSize = True
        Me.RdiJndshhizKbn1.Checked = True
        Me.RdiJndshhizKbn1.Enabled = False
        Me.RdiJndshhizKbn1.Location = New System.Drawing.Point(5, 3)
        Me.RdiJndshhizKbn1.Name = "RdiJndshhizKbn1"
        Me.RdiJndshhizKbn1.Size = New System.Drawing.Size(90, 20)
        Me.RdiJndshhizKbn1.TabIndex = 130
        Me.RdiJndshhizKbn1.TabStop = True
        Me.RdiJndshhizKbn1.Text = "一般課税"
        Me.RdiJndshhizKbn1.UseVisualStyleBackColor = True
        '
        'RdiJndshhizKbn2
        '
        Me.RdiJndshhizKbn2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiJndshhizKbn2.AutoSize = True
        Me.RdiJndshhizKbn2.Enabled = False
        Me.RdiJndshhizKbn2.Location = New System.Drawing.Point(96, 2)
        Me.RdiJndshhizKbn2.Name = "RdiJndshhizKbn2"
        Me.RdiJndshhizKbn2.Size = New System.Drawing.Size(90, 20)
        Me.RdiJndshhizKbn2.TabIndex = 135
        Me.RdiJndshhizKbn2.Text = "簡易課税"
        Me.RdiJndshhizKbn2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(18, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "対　　　応　："
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.RdiJndshhizFlg1)
        Me.Panel8.Controls.Add(Me.RdiJndshhizFlg2)
        Me.Panel8.Location = New System.Drawing.Point(135, 36)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(188, 25)
        Me.Panel8.TabIndex = 120
        Me.Panel8.Tag = "120"
        '
        'RdiJndshhizFlg1
        '
        Me.RdiJndshhizFlg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiJndshhizFlg1.AutoSize = True
        Me.RdiJndshhizFlg1.Location = New System.Drawing.Point(5, 3)
        Me.RdiJndshhizFlg1.Name = "RdiJndshhizFlg1"
        Me.RdiJndshhizFlg1.Size = New System.Drawing.Size(65, 20)
        Me.RdiJndshhizFlg1.TabIndex = 120
        Me.RdiJndshhizFlg1.Text = "しない"
        Me.RdiJndshhizFlg1.UseVisualStyleBackColor = True
        '
        'RdiJndshhizFlg2
        '
        Me.RdiJndshhizFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiJndshhizFlg2.AutoSize = True
        Me.RdiJndshhizFlg2.Checked = True
        Me.RdiJndshhizFlg2.Location = New System.Drawing.Point(96, 2)
        Me.RdiJndshhizFlg2.Name = "RdiJndshhizFlg2"
        Me.RdiJndshhizFlg2.Size = New System.Drawing.Size(52, 20)
        Me.RdiJndshhizFlg2.TabIndex = 125
        Me.RdiJndshhizFlg2.TabStop = True
        Me.RdiJndshhizFlg2.Text = "する"
        Me.RdiJndshhizFlg2.UseVisualStyleBackColor = True
        '
        'LblTndshhizTitle
        '
        Me.LblTndshhizTitle.Controls.Add(Me.Label13)
        Me.LblTndshhizTitle.Controls.Add(Me.Panel6)
        Me.LblTndshhizTitle.Controls.Add(Me.Label12)
        Me.LblTndshhizTitle.Controls.Add(Me.Panel5)
        Me.LblTndshhizTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTndshhizTitle.Location = New System.Drawing.Point(31, 29)
        Me.LblTndshhizTitle.Name = "LblTndshhizTitle"
        Me.LblTndshhizTitle.Size = New System.Drawing.Size(329, 124)
        Me.LblTndshhizTitle.TabIndex = 97
        Me.LblTndshhizTitle.TabStop = False
        Me.LblTndshhizTitle.Text = "本年"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "課税方式　："
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RdiTndshhizKbn1)
        Me.Panel6.Controls.Add(Me.RdiTndshhizKbn2)
        Me.Panel6.Location = New System.Drawing.Point(135, 79)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(188, 25)
        Me.Panel6.TabIndex = 110
        Me.Panel6.Tag = "110"
        '
        'RdiTndshhizKbn1
        '
        Me.RdiTndshhizKbn1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiTndshhizKbn1.AutoSize = True
        Me.RdiTndshhizKbn1.Checked = True
        Me.RdiTndshhizKbn1.Enabled = False
        Me.RdiTndshhizKbn1.Location = New System.Drawing.Point(5, 3)
        Me.RdiTndshhizKbn1.Name = "RdiTndshhizKbn1"
        Me.RdiTndshhizKbn1.Size = New System.Drawing.Size(90, 20)
        Me.RdiTndshhizKbn1.TabIndex = 110
        Me.RdiTndshhizKbn1.TabStop = True
        Me.RdiTndshhizKbn1.Text = "一般課税"
        Me.RdiTndshhizKbn1.UseVisualStyleBackColor = True
        '
        'RdiTndshhizKbn2
        '
        Me.RdiTndshhizKbn2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiTndshhizKbn2.AutoSize = True
        Me.RdiTndshhizKbn2.Enabled = False
        Me.RdiTndshhizKbn2.Location = New System.Drawing.Point(96, 2)
        Me.RdiTndshhizKbn2.Name = "RdiTndshhizKbn2"
        Me.RdiTndshhizKbn2.Size = New System.Drawing.Size(90, 20)
        Me.RdiTndshhizKbn2.TabIndex = 115
        Me.RdiTndshhizKbn2.Text = "簡易課税"
        Me.RdiTndshhizKbn2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(18, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "対　　　応　："
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.RdiTndshhizFlg1)
        Me.Panel5.Controls.Add(Me.RdiTndshhizFlg2)
        Me.Panel5.Location = New System.Drawing.Point(135, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(188, 25)
        Me.Panel5.TabIndex = 100
        Me.Panel5.Tag = "100"
        '
        'RdiTndshhizFlg1
        '
        Me.RdiTndshhizFlg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiTndshhizFlg1.AutoSize = True
        Me.RdiTndshhizFlg1.Location = New System.Drawing.Point(5, 3)
        Me.RdiTndshhizFlg1.Name = "RdiTndshhizFlg1"
        Me.RdiTndshhizFlg1.Size = New System.Drawing.Size(65, 20)
        Me.RdiTndshhizFlg1.TabIndex = 100
        Me.RdiTndshhizFlg1.Text = "しない"
        Me.RdiTndshhizFlg1.UseVisualStyleBackColor = True
        '
        'RdiTndshhizFlg2
        '
        Me.RdiTndshhizFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiTndshhizFlg2.AutoSize = True
        Me.RdiTndshhizFlg2.Checked = True
        Me.RdiTndshhizFlg2.Location = New System.Drawing.Point(96, 2)
        Me.RdiTndshhizFlg2.Name = "RdiTndshhizFlg2"
        Me.RdiTndshhizFlg2.Size = New System.Drawing.Size(52, 20)
        Me.RdiTndshhizFlg2.TabIndex = 105
        Me.RdiTndshhizFlg2.TabStop = True
        Me.RdiTndshhizFlg2.Text = "する"
        Me.RdiTndshhizFlg2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.CmbGysh)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Lable5)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(399, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 169)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "業種設定"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.RdiSzgenkaksnFlg1)
        Me.Panel4.Controls.Add(Me.RdiSzgenkaksnFlg2)
        Me.Panel4.Location = New System.Drawing.Point(165, 134)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(198, 25)
        Me.Panel4.TabIndex = 90
        Me.Panel4.TabStop = True
        Me.Panel4.Tag = "90"
        '
        'RdiSzgenkaksnFlg1
        '
        Me.RdiSzgenkaksnFlg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiSzgenkaksnFlg1.AutoSize = True
        Me.RdiSzgenkaksnFlg1.Checked = True
        Me.RdiSzgenkaksnFlg1.Location = New System.Drawing.Point(5, 3)
        Me.RdiSzgenkaksnFlg1.Name = "RdiSzgenkaksnFlg1"
        Me.RdiSzgenkaksnFlg1.Size = New System.Drawing.Size(91, 20)
        Me.RdiSzgenkaksnFlg1.TabIndex = 90
        Me.RdiSzgenkaksnFlg1.TabStop = True
        Me.RdiSzgenkaksnFlg1.Text = "していない"
        Me.RdiSzgenkaksnFlg1.UseVisualStyleBackColor = True
        '
        'RdiSzgenkaksnFlg2
        '
        Me.RdiSzgenkaksnFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiSzgenkaksnFlg2.AutoSize = True
        Me.RdiSzgenkaksnFlg2.Location = New System.Drawing.Point(116, 2)
        Me.RdiSzgenkaksnFlg2.Name = "RdiSzgenkaksnFlg2"
        Me.RdiSzgenkaksnFlg2.Size = New System.Drawing.Size(76, 20)
        Me.RdiSzgenkaksnFlg2.TabIndex = 95
        Me.RdiSzgenkaksnFlg2.Text = "している"
        Me.RdiSzgenkaksnFlg2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RdiNogykngFlg1)
        Me.Panel3.Controls.Add(Me.RdiNogykngFlg2)
        Me.Panel3.Location = New System.Drawing.Point(165, 96)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(198, 25)
        Me.Panel3.TabIndex = 80
        Me.Panel3.TabStop = True
        Me.Panel3.Tag = "80"
        '
        'RdiNogykngFlg1
        '
        Me.RdiNogykngFlg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiNogykngFlg1.AutoSize = True
        Me.RdiNogykngFlg1.Checked = True
        Me.RdiNogykngFlg1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdiNogykngFlg1.Location = New System.Drawing.Point(5, 3)
        Me.RdiNogykngFlg1.Name = "RdiNogykngFlg1"
        Me.RdiNogykngFlg1.Size = New System.Drawing.Size(91, 20)
        Me.RdiNogykngFlg1.TabIndex = 80
        Me.RdiNogykngFlg1.TabStop = True
        Me.RdiNogykngFlg1.Text = "していない"
        Me.RdiNogykngFlg1.UseVisualStyleBackColor = True
        '
        'RdiNogykngFlg2
        '
        Me.RdiNogykngFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiNogykngFlg2.AutoSize = True
        Me.RdiNogykngFlg2.Location = New System.Drawing.Point(116, 2)
        Me.RdiNogykngFlg2.Name = "RdiNogykngFlg2"
        Me.RdiNogykngFlg2.Size = New System.Drawing.Size(76, 20)
        Me.RdiNogykngFlg2.TabIndex = 85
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
        Me.Panel2.TabStop = True
        Me.Panel2.Tag = "70"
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
        Me.RdiFdsnchntikngFlg1.Text = "していない"
        Me.RdiFdsnchntikngFlg1.UseVisualStyleBackColor = True
        '
        'RdiFdsnchntikngFlg2
        '
        Me.RdiFdsnchntikngFlg2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RdiFdsnchntikngFlg2.AutoSize = True
        Me.RdiFdsnchntikngFlg2.Location = New System.Drawing.Point(116, 2)
        Me.RdiFdsnchntikngFlg2.Name = "RdiFdsnchntikngFlg2"
        Me.RdiFdsnchntikngFlg2.Size = New System.Drawing.Size(76, 20)
        Me.RdiFdsnchntikngFlg2.TabIndex = 75
        Me.RdiFdsnchntikngFlg2.Text = "している"
        Me.RdiFdsnchntikngFlg2.UseVisualStyleBackColor = True
        '
        'CmbGysh
        '
        Me.CmbGysh.DropDownHeight = 200
        Me.CmbGysh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGysh.FormattingEnabled = True
        Me.CmbGysh.IntegralHeight = False
        Me.CmbGysh.Items.AddRange(New Object() {"小売・卸売業", "製造業", "理容・美容業", "飲食業", "建設業", "サービス業", "運送業", "農業", "不動産賃貸業", "その他"})
        Me.CmbGysh.Location = New System.Drawing.Point(165, 20)
        Me.CmbGysh.Name = "CmbGysh"
        Me.CmbGysh.Size = New System.Drawing.Size(198, 24)
        Me.CmbGysh.TabIndex = 60
        Me.CmbGysh.Tag = "60"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "製 造 原 価 の 計 算 ："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 100)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "農　 業 　を 　兼 　業 ："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(161, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "不動産賃貸業を兼業 ："
        '
        'Lable5
        '
        Me.Lable5.AutoSize = True
        Me.Lable5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lable5.Location = New System.Drawing.Point(4, 23)
        Me.Lable5.Name = "Lable5"
        Me.Lable5.Size = New System.Drawing.Size(162, 16)
        Me.Lable5.TabIndex = 0
        Me.Lable5.Text = "業　　　　　　　　 　 種 ："
        '
        'TxtKainNo
        '
        Me.TxtKainNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKainNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKainNo.Location = New System.Drawing.Point(137, 169)
        Me.TxtKainNo.MaxLength = 8
        Me.TxtKainNo.Name = "TxtKainNo"
        Me.TxtKainNo.ShortcutsEnabled = False
        Me.TxtKainNo.Size = New System.Drawing.Size(94, 23)
        Me.TxtKainNo.TabIndex = 40
        Me.TxtKainNo.Tag = "40"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 15)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "フ　　リ　　ガ　　ナ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtJgyshoMei
        '
        Me.TxtJgyshoMei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgyshoMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtJgyshoMei.Location = New System.Drawing.Point(137, 132)
        Me.TxtJgyshoMei.MaxLength = 14
        Me.TxtJgyshoMei.Name = "TxtJgyshoMei"
        Me.TxtJgyshoMei.ShortcutsEnabled = False
        Me.TxtJgyshoMei.Size = New System.Drawing.Size(256, 23)
        Me.TxtJgyshoMei.TabIndex = 30
        Me.TxtJgyshoMei.Tag = "30"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(10, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 16)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "事　 業　 主 　名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtJgynusiMei
        '
        Me.TxtJgynusiMei.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgynusiMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtJgynusiMei.Location = New System.Drawing.Point(137, 96)
        Me.TxtJgynusiMei.MaxLength = 12
        Me.TxtJgynusiMei.Name = "TxtJgynusiMei"
        Me.TxtJgynusiMei.Size = New System.Drawing.Size(256, 23)
        Me.TxtJgynusiMei.TabIndex = 10
        Me.TxtJgynusiMei.TextCapturedPreferredConversion = Microsoft.International.Windows.Forms.PreferredConversion.KatakanaUsingYomigana
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Location = New System.Drawing.Point(10, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 16)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "事業所名（屋号）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Location = New System.Drawing.Point(10, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 16)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "会　 員 　番　 号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Location = New System.Drawing.Point(201, 209)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 16)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "年"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Location = New System.Drawing.Point(10, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "会　　　計　　　年"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(125, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 15)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(125, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(125, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 15)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(125, 209)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 15)
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(125, 173)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 15)
        Me.Label18.TabIndex = 75
        Me.Label18.Text = "："
        '
        'TxtJgynusiMeiSub
        '
        Me.TxtJgynusiMeiSub.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgynusiMeiSub.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtJgynusiMeiSub.Location = New System.Drawing.Point(137, 96)
        Me.TxtJgynusiMeiSub.Name = "TxtJgynusiMeiSub"
        Me.TxtJgynusiMeiSub.Size = New System.Drawing.Size(256, 23)
        Me.TxtJgynusiMeiSub.TabIndex = 10
        Me.TxtJgynusiMeiSub.Visible = False
        '
        'BtnZeikuritsu
        '
        Me.BtnZeikuritsu.Location = New System.Drawing.Point(31, 170)
        Me.BtnZeikuritsu.Name = "BtnZeikuritsu"
        Me.BtnZeikuritsu.Size = New System.Drawing.Size(112, 25)
        Me.BtnZeikuritsu.TabIndex = 97
        Me.BtnZeikuritsu.TabStop = False
        Me.BtnZeikuritsu.Text = "消費税率設定"
        Me.BtnZeikuritsu.UseVisualStyleBackColor = True
        '
        'TxtJgynusiKana
        '
        Me.TxtJgynusiKana.BackColor = System.Drawing.SystemColors.ControlDark
        Me.TxtJgynusiKana.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtJgynusiKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.TxtJgynusiKana.Location = New System.Drawing.Point(137, 59)
        Me.TxtJgynusiKana.MaxLength = 24
        Me.TxtJgynusiKana.Name = "TxtJgynusiKana"
        Me.TxtJgynusiKana.ShortcutsEnabled = False
        Me.TxtJgynusiKana.Size = New System.Drawing.Size(256, 23)
        Me.TxtJgynusiKana.TabIndex = 20
        Me.TxtJgynusiKana.Tag = "20"
        '
        'TxtKaikNend
        '
        Me.TxtKaikNend.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKaikNend.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKaikNend.Location = New System.Drawing.Point(137, 205)
        Me.TxtKaikNend.MaxLength = 4
        Me.TxtKaikNend.MaxValue = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.TxtKaikNend.MinValue = New Decimal(New Integer() {-2147483648, 0, 0, -2147483648})
        Me.TxtKaikNend.Name = "TxtKaikNend"
        Me.TxtKaikNend.ShortcutsEnabled = False
        Me.TxtKaikNend.Size = New System.Drawing.Size(58, 23)
        Me.TxtKaikNend.TabIndex = 50
        Me.TxtKaikNend.Tag = "50"
        Me.TxtKaikNend.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AA01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 518)
        Me.Controls.Add(Me.TxtJgynusiMeiSub)
        Me.Controls.Add(Me.TxtJgynusiKana)
        Me.Controls.Add(Me.TxtKaikNend)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TxtKainNo)
        Me.Controls.Add(Me.TxtJgyshoMei)
        Me.Controls.Add(Me.TxtJgynusiMei)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AA01Form"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "事業情報の設定"
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label16, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label18, 0)
        Me.Controls.SetChildIndex(Me.Label17, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.TxtJgynusiMei, 0)
        Me.Controls.SetChildIndex(Me.TxtJgyshoMei, 0)
        Me.Controls.SetChildIndex(Me.TxtKainNo, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.PibTitleR, 0)
        Me.Controls.SetChildIndex(Me.PibTitleL, 0)
        Me.Controls.SetChildIndex(Me.PibCircle, 0)
        Me.Controls.SetChildIndex(Me.LblTitle, 0)
        Me.Controls.SetChildIndex(Me.PibHito, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhU, 0)
        Me.Controls.SetChildIndex(Me.LblKhJhD, 0)
        Me.Controls.SetChildIndex(Me.TxtKaikNend, 0)
        Me.Controls.SetChildIndex(Me.TxtJgynusiKana, 0)
        Me.Controls.SetChildIndex(Me.TxtJgynusiMeiSub, 0)
        CType(Me.PibCircle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibHito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PibTitleL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.LblJndshhizTitle.ResumeLayout(False)
        Me.LblJndshhizTitle.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.LblTndshhizTitle.ResumeLayout(False)
        Me.LblTndshhizTitle.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
