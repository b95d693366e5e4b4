Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents 計算開始ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョン情報ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents 新規ToolStrip1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 開くToolStrp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 保存ToolStrp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents プレビューToolStrp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 印刷ToolStrp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 計算ToolStrp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStrp1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 容量計算GrpBox As System.Windows.Forms.GroupBox
    Friend WithEvents 四角錐台簡易RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 四角錐台RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 池形状GrdVw As System.Windows.Forms.DataGridView
    Public Sub New()
        集水Table = New System.Data.DataTable("集水テーブル")
        池形状Table = New System.Data.DataTable("池形状テーブル")
        Filereadflg = False
        計算flg = False
        Keyflg = False
        Titlechangeflg = False

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 調整池名TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 降雨強度RLbl As System.Windows.Forms.Label
    Friend WithEvents 降雨強度式aTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents table As System.Data.DataTable
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Σ面積Lbl As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 平均流出係数Lbl As System.Windows.Forms.Label
    Friend WithEvents 降雨強度式ｔLbl As System.Windows.Forms.Label
    Friend WithEvents 指数nLbl As System.Windows.Forms.Label
    Friend WithEvents 降雨強度式プラスLbl As System.Windows.Forms.Label
    Friend WithEvents 降雨強度式bTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents 降雨強度式ｎイコールLbl As System.Windows.Forms.Label
    Friend WithEvents 降雨強度式n1TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents 降雨強度式スラッシュLbl As System.Windows.Forms.Label
    Friend WithEvents 降雨強度式n2TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 降雨強度補正NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents 降雨継続時間NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 計算時間間隔NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 計算打切時間NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents エラーPro As System.Windows.Forms.ErrorProvider
End Class
