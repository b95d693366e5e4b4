<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox1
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ソフト名Lbl = New System.Windows.Forms.Label
        Me.バージョンLbl = New System.Windows.Forms.Label
        Me.作成者Lbl = New System.Windows.Forms.Label
        Me.OKBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ソフト名Lbl
        '
        Me.ソフト名Lbl.Location = New System.Drawing.Point(24, 20)
        Me.ソフト名Lbl.Name = "ソフト名Lbl"
        Me.ソフト名Lbl.Size = New System.Drawing.Size(300, 24)
        Me.ソフト名Lbl.TabIndex = 0
        '
        'バージョンLbl
        '
        Me.バージョンLbl.Location = New System.Drawing.Point(24, 50)
        Me.バージョンLbl.Name = "バージョンLbl"
        Me.バージョンLbl.Size = New System.Drawing.Size(300, 24)
        Me.バージョンLbl.TabIndex = 1
        '
        '作成者Lbl
        '
        Me.作成者Lbl.Location = New System.Drawing.Point(24, 80)
        Me.作成者Lbl.Name = "作成者Lbl"
        Me.作成者Lbl.Size = New System.Drawing.Size(300, 24)
        Me.作成者Lbl.TabIndex = 2
        '
        'OKBtn
        '
        Me.OKBtn.Location = New System.Drawing.Point(224, 116)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(100, 30)
        Me.OKBtn.TabIndex = 3
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = True
        '
        'AboutBox1
        '
        Me.AcceptButton = Me.OKBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 160)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.作成者Lbl)
        Me.Controls.Add(Me.バージョンLbl)
        Me.Controls.Add(Me.ソフト名Lbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ソフト名Lbl As System.Windows.Forms.Label
    Friend WithEvents バージョンLbl As System.Windows.Forms.Label
    Friend WithEvents 作成者Lbl As System.Windows.Forms.Label
    Friend WithEvents OKBtn As System.Windows.Forms.Button
End Class
