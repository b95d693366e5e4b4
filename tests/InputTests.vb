''' <summary>Jobs 2 to 5: New, the catchment and pond tables, and the input rules.</summary>
Public Class InputTests

    ''' <summary>
    ''' Reads the form's DataTable field of that name through Ui.値.
    ''' </summary>
    Private Shared Function 表(f As Form1, 名前 As String) As DataTable
        Return CType(Ui.値(f, 名前), DataTable)
    End Function

    <Fact>
    Public Sub New_ResetsEveryInputAndBothTables()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   f.中央波形RdoBtn.Checked = True
                   f.長時降雨式RdoBtn.Checked = True
                   f.降雨強度補正NumBtn.Value = 1.2D
                   f.上オリフィスChkBox.Checked = True
                   f.上オリフィス敷高TxtBox.Text = "11"
                   f.四角錐台簡易RdoBtn.Checked = True
                   f.水位上昇NumBtn.Value = 5
                   ' After the clicks that follow, the asserts below list every default that New
                   ' must restore.
                   f.新規ToolStrip1.PerformClick()
                   For Each t In {f.調整池名TxtBox, f.降雨強度式aTxtBox, f.降雨強度式bTxtBox, f.許容放流TxtBox, f.下オリフィス敷高TxtBox,
                                  f.下オリフィス幅TxtBox, f.下オリフィス高TxtBox, f.上オリフィス敷高TxtBox, f.洪水吐敷高HWLTxtBox, f.洪水吐幅BTxtBox}
                       Assert.Equal("", t.Text)
                   Next
                   Assert.Equal(0, f.降雨強度種類CmbBox.SelectedIndex)
                   ' And evaluates all four states, so one unchecked box fails the whole check.
                   Assert.True(f.指数形式ChkBox.Checked And f.短時降雨式RdoBtn.Checked And f.前方波形RdoBtn.Checked And f.四角錐台RdoBtn.Checked)
                   Assert.False(f.上オリフィスChkBox.Checked)
                   ' The expected values follow the order of the controls: correction 1, duration
                   ' 1, time step 10, cut-off 1, lower C1 0.7, lower C2 1.8, C3 1.8, level rise
                   ' 10, tolerance 1.
                   Assert.Equal({1D, 1D, 10D, 1D, 0.7D, 1.8D, 1.8D, 10D, 1D},
                                {f.降雨強度補正NumBtn.Value, f.降雨継続時間NumBtn.Value, f.計算時間間隔NumBtn.Value, f.計算打切時間NumBtn.Value,
                                 f.下流量係数C1NumBtn.Value, f.下流量係数C2NumBtn.Value, f.流量係数C3NumBtn.Value, f.水位上昇NumBtn.Value, f.水位許容誤差NumBtn.Value})
                   ' Each table is back to a single row numbered 1 whose two value cells hold
                   ' DBNull.
                   For Each t In {表(f, "集水Table"), 表(f, "池形状Table")}
                       Assert.Equal(1, t.Rows.Count)
                       Assert.Equal(1, CInt(t.Rows(0)(0)))
                       Assert.True(IsDBNull(t.Rows(0)(1)) And IsDBNull(t.Rows(0)(2)))
                   Next
                   ' Two grid rows: the table's one row plus the new-row line.
                   Assert.Equal(2, f.集水面積GrdVw.Rows.Count)
                   Assert.Equal("", f.Σ面積Lbl.Text & f.平均流出係数Lbl.Text)
                   Assert.False(f.保存ToolStripMenuItem1.Enabled Or f.印刷ToolStrp1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub CatchmentTable_TotalsFollowRows_InsertDeleteRenumber()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Dim t = 表(f, "集水Table")
                   ' Ui.入力 takes the grid, then column and row: column 1 is area and column 2 the
                   ' runoff coefficient, as the weighted average below shows.
                   Ui.入力(f.集水面積GrdVw, 1, 0, "1")
                   Ui.入力(f.集水面積GrdVw, 2, 0, "0.5")
                   Ui.入力(f.集水面積GrdVw, 1, 1, "3")
                   Ui.入力(f.集水面積GrdVw, 2, 1, "0.9")
                   ' (1 × 0.5 + 3 × 0.9) / 4 = 0.8, and a blank row No 3 waits for the next entry.
                   Assert.Equal("4.000", f.Σ面積Lbl.Text)
                   Assert.Equal("0.800", f.平均流出係数Lbl.Text)
                   ' Two filled rows plus a blank row numbered 3.
                   Assert.Equal(3, t.Rows.Count)
                   Assert.Equal(3, CInt(t.Rows(2)(0)))

                   ' The current cell is on No 2, so the insert puts the new row in front of it.
                   f.集水面積GrdVw.CurrentCell = f.集水面積GrdVw(1, 1)
                   Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                   f.集水面積挿入Btn.PerformClick()
                   Assert.Equal("流域No 2の前に挿入しますか？", Ui.表示.Last())
                   Assert.Equal({1, 2, 3, 4}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
                   ' The inserted row holds area 0, not DBNull, because CDbl reads it without
                   ' error; the old No 2 with area 3 moves to No 3.
                   Assert.Equal({1.0, 0.0, 3.0}, t.Rows.Cast(Of DataRow).Take(3).Select(Function(r) CDbl(r(1))))

                   f.集水面積GrdVw.CurrentCell = f.集水面積GrdVw(1, 1)
                   Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                   f.集水面積削除Btn.PerformClick()
                   Assert.Equal("流域No 2を削除しますか？", Ui.表示.Last())
                   ' Deleting the inserted No 2 numbers the rows 1 to 3 again and brings the total
                   ' back to 4.000.
                   Assert.Equal({1, 2, 3}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
                   Assert.Equal(3.0, CDbl(t.Rows(1)(1)))
                   Assert.Equal("4.000", f.Σ面積Lbl.Text)

                   ' A hand-set No 7 on the first row is turned back to 1 by the renumber button
                   ' once Yes answers its question.
                   t.Rows(0)(0) = 7
                   Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                   f.流域No振直Btn.PerformClick()
                   Assert.Equal({1, 2, 3}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
               End Sub)
    End Sub

    <Fact>
    Public Sub PondTable_CumulativeVolumeByEitherRule_BadLevelsGiveTheirMessage()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Dim t = 表(f, "池形状Table")
                   f.TabControl1.SelectedIndex = 1
                   ' DoEvents lets the handlers tied to showing the tab run before the column
                   ' settings are checked.
                   Application.DoEvents()
                   ' The grid keeps the settings 池形状DataGridIn gave it once its tab is shown.
                   Assert.True(f.池形状GrdVw.Columns(0).ReadOnly And f.池形状GrdVw.Columns(3).ReadOnly)
                   Assert.Equal("#,##0.##0", f.池形状GrdVw.Columns(3).DefaultCellStyle.Format)
                   For Each 段 In {({"10", "100"}), ({"12", "400"}), ({"13", "400"})}
                       ' Each level and area pair goes into the last row, the blank one, so every
                       ' entry adds a row below.
                       Dim i = t.Rows.Count - 1
                       Ui.入力(f.池形状GrdVw, 1, i, 段(0))
                       Ui.入力(f.池形状GrdVw, 2, i, 段(1))
                   Next
                   ' Frustum (100 + 400 + 200) × 2 / 3, then a prism of 400 × 1.
                   Assert.Equal({0, 466.667, 866.667}, t.Rows.Cast(Of DataRow).Take(3).Select(Function(r) Math.Round(CDbl(r(3)), 3)))
                   f.四角錐台簡易RdoBtn.Checked = True
                   ' The simple rule takes the mean area times the height: (100 + 400) / 2 × 2 =
                   ' 500, then 400 × 1 gives 900.
                   Assert.Equal({0, 500.0, 900.0}, t.Rows.Cast(Of DataRow).Take(3).Select(Function(r) CDbl(r(3))))
                   Assert.Empty(Ui.表示)

                   ' Level 12.5 on row index 3 lies below 13 on the row above it, so the
                   ' level-order message appears.
                   Ui.入力(f.池形状GrdVw, 1, 3, "12.5")
                   Assert.Equal({"上部標高が下部標高より低くなっています。"}, Ui.表示)
                   Ui.入力(f.池形状GrdVw, 1, 3, "13")
                   Ui.入力(f.池形状GrdVw, 2, 3, "400")
                   ' Rows index 2, 3 and 4 now all hold 13, which raises the three-equal-levels
                   ' message.
                   Ui.入力(f.池形状GrdVw, 1, 4, "13")
                   Assert.Contains("同一の高さが３段連続しています", Ui.表示)
               End Sub)
    End Sub

    ''' <summary>Types text into the current cell and presses Enter as the keyboard gives it: the key
    ''' goes to the editing control's PreProcessMessage, from where Mono hands it to the grid.</summary>
    Private Shared Sub Enterで入力(g As DataGridView, 文字 As String)
        ' BeginEdit(True) selects the cell's text, so the text set next replaces it.
        g.BeginEdit(True)
        g.EditingControl.Text = 文字
        Dim m = Message.Create(g.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
        g.EditingControl.PreProcessMessage(m)
        ' DoEvents lets work posted by the committed edit run before the next entry.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub PondTable_EnterTypedDownAColumn_EndsOnTheBlankRowBelow()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Dim t = 表(f, "池形状Table")
                   f.TabControl1.SelectedIndex = 1
                   Application.DoEvents()
                   f.池形状GrdVw.Focus()
                   f.池形状GrdVw.CurrentCell = f.池形状GrdVw(1, 0)
                   ' Starting at row 0 of the level column, each Enter commits the value and moves
                   ' down one row, and the table grows by one row each time.
                   For Each 水位 In {"20", "21", "22.5", "23"}
                       Enterで入力(f.池形状GrdVw, 水位)
                   Next
                   Assert.Equal({1, 2, 3, 4, 5}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
                   Assert.Equal({20.0, 21.0, 22.5, 23.0}, t.Rows.Cast(Of DataRow).Take(4).Select(Function(r) CDbl(r(1))))
                   ' Areas that were never typed read as 0 in every filled row.
                   Assert.Equal({0.0, 0.0, 0.0, 0.0}, t.Rows.Cast(Of DataRow).Take(4).Select(Function(r) CDbl(r(2))))
                   Assert.True(IsDBNull(t.Rows(4)(1)) And IsDBNull(t.Rows(4)(2)))
                   Assert.Equal(4, f.池形状GrdVw.CurrentCell.RowIndex)
                   ' Five table rows plus the new-row line make six.
                   Assert.Equal(6, f.池形状GrdVw.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CatchmentTable_EnterTypedDownAColumn_EndsOnTheBlankRowBelow()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Dim t = 表(f, "集水Table")
                   f.集水面積GrdVw.Focus()
                   f.集水面積GrdVw.CurrentCell = f.集水面積GrdVw(1, 0)
                   Enterで入力(f.集水面積GrdVw, "1")
                   Enterで入力(f.集水面積GrdVw, "3")
                   Assert.Equal({1, 2, 3}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
                   Assert.Equal({1.0, 3.0}, t.Rows.Cast(Of DataRow).Take(2).Select(Function(r) CDbl(r(1))))
                   Assert.True(IsDBNull(t.Rows(2)(1)))
                   Assert.Equal("4.000", f.Σ面積Lbl.Text)
                   Assert.Equal(2, f.集水面積GrdVw.CurrentCell.RowIndex)
                   ' Three table rows plus the new-row line make four.
                   Assert.Equal(4, f.集水面積GrdVw.Rows.Count)
               End Sub)
    End Sub

    ''' <summary>A click on the grid's new-row line, as the mouse gives it.</summary>
    Private Shared Sub 新規行を押す(g As DataGridView)
        ' The point aimed at lies 5 pixels inside column 1 of the new-row line, so the click lands
        ' on that cell.
        Dim r = g.GetCellDisplayRectangle(1, g.NewRowIndex, False)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0)
        ' OnMouseDown and OnMouseUp are protected, so they are called by name through Ui.呼ぶ.
        Ui.呼ぶ(g, "OnMouseDown", m)
        Ui.呼ぶ(g, "OnMouseUp", m)
        Application.DoEvents()
    End Sub

    ''' <summary>Calculates and returns the results window's text, or Nothing when it did not open.</summary>
    Private Shared Function 計算(f As Form1) As String
        Dim 結果 As String = Nothing
        ' The queued action reads the results label only when the window is a Form2, then closes
        ' whatever window it got; 結果 stays Nothing otherwise.
        Ui.応答.Enqueue(Sub(w)
                          結果 = TryCast(w, Form2)?.結果Lbl.Text
                          w.Close()
                      End Sub)
        f.計算開始ToolStripMenuItem2.PerformClick()
        Return 結果
    End Function

    <Fact>
    Public Sub TablesAfterACalculation_TheNewRowLineTakesARowAndCalculatesAgain()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   Assert.NotNull(計算(f))
                   ' The calculation dropped the blank last row; a click on the new-row line gives row 5.
                   f.TabControl1.SelectedIndex = 1
                   Application.DoEvents()
                   新規行を押す(f.池形状GrdVw)
                   ' The click leaves the current cell on row index 4, the fifth row, ready for
                   ' input.
                   Assert.Equal(4, f.池形状GrdVw.CurrentCell.RowIndex)
                   Ui.入力(f.池形状GrdVw, 1, 4, "14")
                   Ui.入力(f.池形状GrdVw, 2, 4, "1400")
                   Ui.表示.Clear()
                   Assert.Contains("最大流入量", 計算(f))
                   Assert.Empty(Ui.表示)
                   Dim 条件 = CType(Ui.値(f, "計算条件"), Class1.計算条件)
                   ' The new level reaches the calculation conditions as entry 4 with H 14 and A
                   ' 1400, and entry 5 has idx 0, so no further level follows.
                   Assert.Equal({14.0F, 1400.0F}, {条件.池形状(4).H, CSng(条件.池形状(4).A)})
                   Assert.Equal(0, 条件.池形状(5).idx)

                   ' The catchment table's new-row line, left empty, does not stop the next calculation.
                   f.TabControl1.SelectedIndex = 0
                   Application.DoEvents()
                   新規行を押す(f.集水面積GrdVw)
                   Assert.Contains("最大流入量", 計算(f))
                   Assert.Empty(Ui.表示)
                   ' The empty new-row line adds no row: the table keeps the small pond's two
                   ' catchment rows.
                   Assert.Equal(2, 表(f, "集水Table").Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub InputRules_TextNumbersBoundsFormulaTypeAndOrifices()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   ' Non-numeric text is cleared; a lone minus sign may start a negative b.
                   f.降雨強度式aTxtBox.Text = "12a"
                   f.許容放流TxtBox.Text = "x"
                   f.降雨強度式bTxtBox.Text = "-"
                   Assert.Equal({"", "", "-"}, {f.降雨強度式aTxtBox.Text, f.許容放流TxtBox.Text, f.降雨強度式bTxtBox.Text})

                   ' A value on a bound is flagged; back inside, the flag goes.
                   f.降雨継続時間NumBtn.Value = 0
                   Assert.Equal("降雨継続時間は1時間～48時間以内でお願いします。", f.エラーPro.GetError(f.降雨継続時間NumBtn))
                   f.降雨継続時間NumBtn.Value = 24
                   Assert.Equal("", f.エラーPro.GetError(f.降雨継続時間NumBtn))
                   ' A value at the maximum counts as out of range.
                   f.下流量係数C1NumBtn.Value = f.下流量係数C1NumBtn.Maximum
                   Assert.StartsWith("流量係数Ｃ１は", f.エラーPro.GetError(f.下流量係数C1NumBtn))

                   ' Each formula type shows its own coefficients.
                   f.降雨強度種類CmbBox.SelectedIndex = 1
                   Assert.False(f.降雨強度式n1TxtBox.Visible Or f.指数形式ChkBox.Visible)
                   Assert.Equal({"1", "1"}, {f.降雨強度式n1TxtBox.Text, f.降雨強度式n2TxtBox.Text})
                   ' Index 2 hides b, fixes it at "0" and shows both exponents.
                   f.降雨強度種類CmbBox.SelectedIndex = 2
                   Assert.False(f.降雨強度式bTxtBox.Visible)
                   Assert.Equal("0", f.降雨強度式bTxtBox.Text)
                   Assert.True(f.降雨強度式n1TxtBox.Visible And f.降雨強度式n2TxtBox.Visible)
                   ' Index 3 relabels t as √t and sets n1 to 1 and n2 to 2.
                   f.降雨強度種類CmbBox.SelectedIndex = 3
                   Assert.Equal({"√ｔ", "1", "2"}, {f.降雨強度式ｔLbl.Text, f.降雨強度式n1TxtBox.Text, f.降雨強度式n2TxtBox.Text})
                   f.降雨強度種類CmbBox.SelectedIndex = 0
                   Assert.True(f.降雨強度式bTxtBox.Visible And f.降雨強度式n2TxtBox.Visible And f.指数形式ChkBox.Visible)
                   ' Without the exponent form, n2 is hidden and held at 1.
                   f.指数形式ChkBox.Checked = False
                   Assert.False(f.降雨強度式n2TxtBox.Visible)
                   Assert.Equal("1", f.降雨強度式n2TxtBox.Text)

                   ' The upper orifice opens its inputs; a circular shape takes the diameter only.
                   f.TabControl1.SelectedIndex = 1
                   ' Until the upper orifice is ticked, its inputs stay disabled.
                   Assert.False(f.上オリフィス敷高TxtBox.Enabled)
                   f.上オリフィスChkBox.Checked = True
                   Assert.True(f.上オリフィス形状CmbBox.Enabled And f.上オリフィス敷高TxtBox.Enabled And f.上オリフィス幅TxtBox.Enabled And f.上流量係数C2NumBtn.Enabled)
                   ' With the shape left at its first entry, width and height are enabled and the
                   ' diameter is not.
                   Assert.False(f.上オリフィス径TxtBox.Enabled)
                   f.下オリフィス幅TxtBox.Text = "0.3"
                   ' Index 1 is the circular shape: width and height are disabled and the width
                   ' typed earlier is cleared, while the diameter is enabled.
                   f.下オリフィス形状CmbBox.SelectedIndex = 1
                   Assert.Equal({False, False, True}, {f.下オリフィス幅TxtBox.Enabled, f.下オリフィス高TxtBox.Enabled, f.下オリフィス径TxtBox.Enabled})
                   Assert.Equal("", f.下オリフィス幅TxtBox.Text)
                   f.上オリフィス敷高TxtBox.Text = "11"
                   ' Unticking the upper orifice clears its sill level and disables its inputs
                   ' again.
                   f.上オリフィスChkBox.Checked = False
                   Assert.Equal("", f.上オリフィス敷高TxtBox.Text)
                   Assert.False(f.上オリフィス形状CmbBox.Enabled Or f.上オリフィス幅TxtBox.Enabled)
               End Sub)
    End Sub

End Class
