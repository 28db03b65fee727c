Namespace Player
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HA01Form
    Inherits System.Windows.Forms.Form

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
        Me.MnsMenu = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuIB01A = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuIB01B = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAA01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAA03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEA01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuIB01F = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblKhJh = New System.Windows.Forms.Label()
        Me.PnlMenu = New System.Windows.Forms.FlowLayoutPanel()
        Me.GrpGyoumu01 = New System.Windows.Forms.GroupBox()
        Me.BtnBA01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu02 = New System.Windows.Forms.GroupBox()
        Me.BtnBB01 = New System.Windows.Forms.Button()
        Me.BtnIP01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu03 = New System.Windows.Forms.GroupBox()
        Me.Btn22_1BC01 = New System.Windows.Forms.Button()
        Me.Btn22_2BC01 = New System.Windows.Forms.Button()
        Me.Btn22_3BC01 = New System.Windows.Forms.Button()
        Me.Btn22_4BC01 = New System.Windows.Forms.Button()
        Me.Btn22_5BC01 = New System.Windows.Forms.Button()
        Me.BtnBG01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu04 = New System.Windows.Forms.GroupBox()
        Me.BtnBI02 = New System.Windows.Forms.Button()
        Me.GrpGyoumu05 = New System.Windows.Forms.GroupBox()
        Me.BtnCA02 = New System.Windows.Forms.Button()
        Me.BtnCB02 = New System.Windows.Forms.Button()
        Me.BtnCC02 = New System.Windows.Forms.Button()
        Me.BtnCD02 = New System.Windows.Forms.Button()
        Me.BtnCE01 = New System.Windows.Forms.Button()
        Me.BtnCF01 = New System.Windows.Forms.Button()
        Me.BtnCG01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu06 = New System.Windows.Forms.GroupBox()
        Me.BtnDA01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu07 = New System.Windows.Forms.GroupBox()
        Me.BtnIB01D = New System.Windows.Forms.Button()
        Me.GrpGyoumu09 = New System.Windows.Forms.GroupBox()
        Me.BtnBA01Kessan = New System.Windows.Forms.Button()
        Me.BtnIN01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu13 = New System.Windows.Forms.GroupBox()
        Me.BtnAA01 = New System.Windows.Forms.Button()
        Me.BtnAB01 = New System.Windows.Forms.Button()
        Me.BtnAC01 = New System.Windows.Forms.Button()
        Me.BtnIH01 = New System.Windows.Forms.Button()
        Me.BtnII01 = New System.Windows.Forms.Button()
        Me.BtnIJ01 = New System.Windows.Forms.Button()
        Me.BtnIK01 = New System.Windows.Forms.Button()
        Me.BtnIL01 = New System.Windows.Forms.Button()
        Me.BtnIM01 = New System.Windows.Forms.Button()
        Me.BtnIG01 = New System.Windows.Forms.Button()
        Me.BtnEH01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu14 = New System.Windows.Forms.GroupBox()
        Me.BtnDD01 = New System.Windows.Forms.Button()
        Me.BtnEC01 = New System.Windows.Forms.Button()
        Me.BtnEF01 = New System.Windows.Forms.Button()
        Me.BtnIS01 = New System.Windows.Forms.Button()
        Me.GrpGyoumu15 = New System.Windows.Forms.GroupBox()
        Me.BtnDB01 = New System.Windows.Forms.Button()
        Me.BtnIB01E = New System.Windows.Forms.Button()
        Me.MnsMenu.SuspendLayout()
        Me.PnlMenu.SuspendLayout()
        Me.GrpGyoumu01.SuspendLayout()
        Me.GrpGyoumu02.SuspendLayout()
        Me.GrpGyoumu03.SuspendLayout()
        Me.GrpGyoumu04.SuspendLayout()
        Me.GrpGyoumu05.SuspendLayout()
        Me.GrpGyoumu06.SuspendLayout()
        Me.GrpGyoumu07.SuspendLayout()
        Me.GrpGyoumu09.SuspendLayout()
        Me.GrpGyoumu13.SuspendLayout()
        Me.GrpGyoumu14.SuspendLayout()
        Me.GrpGyoumu15.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnsMenu
        '
        Me.MnsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile})
        Me.MnsMenu.Location = New System.Drawing.Point(0, 0)
        Me.MnsMenu.Name = "MnsMenu"
        Me.MnsMenu.Size = New System.Drawing.Size(1000, 24)
        Me.MnsMenu.TabIndex = 0
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuIB01A, Me.MnuIB01B, Me.MnuAA01, Me.MnuAA03, Me.MnuEA01, Me.MnuIB01F, Me.MnuSeparator1, Me.MnuExit})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(85, 20)
        Me.MnuFile.Text = "ファイル(&F)"
        '
        'MnuIB01A
        '
        Me.MnuIB01A.Name = "MnuIB01A"
        Me.MnuIB01A.Size = New System.Drawing.Size(200, 22)
        Me.MnuIB01A.Text = "データを開く"
        '
        'MnuIB01B
        '
        Me.MnuIB01B.Name = "MnuIB01B"
        Me.MnuIB01B.Size = New System.Drawing.Size(200, 22)
        Me.MnuIB01B.Text = "データ更新"
        '
        'MnuAA01
        '
        Me.MnuAA01.Name = "MnuAA01"
        Me.MnuAA01.Size = New System.Drawing.Size(200, 22)
        Me.MnuAA01.Text = "新規作成"
        '
        'MnuAA03
        '
        Me.MnuAA03.Name = "MnuAA03"
        Me.MnuAA03.Size = New System.Drawing.Size(200, 22)
        Me.MnuAA03.Text = "決算書新規作成"
        '
        'MnuEA01
        '
        Me.MnuEA01.Name = "MnuEA01"
        Me.MnuEA01.Size = New System.Drawing.Size(200, 22)
        Me.MnuEA01.Text = "一括ファイル検索"
        '
        'MnuIB01F
        '
        Me.MnuIB01F.Name = "MnuIB01F"
        Me.MnuIB01F.Size = New System.Drawing.Size(200, 22)
        Me.MnuIB01F.Text = "参照・印刷（一括印刷）"
        '
        'MnuSeparator1
        '
        Me.MnuSeparator1.Name = "MnuSeparator1"
        Me.MnuSeparator1.Size = New System.Drawing.Size(197, 6)
        '
        'MnuExit
        '
        Me.MnuExit.Name = "MnuExit"
        Me.MnuExit.Size = New System.Drawing.Size(200, 22)
        Me.MnuExit.Text = "終了(&X)"
        '
        'LblKhJh
        '
        Me.LblKhJh.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblKhJh.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKhJh.Location = New System.Drawing.Point(0, 24)
        Me.LblKhJh.Name = "LblKhJh"
        Me.LblKhJh.Padding = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.LblKhJh.Size = New System.Drawing.Size(1000, 24)
        Me.LblKhJh.TabIndex = 1
        Me.LblKhJh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PnlMenu
        '
        Me.PnlMenu.AutoScroll = True
        Me.PnlMenu.Controls.AddRange(New System.Windows.Forms.Control() {Me.GrpGyoumu01, Me.GrpGyoumu02, Me.GrpGyoumu03, Me.GrpGyoumu04, Me.GrpGyoumu05, Me.GrpGyoumu06, Me.GrpGyoumu07, Me.GrpGyoumu09, Me.GrpGyoumu13, Me.GrpGyoumu14, Me.GrpGyoumu15})
        Me.PnlMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlMenu.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PnlMenu.Location = New System.Drawing.Point(0, 48)
        Me.PnlMenu.Name = "PnlMenu"
        Me.PnlMenu.Padding = New System.Windows.Forms.Padding(6)
        Me.PnlMenu.Size = New System.Drawing.Size(680, 652)
        Me.PnlMenu.TabIndex = 2
        '
        'GrpGyoumu01
        '
        Me.GrpGyoumu01.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnBA01})
        Me.GrpGyoumu01.Name = "GrpGyoumu01"
        Me.GrpGyoumu01.Size = New System.Drawing.Size(200, 54)
        Me.GrpGyoumu01.TabIndex = 0
        Me.GrpGyoumu01.TabStop = False
        '
        'BtnBA01
        '
        Me.BtnBA01.Location = New System.Drawing.Point(10, 18)
        Me.BtnBA01.Name = "BtnBA01"
        Me.BtnBA01.Size = New System.Drawing.Size(180, 26)
        Me.BtnBA01.TabIndex = 0
        Me.BtnBA01.Text = "振替伝票入力"
        Me.BtnBA01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu02
        '
        Me.GrpGyoumu02.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnBB01, Me.BtnIP01})
        Me.GrpGyoumu02.Name = "GrpGyoumu02"
        Me.GrpGyoumu02.Size = New System.Drawing.Size(200, 84)
        Me.GrpGyoumu02.TabIndex = 1
        Me.GrpGyoumu02.TabStop = False
        '
        'BtnBB01
        '
        Me.BtnBB01.Location = New System.Drawing.Point(10, 18)
        Me.BtnBB01.Name = "BtnBB01"
        Me.BtnBB01.Size = New System.Drawing.Size(180, 26)
        Me.BtnBB01.TabIndex = 0
        Me.BtnBB01.Text = "仕訳帳入力"
        Me.BtnBB01.UseVisualStyleBackColor = True
        '
        'BtnIP01
        '
        Me.BtnIP01.Location = New System.Drawing.Point(10, 48)
        Me.BtnIP01.Name = "BtnIP01"
        Me.BtnIP01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIP01.TabIndex = 1
        Me.BtnIP01.Text = "重複仕訳の検索"
        Me.BtnIP01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu03
        '
        Me.GrpGyoumu03.Controls.AddRange(New System.Windows.Forms.Control() {Me.Btn22_1BC01, Me.Btn22_2BC01, Me.Btn22_3BC01, Me.Btn22_4BC01, Me.Btn22_5BC01, Me.BtnBG01})
        Me.GrpGyoumu03.Name = "GrpGyoumu03"
        Me.GrpGyoumu03.Size = New System.Drawing.Size(200, 204)
        Me.GrpGyoumu03.TabIndex = 2
        Me.GrpGyoumu03.TabStop = False
        '
        'Btn22_1BC01
        '
        Me.Btn22_1BC01.Location = New System.Drawing.Point(10, 18)
        Me.Btn22_1BC01.Name = "Btn22_1BC01"
        Me.Btn22_1BC01.Size = New System.Drawing.Size(180, 26)
        Me.Btn22_1BC01.TabIndex = 0
        Me.Btn22_1BC01.Text = "現金出納帳"
        Me.Btn22_1BC01.UseVisualStyleBackColor = True
        '
        'Btn22_2BC01
        '
        Me.Btn22_2BC01.Location = New System.Drawing.Point(10, 48)
        Me.Btn22_2BC01.Name = "Btn22_2BC01"
        Me.Btn22_2BC01.Size = New System.Drawing.Size(180, 26)
        Me.Btn22_2BC01.TabIndex = 1
        Me.Btn22_2BC01.Text = "普通預金出納帳"
        Me.Btn22_2BC01.UseVisualStyleBackColor = True
        '
        'Btn22_3BC01
        '
        Me.Btn22_3BC01.Location = New System.Drawing.Point(10, 78)
        Me.Btn22_3BC01.Name = "Btn22_3BC01"
        Me.Btn22_3BC01.Size = New System.Drawing.Size(180, 26)
        Me.Btn22_3BC01.TabIndex = 2
        Me.Btn22_3BC01.Text = "当座預金出納帳"
        Me.Btn22_3BC01.UseVisualStyleBackColor = True
        '
        'Btn22_4BC01
        '
        Me.Btn22_4BC01.Location = New System.Drawing.Point(10, 108)
        Me.Btn22_4BC01.Name = "Btn22_4BC01"
        Me.Btn22_4BC01.Size = New System.Drawing.Size(180, 26)
        Me.Btn22_4BC01.TabIndex = 3
        Me.Btn22_4BC01.Text = "売掛帳"
        Me.Btn22_4BC01.UseVisualStyleBackColor = True
        '
        'Btn22_5BC01
        '
        Me.Btn22_5BC01.Location = New System.Drawing.Point(10, 138)
        Me.Btn22_5BC01.Name = "Btn22_5BC01"
        Me.Btn22_5BC01.Size = New System.Drawing.Size(180, 26)
        Me.Btn22_5BC01.TabIndex = 4
        Me.Btn22_5BC01.Text = "買掛帳"
        Me.Btn22_5BC01.UseVisualStyleBackColor = True
        '
        'BtnBG01
        '
        Me.BtnBG01.Location = New System.Drawing.Point(10, 168)
        Me.BtnBG01.Name = "BtnBG01"
        Me.BtnBG01.Size = New System.Drawing.Size(180, 26)
        Me.BtnBG01.TabIndex = 5
        Me.BtnBG01.Text = "総勘定元帳"
        Me.BtnBG01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu04
        '
        Me.GrpGyoumu04.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnBI02})
        Me.GrpGyoumu04.Name = "GrpGyoumu04"
        Me.GrpGyoumu04.Size = New System.Drawing.Size(200, 54)
        Me.GrpGyoumu04.TabIndex = 3
        Me.GrpGyoumu04.TabStop = False
        '
        'BtnBI02
        '
        Me.BtnBI02.Location = New System.Drawing.Point(10, 18)
        Me.BtnBI02.Name = "BtnBI02"
        Me.BtnBI02.Size = New System.Drawing.Size(180, 26)
        Me.BtnBI02.TabIndex = 0
        Me.BtnBI02.Text = "メニュー入力"
        Me.BtnBI02.UseVisualStyleBackColor = True
        '
        'GrpGyoumu05
        '
        Me.GrpGyoumu05.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnCA02, Me.BtnCB02, Me.BtnCC02, Me.BtnCD02, Me.BtnCE01, Me.BtnCF01, Me.BtnCG01})
        Me.GrpGyoumu05.Name = "GrpGyoumu05"
        Me.GrpGyoumu05.Size = New System.Drawing.Size(200, 234)
        Me.GrpGyoumu05.TabIndex = 4
        Me.GrpGyoumu05.TabStop = False
        '
        'BtnCA02
        '
        Me.BtnCA02.Location = New System.Drawing.Point(10, 18)
        Me.BtnCA02.Name = "BtnCA02"
        Me.BtnCA02.Size = New System.Drawing.Size(180, 26)
        Me.BtnCA02.TabIndex = 0
        Me.BtnCA02.Text = "合計残高試算表"
        Me.BtnCA02.UseVisualStyleBackColor = True
        '
        'BtnCB02
        '
        Me.BtnCB02.Location = New System.Drawing.Point(10, 48)
        Me.BtnCB02.Name = "BtnCB02"
        Me.BtnCB02.Size = New System.Drawing.Size(180, 26)
        Me.BtnCB02.TabIndex = 1
        Me.BtnCB02.Text = "月別総括集計表"
        Me.BtnCB02.UseVisualStyleBackColor = True
        '
        'BtnCC02
        '
        Me.BtnCC02.Location = New System.Drawing.Point(10, 78)
        Me.BtnCC02.Name = "BtnCC02"
        Me.BtnCC02.Size = New System.Drawing.Size(180, 26)
        Me.BtnCC02.TabIndex = 2
        Me.BtnCC02.Text = "月別合計残高試算表"
        Me.BtnCC02.UseVisualStyleBackColor = True
        '
        'BtnCD02
        '
        Me.BtnCD02.Location = New System.Drawing.Point(10, 108)
        Me.BtnCD02.Name = "BtnCD02"
        Me.BtnCD02.Size = New System.Drawing.Size(180, 26)
        Me.BtnCD02.TabIndex = 3
        Me.BtnCD02.Text = "消費税等区分計算書"
        Me.BtnCD02.UseVisualStyleBackColor = True
        '
        'BtnCE01
        '
        Me.BtnCE01.Location = New System.Drawing.Point(10, 138)
        Me.BtnCE01.Name = "BtnCE01"
        Me.BtnCE01.Size = New System.Drawing.Size(180, 26)
        Me.BtnCE01.TabIndex = 4
        Me.BtnCE01.Text = "損益計算書"
        Me.BtnCE01.UseVisualStyleBackColor = True
        '
        'BtnCF01
        '
        Me.BtnCF01.Location = New System.Drawing.Point(10, 168)
        Me.BtnCF01.Name = "BtnCF01"
        Me.BtnCF01.Size = New System.Drawing.Size(180, 26)
        Me.BtnCF01.TabIndex = 5
        Me.BtnCF01.Text = "貸借対照表"
        Me.BtnCF01.UseVisualStyleBackColor = True
        '
        'BtnCG01
        '
        Me.BtnCG01.Location = New System.Drawing.Point(10, 198)
        Me.BtnCG01.Name = "BtnCG01"
        Me.BtnCG01.Size = New System.Drawing.Size(180, 26)
        Me.BtnCG01.TabIndex = 6
        Me.BtnCG01.Text = "年次対比表"
        Me.BtnCG01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu06
        '
        Me.GrpGyoumu06.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnDA01})
        Me.GrpGyoumu06.Name = "GrpGyoumu06"
        Me.GrpGyoumu06.Size = New System.Drawing.Size(200, 54)
        Me.GrpGyoumu06.TabIndex = 5
        Me.GrpGyoumu06.TabStop = False
        '
        'BtnDA01
        '
        Me.BtnDA01.Location = New System.Drawing.Point(10, 18)
        Me.BtnDA01.Name = "BtnDA01"
        Me.BtnDA01.Size = New System.Drawing.Size(180, 26)
        Me.BtnDA01.TabIndex = 0
        Me.BtnDA01.Text = "データのバックアップ"
        Me.BtnDA01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu07
        '
        Me.GrpGyoumu07.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnIB01D})
        Me.GrpGyoumu07.Name = "GrpGyoumu07"
        Me.GrpGyoumu07.Size = New System.Drawing.Size(200, 54)
        Me.GrpGyoumu07.TabIndex = 6
        Me.GrpGyoumu07.TabStop = False
        '
        'BtnIB01D
        '
        Me.BtnIB01D.Location = New System.Drawing.Point(10, 18)
        Me.BtnIB01D.Name = "BtnIB01D"
        Me.BtnIB01D.Size = New System.Drawing.Size(180, 26)
        Me.BtnIB01D.TabIndex = 0
        Me.BtnIB01D.Text = "データの取込み・復元"
        Me.BtnIB01D.UseVisualStyleBackColor = True
        '
        'GrpGyoumu09
        '
        Me.GrpGyoumu09.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnBA01Kessan, Me.BtnIN01})
        Me.GrpGyoumu09.Name = "GrpGyoumu09"
        Me.GrpGyoumu09.Size = New System.Drawing.Size(200, 84)
        Me.GrpGyoumu09.TabIndex = 7
        Me.GrpGyoumu09.TabStop = False
        '
        'BtnBA01Kessan
        '
        Me.BtnBA01Kessan.Location = New System.Drawing.Point(10, 18)
        Me.BtnBA01Kessan.Name = "BtnBA01Kessan"
        Me.BtnBA01Kessan.Size = New System.Drawing.Size(180, 26)
        Me.BtnBA01Kessan.TabIndex = 0
        Me.BtnBA01Kessan.Text = "決算整理仕訳入力"
        Me.BtnBA01Kessan.UseVisualStyleBackColor = True
        '
        'BtnIN01
        '
        Me.BtnIN01.Location = New System.Drawing.Point(10, 48)
        Me.BtnIN01.Name = "BtnIN01"
        Me.BtnIN01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIN01.TabIndex = 1
        Me.BtnIN01.Text = "家事按分の設定"
        Me.BtnIN01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu13
        '
        Me.GrpGyoumu13.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnAA01, Me.BtnAB01, Me.BtnAC01, Me.BtnIH01, Me.BtnII01, Me.BtnIJ01, Me.BtnIK01, Me.BtnIL01, Me.BtnIM01, Me.BtnIG01, Me.BtnEH01})
        Me.GrpGyoumu13.Name = "GrpGyoumu13"
        Me.GrpGyoumu13.Size = New System.Drawing.Size(200, 354)
        Me.GrpGyoumu13.TabIndex = 8
        Me.GrpGyoumu13.TabStop = False
        '
        'BtnAA01
        '
        Me.BtnAA01.Location = New System.Drawing.Point(10, 18)
        Me.BtnAA01.Name = "BtnAA01"
        Me.BtnAA01.Size = New System.Drawing.Size(180, 26)
        Me.BtnAA01.TabIndex = 0
        Me.BtnAA01.Text = "事業情報設定"
        Me.BtnAA01.UseVisualStyleBackColor = True
        '
        'BtnAB01
        '
        Me.BtnAB01.Location = New System.Drawing.Point(10, 48)
        Me.BtnAB01.Name = "BtnAB01"
        Me.BtnAB01.Size = New System.Drawing.Size(180, 26)
        Me.BtnAB01.TabIndex = 1
        Me.BtnAB01.Text = "勘定科目設定"
        Me.BtnAB01.UseVisualStyleBackColor = True
        '
        'BtnAC01
        '
        Me.BtnAC01.Location = New System.Drawing.Point(10, 78)
        Me.BtnAC01.Name = "BtnAC01"
        Me.BtnAC01.Size = New System.Drawing.Size(180, 26)
        Me.BtnAC01.TabIndex = 2
        Me.BtnAC01.Text = "開始残高設定"
        Me.BtnAC01.UseVisualStyleBackColor = True
        '
        'BtnIH01
        '
        Me.BtnIH01.Location = New System.Drawing.Point(10, 108)
        Me.BtnIH01.Name = "BtnIH01"
        Me.BtnIH01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIH01.TabIndex = 3
        Me.BtnIH01.Text = "会計期間の設定"
        Me.BtnIH01.UseVisualStyleBackColor = True
        '
        'BtnII01
        '
        Me.BtnII01.Location = New System.Drawing.Point(10, 138)
        Me.BtnII01.Name = "BtnII01"
        Me.BtnII01.Size = New System.Drawing.Size(180, 26)
        Me.BtnII01.TabIndex = 4
        Me.BtnII01.Text = "入力ロック"
        Me.BtnII01.UseVisualStyleBackColor = True
        '
        'BtnIJ01
        '
        Me.BtnIJ01.Location = New System.Drawing.Point(10, 168)
        Me.BtnIJ01.Name = "BtnIJ01"
        Me.BtnIJ01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIJ01.TabIndex = 5
        Me.BtnIJ01.Text = "パスワード設定"
        Me.BtnIJ01.UseVisualStyleBackColor = True
        '
        'BtnIK01
        '
        Me.BtnIK01.Location = New System.Drawing.Point(10, 198)
        Me.BtnIK01.Name = "BtnIK01"
        Me.BtnIK01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIK01.TabIndex = 6
        Me.BtnIK01.Text = "仕訳事例の設定"
        Me.BtnIK01.UseVisualStyleBackColor = True
        '
        'BtnIL01
        '
        Me.BtnIL01.Location = New System.Drawing.Point(10, 228)
        Me.BtnIL01.Name = "BtnIL01"
        Me.BtnIL01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIL01.TabIndex = 7
        Me.BtnIL01.Text = "摘要辞書の設定"
        Me.BtnIL01.UseVisualStyleBackColor = True
        '
        'BtnIM01
        '
        Me.BtnIM01.Location = New System.Drawing.Point(10, 258)
        Me.BtnIM01.Name = "BtnIM01"
        Me.BtnIM01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIM01.TabIndex = 8
        Me.BtnIM01.Text = "メニュー入力の設定"
        Me.BtnIM01.UseVisualStyleBackColor = True
        '
        'BtnIG01
        '
        Me.BtnIG01.Location = New System.Drawing.Point(10, 288)
        Me.BtnIG01.Name = "BtnIG01"
        Me.BtnIG01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIG01.TabIndex = 9
        Me.BtnIG01.Text = "動作環境設定"
        Me.BtnIG01.UseVisualStyleBackColor = True
        '
        'BtnEH01
        '
        Me.BtnEH01.Location = New System.Drawing.Point(10, 318)
        Me.BtnEH01.Name = "BtnEH01"
        Me.BtnEH01.Size = New System.Drawing.Size(180, 26)
        Me.BtnEH01.TabIndex = 10
        Me.BtnEH01.Text = "申告書動作設定"
        Me.BtnEH01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu14
        '
        Me.GrpGyoumu14.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnDD01, Me.BtnEC01, Me.BtnEF01, Me.BtnIS01})
        Me.GrpGyoumu14.Name = "GrpGyoumu14"
        Me.GrpGyoumu14.Size = New System.Drawing.Size(200, 144)
        Me.GrpGyoumu14.TabIndex = 9
        Me.GrpGyoumu14.TabStop = False
        '
        'BtnDD01
        '
        Me.BtnDD01.Location = New System.Drawing.Point(10, 18)
        Me.BtnDD01.Name = "BtnDD01"
        Me.BtnDD01.Size = New System.Drawing.Size(180, 26)
        Me.BtnDD01.TabIndex = 0
        Me.BtnDD01.Text = "仕訳の修正・削除記録の出力"
        Me.BtnDD01.UseVisualStyleBackColor = True
        '
        'BtnEC01
        '
        Me.BtnEC01.Location = New System.Drawing.Point(10, 48)
        Me.BtnEC01.Name = "BtnEC01"
        Me.BtnEC01.Size = New System.Drawing.Size(180, 26)
        Me.BtnEC01.TabIndex = 1
        Me.BtnEC01.Text = "保守"
        Me.BtnEC01.UseVisualStyleBackColor = True
        '
        'BtnEF01
        '
        Me.BtnEF01.Location = New System.Drawing.Point(10, 78)
        Me.BtnEF01.Name = "BtnEF01"
        Me.BtnEF01.Size = New System.Drawing.Size(180, 26)
        Me.BtnEF01.TabIndex = 2
        Me.BtnEF01.Text = "ネットワーク共有設定"
        Me.BtnEF01.UseVisualStyleBackColor = True
        '
        'BtnIS01
        '
        Me.BtnIS01.Location = New System.Drawing.Point(10, 108)
        Me.BtnIS01.Name = "BtnIS01"
        Me.BtnIS01.Size = New System.Drawing.Size(180, 26)
        Me.BtnIS01.TabIndex = 3
        Me.BtnIS01.Text = "バージョン情報"
        Me.BtnIS01.UseVisualStyleBackColor = True
        '
        'GrpGyoumu15
        '
        Me.GrpGyoumu15.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnDB01, Me.BtnIB01E})
        Me.GrpGyoumu15.Name = "GrpGyoumu15"
        Me.GrpGyoumu15.Size = New System.Drawing.Size(200, 84)
        Me.GrpGyoumu15.TabIndex = 10
        Me.GrpGyoumu15.TabStop = False
        '
        'BtnDB01
        '
        Me.BtnDB01.Location = New System.Drawing.Point(10, 18)
        Me.BtnDB01.Name = "BtnDB01"
        Me.BtnDB01.Size = New System.Drawing.Size(180, 26)
        Me.BtnDB01.TabIndex = 0
        Me.BtnDB01.Text = "翌年への繰り越し"
        Me.BtnDB01.UseVisualStyleBackColor = True
        '
        'BtnIB01E
        '
        Me.BtnIB01E.Location = New System.Drawing.Point(10, 48)
        Me.BtnIB01E.Name = "BtnIB01E"
        Me.BtnIB01E.Size = New System.Drawing.Size(180, 26)
        Me.BtnIB01E.TabIndex = 1
        Me.BtnIB01E.Text = "一括繰越"
        Me.BtnIB01E.UseVisualStyleBackColor = True
        '
        'HA01Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.PnlMenu)
        Me.Controls.Add(Me.LblKhJh)
        Me.Controls.Add(Me.MnsMenu)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MnsMenu
        Me.Name = "HA01Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HA01Form"
        Me.MnsMenu.ResumeLayout(False)
        Me.MnsMenu.PerformLayout()
        Me.GrpGyoumu01.ResumeLayout(False)
        Me.GrpGyoumu02.ResumeLayout(False)
        Me.GrpGyoumu03.ResumeLayout(False)
        Me.GrpGyoumu04.ResumeLayout(False)
        Me.GrpGyoumu05.ResumeLayout(False)
        Me.GrpGyoumu06.ResumeLayout(False)
        Me.GrpGyoumu07.ResumeLayout(False)
        Me.GrpGyoumu09.ResumeLayout(False)
        Me.GrpGyoumu13.ResumeLayout(False)
        Me.GrpGyoumu14.ResumeLayout(False)
        Me.GrpGyoumu15.ResumeLayout(False)
        Me.PnlMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MnsMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIB01A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIB01B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAA01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAA03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEA01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuIB01F As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblKhJh As System.Windows.Forms.Label
    Friend WithEvents PnlMenu As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GrpGyoumu01 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBA01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu02 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBB01 As System.Windows.Forms.Button
    Friend WithEvents BtnIP01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu03 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn22_1BC01 As System.Windows.Forms.Button
    Friend WithEvents Btn22_2BC01 As System.Windows.Forms.Button
    Friend WithEvents Btn22_3BC01 As System.Windows.Forms.Button
    Friend WithEvents Btn22_4BC01 As System.Windows.Forms.Button
    Friend WithEvents Btn22_5BC01 As System.Windows.Forms.Button
    Friend WithEvents BtnBG01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu04 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBI02 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu05 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCA02 As System.Windows.Forms.Button
    Friend WithEvents BtnCB02 As System.Windows.Forms.Button
    Friend WithEvents BtnCC02 As System.Windows.Forms.Button
    Friend WithEvents BtnCD02 As System.Windows.Forms.Button
    Friend WithEvents BtnCE01 As System.Windows.Forms.Button
    Friend WithEvents BtnCF01 As System.Windows.Forms.Button
    Friend WithEvents BtnCG01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu06 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDA01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu07 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnIB01D As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu09 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBA01Kessan As System.Windows.Forms.Button
    Friend WithEvents BtnIN01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu13 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAA01 As System.Windows.Forms.Button
    Friend WithEvents BtnAB01 As System.Windows.Forms.Button
    Friend WithEvents BtnAC01 As System.Windows.Forms.Button
    Friend WithEvents BtnIH01 As System.Windows.Forms.Button
    Friend WithEvents BtnII01 As System.Windows.Forms.Button
    Friend WithEvents BtnIJ01 As System.Windows.Forms.Button
    Friend WithEvents BtnIK01 As System.Windows.Forms.Button
    Friend WithEvents BtnIL01 As System.Windows.Forms.Button
    Friend WithEvents BtnIM01 As System.Windows.Forms.Button
    Friend WithEvents BtnIG01 As System.Windows.Forms.Button
    Friend WithEvents BtnEH01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu14 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDD01 As System.Windows.Forms.Button
    Friend WithEvents BtnEC01 As System.Windows.Forms.Button
    Friend WithEvents BtnEF01 As System.Windows.Forms.Button
    Friend WithEvents BtnIS01 As System.Windows.Forms.Button
    Friend WithEvents GrpGyoumu15 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDB01 As System.Windows.Forms.Button
    Friend WithEvents BtnIB01E As System.Windows.Forms.Button
End Class
End Namespace
