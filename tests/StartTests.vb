Imports System.IO

''' <summary>Jobs 1, 12 and 13: the start with its licence dialog, the version window and exit.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_OpensMainWindowAndLicenceDialog_WrongKeyStays_TrialGoesOn()
        Dim 鍵画面 As Form4 = Nothing, 文言 As String = Nothing, 色 As Color, 開いたまま As Boolean
        ' Ui.主画面 passes the licence dialog to this answer, which runs on the window thread. It
        ' tries a wrong key and then an empty one, captures the message label's text, colour and
        ' visibility after the second try, and presses お試し last.
        Dim f = Ui.主画面(Sub(d)
                            鍵画面 = CType(d, Form4)
                            鍵画面.キーTxtBox.Text = "ABC-123"
                            鍵画面.確認Btn.PerformClick()
                            鍵画面.キーTxtBox.Text = ""
                            鍵画面.確認Btn.PerformClick()
                            文言 = 鍵画面.入力msgLbl.Text
                            色 = 鍵画面.入力msgLbl.ForeColor
                            開いたまま = 鍵画面.Visible
                            鍵画面.お試しBtn.PerformClick()
                        End Sub)
        ' The assertions run inside Ui.Run, so the forms are touched only from the thread that
        ' created them, and any failure is rethrown on the test thread.
        Ui.Run(Sub()
                   Assert.True(f.Visible)
                   Assert.Equal(3, f.TabControl1.TabCount)
                   Assert.Equal(4, f.降雨強度種類CmbBox.Items.Count)
                   Assert.Equal("矩形", f.下オリフィス形状CmbBox.Text)
                   Assert.Equal(24D, f.降雨継続時間NumBtn.Value)
                   Assert.Equal(1, f.集水面積GrdVw.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   Assert.NotNull(鍵画面)
                   Assert.Equal("ライセンスキーが違います。もう一度入力をお願いします。", 文言)
                   Assert.Equal(Color.Red, 色)
                   Assert.True(開いたまま)
                   Assert.False(鍵画面.Visible)
                   ' Keyflg is read by reflection through Ui.値, which searches private fields up
                   ' the base types.
                   Assert.False(CBool(Ui.値(f, "Keyflg")))
                   Assert.False(f.保存ToolStripMenuItem1.Enabled Or f.別名で保存ToolStripMenuItem1.Enabled Or f.印刷ToolStripMenuItem1.Enabled Or
                                f.印刷プレビューToolStripMenuItem1.Enabled Or f.保存ToolStrp1.Enabled Or f.印刷ToolStrp1.Enabled Or f.プレビューToolStrp1.Enabled)
                   Dim 場所 = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
                   ' The file must be absent after a trial start, and the test checks both a
                   ' Path.Combine path and a backslash-joined path.
                   Assert.False(File.Exists(Path.Combine(場所, "Toroku.ric")) Or File.Exists(場所 & "\Toroku.ric"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Exit_AsksFirst_NoKeepsTheWindow_YesClosesIt()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   ' The answer is queued before the click because the exit prompt is modal. Ui's
                   ' timer hands the prompt the next queued answer, and 待つ pumps messages until
                   ' the queue is empty and no modal window is left.
                   Ui.応答.Enqueue(Ui.答える(DialogResult.No))
                   f.終了ToolStripMenuItem1.PerformClick()
                   Ui.待つ()
                   ' Ui.表示 holds one entry per answered message box, so one entry means the prompt
                   ' was shown once.
                   Assert.Equal({"プログラムを終了しますか？"}, Ui.表示)
                   Assert.True(f.Visible)
                   Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                   f.終了ToolStrp1.PerformClick()
                   Ui.待つ()
                   ' 主画面 cleared the list at the start, so the second prompt makes exactly two
                   ' entries.
                   Assert.Equal(2, Ui.表示.Count)
                   Assert.False(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsNameVersionAndAuthor_OkCloses()
        Dim f = Ui.主画面()
        Dim 窓 As AboutBox1 = Nothing, 文字 As String() = Nothing
        Ui.Run(Sub()
                   ' The about box is modal, so this answer reads the labels and presses OK before
                   ' the menu click below returns.
                   Ui.応答.Enqueue(Sub(w)
                                     窓 = CType(w, AboutBox1)
                                     文字 = {窓.ソフト名Lbl.Text, 窓.バージョンLbl.Text, 窓.作成者Lbl.Text}
                                     窓.OKBtn.PerformClick()
                                 End Sub)
                   f.バージョン情報ToolStripMenuItem1.PerformClick()
                   Assert.Equal({Class1.SoftName, Class1.Version, Class1.Designer}, 文字)
                   Assert.False(窓.Visible)
               End Sub)
    End Sub

End Class
