<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.入力msgLbl = New System.Windows.Forms.Label
        Me.キーTxtBox = New System.Windows.Forms.TextBox
        Me.確認Btn = New System.Windows.Forms.Button
        Me.お試しBtn = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(29, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        '入力msgLbl
        '
        Me.入力msgLbl.Location = New System.Drawing.Point(94, 33)
        Me.入力msgLbl.Name = "入力msgLbl"
        Me.入力msgLbl.Size = New System.Drawing.Size(273, 23)
        Me.入力msgLbl.TabIndex = 1
        Me.入力msgLbl.Text = "ライセンスキーの入力をお願いします。"
        Me.入力msgLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'キーTxtBox
        '
        Me.キーTxtBox.Location = New System.Drawing.Point(96, 59)
        Me.キーTxtBox.Name = "キーTxtBox"
        Me.キーTxtBox.Size = New System.Drawing.Size(170, 19)
        Me.キーTxtBox.TabIndex = 2
        '
        '確認Btn
        '
        Me.確認Btn.Location = New System.Drawing.Point(72, 125)
        Me.確認Btn.Name = "確認Btn"
        Me.確認Btn.Size = New System.Drawing.Size(99, 29)
        Me.確認Btn.TabIndex = 3
        Me.確認Btn.Text = "確　認"
        Me.確認Btn.UseVisualStyleBackColor = True
        '
        'お試しBtn
        '
        Me.お試しBtn.Location = New System.Drawing.Point(209, 125)
        Me.お試しBtn.Name = "お試しBtn"
        Me.お試しBtn.Size = New System.Drawing.Size(99, 29)
        Me.お試しBtn.TabIndex = 4
        Me.お試しBtn.Text = "お試し"
        Me.お試しBtn.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 166)
        Me.ControlBox = False
        Me.Controls.Add(Me.お試しBtn)
        Me.Controls.Add(Me.確認Btn)
        Me.Controls.Add(Me.キーTxtBox)
        Me.Controls.Add(Me.入力msgLbl)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ライセンスキー"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 入力msgLbl As System.Windows.Forms.Label
    Friend WithEvents キーTxtBox As System.Windows.Forms.TextBox
    Friend WithEvents 確認Btn As System.Windows.Forms.Button
    Friend WithEvents お試しBtn As System.Windows.Forms.Button
End Class
