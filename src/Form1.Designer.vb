Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents 上オリフィス形状CmbBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents 下オリフィス径TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents 下オリフィス形状CmbBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents 上オリフィス径TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents 降雨強度種類CmbBox As System.Windows.Forms.ComboBox
    Friend WithEvents 指数形式ChkBox As System.Windows.Forms.CheckBox
    Friend WithEvents 新規ToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents 開くToolStrp As System.Windows.Forms.ToolStripButton
    Friend WithEvents 保存ToolStrp As System.Windows.Forms.ToolStripButton
    Friend WithEvents プレビューToolStrp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷ToolStrp As System.Windows.Forms.ToolStripButton
    Friend WithEvents 計算ToolStrp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStrp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 集水面積GrdVw As System.Windows.Forms.DataGridView
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 別名で保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 計算開始ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開くToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 別名で保存ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷設定ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷プレビューToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 計算開始ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    'Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ファイルToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開くToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.別名で保存ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.印刷設定ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷プレビューToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.計算開始ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.計算開始ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.新規ToolStrip1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.開くToolStrp1 = New System.Windows.Forms.ToolStripButton()
        Me.保存ToolStrp1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.プレビューToolStrp1 = New System.Windows.Forms.ToolStripButton()
        Me.印刷ToolStrp1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.計算ToolStrp1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了ToolStrp1 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.調整池名TxtBox = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.降雨強度種類CmbBox = New System.Windows.Forms.ComboBox()
        Me.指数形式ChkBox = New System.Windows.Forms.CheckBox()
        Me.降雨強度RLbl = New System.Windows.Forms.Label()
        Me.降雨強度式aTxtBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.降雨強度式ｔLbl = New System.Windows.Forms.Label()
        Me.指数nLbl = New System.Windows.Forms.Label()
        Me.降雨強度式プラスLbl = New System.Windows.Forms.Label()
        Me.降雨強度式bTxtBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.降雨強度式ｎイコールLbl = New System.Windows.Forms.Label()
        Me.降雨強度式n1TxtBox = New System.Windows.Forms.TextBox()
        Me.降雨強度式スラッシュLbl = New System.Windows.Forms.Label()
        Me.降雨強度式n2TxtBox = New System.Windows.Forms.TextBox()
        Me.短時降雨式RdoBtn = New System.Windows.Forms.RadioButton()
        Me.長時降雨式RdoBtn = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.降雨強度補正NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.降雨継続時間NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.計算時間間隔NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.計算打切時間NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.前方波形RdoBtn = New System.Windows.Forms.RadioButton()
        Me.中央波形RdoBtn = New System.Windows.Forms.RadioButton()
        Me.後方波形RdoBtn = New System.Windows.Forms.RadioButton()
        Me.許容放流量GrpBox = New System.Windows.Forms.GroupBox()
        Me.許容放流TxtBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.集水面積GrdVw = New System.Windows.Forms.DataGridView()
        Me.集水面積挿入Btn = New System.Windows.Forms.Button()
        Me.集水面積削除Btn = New System.Windows.Forms.Button()
        Me.流域No振直Btn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Σ面積Lbl = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.平均流出係数Lbl = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.下オリフィス形状CmbBox = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.下オリフィス敷高TxtBox = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.下オリフィス幅TxtBox = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.下オリフィス高TxtBox = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.下オリフィス径TxtBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.下流量係数C1NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.下流量係数C2NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.上オリフィスChkBox = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.上オリフィス形状CmbBox = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.上オリフィス敷高TxtBox = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.上オリフィス幅TxtBox = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.上オリフィス高TxtBox = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.上オリフィス径TxtBox = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.上流量係数C1NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.上流量係数C2NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.洪水吐敷高HWLTxtBox = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.洪水吐幅BTxtBox = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.流量係数C3NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.池形状GrdVw = New System.Windows.Forms.DataGridView()
        Me.池形状挿入Btn = New System.Windows.Forms.Button()
        Me.池形状削除Btn = New System.Windows.Forms.Button()
        Me.池形状No振直Btn = New System.Windows.Forms.Button()
        Me.容量計算GrpBox = New System.Windows.Forms.GroupBox()
        Me.四角錐台RdoBtn = New System.Windows.Forms.RadioButton()
        Me.四角錐台簡易RdoBtn = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.水位上昇NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.水位許容誤差NumBtn = New System.Windows.Forms.NumericUpDown()
        Me.エラーPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        CType(Me.降雨強度補正NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.降雨継続時間NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.計算時間間隔NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.計算打切時間NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.集水面積GrdVw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.下流量係数C1NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.下流量係数C2NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.上流量係数C1NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.上流量係数C2NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.流量係数C3NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.池形状GrdVw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.水位上昇NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.水位許容誤差NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.エラーPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.許容放流量GrpBox.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.容量計算GrpBox.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem1, Me.計算開始ToolStripMenuItem1, Me.ヘルプToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(960, 24)
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規ToolStrip1, Me.ToolStripSeparator9, Me.開くToolStrp1, Me.保存ToolStrp1, Me.ToolStripSeparator10, Me.プレビューToolStrp1, Me.印刷ToolStrp1, Me.ToolStripSeparator11, Me.計算ToolStrp1, Me.ToolStripSeparator12, Me.終了ToolStrp1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(960, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ファイルToolStripMenuItem1
        '
        Me.ファイルToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.開くToolStripMenuItem1, Me.保存ToolStripMenuItem1, Me.別名で保存ToolStripMenuItem1, Me.ToolStripSeparator7, Me.印刷設定ToolStripMenuItem1, Me.印刷プレビューToolStripMenuItem1, Me.印刷ToolStripMenuItem1, Me.ToolStripSeparator8, Me.終了ToolStripMenuItem1})
        Me.ファイルToolStripMenuItem1.Name = "ファイルToolStripMenuItem1"
        Me.ファイルToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ファイルToolStripMenuItem1.Text = "ファイル(&F)"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成(&N)"
        '
        '開くToolStripMenuItem1
        '
        Me.開くToolStripMenuItem1.Name = "開くToolStripMenuItem1"
        Me.開くToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.開くToolStripMenuItem1.Text = "開く(&O)..."
        '
        '保存ToolStripMenuItem1
        '
        Me.保存ToolStripMenuItem1.Name = "保存ToolStripMenuItem1"
        Me.保存ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.保存ToolStripMenuItem1.Text = "上書き保存(&S)"
        '
        '別名で保存ToolStripMenuItem1
        '
        Me.別名で保存ToolStripMenuItem1.Name = "別名で保存ToolStripMenuItem1"
        Me.別名で保存ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.別名で保存ToolStripMenuItem1.Text = "別名で保存(&A)..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(180, 6)
        '
        '印刷設定ToolStripMenuItem1
        '
        Me.印刷設定ToolStripMenuItem1.Name = "印刷設定ToolStripMenuItem1"
        Me.印刷設定ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.印刷設定ToolStripMenuItem1.Text = "印刷設定(&U)..."
        '
        '印刷プレビューToolStripMenuItem1
        '
        Me.印刷プレビューToolStripMenuItem1.Name = "印刷プレビューToolStripMenuItem1"
        Me.印刷プレビューToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.印刷プレビューToolStripMenuItem1.Text = "印刷プレビュー(&V)"
        '
        '印刷ToolStripMenuItem1
        '
        Me.印刷ToolStripMenuItem1.Name = "印刷ToolStripMenuItem1"
        Me.印刷ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.印刷ToolStripMenuItem1.Text = "印刷(&P)..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(180, 6)
        '
        '終了ToolStripMenuItem1
        '
        Me.終了ToolStripMenuItem1.Name = "終了ToolStripMenuItem1"
        Me.終了ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.終了ToolStripMenuItem1.Text = "終了(&X)"
        '
        '計算開始ToolStripMenuItem1
        '
        Me.計算開始ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.計算開始ToolStripMenuItem2})
        Me.計算開始ToolStripMenuItem1.Name = "計算開始ToolStripMenuItem1"
        Me.計算開始ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.計算開始ToolStripMenuItem1.Text = "計算(&C)"
        '
        '計算開始ToolStripMenuItem2
        '
        Me.計算開始ToolStripMenuItem2.Name = "計算開始ToolStripMenuItem2"
        Me.計算開始ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.計算開始ToolStripMenuItem2.Text = "計算開始(&S)"
        '
        'ヘルプToolStripMenuItem1
        '
        Me.ヘルプToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョン情報ToolStripMenuItem1})
        Me.ヘルプToolStripMenuItem1.Name = "ヘルプToolStripMenuItem1"
        Me.ヘルプToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ヘルプToolStripMenuItem1.Text = "ヘルプ(&H)"
        '
        'バージョン情報ToolStripMenuItem1
        '
        Me.バージョン情報ToolStripMenuItem1.Name = "バージョン情報ToolStripMenuItem1"
        Me.バージョン情報ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.バージョン情報ToolStripMenuItem1.Text = "バージョン情報(&A)..."
        '
        '新規ToolStrip1
        '
        Me.新規ToolStrip1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.新規ToolStrip1.Name = "新規ToolStrip1"
        Me.新規ToolStrip1.Size = New System.Drawing.Size(40, 22)
        Me.新規ToolStrip1.Text = "新規"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        '開くToolStrp1
        '
        Me.開くToolStrp1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.開くToolStrp1.Name = "開くToolStrp1"
        Me.開くToolStrp1.Size = New System.Drawing.Size(40, 22)
        Me.開くToolStrp1.Text = "開く"
        '
        '保存ToolStrp1
        '
        Me.保存ToolStrp1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.保存ToolStrp1.Name = "保存ToolStrp1"
        Me.保存ToolStrp1.Size = New System.Drawing.Size(40, 22)
        Me.保存ToolStrp1.Text = "保存"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'プレビューToolStrp1
        '
        Me.プレビューToolStrp1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.プレビューToolStrp1.Name = "プレビューToolStrp1"
        Me.プレビューToolStrp1.Size = New System.Drawing.Size(40, 22)
        Me.プレビューToolStrp1.Text = "プレビュー"
        '
        '印刷ToolStrp1
        '
        Me.印刷ToolStrp1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.印刷ToolStrp1.Name = "印刷ToolStrp1"
        Me.印刷ToolStrp1.Size = New System.Drawing.Size(40, 22)
        Me.印刷ToolStrp1.Text = "印刷"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        '計算ToolStrp1
        '
        Me.計算ToolStrp1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.計算ToolStrp1.Name = "計算ToolStrp1"
        Me.計算ToolStrp1.Size = New System.Drawing.Size(40, 22)
        Me.計算ToolStrp1.Text = "計算"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        '終了ToolStrp1
        '
        Me.終了ToolStrp1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.終了ToolStrp1.Name = "終了ToolStrp1"
        Me.終了ToolStrp1.Size = New System.Drawing.Size(40, 22)
        Me.終了ToolStrp1.Text = "終了"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "調整池名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '調整池名TxtBox
        '
        Me.調整池名TxtBox.Location = New System.Drawing.Point(96, 58)
        Me.調整池名TxtBox.Name = "調整池名TxtBox"
        Me.調整池名TxtBox.Size = New System.Drawing.Size(400, 19)
        Me.調整池名TxtBox.TabIndex = 1
        Me.調整池名TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 86)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(944, 466)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.許容放流量GrpBox)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(936, 440)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "降雨・集水面積"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(936, 440)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "オリフィス・洪水吐き・池形状"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(936, 440)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "計算設定"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.降雨強度補正NumBtn)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.長時降雨式RdoBtn)
        Me.GroupBox1.Controls.Add(Me.短時降雨式RdoBtn)
        Me.GroupBox1.Controls.Add(Me.降雨強度式n2TxtBox)
        Me.GroupBox1.Controls.Add(Me.降雨強度式スラッシュLbl)
        Me.GroupBox1.Controls.Add(Me.降雨強度式n1TxtBox)
        Me.GroupBox1.Controls.Add(Me.降雨強度式ｎイコールLbl)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.降雨強度式bTxtBox)
        Me.GroupBox1.Controls.Add(Me.降雨強度式プラスLbl)
        Me.GroupBox1.Controls.Add(Me.指数nLbl)
        Me.GroupBox1.Controls.Add(Me.降雨強度式ｔLbl)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.降雨強度式aTxtBox)
        Me.GroupBox1.Controls.Add(Me.降雨強度RLbl)
        Me.GroupBox1.Controls.Add(Me.指数形式ChkBox)
        Me.GroupBox1.Controls.Add(Me.降雨強度種類CmbBox)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 190)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "降雨強度式"
        '
        '降雨強度種類CmbBox
        '
        Me.降雨強度種類CmbBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.降雨強度種類CmbBox.FormattingEnabled = True
        Me.降雨強度種類CmbBox.Location = New System.Drawing.Point(16, 22)
        Me.降雨強度種類CmbBox.Name = "降雨強度種類CmbBox"
        Me.降雨強度種類CmbBox.Size = New System.Drawing.Size(150, 20)
        Me.降雨強度種類CmbBox.TabIndex = 7
        '
        '指数形式ChkBox
        '
        Me.指数形式ChkBox.Checked = True
        Me.指数形式ChkBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.指数形式ChkBox.Location = New System.Drawing.Point(190, 24)
        Me.指数形式ChkBox.Name = "指数形式ChkBox"
        Me.指数形式ChkBox.Size = New System.Drawing.Size(190, 18)
        Me.指数形式ChkBox.TabIndex = 8
        Me.指数形式ChkBox.Text = "指数形式（ｎ＝n1／n2）"
        Me.指数形式ChkBox.UseVisualStyleBackColor = True
        '
        '降雨強度RLbl
        '
        Me.降雨強度RLbl.Location = New System.Drawing.Point(16, 58)
        Me.降雨強度RLbl.Name = "降雨強度RLbl"
        Me.降雨強度RLbl.Size = New System.Drawing.Size(32, 18)
        Me.降雨強度RLbl.TabIndex = 9
        Me.降雨強度RLbl.Text = "Ｒ＝"
        Me.降雨強度RLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '降雨強度式aTxtBox
        '
        Me.降雨強度式aTxtBox.Location = New System.Drawing.Point(48, 57)
        Me.降雨強度式aTxtBox.Name = "降雨強度式aTxtBox"
        Me.降雨強度式aTxtBox.Size = New System.Drawing.Size(70, 19)
        Me.降雨強度式aTxtBox.TabIndex = 10
        Me.降雨強度式aTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(120, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 18)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "／（"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '降雨強度式ｔLbl
        '
        Me.降雨強度式ｔLbl.Location = New System.Drawing.Point(150, 58)
        Me.降雨強度式ｔLbl.Name = "降雨強度式ｔLbl"
        Me.降雨強度式ｔLbl.Size = New System.Drawing.Size(32, 18)
        Me.降雨強度式ｔLbl.TabIndex = 12
        Me.降雨強度式ｔLbl.Text = "ｔ"
        Me.降雨強度式ｔLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '指数nLbl
        '
        Me.指数nLbl.Location = New System.Drawing.Point(182, 48)
        Me.指数nLbl.Name = "指数nLbl"
        Me.指数nLbl.Size = New System.Drawing.Size(18, 18)
        Me.指数nLbl.TabIndex = 13
        Me.指数nLbl.Text = "ｎ"
        Me.指数nLbl.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        '降雨強度式プラスLbl
        '
        Me.降雨強度式プラスLbl.Location = New System.Drawing.Point(198, 58)
        Me.降雨強度式プラスLbl.Name = "降雨強度式プラスLbl"
        Me.降雨強度式プラスLbl.Size = New System.Drawing.Size(20, 18)
        Me.降雨強度式プラスLbl.TabIndex = 14
        Me.降雨強度式プラスLbl.Text = "＋"
        Me.降雨強度式プラスLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '降雨強度式bTxtBox
        '
        Me.降雨強度式bTxtBox.Location = New System.Drawing.Point(220, 57)
        Me.降雨強度式bTxtBox.Name = "降雨強度式bTxtBox"
        Me.降雨強度式bTxtBox.Size = New System.Drawing.Size(70, 19)
        Me.降雨強度式bTxtBox.TabIndex = 15
        Me.降雨強度式bTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(292, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 18)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "）"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '降雨強度式ｎイコールLbl
        '
        Me.降雨強度式ｎイコールLbl.Location = New System.Drawing.Point(16, 92)
        Me.降雨強度式ｎイコールLbl.Name = "降雨強度式ｎイコールLbl"
        Me.降雨強度式ｎイコールLbl.Size = New System.Drawing.Size(32, 18)
        Me.降雨強度式ｎイコールLbl.TabIndex = 17
        Me.降雨強度式ｎイコールLbl.Text = "ｎ＝"
        Me.降雨強度式ｎイコールLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '降雨強度式n1TxtBox
        '
        Me.降雨強度式n1TxtBox.Location = New System.Drawing.Point(48, 91)
        Me.降雨強度式n1TxtBox.Name = "降雨強度式n1TxtBox"
        Me.降雨強度式n1TxtBox.Size = New System.Drawing.Size(70, 19)
        Me.降雨強度式n1TxtBox.TabIndex = 18
        Me.降雨強度式n1TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '降雨強度式スラッシュLbl
        '
        Me.降雨強度式スラッシュLbl.Location = New System.Drawing.Point(120, 92)
        Me.降雨強度式スラッシュLbl.Name = "降雨強度式スラッシュLbl"
        Me.降雨強度式スラッシュLbl.Size = New System.Drawing.Size(30, 18)
        Me.降雨強度式スラッシュLbl.TabIndex = 19
        Me.降雨強度式スラッシュLbl.Text = "／"
        Me.降雨強度式スラッシュLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '降雨強度式n2TxtBox
        '
        Me.降雨強度式n2TxtBox.Location = New System.Drawing.Point(150, 91)
        Me.降雨強度式n2TxtBox.Name = "降雨強度式n2TxtBox"
        Me.降雨強度式n2TxtBox.Size = New System.Drawing.Size(70, 19)
        Me.降雨強度式n2TxtBox.TabIndex = 20
        Me.降雨強度式n2TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '短時降雨式RdoBtn
        '
        Me.短時降雨式RdoBtn.Checked = True
        Me.短時降雨式RdoBtn.Location = New System.Drawing.Point(16, 124)
        Me.短時降雨式RdoBtn.Name = "短時降雨式RdoBtn"
        Me.短時降雨式RdoBtn.Size = New System.Drawing.Size(160, 18)
        Me.短時降雨式RdoBtn.TabIndex = 21
        Me.短時降雨式RdoBtn.TabStop = True
        Me.短時降雨式RdoBtn.Text = "短時間降雨強度式"
        Me.短時降雨式RdoBtn.UseVisualStyleBackColor = True
        '
        '長時降雨式RdoBtn
        '
        Me.長時降雨式RdoBtn.Location = New System.Drawing.Point(190, 124)
        Me.長時降雨式RdoBtn.Name = "長時降雨式RdoBtn"
        Me.長時降雨式RdoBtn.Size = New System.Drawing.Size(160, 18)
        Me.長時降雨式RdoBtn.TabIndex = 22
        Me.長時降雨式RdoBtn.Text = "長時間降雨強度式"
        Me.長時降雨式RdoBtn.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 18)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "補正係数"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '降雨強度補正NumBtn
        '
        Me.降雨強度補正NumBtn.DecimalPlaces = 2
        Me.降雨強度補正NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.降雨強度補正NumBtn.Location = New System.Drawing.Point(140, 155)
        Me.降雨強度補正NumBtn.Name = "降雨強度補正NumBtn"
        Me.降雨強度補正NumBtn.Size = New System.Drawing.Size(80, 19)
        Me.降雨強度補正NumBtn.TabIndex = 24
        Me.降雨強度補正NumBtn.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.計算打切時間NumBtn)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.計算時間間隔NumBtn)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.降雨継続時間NumBtn)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(400, 110)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "降雨時間"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(180, 18)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "降雨継続時間（時間）"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '降雨継続時間NumBtn
        '
        Me.降雨継続時間NumBtn.Location = New System.Drawing.Point(200, 21)
        Me.降雨継続時間NumBtn.Name = "降雨継続時間NumBtn"
        Me.降雨継続時間NumBtn.Size = New System.Drawing.Size(80, 19)
        Me.降雨継続時間NumBtn.TabIndex = 27
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(180, 18)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "計算時間間隔（ｔ）（分）"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '計算時間間隔NumBtn
        '
        Me.計算時間間隔NumBtn.Location = New System.Drawing.Point(200, 49)
        Me.計算時間間隔NumBtn.Name = "計算時間間隔NumBtn"
        Me.計算時間間隔NumBtn.Size = New System.Drawing.Size(80, 19)
        Me.計算時間間隔NumBtn.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(180, 18)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "計算打切り時間（時間）"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '計算打切時間NumBtn
        '
        Me.計算打切時間NumBtn.Location = New System.Drawing.Point(200, 77)
        Me.計算打切時間NumBtn.Name = "計算打切時間NumBtn"
        Me.計算打切時間NumBtn.Size = New System.Drawing.Size(80, 19)
        Me.計算打切時間NumBtn.TabIndex = 31
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.後方波形RdoBtn)
        Me.GroupBox4.Controls.Add(Me.中央波形RdoBtn)
        Me.GroupBox4.Controls.Add(Me.前方波形RdoBtn)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 316)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(400, 50)
        Me.GroupBox4.TabIndex = 32
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "降雨波形"
        '
        '前方波形RdoBtn
        '
        Me.前方波形RdoBtn.Checked = True
        Me.前方波形RdoBtn.Location = New System.Drawing.Point(16, 22)
        Me.前方波形RdoBtn.Name = "前方波形RdoBtn"
        Me.前方波形RdoBtn.Size = New System.Drawing.Size(120, 18)
        Me.前方波形RdoBtn.TabIndex = 33
        Me.前方波形RdoBtn.TabStop = True
        Me.前方波形RdoBtn.Text = "前方集中型"
        Me.前方波形RdoBtn.UseVisualStyleBackColor = True
        '
        '中央波形RdoBtn
        '
        Me.中央波形RdoBtn.Location = New System.Drawing.Point(140, 22)
        Me.中央波形RdoBtn.Name = "中央波形RdoBtn"
        Me.中央波形RdoBtn.Size = New System.Drawing.Size(120, 18)
        Me.中央波形RdoBtn.TabIndex = 34
        Me.中央波形RdoBtn.Text = "中央集中型"
        Me.中央波形RdoBtn.UseVisualStyleBackColor = True
        '
        '後方波形RdoBtn
        '
        Me.後方波形RdoBtn.Location = New System.Drawing.Point(264, 22)
        Me.後方波形RdoBtn.Name = "後方波形RdoBtn"
        Me.後方波形RdoBtn.Size = New System.Drawing.Size(120, 18)
        Me.後方波形RdoBtn.TabIndex = 35
        Me.後方波形RdoBtn.Text = "後方集中型"
        Me.後方波形RdoBtn.UseVisualStyleBackColor = True
        '
        '許容放流量GrpBox
        '
        Me.許容放流量GrpBox.Controls.Add(Me.Label16)
        Me.許容放流量GrpBox.Controls.Add(Me.許容放流TxtBox)
        Me.許容放流量GrpBox.Location = New System.Drawing.Point(8, 372)
        Me.許容放流量GrpBox.Name = "許容放流量GrpBox"
        Me.許容放流量GrpBox.Size = New System.Drawing.Size(400, 52)
        Me.許容放流量GrpBox.TabIndex = 36
        Me.許容放流量GrpBox.TabStop = False
        Me.許容放流量GrpBox.Text = "許容放流量"
        '
        '許容放流TxtBox
        '
        Me.許容放流TxtBox.Location = New System.Drawing.Point(16, 22)
        Me.許容放流TxtBox.Name = "許容放流TxtBox"
        Me.許容放流TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.許容放流TxtBox.TabIndex = 37
        Me.許容放流TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(122, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 18)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "m3/sec"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.平均流出係数Lbl)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Σ面積Lbl)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.流域No振直Btn)
        Me.GroupBox2.Controls.Add(Me.集水面積削除Btn)
        Me.GroupBox2.Controls.Add(Me.集水面積挿入Btn)
        Me.GroupBox2.Controls.Add(Me.集水面積GrdVw)
        Me.GroupBox2.Location = New System.Drawing.Point(416, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 418)
        Me.GroupBox2.TabIndex = 39
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "集水面積と流出係数"
        '
        '集水面積GrdVw
        '
        Me.集水面積GrdVw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.集水面積GrdVw.Location = New System.Drawing.Point(8, 20)
        Me.集水面積GrdVw.Name = "集水面積GrdVw"
        Me.集水面積GrdVw.Size = New System.Drawing.Size(424, 300)
        Me.集水面積GrdVw.TabIndex = 40
        Me.集水面積GrdVw.RowTemplate.Height = 21
        '
        '集水面積挿入Btn
        '
        Me.集水面積挿入Btn.Location = New System.Drawing.Point(8, 326)
        Me.集水面積挿入Btn.Name = "集水面積挿入Btn"
        Me.集水面積挿入Btn.Size = New System.Drawing.Size(80, 26)
        Me.集水面積挿入Btn.TabIndex = 41
        Me.集水面積挿入Btn.Text = "挿入"
        Me.集水面積挿入Btn.UseVisualStyleBackColor = True
        '
        '集水面積削除Btn
        '
        Me.集水面積削除Btn.Location = New System.Drawing.Point(94, 326)
        Me.集水面積削除Btn.Name = "集水面積削除Btn"
        Me.集水面積削除Btn.Size = New System.Drawing.Size(80, 26)
        Me.集水面積削除Btn.TabIndex = 42
        Me.集水面積削除Btn.Text = "削除"
        Me.集水面積削除Btn.UseVisualStyleBackColor = True
        '
        '流域No振直Btn
        '
        Me.流域No振直Btn.Location = New System.Drawing.Point(180, 326)
        Me.流域No振直Btn.Name = "流域No振直Btn"
        Me.流域No振直Btn.Size = New System.Drawing.Size(90, 26)
        Me.流域No振直Btn.TabIndex = 43
        Me.流域No振直Btn.Text = "No振直"
        Me.流域No振直Btn.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 362)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 18)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "集水面積合計（ha）"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Σ面積Lbl
        '
        Me.Σ面積Lbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Σ面積Lbl.Location = New System.Drawing.Point(172, 360)
        Me.Σ面積Lbl.Name = "Σ面積Lbl"
        Me.Σ面積Lbl.Size = New System.Drawing.Size(110, 22)
        Me.Σ面積Lbl.TabIndex = 45
        Me.Σ面積Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 390)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 18)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "平均流出係数"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '平均流出係数Lbl
        '
        Me.平均流出係数Lbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.平均流出係数Lbl.Location = New System.Drawing.Point(172, 388)
        Me.平均流出係数Lbl.Name = "平均流出係数Lbl"
        Me.平均流出係数Lbl.Size = New System.Drawing.Size(110, 22)
        Me.平均流出係数Lbl.TabIndex = 47
        Me.平均流出係数Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.下流量係数C2NumBtn)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.下流量係数C1NumBtn)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.下オリフィス径TxtBox)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.下オリフィス高TxtBox)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.下オリフィス幅TxtBox)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.下オリフィス敷高TxtBox)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.下オリフィス形状CmbBox)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(250, 220)
        Me.GroupBox5.TabIndex = 48
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "下段オリフィス"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(130, 18)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "形状"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下オリフィス形状CmbBox
        '
        Me.下オリフィス形状CmbBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.下オリフィス形状CmbBox.FormattingEnabled = True
        Me.下オリフィス形状CmbBox.Location = New System.Drawing.Point(146, 22)
        Me.下オリフィス形状CmbBox.Name = "下オリフィス形状CmbBox"
        Me.下オリフィス形状CmbBox.Size = New System.Drawing.Size(100, 20)
        Me.下オリフィス形状CmbBox.TabIndex = 50
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(12, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(130, 18)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "敷き高（ＨＬ） m"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下オリフィス敷高TxtBox
        '
        Me.下オリフィス敷高TxtBox.Location = New System.Drawing.Point(146, 50)
        Me.下オリフィス敷高TxtBox.Name = "下オリフィス敷高TxtBox"
        Me.下オリフィス敷高TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.下オリフィス敷高TxtBox.TabIndex = 52
        Me.下オリフィス敷高TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(130, 18)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "幅（ＢＬ） m"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下オリフィス幅TxtBox
        '
        Me.下オリフィス幅TxtBox.Location = New System.Drawing.Point(146, 78)
        Me.下オリフィス幅TxtBox.Name = "下オリフィス幅TxtBox"
        Me.下オリフィス幅TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.下オリフィス幅TxtBox.TabIndex = 54
        Me.下オリフィス幅TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(12, 107)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 18)
        Me.Label20.TabIndex = 55
        Me.Label20.Text = "高さ（ＤＬ） m"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下オリフィス高TxtBox
        '
        Me.下オリフィス高TxtBox.Location = New System.Drawing.Point(146, 106)
        Me.下オリフィス高TxtBox.Name = "下オリフィス高TxtBox"
        Me.下オリフィス高TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.下オリフィス高TxtBox.TabIndex = 56
        Me.下オリフィス高TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 135)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(130, 18)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = "径（φ） m"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下オリフィス径TxtBox
        '
        Me.下オリフィス径TxtBox.Location = New System.Drawing.Point(146, 134)
        Me.下オリフィス径TxtBox.Name = "下オリフィス径TxtBox"
        Me.下オリフィス径TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.下オリフィス径TxtBox.TabIndex = 58
        Me.下オリフィス径TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 163)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 18)
        Me.Label22.TabIndex = 59
        Me.Label22.Text = "流量係数（Ｃ１）"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下流量係数C1NumBtn
        '
        Me.下流量係数C1NumBtn.DecimalPlaces = 2
        Me.下流量係数C1NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.下流量係数C1NumBtn.Location = New System.Drawing.Point(146, 162)
        Me.下流量係数C1NumBtn.Name = "下流量係数C1NumBtn"
        Me.下流量係数C1NumBtn.Size = New System.Drawing.Size(100, 19)
        Me.下流量係数C1NumBtn.TabIndex = 60
        Me.下流量係数C1NumBtn.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 191)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 18)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "流量係数（Ｃ２）"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '下流量係数C2NumBtn
        '
        Me.下流量係数C2NumBtn.DecimalPlaces = 2
        Me.下流量係数C2NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.下流量係数C2NumBtn.Location = New System.Drawing.Point(146, 190)
        Me.下流量係数C2NumBtn.Name = "下流量係数C2NumBtn"
        Me.下流量係数C2NumBtn.Size = New System.Drawing.Size(100, 19)
        Me.下流量係数C2NumBtn.TabIndex = 62
        Me.下流量係数C2NumBtn.Value = New Decimal(New Integer() {18, 0, 0, 65536})
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.上流量係数C2NumBtn)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Controls.Add(Me.上流量係数C1NumBtn)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.上オリフィス径TxtBox)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.上オリフィス高TxtBox)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.上オリフィス幅TxtBox)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.上オリフィス敷高TxtBox)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.上オリフィス形状CmbBox)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.上オリフィスChkBox)
        Me.GroupBox9.Location = New System.Drawing.Point(266, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(250, 250)
        Me.GroupBox9.TabIndex = 63
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "上段オリフィス"
        '
        '上オリフィスChkBox
        '
        Me.上オリフィスChkBox.Location = New System.Drawing.Point(12, 22)
        Me.上オリフィスChkBox.Name = "上オリフィスChkBox"
        Me.上オリフィスChkBox.Size = New System.Drawing.Size(200, 18)
        Me.上オリフィスChkBox.TabIndex = 64
        Me.上オリフィスChkBox.Text = "上段オリフィスあり"
        Me.上オリフィスChkBox.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(12, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(130, 18)
        Me.Label24.TabIndex = 65
        Me.Label24.Text = "形状"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上オリフィス形状CmbBox
        '
        Me.上オリフィス形状CmbBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.上オリフィス形状CmbBox.FormattingEnabled = True
        Me.上オリフィス形状CmbBox.Location = New System.Drawing.Point(146, 48)
        Me.上オリフィス形状CmbBox.Name = "上オリフィス形状CmbBox"
        Me.上オリフィス形状CmbBox.Size = New System.Drawing.Size(100, 20)
        Me.上オリフィス形状CmbBox.TabIndex = 66
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(130, 18)
        Me.Label25.TabIndex = 67
        Me.Label25.Text = "敷き高（ＨＬ） m"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上オリフィス敷高TxtBox
        '
        Me.上オリフィス敷高TxtBox.Location = New System.Drawing.Point(146, 76)
        Me.上オリフィス敷高TxtBox.Name = "上オリフィス敷高TxtBox"
        Me.上オリフィス敷高TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.上オリフィス敷高TxtBox.TabIndex = 68
        Me.上オリフィス敷高TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 105)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(130, 18)
        Me.Label26.TabIndex = 69
        Me.Label26.Text = "幅（ＢＬ） m"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上オリフィス幅TxtBox
        '
        Me.上オリフィス幅TxtBox.Location = New System.Drawing.Point(146, 104)
        Me.上オリフィス幅TxtBox.Name = "上オリフィス幅TxtBox"
        Me.上オリフィス幅TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.上オリフィス幅TxtBox.TabIndex = 70
        Me.上オリフィス幅TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(12, 133)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 18)
        Me.Label27.TabIndex = 71
        Me.Label27.Text = "高さ（ＤＬ） m"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上オリフィス高TxtBox
        '
        Me.上オリフィス高TxtBox.Location = New System.Drawing.Point(146, 132)
        Me.上オリフィス高TxtBox.Name = "上オリフィス高TxtBox"
        Me.上オリフィス高TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.上オリフィス高TxtBox.TabIndex = 72
        Me.上オリフィス高TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 161)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(130, 18)
        Me.Label28.TabIndex = 73
        Me.Label28.Text = "径（φ） m"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上オリフィス径TxtBox
        '
        Me.上オリフィス径TxtBox.Location = New System.Drawing.Point(146, 160)
        Me.上オリフィス径TxtBox.Name = "上オリフィス径TxtBox"
        Me.上オリフィス径TxtBox.Size = New System.Drawing.Size(100, 19)
        Me.上オリフィス径TxtBox.TabIndex = 74
        Me.上オリフィス径TxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 189)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(130, 18)
        Me.Label29.TabIndex = 75
        Me.Label29.Text = "流量係数（Ｃ１）"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上流量係数C1NumBtn
        '
        Me.上流量係数C1NumBtn.DecimalPlaces = 2
        Me.上流量係数C1NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.上流量係数C1NumBtn.Location = New System.Drawing.Point(146, 188)
        Me.上流量係数C1NumBtn.Name = "上流量係数C1NumBtn"
        Me.上流量係数C1NumBtn.Size = New System.Drawing.Size(100, 19)
        Me.上流量係数C1NumBtn.TabIndex = 76
        Me.上流量係数C1NumBtn.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(12, 217)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 18)
        Me.Label30.TabIndex = 77
        Me.Label30.Text = "流量係数（Ｃ２）"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '上流量係数C2NumBtn
        '
        Me.上流量係数C2NumBtn.DecimalPlaces = 2
        Me.上流量係数C2NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.上流量係数C2NumBtn.Location = New System.Drawing.Point(146, 216)
        Me.上流量係数C2NumBtn.Name = "上流量係数C2NumBtn"
        Me.上流量係数C2NumBtn.Size = New System.Drawing.Size(100, 19)
        Me.上流量係数C2NumBtn.TabIndex = 78
        Me.上流量係数C2NumBtn.Value = New Decimal(New Integer() {18, 0, 0, 65536})
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.流量係数C3NumBtn)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.洪水吐幅BTxtBox)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.洪水吐敷高HWLTxtBox)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 232)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(250, 110)
        Me.GroupBox6.TabIndex = 79
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "洪水吐き"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 18)
        Me.Label31.TabIndex = 80
        Me.Label31.Text = "敷き高（ＷＨＬ） m"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '洪水吐敷高HWLTxtBox
        '
        Me.洪水吐敷高HWLTxtBox.Location = New System.Drawing.Point(146, 22)
        Me.洪水吐敷高HWLTxtBox.Name = "洪水吐敷高HWLTxtBox"
        Me.洪水吐敷高HWLTxtBox.Size = New System.Drawing.Size(100, 19)
        Me.洪水吐敷高HWLTxtBox.TabIndex = 81
        Me.洪水吐敷高HWLTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(12, 51)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(130, 18)
        Me.Label32.TabIndex = 82
        Me.Label32.Text = "幅（Ｂ） m"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '洪水吐幅BTxtBox
        '
        Me.洪水吐幅BTxtBox.Location = New System.Drawing.Point(146, 50)
        Me.洪水吐幅BTxtBox.Name = "洪水吐幅BTxtBox"
        Me.洪水吐幅BTxtBox.Size = New System.Drawing.Size(100, 19)
        Me.洪水吐幅BTxtBox.TabIndex = 83
        Me.洪水吐幅BTxtBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(12, 79)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(130, 18)
        Me.Label33.TabIndex = 84
        Me.Label33.Text = "流量係数（Ｃ３）"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '流量係数C3NumBtn
        '
        Me.流量係数C3NumBtn.DecimalPlaces = 2
        Me.流量係数C3NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.流量係数C3NumBtn.Location = New System.Drawing.Point(146, 78)
        Me.流量係数C3NumBtn.Name = "流量係数C3NumBtn"
        Me.流量係数C3NumBtn.Size = New System.Drawing.Size(100, 19)
        Me.流量係数C3NumBtn.TabIndex = 85
        Me.流量係数C3NumBtn.Value = New Decimal(New Integer() {18, 0, 0, 65536})
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.容量計算GrpBox)
        Me.GroupBox7.Controls.Add(Me.池形状No振直Btn)
        Me.GroupBox7.Controls.Add(Me.池形状削除Btn)
        Me.GroupBox7.Controls.Add(Me.池形状挿入Btn)
        Me.GroupBox7.Controls.Add(Me.池形状GrdVw)
        Me.GroupBox7.Location = New System.Drawing.Point(524, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(404, 418)
        Me.GroupBox7.TabIndex = 86
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "池形状"
        '
        '池形状GrdVw
        '
        Me.池形状GrdVw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.池形状GrdVw.Location = New System.Drawing.Point(8, 20)
        Me.池形状GrdVw.Name = "池形状GrdVw"
        Me.池形状GrdVw.Size = New System.Drawing.Size(388, 300)
        Me.池形状GrdVw.TabIndex = 87
        Me.池形状GrdVw.RowTemplate.Height = 21
        '
        '池形状挿入Btn
        '
        Me.池形状挿入Btn.Location = New System.Drawing.Point(8, 326)
        Me.池形状挿入Btn.Name = "池形状挿入Btn"
        Me.池形状挿入Btn.Size = New System.Drawing.Size(80, 26)
        Me.池形状挿入Btn.TabIndex = 88
        Me.池形状挿入Btn.Text = "挿入"
        Me.池形状挿入Btn.UseVisualStyleBackColor = True
        '
        '池形状削除Btn
        '
        Me.池形状削除Btn.Location = New System.Drawing.Point(94, 326)
        Me.池形状削除Btn.Name = "池形状削除Btn"
        Me.池形状削除Btn.Size = New System.Drawing.Size(80, 26)
        Me.池形状削除Btn.TabIndex = 89
        Me.池形状削除Btn.Text = "削除"
        Me.池形状削除Btn.UseVisualStyleBackColor = True
        '
        '池形状No振直Btn
        '
        Me.池形状No振直Btn.Location = New System.Drawing.Point(180, 326)
        Me.池形状No振直Btn.Name = "池形状No振直Btn"
        Me.池形状No振直Btn.Size = New System.Drawing.Size(90, 26)
        Me.池形状No振直Btn.TabIndex = 90
        Me.池形状No振直Btn.Text = "No振直"
        Me.池形状No振直Btn.UseVisualStyleBackColor = True
        '
        '容量計算GrpBox
        '
        Me.容量計算GrpBox.Controls.Add(Me.四角錐台簡易RdoBtn)
        Me.容量計算GrpBox.Controls.Add(Me.四角錐台RdoBtn)
        Me.容量計算GrpBox.Location = New System.Drawing.Point(8, 358)
        Me.容量計算GrpBox.Name = "容量計算GrpBox"
        Me.容量計算GrpBox.Size = New System.Drawing.Size(388, 52)
        Me.容量計算GrpBox.TabIndex = 91
        Me.容量計算GrpBox.TabStop = False
        Me.容量計算GrpBox.Text = "容量計算"
        '
        '四角錐台RdoBtn
        '
        Me.四角錐台RdoBtn.Checked = True
        Me.四角錐台RdoBtn.Location = New System.Drawing.Point(12, 22)
        Me.四角錐台RdoBtn.Name = "四角錐台RdoBtn"
        Me.四角錐台RdoBtn.Size = New System.Drawing.Size(150, 18)
        Me.四角錐台RdoBtn.TabIndex = 92
        Me.四角錐台RdoBtn.TabStop = True
        Me.四角錐台RdoBtn.Text = "四角錐台"
        Me.四角錐台RdoBtn.UseVisualStyleBackColor = True
        '
        '四角錐台簡易RdoBtn
        '
        Me.四角錐台簡易RdoBtn.Location = New System.Drawing.Point(170, 22)
        Me.四角錐台簡易RdoBtn.Name = "四角錐台簡易RdoBtn"
        Me.四角錐台簡易RdoBtn.Size = New System.Drawing.Size(190, 18)
        Me.四角錐台簡易RdoBtn.TabIndex = 93
        Me.四角錐台簡易RdoBtn.Text = "簡易（平均断面法）"
        Me.四角錐台簡易RdoBtn.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.水位許容誤差NumBtn)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.水位上昇NumBtn)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(400, 90)
        Me.GroupBox8.TabIndex = 94
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "貯留計算"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(16, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(180, 18)
        Me.Label34.TabIndex = 95
        Me.Label34.Text = "水位上昇ピッチ（mm）"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '水位上昇NumBtn
        '
        Me.水位上昇NumBtn.DecimalPlaces = 1
        Me.水位上昇NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.水位上昇NumBtn.Location = New System.Drawing.Point(200, 22)
        Me.水位上昇NumBtn.Name = "水位上昇NumBtn"
        Me.水位上昇NumBtn.Size = New System.Drawing.Size(80, 19)
        Me.水位上昇NumBtn.TabIndex = 96
        Me.水位上昇NumBtn.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(16, 51)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(180, 18)
        Me.Label35.TabIndex = 97
        Me.Label35.Text = "水位許容誤差（mm）"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '水位許容誤差NumBtn
        '
        Me.水位許容誤差NumBtn.DecimalPlaces = 1
        Me.水位許容誤差NumBtn.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.水位許容誤差NumBtn.Location = New System.Drawing.Point(200, 50)
        Me.水位許容誤差NumBtn.Name = "水位許容誤差NumBtn"
        Me.水位許容誤差NumBtn.Size = New System.Drawing.Size(80, 19)
        Me.水位許容誤差NumBtn.TabIndex = 98
        Me.水位許容誤差NumBtn.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'エラーPro
        '
        Me.エラーPro.ContainerControl = Me
        '
        'SaveFileDialog1
        '
        '
        'OpenFileDialog1
        '
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.調整池名TxtBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "調整池貯留解析"
        CType(Me.降雨強度補正NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.降雨継続時間NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.計算時間間隔NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.計算打切時間NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.集水面積GrdVw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.下流量係数C1NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.下流量係数C2NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.上流量係数C1NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.上流量係数C2NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.流量係数C3NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.池形状GrdVw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.水位上昇NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.水位許容誤差NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.エラーPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.許容放流量GrpBox.ResumeLayout(False)
        Me.許容放流量GrpBox.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.容量計算GrpBox.ResumeLayout(False)
        Me.容量計算GrpBox.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
