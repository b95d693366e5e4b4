''' <summary>
''' Builds a rainfall and inflow time series for a pond, plus the catchment totals that series
''' needs, and keeps them in the module-level 平均流出係数 and 計算結果. 集水面積合計計算 fills ΣA, 平均流出係数計算 divides
''' by ΣA to get AVG, and 流入量計算 uses both, so the three must run in that order. 流入量計算 fills a
''' scratch array from the intensity formula and passes it to 波形作成. 波形作成 places that series into
''' 計算結果.流入量 in front-, centre- or back-loaded order.
''' </summary>
Module Module2
    '計算結果の汎用的な保存場所
    Public 平均流出係数 As Class1.加重平均流出係数形
    Public 計算結果 As Class1.計算結果形
    '外側の変数(共通関数、モジュール内で使うもの）   

    '1.流入量計算(計算モジュール内だけで使うため、呼び出し側へのデータ返却の必要のないもの）
    Public Function 流入量計算(ByRef 計算条件 As Class1.計算条件) As Boolean
        '内側の変数(この関数だけで使うもの)
        Dim Flow As Boolean = True
        Dim 仮流入() As Class1.流入量形
        Dim 計算回数 As Int16

        計算回数 = (計算条件.降雨条件.降雨継続時間 * (60 / 計算条件.降雨条件.計算時間間隔)) + 1
        ReDim 仮流入(計算回数)
        ReDim 計算結果.流入量(計算回数)
        Dim cnt As Int16 = 0
        Dim n As Single = 計算条件.降雨強度式.n1 / 計算条件.降雨強度式.n2

        '降雨強度式の計算
        If 計算条件.降雨強度式.短時間降雨 = True Then
            Do Until cnt >= 計算回数
                cnt += 1
                Dim sRf As Single
                仮流入(cnt).RTime = cnt * 計算条件.降雨条件.計算時間間隔
                仮流入(cnt).RHour = 仮流入(cnt).RTime \ 60
                仮流入(cnt).RMine = (仮流入(cnt).RTime / 60 - 仮流入(cnt).RHour) * 60
                ' Only indices 1..計算回数−1 get Ri, R and Qo, and the last index keeps just its
                ' times. Ri is the step's depth scaled by 補正 as an hourly rate, R is that rate per
                ' step, and Qo is Ri × AVG × ΣA / 360.
                If cnt <= (計算回数 - 1) Then
                    ' Cumulative depth to the end of this step: the mean intensity A / (t^n + B),
                    ' with t in minutes in this branch, times the number of elapsed steps.
                    sRf = 計算条件.降雨強度式.A / (仮流入(cnt).RTime ^ n + 計算条件.降雨強度式.B)
                    sRf = sRf * (仮流入(cnt).RTime / 計算条件.降雨条件.計算時間間隔)
                    ' Skipped only when B is 0 on the first step, where A / (0^n + B) would divide
                    ' by zero. On the first step with B nonzero, the term is 0 anyway because its
                    ' factor is 0/Δt.
                    If 計算条件.降雨強度式.B <> 0 Or (仮流入(cnt).RTime - 計算条件.降雨条件.計算時間間隔) > 0 Then
                        ' Removing the previous cumulative depth leaves this step's own depth. For
                        ' example, Δt 10 and RTime 20 give A/(20^n+B)*2 − A/(10^n+B)*1.
                        sRf = sRf - ((計算条件.降雨強度式.A / (((仮流入(cnt).RTime - 計算条件.降雨条件.計算時間間隔) ^ n) + 計算条件.降雨強度式.B)) * ((仮流入(cnt).RTime - 計算条件.降雨条件.計算時間間隔) / 計算条件.降雨条件.計算時間間隔))
                    End If
                    仮流入(cnt).Ri = sRf * 計算条件.降雨強度式.補正
                    仮流入(cnt).R = 仮流入(cnt).Ri / (60 / 計算条件.降雨条件.計算時間間隔)
                    仮流入(cnt).Qo = 0.002777777777777778 * 仮流入(cnt).Ri * 平均流出係数.AVG * 平均流出係数.ΣA
                End If
            Loop
        Else
            Do Until cnt >= 計算回数
                cnt += 1
                Dim sRf As Single
                仮流入(cnt).RTime = cnt * 計算条件.降雨条件.計算時間間隔
                仮流入(cnt).RHour = 仮流入(cnt).RTime \ 60
                仮流入(cnt).RMine = (仮流入(cnt).RTime / 60 - 仮流入(cnt).RHour) * 60
                If cnt <= (計算回数 - 1) Then
                    ' As in the short-duration branch, but times are converted to hours before
                    ' being raised to n.
                    sRf = 計算条件.降雨強度式.A / ((仮流入(cnt).RTime / 60) ^ n + 計算条件.降雨強度式.B)
                    sRf = sRf * (仮流入(cnt).RTime / 計算条件.降雨条件.計算時間間隔)
                    If 計算条件.降雨強度式.B <> 0 Or ((仮流入(cnt).RTime - 計算条件.降雨条件.計算時間間隔) > 0) Then
                        sRf = sRf - ((計算条件.降雨強度式.A / ((((仮流入(cnt).RTime - 計算条件.降雨条件.計算時間間隔) / 60) ^ n) + 計算条件.降雨強度式.B)) * ((仮流入(cnt).RTime - 計算条件.降雨条件.計算時間間隔) / 計算条件.降雨条件.計算時間間隔))
                    End If
                    仮流入(cnt).Ri = sRf * 計算条件.降雨強度式.補正
                    仮流入(cnt).R = 仮流入(cnt).Ri / (60 / 計算条件.降雨条件.計算時間間隔)
                    仮流入(cnt).Qo = 0.002777777777777778 * 仮流入(cnt).Ri * 平均流出係数.AVG * 平均流出係数.ΣA
                End If
            Loop
        End If
        ' Flow is never changed, so the result is always True.
        Call 波形作成(計算条件, 仮流入, 計算回数)
        Return Flow
    End Function

    '2.集水面積計算(呼び出し側ロジックBOXで使うため、呼び出し側へのデータ返却を要する。）
    Public Sub 集水面積合計計算(ByRef 集水table As DataTable)
        Dim cnt As Int32
        cnt = 0
        平均流出係数.ΣA = 0
        ' Rows whose column 1 is DBNull are skipped, and a value that cannot be added is passed
        ' over by the empty Catch.
        While cnt < 集水table.Rows.Count
            Try
                If IsDBNull(集水table.Rows(cnt).Item(1)) = False Then
                    平均流出係数.ΣA = 平均流出係数.ΣA + 集水table.Rows(cnt).Item(1)
                End If
            Catch ex As Exception
            End Try
            cnt += 1
        End While
    End Sub

    '3.平均流出係数計算(呼び出し側ロジックBOXで使うため、呼び出し側へのデータ返却を要する。）
    Public Sub 平均流出係数計算(ByRef 集水table As DataTable)
        '内側の変数(この関数だけで使うもの)
        Dim cnt As Int32
        cnt = 0
        平均流出係数.ΣAf = 0
        While cnt < 集水table.Rows.Count
            Try
                If IsDBNull(集水table.Rows(cnt).Item(1)) = False And IsDBNull(集水table.Rows(cnt).Item(2)) = False Then
                    平均流出係数.ΣAf = 平均流出係数.ΣAf + (集水table.Rows(cnt).Item(1) * 集水table.Rows(cnt).Item(2))
                ElseIf IsDBNull(集水table.Rows(cnt).Item(1)) = False And IsDBNull(集水table.Rows(cnt).Item(2)) = True Then
                    ' A row with an area but no coefficient gets 0 in the grid cell, yet its area
                    ' stays in ΣA and lowers AVG. For example, rows (2, 0.9) and (1, blank) give
                    ' ΣAf 1.8, ΣA 3 and AVG 0.6. Grid rows are matched to table rows by position.
                    Form1.集水面積GrdVw(2, cnt).Value = 0
                ElseIf IsDBNull(集水table.Rows(cnt).Item(1)) = True And IsDBNull(集水table.Rows(cnt).Item(2)) = False Then
                    Form1.集水面積GrdVw(1, cnt).Value = 0
                End If
            Catch ex As Exception
            End Try
            cnt += 1
        End While
        ' With no area the mean is 0, not 0 / 0.
        平均流出係数.AVG = If(平均流出係数.ΣA = 0, 0, 平均流出係数.ΣAf / 平均流出係数.ΣA)
    End Sub

    '4.波形作成(流入量計算モジュール内だけで使うため、呼び出し側へのデータ返却の必要のないもの。ただし仮流入はClass変数で指定できない…）
    Private Sub 波形作成(ByRef 計算条件 As Class1.計算条件, ByRef 仮流入() As Class1.流入量形, ByRef 計算回数 As Int16)
        '内側の変数(この関数だけで使うもの)   
        Dim cnt, cntRvs As Int16
        If 計算条件.降雨条件.前方集中型 = True Then '前方集中型
            cnt = 0
            Do While cnt <= 計算回数
                計算結果.流入量(cnt) = 仮流入(cnt)
                cnt += 1
            Loop
        Else
            '時間だけ先に入れておく
            cnt = 0
            Do While cnt <= 計算回数
                計算結果.流入量(cnt).RTime = 仮流入(cnt).RTime
                計算結果.流入量(cnt).RHour = 仮流入(cnt).RHour
                計算結果.流入量(cnt).RMine = 仮流入(cnt).RMine
                cnt += 1
            Loop
            ' With no pattern flag set, only the times are filled, and the intensities keep the
            ' zeros from the ReDim in 流入量計算.
            If 計算条件.降雨条件.中央集中型 = True Then '中央集中型
                cnt = 0
                ' Centre-loaded: entry 0 goes to the middle and is overwritten by entry 1, then
                ' later entries go alternately one slot right and one slot left. With 計算回数 7,
                ' entries 1..7 land at 3, 4, 2, 5, 1, 6, 0.
                cntRvs = 計算回数 \ 2
                Dim cntFwd As Int16 = cntRvs
                Dim 左右交互フラグ As Boolean = False
                計算結果.流入量(cntRvs).Ri = 仮流入(cnt).Ri
                計算結果.流入量(cntRvs).R = 仮流入(cnt).R
                計算結果.流入量(cntRvs).Qo = 仮流入(cnt).Qo
                cnt += 1
                計算結果.流入量(cntRvs).Ri = 仮流入(cnt).Ri
                計算結果.流入量(cntRvs).R = 仮流入(cnt).R
                計算結果.流入量(cntRvs).Qo = 仮流入(cnt).Qo
                Do While cnt < 計算回数
                    cnt += 1
                    If 左右交互フラグ = True Then
                        cntRvs = cntRvs - 1
                        計算結果.流入量(cntRvs).Ri = 仮流入(cnt).Ri
                        計算結果.流入量(cntRvs).R = 仮流入(cnt).R
                        計算結果.流入量(cntRvs).Qo = 仮流入(cnt).Qo
                        左右交互フラグ = False
                    Else
                        cntFwd = cntFwd + 1
                        計算結果.流入量(cntFwd).Ri = 仮流入(cnt).Ri
                        計算結果.流入量(cntFwd).R = 仮流入(cnt).R
                        計算結果.流入量(cntFwd).Qo = 仮流入(cnt).Qo
                        左右交互フラグ = True
                    End If
                Loop
            ElseIf 計算条件.降雨条件.後方集中型 = True Then ' 後方集中型
                cnt = 0
                ' Back-loaded: entry k goes to index 計算回数 − k, which reverses the whole series.
                cntRvs = 計算回数
                Do While cnt <= 計算回数
                    計算結果.流入量(cntRvs).Ri = 仮流入(cnt).Ri
                    計算結果.流入量(cntRvs).R = 仮流入(cnt).R
                    計算結果.流入量(cntRvs).Qo = 仮流入(cnt).Qo
                    cnt += 1
                    cntRvs = cntRvs - 1
                Loop
            End If
        End If
    End Sub

End Module
