Imports System.Text.RegularExpressions

''' <summary>Job 6: the calculation, the checks before it, and the rules it rests on.</summary>
Public Class CalculateTests

    ''' <summary>
    ''' Runs a full calculation from the small-pond input and checks the results window that the run
    ''' opens.
    ''' </summary>
    <Fact>
    Public Sub Calculate_ShowsTheResultsOfThatInput()
        Dim f = Ui.主画面()
        Dim 結果 As String = Nothing, 行数 As Integer
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   ' The handler is queued before the click so it is waiting when the results
                   ' window opens; it copies the label text and grid row count, then closes the
                   ' window so the run can finish.
                   Ui.応答.Enqueue(Sub(w)
                                     Dim 窓 = CType(w, Form2)
                                     結果 = 窓.結果Lbl.Text
                                     行数 = 窓.貯留量GrdVw.Rows.Count
                                     窓.閉じるBtn.PerformClick()
                                 End Sub)
                   f.計算開始ToolStripMenuItem2.PerformClick()
                   ' An empty message list shows that no input check stopped the run.
                   Assert.Empty(Ui.表示)
                   ' Rational formula at the first step: r = 5000 / (10 + 40) = 100 mm/hr, Q = r·f·A / 360.
                   Assert.Contains("最大流入量＝" & Format(100 * 0.8 * 4 / 360, "#,##0.##0") & " m3/sec", 結果)
                   ' The peak level is parsed out of the label text; the pattern accepts thousands
                   ' separators and decimals.
                   Dim 水位 = CDbl(Regex.Match(結果, "最大貯水位＝([\d.,]+) m").Groups(1).Value)
                   Assert.True(水位 > 10 And 水位 < 13, 結果)
                   ' Form2 adds steps 0 through cut-off·60 \ interval inclusive, so a 3 hour
                   ' cut-off at 10 minutes gives 18 + 1 = 19 rows.
                   Assert.Equal(3 * 60 \ 10 + 1, 行数)
                   ' A trial run keeps save and print closed.
                   Assert.False(f.保存ToolStripMenuItem1.Enabled Or f.印刷プレビューToolStripMenuItem1.Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each case breaks one input, runs the check and expects exactly one message and the tab
    ''' holding the fault, then repairs the input so later cases see only their own fault.
    ''' </summary>
    <Fact>
    Public Sub DataCheck_EachFaultGivesItsMessageAndTab()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   Dim 場合 = {
                       (壊す:=Sub() f.降雨強度式aTxtBox.Text = "", 直す:=Sub() f.降雨強度式aTxtBox.Text = "5000",
                        文言:="降雨強度式の値がありません", タブ:=0),
                       (壊す:=Sub() f.降雨継続時間NumBtn.Value = 3, 直す:=Sub() f.降雨継続時間NumBtn.Value = 1,
                        文言:="計算打切り時間は降雨継続時間以上としてください", タブ:=0),
                       (壊す:=Sub() f.下オリフィス敷高TxtBox.Text = "9.5", 直す:=Sub() f.下オリフィス敷高TxtBox.Text = "10",
                        文言:="下段オリフィス敷き高と池底版高が合いません", タブ:=1),
                       (壊す:=Sub() f.洪水吐敷高HWLTxtBox.Text = "12.5", 直す:=Sub() f.洪水吐敷高HWLTxtBox.Text = "12",
                        文言:="洪水吐き敷き高と同じ高さがありません", タブ:=1),
                       (壊す:=Sub()
                                f.下オリフィス形状CmbBox.SelectedIndex = 1
                                f.下オリフィス径TxtBox.Text = "0.3"
                                f.下オリフィス敷高TxtBox.Text = ""
                            End Sub,
                        直す:=Sub()
                                f.下オリフィス形状CmbBox.SelectedIndex = 0
                                f.下オリフィス敷高TxtBox.Text = "10"
                                f.下オリフィス幅TxtBox.Text = "0.3"
                                f.下オリフィス高TxtBox.Text = "0.3"
                            End Sub,
                        文言:="下段オリフィス敷高の値がありません", タブ:=1)}
                   ' A 2 hour cut-off makes the second case's 3 hour duration exceed it, and its
                   ' repair to 1 hour goes back under it.
                   f.計算打切時間NumBtn.Value = 2
                   For Each c In 場合
                       c.壊す()
                       ' Starting on tab 2 means the tab assertion proves that the check moved the
                       ' selection.
                       f.TabControl1.SelectedIndex = 2
                       Ui.表示.Clear()
                       f.計算ToolStrp1.PerformClick()
                       Assert.Equal({c.文言}, Ui.表示)
                       Assert.Equal(c.タブ, f.TabControl1.SelectedIndex)
                       c.直す()
                   Next

                   ' A pond table left with its blank row only.
                   f.TabControl1.SelectedIndex = 1
                   ' Four deletions of row 0, each confirmed with Yes, leave only the blank row.
                   For i = 1 To 4
                       f.池形状GrdVw.CurrentCell = f.池形状GrdVw(1, 0)
                       Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                       f.池形状削除Btn.PerformClick()
                   Next
                   Ui.表示.Clear()
                   f.計算ToolStrp1.PerformClick()
                   Assert.Equal({"下段オリフィス敷き高と池底版高が合いません"}, Ui.表示)
               End Sub)
    End Sub

    ''' <summary>
    ''' Builds the calculation conditions directly: a = 5000, b = 40 and n = 1, a 1 hour rain in 10
    ''' minute steps, one orifice with sill 10, and a 2 m wide spillway at 12.
    ''' </summary>
    Private Shared Function 条件(波形 As Integer) As Class1.計算条件
        Dim c As New Class1.計算条件
        c.降雨強度式.種類 = 1
        c.降雨強度式.A = 5000
        c.降雨強度式.B = 40
        c.降雨強度式.n1 = 1
        c.降雨強度式.n2 = 1
        c.降雨強度式.短時間降雨 = True
        c.降雨強度式.補正 = 1
        c.降雨条件.降雨継続時間 = 1
        c.降雨条件.計算時間間隔 = 10
        ' Each line assigns the Boolean result of the comparison, so exactly one waveform flag is
        ' True.
        c.降雨条件.前方集中型 = 波形 = 0
        c.降雨条件.中央集中型 = 波形 = 1
        c.降雨条件.後方集中型 = 波形 = 2
        ' ReDim (1) makes two orifice entries; only entry 0 is filled.
        ReDim c.オリフィス(1)
        c.オリフィス(0).HL = 10
        c.オリフィス(0).DL = 0.3
        c.オリフィス(0).C1 = 0.6
        c.オリフィス(0).C2 = 1.8
        c.洪水吐.HWL = 12
        c.洪水吐.B = 2
        c.洪水吐.C3 = 1.8
        Return c
    End Function

    <Fact>
    Public Sub Rules_Waveform_LevelBands_CircularOrifice()
        ' Seven steps of ten minutes: the peak step lands first, in the middle or last.
        Module2.平均流出係数.ΣA = 4
        Module2.平均流出係数.AVG = 0.8
        For Each w In {(波形:=0, 山:=1), (波形:=1, 山:=3), (波形:=2, 山:=6)}
            流入量計算(条件(w.波形))
            Dim q = Module2.計算結果.流入量.Select(Function(x) CDbl(x.Qo)).ToArray()
            Assert.Equal(w.山, Array.IndexOf(q, q.Max()))
            Assert.Equal(0.889, q.Max(), 3)
            Assert.Equal(70, Module2.計算結果.流入量(7).RTime)
        Next

        Dim c = 条件(0)
        ' With sill 10 and DL 0.3, these levels fall below the sill, in bands 1, 2 and 3, and
        ' above the crest at 12.
        For Each b In {(10.0, 0), (10.3, 1), (10.45, 2), (11.0, 3), (12.5, 4)}
            Assert.Equal(b.Item2, 水位範囲判定(c, b.Item1, 0))
        Next
        ' Above the crest but still inside the transition band, the spillway does not count yet.
        c.洪水吐.HWL = 10.4
        Assert.Equal(2, 水位範囲判定(c, 10.45, 0))

        c = 条件(0)
        c.オリフィス(0).Type = 1
        c.オリフィス(0).φ = 0.4
        ' For φ = 0.4 the transition band runs from 10.48 to 10.72, so 10.4, 10.6 and 11.0 land in
        ' bands 1, 2 and 3.
        Assert.Equal({1, 2, 3}, {10.4, 10.6, 11.0}.Select(Function(h) 水位範囲判定(c, h, 0)))
        Dim 下, 上, 越 As Single
        放流量計算(c, 11.0, 3, 0, 下, 上, 越)
        ' Full-bore flow: C1 · π·0.2² · √(2g·h), where h = 11.0 − 10.2 (the centre) = 0.8.
        Assert.Equal(0.6 * Math.PI * 0.04 * Math.Sqrt(19.6 * 0.8), 下, 4)
        Assert.Equal(0, 越)
        放流量計算(c, 12.5, 4, 0, 下, 上, 越)
        ' Head 12.5 − 10.2 = 2.3; the spillway adds C3 · B · 0.5^1.5 for the 0.5 m above its
        ' crest.
        Assert.Equal(0.6 * Math.PI * 0.04 * Math.Sqrt(19.6 * 2.3), 下, 4)
        Assert.Equal(1.8 * 2 * 0.5 ^ 1.5, 越, 4)
        ' Filled to the centre, the wetted area is half the circle.
        放流量計算(c, 10.2, 1, 0, 下, 上, 越)
        ' Half the circle's area, π·0.04 / 2, times C2 and √0.2.
        Assert.Equal(1.8 * Math.PI * 0.02 * Math.Sqrt(0.2), 下, 3)
        ' The transition band runs straight from the weir flow at 1.2φ to the orifice flow at 1.8φ.
        Dim 端 As Single
        放流量計算(c, 10.48, 1, 0, 端, 上, 越)
        放流量計算(c, 10.72, 3, 0, 下, 上, 越)
        端 = (端 + 下) / 2
        放流量計算(c, 10.6, 2, 0, 下, 上, 越)
        ' 10.6 is the midpoint of 10.48 and 10.72, so its flow must equal the mean of the two end
        ' flows.
        Assert.Equal(端, 下, 3)
    End Sub

    <Fact>
    Public Sub Routing_EndsWithACrestInsideTheOrificeTransitionBand_AndWithNoCatchment()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Ui.小さな池(f)
                   ' The spillway at 10.2 m starts to count only past 10.54 m, where the outflow jumps.
                   f.洪水吐敷高HWLTxtBox.Text = "10.2"
                   ' Each pond row gets a level in column 1 and its figure in column 2.
                   For Each 段 In {(0, "10", "1500"), (1, "10.2", "1600"), (2, "10.6", "1700"), (3, "11", "1800"), (4, "12", "3000")}
                       Ui.入力(f.池形状GrdVw, 1, 段.Item1, 段.Item2)
                       Ui.入力(f.池形状GrdVw, 2, 段.Item1, 段.Item3)
                   Next
                   Dim 結果 As String = Nothing
                   Dim 読む As Action(Of Form) = Sub(w)
                                                    結果 = CType(w, Form2).結果Lbl.Text
                                                    w.Close()
                                                End Sub
                   Ui.応答.Enqueue(読む)
                   f.計算開始ToolStripMenuItem2.PerformClick()
                   ' The peak settles just under 10.54, the top of the transition band.
                   Assert.Matches("最大貯水位＝10\.5\d\d m", 結果)

                   ' Both catchments deleted: no inflow at all.
                   For i = 1 To 2
                       f.集水面積GrdVw.CurrentCell = f.集水面積GrdVw(1, 0)
                       Ui.応答.Enqueue(Ui.答える(DialogResult.Yes))
                       f.集水面積削除Btn.PerformClick()
                   Next
                   結果 = Nothing
                   Ui.応答.Enqueue(読む)
                   f.計算開始ToolStripMenuItem2.PerformClick()
                   ' The format "#,##0.##0" prints a zero inflow as 0.000.
                   Assert.Contains("最大流入量＝0.000 m3/sec", 結果)
               End Sub)
    End Sub

    <Fact>
    Public Sub Routing_PondTooSmall_StopsWithItsMessage()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   ' No results window is queued, because the run must stop with exactly one
                   ' message.
                   Ui.小さな池(f, 0.1)
                   f.計算開始ToolStripMenuItem2.PerformClick()
                   Assert.Single(Ui.表示)
                   Assert.Contains("貯水量が調整池容量を超えました。", Ui.表示(0))
               End Sub)
    End Sub

End Class
