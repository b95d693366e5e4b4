Partial Class Form3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents すべて印刷RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents ページ指定RdoBtn As System.Windows.Forms.RadioButton
    Friend WithEvents 開始NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 終了NumBtn As System.Windows.Forms.NumericUpDown
    Friend WithEvents OKBtn As System.Windows.Forms.Button
    Friend WithEvents ＣａｎｃｅｌBtn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.すべて印刷RdoBtn = New System.Windows.Forms.RadioButton
        Me.ページ指定RdoBtn = New System.Windows.Forms.RadioButton
        Me.開始NumBtn = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.終了NumBtn = New System.Windows.Forms.NumericUpDown
        Me.OKBtn = New System.Windows.Forms.Button
        Me.ＣａｎｃｅｌBtn = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.開始NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.終了NumBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'すべて印刷RdoBtn
        '
        Me.すべて印刷RdoBtn.Checked = True
        Me.すべて印刷RdoBtn.Location = New System.Drawing.Point(16, 16)
        Me.すべて印刷RdoBtn.Name = "すべて印刷RdoBtn"
        Me.すべて印刷RdoBtn.Size = New System.Drawing.Size(128, 16)
        Me.すべて印刷RdoBtn.TabIndex = 0
        Me.すべて印刷RdoBtn.TabStop = True
        Me.すべて印刷RdoBtn.Text = "すべて印刷"
        '
        'ページ指定RdoBtn
        '
        Me.ページ指定RdoBtn.Location = New System.Drawing.Point(16, 56)
        Me.ページ指定RdoBtn.Name = "ページ指定RdoBtn"
        Me.ページ指定RdoBtn.Size = New System.Drawing.Size(128, 16)
        Me.ページ指定RdoBtn.TabIndex = 2
        Me.ページ指定RdoBtn.Text = "ページ指定"
        '
        '開始NumBtn
        '
        Me.開始NumBtn.Location = New System.Drawing.Point(32, 88)
        Me.開始NumBtn.Name = "開始NumBtn"
        Me.開始NumBtn.Size = New System.Drawing.Size(60, 19)
        Me.開始NumBtn.TabIndex = 3
        Me.開始NumBtn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ページ～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '終了NumBtn
        '
        Me.終了NumBtn.Location = New System.Drawing.Point(152, 88)
        Me.終了NumBtn.Name = "終了NumBtn"
        Me.終了NumBtn.Size = New System.Drawing.Size(60, 19)
        Me.終了NumBtn.TabIndex = 5
        Me.終了NumBtn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OKBtn
        '
        Me.OKBtn.Location = New System.Drawing.Point(280, 24)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(100, 30)
        Me.OKBtn.TabIndex = 6
        Me.OKBtn.Text = "OK"
        '
        'ＣａｎｃｅｌBtn
        '
        Me.ＣａｎｃｅｌBtn.Location = New System.Drawing.Point(280, 80)
        Me.ＣａｎｃｅｌBtn.Name = "ＣａｎｃｅｌBtn"
        Me.ＣａｎｃｅｌBtn.Size = New System.Drawing.Size(100, 30)
        Me.ＣａｎｃｅｌBtn.TabIndex = 7
        Me.ＣａｎｃｅｌBtn.Text = "Ｃａｎｃｅｌ"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(216, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "ページ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(392, 136)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ＣａｎｃｅｌBtn)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.終了NumBtn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.開始NumBtn)
        Me.Controls.Add(Me.ページ指定RdoBtn)
        Me.Controls.Add(Me.すべて印刷RdoBtn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プレビューページ指定"
        CType(Me.開始NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.終了NumBtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
