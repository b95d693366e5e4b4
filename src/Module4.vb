' Steps a detention-pond water balance through time. For each calculation interval it averages
' inflow and outflow over the interval and searches for the water level whose outflow gives a
' storage consistent with that level. It then writes time, flows, level, area and volume into the
' 計算結果.貯留量 rows. Outflow at a trial level comes from 水位範囲判定 and 放流量計算, and the level for a storage
' comes from 貯水位計算, which reads the layered capacity table in 計算結果.池容量. That table and the inflow
' rows in 計算結果.流入量 must therefore be filled before 貯留量計算 runs; it returns False when storage
' exceeds capacity.
Option Strict Off
Option Explicit On

Module Module4
    Public Function 貯留量計算(ByRef 計算条件 As Class1.計算条件, ByVal 水位ピッチ As Single, ByVal 許容誤差 As Single) As Boolean

        '********************************************************
        '
        '   降雨継続時間内の貯留量
        '
        '********************************************************

        Dim idx1, idx2, j, m As Integer
        Dim BottQo, TopQo As Single
        Dim KoQo, InPrevQ, InQ, OutpreQ, Qoutput As Single
        Dim MaxInQ, MaxVol As Single
        Dim CalcLimit As Integer
        Dim Fs As Double
        Dim Hpre, Hnext As Double
        Dim Hpre2 As Double
        Dim Vpre As Double
        Dim HDif As Double
        Dim Hhaba As Double
        Dim Hhaba_back As Boolean
        Dim Hcriteria As Boolean
        Dim LoopOut As Boolean
        Dim RainIdx As Integer
        Dim Inc As Integer

        ' RTime is kept in minutes (RHour is RTime \ 60), so the rain duration is scaled by 60 to
        ' compare with it. Inc scales the interval by 60 and is the time factor multiplied with
        ' flows in the volume balance.
        RainIdx = 計算条件.降雨条件.降雨継続時間 * 60
        ' Number of steps up to the cut-off time plus the initial row; e.g. cut-off 24 and
        ' interval 5 give 24 * 12 + 1 = 289.
        CalcLimit = 計算条件.降雨条件.計算打切時間 * (60 / 計算条件.降雨条件.計算時間間隔) + 1
        Inc = 計算条件.降雨条件.計算時間間隔 * 60
        貯留量計算 = True

        ' ReDim without Preserve discards earlier rows, so every run starts from default rows
        ' indexed 0 to CalcLimit.
        ReDim 計算結果.貯留量(CalcLimit)

        '初期条件

        j = 0

        計算結果.貯留量(j).RTime = 計算結果.流入量(j).RTime
        計算結果.貯留量(j).RHour = 計算結果.流入量(j).RHour
        計算結果.貯留量(j).RMine = 計算結果.流入量(j).RMine

        計算結果.貯留量(j).QIn = 計算結果.流入量(j).Qo
        計算結果.貯留量(j).BotmOrQo = 0
        計算結果.貯留量(j).TopOrQo = 0
        計算結果.貯留量(j).KoQo = 0
        計算結果.貯留量(j).Qo = 0
        計算結果.貯留量(j).H = 計算条件.オリフィス(0).HL
        計算結果.貯留量(j).F = 計算条件.池形状(0).A
        計算結果.貯留量(j).Vol = 0

        ' Both terms are 0 here, so any positive inflow later becomes the peak; MaxVol likewise
        ' starts from the empty pond.
        MaxInQ = 計算結果.貯留量(j).BotmOrQo + 計算結果.貯留量(j).TopOrQo
        MaxVol = 計算結果.貯留量(j).Vol

        For j = 0 To CalcLimit - 1

            ' Inflow is taken only while the step's start time lies within the rain duration;
            ' afterwards the pond only drains. 流入量 must have a row j + 1 for those steps.
            If 計算結果.貯留量(j).RTime <= RainIdx Then
                InPrevQ = 計算結果.流入量(j).Qo
                InQ = 計算結果.流入量(j + 1).Qo
            Else
                InPrevQ = 0
                InQ = 0
            End If

            ' The trial level starts at the previous step's level, and the first search step HDif
            ' is the pitch divided by 1000, as the tolerance is.
            OutpreQ = 計算結果.貯留量(j).Qo
            Hpre = 計算結果.貯留量(j).H
            HDif = 水位ピッチ / 1000
            LoopOut = False
            Hcriteria = False
            Hhaba_back = False

            Do

                ' Outflow is evaluated at the trial level Hpre, the end-of-step level being
                ' sought; TopQo is added only when an upper orifice exists.
                If 計算条件.UperOriflg = False Then
                    '上部オリフィスがない場合（一段オリフィス）
                    idx1 = 水位範囲判定(計算条件, Hpre, 0)
                    放流量計算(計算条件, Hpre, idx1, idx2, BottQo, TopQo, KoQo)
                    Qoutput = BottQo + KoQo
                Else
                    idx1 = 水位範囲判定(計算条件, Hpre, 0)
                    idx2 = 水位範囲判定(計算条件, Hpre, 1)
                    放流量計算(計算条件, Hpre, idx1, idx2, BottQo, TopQo, KoQo)
                    Qoutput = BottQo + TopQo + KoQo
                End If

                ' Trapezoidal balance: previous volume plus mean inflow minus mean outflow, times
                ' Inc; e.g. inflows 2 and 4, outflows 1 and 3, Inc 300 give Vol + (3 - 2) * 300 =
                ' Vol + 300.
                Vpre = 計算結果.貯留量(j).Vol + ((InQ + InPrevQ) / 2 - (Qoutput + OutpreQ) / 2) * Inc

                If Vpre < 0 Then
                    Vpre = 0.0#
                End If

                ' A trial storage above pond capacity ends the whole run, reporting the time at
                ' the end of the step.
                If 貯水位計算(計算条件, Vpre, Hnext, Fs) = False Then

                    MsgBox(計算結果.流入量(j + 1).RHour _
                           & " 時 " & 計算結果.流入量(j + 1).RMine _
                           & " 分 貯水量が調整池容量を超えました。" & vbCrLf _
                           & "現在貯留量 = " & Vpre _
                           )

                    貯留量計算 = False
                    Exit Function
                End If

                '許容誤差を超えた場合、再計算
                If Math.Abs(Hpre - Hnext) <= 許容誤差 / 1000 Then Exit Do
                ' Once the mismatch is smaller than the step, the step shrinks tenfold so the next
                ' move cannot overshoot by much.
                If Math.Abs(Hpre - Hnext) < HDif Then
                    HDif /= 10
                End If
                ' Tested after the tolerance check, so the interpolated level set on the previous
                ' pass is evaluated once before leaving.
                If LoopOut = True Then Exit Do
                ' Trial too high: unless an upward move just bracketed the root, the gap and guess
                ' are saved in Hhaba and Hpre2 and the level steps down by HDif, repeating each
                ' pass until the sign flips.
                If Hpre > Hnext Then
                    ' The previous move was upward from Hpre2, so the root lies between Hpre2 and
                    ' Hpre2 + HDif; the search restarts from Hpre2 with a tenth of the step.
                    If Hcriteria = True Then
                        If Hpre2 + HDif / 10 <> Hpre2 Then
                            HDif /= 10
                            Hpre = Hpre2 + HDif
                            Hcriteria = False
                        Else
                            ' Once a tenth of the step no longer moves the level, as where the
                            ' outflow jumps and no level meets the tolerance, interpolates
                            ' between the bracketing guesses by their gaps, then allows one more
                            ' evaluation before leaving.
                            Hpre = Hpre2 + HDif * (Hhaba / (Hhaba + Math.Abs(Hpre - Hnext)))
                            LoopOut = True
                        End If

                    Else
                        Hhaba = Math.Abs(Hpre - Hnext)
                        Hpre2 = Hpre
                        Hpre -= HDif
                        Hhaba_back = True
                    End If

                Else
                    ' Mirror case: the previous downward move bracketed the root between Hpre2 -
                    ' HDif and Hpre2.
                    If Hhaba_back = True Then
                        If Hpre2 - HDif / 10 <> Hpre2 Then
                            HDif /= 10
                            Hpre = Hpre2 - HDif
                            Hhaba_back = False
                        Else
                            Hpre = Hpre2 - HDif * (Hhaba / (Hhaba + Math.Abs(Hpre - Hnext)))
                            LoopOut = True
                        End If
                    Else
                        ' Trial too low: save the gap and guess, then step up by HDif.
                        Hhaba = Math.Abs(Hpre - Hnext)
                        Hpre2 = Hpre
                        Hpre += HDif
                        Hcriteria = True
                    End If

                End If

            Loop

            If Vpre < 0 Then
                Hnext = 計算条件.オリフィス(0).HL
                Fs = 計算条件.池形状(0).A
                Vpre = 0
            End If
            計算結果.貯留量(j + 1).RTime = (j + 1) * 計算条件.降雨条件.計算時間間隔
            計算結果.貯留量(j + 1).RHour = 計算結果.貯留量(j + 1).RTime \ 60
            計算結果.貯留量(j + 1).RMine = _
            (計算結果.貯留量(j + 1).RTime / 60 - 計算結果.貯留量(j + 1).RHour) * 60

            計算結果.貯留量(j + 1).QIn = InQ
            計算結果.貯留量(j + 1).BotmOrQo = BottQo
            ' Without an upper orifice, TopOrQo keeps the default value the ReDim gave it.
            If 計算条件.UperOriflg = True Then
                計算結果.貯留量(j + 1).TopOrQo = TopQo
            End If
            計算結果.貯留量(j + 1).KoQo = KoQo
            計算結果.貯留量(j + 1).Qo = Qoutput
            計算結果.貯留量(j + 1).H = Hnext
            計算結果.貯留量(j + 1).F = Fs
            計算結果.貯留量(j + 1).Vol = Vpre

            ' Strict comparisons keep the first step that reaches each peak; QoutMaxidx records
            ' the step of peak storage.
            If 計算結果.貯留量(j + 1).QIn > MaxInQ Then
                MaxInQ = 計算結果.貯留量(j + 1).QIn
                計算結果.MaxIdx.QinMaxidx = j + 1
            End If
            If 計算結果.貯留量(j + 1).Vol > MaxVol Then
                MaxVol = 計算結果.貯留量(j + 1).Vol
                計算結果.MaxIdx.QoutMaxidx = j + 1
            End If

            ' After the rain ends and the pond has emptied, the time loop stops. j is advanced
            ' past the row just written so the fill loop starts after it. If the For runs to its
            ' end, j equals CalcLimit and the fill loop does nothing.
            If RainIdx < 計算結果.貯留量(j + 1).RTime And 計算結果.貯留量(j + 1).Vol <= 0 Then
                j += 1
                Exit For
            End If

        Next j

        ' Remaining rows get only times, the bottom orifice level and the base area; flows and
        ' volume keep their defaults.
        For m = j To CalcLimit - 1
            計算結果.貯留量(m + 1).RTime = (m + 1) * 計算条件.降雨条件.計算時間間隔
            計算結果.貯留量(m + 1).RHour = 計算結果.貯留量(m + 1).RTime \ 60
            計算結果.貯留量(m + 1).RMine = _
            (計算結果.貯留量(m + 1).RTime / 60 - 計算結果.貯留量(m + 1).RHour) * 60

            計算結果.貯留量(m + 1).H = 計算条件.オリフィス(0).HL
            計算結果.貯留量(m + 1).F = 計算条件.池形状(0).A

        Next m

    End Function

    ''' <summary>
    ''' Finds the level and surface area for a storage volume by locating the capacity layer that
    ''' holds it and inverting that layer's volume formula.
    ''' </summary>
    Private Function 貯水位計算(ByRef 計算条件 As Class1.計算条件, ByVal 貯留量 As Double, _
                                    ByRef 貯水位 As Double, _
                                    ByRef 湛水面積 As Double) As Boolean

        '********************************************************
        '
        '   貯留量から貯水位を求める
        '
        '********************************************************

        Dim j As Integer = 0
        Dim cntVol As Double

        貯水位計算 = True

        ' A volume above total capacity returns False, with level and area set to -1.
        If 貯留量 > 計算結果.池容量.ΣVol Then

            貯水位計算 = False
            貯水位 = -1
            湛水面積 = -1
        Else

            cntVol = 0

            ' Stops at the first layer whose cumulative volume reaches the storage; cntVol is then
            ' the cumulative volume below that layer, 0 for the first layer.
            For j = 0 To 計算結果.池容量.icnt - 1

                If 貯留量 <= 計算結果.池容量.容量(j).Vol Then
                    'j番目までの容量が貯留量以上になった時、ループを抜ける
                    Exit For
                End If

                cntVol = 計算結果.池容量.容量(j).Vol

            Next j

            Dim TopA As Double = 計算結果.池容量.容量(j).TopA
            Dim BotmA As Double = 計算結果.池容量.容量(j).BotmA
            Dim sqrtTopA As Single = Math.Sqrt(TopA)
            Dim sqrtBotmA As Single = Math.Sqrt(BotmA)
            Dim tmpH As Single = 計算結果.池容量.容量(j).H
            Dim tmpgradient, tmpX1, tmpX2, HX As Single
            Dim tmpVolb, tmpVolsb, tmpVol, rtimesVol As Double

            ' Layers with unequal areas are treated as square frustums whose sides are the square
            ' roots of the areas. Their walls are extended to a pyramid apex, since pyramid volume
            ' grows with the cube of height from the apex.
            If TopA <> BotmA Then

                ' Example: TopA 16, BotmA 4, H 1 give gradient (2 - 1) / 1 = 1, X1 = 2 and X2 = 1;
                ' full pyramid 16 * 2 / 3 = 10.667, tip pyramid 4 * 1 / 3 = 1.333.
                tmpgradient = (sqrtTopA / 2 - sqrtBotmA / 2) / tmpH '上面積と底面積、傾斜
                tmpX1 = sqrtTopA / 2 / tmpgradient    '上面積と傾斜 x座標
                tmpX2 = tmpX1 - tmpH                  '底面積と傾斜 x座標

                tmpVolb = TopA * tmpX1 / 3
                tmpVolsb = BotmA * tmpX2 / 3
                '↑各エリア底面積・上面積からの四角錐の式V=Sh/3が成り立つ
                tmpVol = 貯留量 - cntVol + tmpVolsb

            Else

                ' Equal areas form a prism, so the level rises linearly with the layer's volume
                ' fraction and the area stays BotmA.
                tmpVolb = BotmA * tmpH
                tmpVol = 貯留量 - cntVol

            End If

            If TopA <> BotmA Then

                rtimesVol = tmpVol / tmpVolb
                ' With the example layer full, tmpVol = 9.333 + 1.333 = 10.667 and the ratio is 1,
                ' so HX = 2. The level is BotmH + 2 - 1 and the area is (2 * 2 * 1) ^ 2 = 16, the
                ' top area.
                HX = tmpX1 * rtimesVol ^ (1 / 3)

                貯水位 = 計算結果.池容量.容量(j).BotmH + HX - tmpX2

            Else

                rtimesVol = tmpVol / tmpVolb

                貯水位 = 計算結果.池容量.容量(j).BotmH + 計算結果.池容量.容量(j).H * rtimesVol

            End If
            If TopA <> BotmA Then

                湛水面積 = ((HX * tmpgradient * 2) ^ 2)

            Else

                湛水面積 = 計算結果.池容量.容量(j).BotmA

            End If
        End If

    End Function

End Module
