''' <summary>
''' Results window of the calculation just run: the peaks in the words of the report's section III,
''' and the storage routing from the start to the cut-off time.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Inflow figures come from the step QinMaxidx, every other figure from the step QoutMaxidx,
        ' as on the printed results page.
        Dim 流入 As Class1.流入量形 = 計算結果.流入量(計算結果.MaxIdx.QinMaxidx)
        Dim 放流 As Class1.貯留量 = 計算結果.貯留量(計算結果.MaxIdx.QoutMaxidx)

        結果Lbl.Text = "１．流入量の計算結果" & vbCrLf & _
            "　最大流入の時間＝" & 流入.RTime & " 分" & vbCrLf & _
            "　最大流入の時刻＝" & 流入.RHour & "：" & Format(流入.RMine, "00") & vbCrLf & _
            "　最大流入量＝" & Format(流入.Qo, "#,##0.##0") & " m3/sec" & vbCrLf & _
            "２．放流量の計算結果" & vbCrLf & _
            "　最大放流の時間＝" & 放流.RTime & " 分" & vbCrLf & _
            "　最大放流の時刻＝" & 放流.RHour & "：" & Format(放流.RMine, "00") & vbCrLf & _
            "　最大オリフィス放流量＝" & Format(放流.BotmOrQo + 放流.TopOrQo, "#,##0.##0") & " m3/sec" & vbCrLf & _
            "　最大洪水吐き放流量＝" & Format(放流.KoQo, "#,##0.##0") & " m3/sec" & vbCrLf & _
            "　最大放流量＝" & Format(放流.Qo, "#,##0.##0") & " m3/sec" & _
            "（許容放流量＝" & Format(Module6.許容放流量, "0.##0") & " m3/sec）" & vbCrLf & _
            "　最大貯水位＝" & Format(放流.H, "#,##0.##0") & " m" & vbCrLf & _
            "　最大湛水面積＝" & Format(放流.F, "#,##0.##0") & " m2" & vbCrLf & _
            "　最大貯留量＝" & Format(放流.Vol, "#,##0.##0") & " m3"

        For Each 見出し As String In New String() {"降雨時間 分", "降雨時刻", "流入量 m3/sec", "オリフィス放流量 m3/sec", _
                                                  "洪水吐き放流量 m3/sec", "放流量合計 m3/sec", "貯水位 m", "貯留量 m3"}
            貯留量GrdVw.Columns.Add(見出し, 見出し)
        Next
        ' Row 1 is one calculation interval after the start, so its time is that interval in minutes.
        Dim 最終行 As Integer = Module6.計算打切時間 * 60 \ 計算結果.貯留量(1).RTime
        For i As Integer = 0 To 最終行
            With 計算結果.貯留量(i)
                貯留量GrdVw.Rows.Add(.RTime, .RHour & "：" & Format(.RMine, "00"), Format(.QIn, "#,##0.##0"), _
                                     Format(.BotmOrQo + .TopOrQo, "#,##0.##0"), Format(.KoQo, "#,##0.##0"), _
                                     Format(.Qo, "#,##0.##0"), Format(.H, "#,##0.##0"), Format(.Vol, "#,##0.##0"))
            End With
        Next
    End Sub

    Private Sub 閉じるBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 閉じるBtn.Click
        Me.Close()
    End Sub

End Class
