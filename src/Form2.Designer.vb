<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.結果Lbl = New System.Windows.Forms.Label
        Me.貯留量GrdVw = New System.Windows.Forms.DataGridView
        Me.閉じるBtn = New System.Windows.Forms.Button
        CType(Me.貯留量GrdVw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '結果Lbl
        '
        Me.結果Lbl.Location = New System.Drawing.Point(12, 9)
        Me.結果Lbl.Name = "結果Lbl"
        Me.結果Lbl.Size = New System.Drawing.Size(560, 200)
        Me.結果Lbl.TabIndex = 0
        '
        '貯留量GrdVw
        '
        Me.貯留量GrdVw.AllowUserToAddRows = False
        Me.貯留量GrdVw.AllowUserToDeleteRows = False
        Me.貯留量GrdVw.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.貯留量GrdVw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.貯留量GrdVw.Location = New System.Drawing.Point(12, 216)
        Me.貯留量GrdVw.Name = "貯留量GrdVw"
        Me.貯留量GrdVw.ReadOnly = True
        Me.貯留量GrdVw.RowTemplate.Height = 21
        Me.貯留量GrdVw.Size = New System.Drawing.Size(856, 300)
        Me.貯留量GrdVw.TabIndex = 1
        '
        '閉じるBtn
        '
        Me.閉じるBtn.Location = New System.Drawing.Point(768, 526)
        Me.閉じるBtn.Name = "閉じるBtn"
        Me.閉じるBtn.Size = New System.Drawing.Size(100, 30)
        Me.閉じるBtn.TabIndex = 2
        Me.閉じるBtn.Text = "閉じる"
        Me.閉じるBtn.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AcceptButton = Me.閉じるBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 566)
        Me.Controls.Add(Me.閉じるBtn)
        Me.Controls.Add(Me.貯留量GrdVw)
        Me.Controls.Add(Me.結果Lbl)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "計算結果"
        CType(Me.貯留量GrdVw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 結果Lbl As System.Windows.Forms.Label
    Friend WithEvents 貯留量GrdVw As System.Windows.Forms.DataGridView
    Friend WithEvents 閉じるBtn As System.Windows.Forms.Button
End Class
