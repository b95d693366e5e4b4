Imports System.IO

''' <summary>Jobs 7 and 8: save, save as and open of .cho files, reached behind the licence gate.</summary>
Public Class FileTests

    ''' <summary>
    ''' Each call gives a new name in the temp folder built from a GUID in "N" form (32 hex digits,
    ''' no hyphens), so no two tests share a file; every test deletes its own file when it finishes.
    ''' </summary>
    Private Shared Function 新しいファイル() As String
        Return Path.Combine(Path.GetTempPath(), "調整池テスト" & Guid.NewGuid().ToString("N") & ".cho")
    End Function

    ''' <summary>
    ''' Snapshots the form as "name=value" strings in a fixed order: box and label text,
    ''' NumericUpDown values, check and radio states, then one line per grid row. Two snapshots can
    ''' then be compared element by element with Assert.Equal, and a changed control shows up by its
    ''' name.
    ''' </summary>
    Private Shared Function 画面(f As Form1) As String()
        Dim 値 As New List(Of String)
        For Each c As Control In {f.調整池名TxtBox, f.降雨強度種類CmbBox, f.降雨強度式aTxtBox, f.降雨強度式bTxtBox, f.降雨強度式n1TxtBox,
                                  f.降雨強度式n2TxtBox, f.許容放流TxtBox, f.下オリフィス形状CmbBox, f.下オリフィス敷高TxtBox, f.下オリフィス幅TxtBox,
                                  f.下オリフィス高TxtBox, f.下オリフィス径TxtBox, f.上オリフィス形状CmbBox, f.上オリフィス敷高TxtBox,
                                  f.上オリフィス幅TxtBox, f.上オリフィス高TxtBox, f.上オリフィス径TxtBox, f.洪水吐敷高HWLTxtBox, f.洪水吐幅BTxtBox,
                                  f.Σ面積Lbl, f.平均流出係数Lbl}
            値.Add(c.Name & "=" & c.Text)
        Next
        For Each n In {f.降雨強度補正NumBtn, f.降雨継続時間NumBtn, f.計算時間間隔NumBtn, f.計算打切時間NumBtn, f.下流量係数C1NumBtn,
                       f.下流量係数C2NumBtn, f.上流量係数C1NumBtn, f.上流量係数C2NumBtn, f.流量係数C3NumBtn}
            値.Add(n.Name & "=" & n.Value)
        Next
        For Each b In {f.指数形式ChkBox, f.上オリフィスChkBox}
            値.Add(b.Name & "=" & b.Checked)
        Next
        For Each r In {f.短時降雨式RdoBtn, f.長時降雨式RdoBtn, f.前方波形RdoBtn, f.中央波形RdoBtn, f.後方波形RdoBtn}
            値.Add(r.Name & "=" & r.Checked)
        Next
        For Each g In {f.集水面積GrdVw, f.池形状GrdVw}
            ' The grids' new-row line is read like any other row, with its empty cells given as ""
            ' by Convert.ToString, so a change in row count changes the array's length.
            For Each row As DataGridViewRow In g.Rows
                値.Add(g.Name & ":" & String.Join(",", row.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value))))
            Next
        Next
        Return 値.ToArray()
    End Function

    <Fact>
    Public Sub SaveThenOpen_BringsBackEveryControlAndBothTables()
        Dim f = Ui.主画面()
        Dim p = 新しいファイル()
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   f.降雨強度種類CmbBox.SelectedIndex = 0
                   f.降雨強度式aTxtBox.Text = "1200"
                   f.降雨強度式bTxtBox.Text = "5"
                   f.降雨強度式n1TxtBox.Text = "3"
                   f.降雨強度式n2TxtBox.Text = "4"
                   f.長時降雨式RdoBtn.Checked = True
                   f.後方波形RdoBtn.Checked = True
                   f.降雨強度補正NumBtn.Value = 1.25D
                   f.計算時間間隔NumBtn.Value = 5
                   f.上オリフィスChkBox.Checked = True
                   f.上オリフィス形状CmbBox.SelectedIndex = 1
                   f.上オリフィス敷高TxtBox.Text = "11.5"
                   f.上オリフィス径TxtBox.Text = "0.25"
                   f.上流量係数C1NumBtn.Value = 0.8D
                   ' The snapshot is taken after every edit and before the save, so the final
                   ' comparison covers exactly what the file must bring back.
                   Dim 前 = 画面(f)
                   Ui.応答.Enqueue(Ui.ファイル名(f.SaveFileDialog1, p))
                   ' The save handler is called by its name with the form as sender, and its file
                   ' dialog takes the path queued just above.
                   Ui.呼ぶ(f, "保存ToolStripMenuItem1_Click", f, EventArgs.Empty)
                   Assert.True(File.Exists(p))
                   f.新規作成ToolStripMenuItem.PerformClick()
                   ' New must change the snapshot, so the equality after opening cannot pass
                   ' merely because nothing was reset.
                   Assert.NotEqual(前, 画面(f))
                   Ui.応答.Enqueue(Ui.ファイル名(f.OpenFileDialog1, p))
                   f.開くToolStrp1.PerformClick()
                   ' A good file opens without any message.
                   Assert.Empty(Ui.表示)
                   Assert.Equal(前, 画面(f))
               End Sub)
        File.Delete(p)
    End Sub

    <Fact>
    Public Sub OpenDeleteALevelSave_TheFileNoLongerHoldsThatLevel()
        Dim f = Ui.主画面()
        Dim p = 新しいファイル()
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   ' Adds a fifth level, row index 4, at 14 with area 1400 above the small pond's
                   ' levels.
                   Ui.入力(f.池形状GrdVw, 1, 4, "14")
                   Ui.入力(f.池形状GrdVw, 2, 4, "1400")
                   Ui.応答.Enqueue(Ui.ファイル名(f.SaveFileDialog1, p))
                   Ui.呼ぶ(f, "保存ToolStripMenuItem1_Click", f, EventArgs.Empty)
                   f.新規作成ToolStripMenuItem.PerformClick()
                   Ui.応答.Enqueue(Ui.ファイル名(f.OpenFileDialog1, p))
                   f.開くToolStrp1.PerformClick()
                   f.TabControl1.SelectedIndex = 1
                   ' Selects the level just added (No 5) so the delete button, after the queued
                   ' Yes, removes that row.
                   f.池形状GrdVw.CurrentCell = f.池形状GrdVw(1, 4)
                   Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                   f.池形状削除Btn.PerformClick()
                   ' No file name is queued here: this save goes to the file that was just opened.
                   Ui.呼ぶ(f, "保存ToolStripMenuItem1_Click", f, EventArgs.Empty)
                   f.新規作成ToolStripMenuItem.PerformClick()
                   Ui.応答.Enqueue(Ui.ファイル名(f.OpenFileDialog1, p))
                   f.開くToolStrp1.PerformClick()
                   ' The only message in the whole run is the delete confirmation, so neither save
                   ' nor either open raised one.
                   Assert.Equal({"No 5を削除しますか？"}, Ui.表示)
                   ' Levels 10 to 13 and the blank row.
                   Assert.Equal(5, f.池形状GrdVw.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
               End Sub)
        File.Delete(p)
    End Sub

    <Fact>
    Public Sub SaveAs_OverwritesTheChosenFile_WhileCreateNewRefusesIt()
        Dim f = Ui.主画面()
        Dim p = 新しいファイル()
        ' The file already exists, so Save As must overwrite it.
        File.WriteAllText(p, "old")
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   Ui.応答.Enqueue(Ui.ファイル名(f.SaveFileDialog1, p))
                   Ui.呼ぶ(f, "別名で保存ToolStripMenuItem1_Click", f, EventArgs.Empty)
                   Dim c As Class1.計算条件 = CType(Ui.値(f, "計算条件"), Class1.計算条件)
                   Assert.True(BinaryRead(c, p))
                   Assert.Equal("テスト池", c.調整池名)
                   Ui.表示.Clear()
                   ' With True as the third argument, BinaryWrite refuses the existing file,
                   ' returns False and shows exactly one message; with False it overwrites and
                   ' returns True.
                   Assert.False(BinaryWrite(c, p, True))
                   Assert.Single(Ui.表示)
                   Assert.True(BinaryWrite(c, p, False))
               End Sub)
        File.Delete(p)
    End Sub

    <Fact>
    Public Sub Open_TruncatedFile_ShowsItsMessageAndLeavesTheWindow()
        Dim f = Ui.主画面()
        Dim p = 新しいファイル()
        ' Bytes far too few to hold a saved pond.
        File.WriteAllBytes(p, {3, 65, 66, 67, 1, 0})
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   Dim 前 = 画面(f)
                   Ui.応答.Enqueue(Ui.ファイル名(f.OpenFileDialog1, p))
                   f.開くToolStripMenuItem1.PerformClick()
                   Assert.Single(Ui.表示)
                   ' The failed open shows one message and leaves every control and both tables as
                   ' they were.
                   Assert.Equal(前, 画面(f))
                   ' The next overwrite save asks for a name rather than writing over that file.
                   Assert.True(String.IsNullOrEmpty(CStr(Ui.値(f, "Filename"))))
               End Sub)
        File.Delete(p)
    End Sub

End Class
