''' <summary>
''' Turns the pond shape table into cumulative storage volumes and writes them back into the table.
''' It then tabulates, level by level, the discharge through one or two orifices plus a spillway,
''' and the volume stored at each level, all into 計算結果. 池容量計算 must succeed first, because 放流特性計算
''' reads the segments it records. At each level, 水位範囲判定 classifies the water height against an
''' orifice and the spillway HWL. 放流量計算 then picks the flow formula for that class, using 円形通水断面計算
''' for circular openings. Form1's 四角錐台RdoBtn switches both volume calculations between the frustum
''' formula and the mean-area formula.
''' </summary>
Module Module3

    ''' <summary>
    ''' 池容量計算
    ''' </summary>
    ''' <param name="池形状table"></param>
    ''' <returns></returns>
    Public Function 池容量計算(ByRef 池形状table As DataTable) As Boolean
        ' Kept across calls and shared by both error messages. When False, the message shows and
        ' the flag is set; when True, the message is skipped and the flag is cleared, so only
        ' every other failing call shows an alert.
        Static 静的Flag As Boolean = False
        '内側の変数(この関数だけで使うもの)
        Dim cnt, icnt, H_Flg As Int32
        Dim H As Single
        Dim AT, AB, Vol, Vts As Double
        Dim 通しフラグ As Boolean
        cnt = 0
        icnt = 0
        H_Flg = 0
        Vts = 0
        ' Room for segments 0..50. A 52nd rising row throws, the empty Catch takes it and False is
        ' returned, which is also the result for an empty table.
        ReDim 計算結果.池容量.容量(50)

        Try
            Do
                ' Column 1 is elevation, column 2 is area, and column 3 receives the cumulative
                ' volume. The first row with either value blank ends the pass as a failure.
                If IsDBNull(池形状table.Rows(cnt).Item(1)) Or IsDBNull(池形状table.Rows(cnt).Item(2)) Then
                    通しフラグ = False
                    Exit Do
                End If

                If cnt = 0 Then
                    池形状table.Rows(0).Item(3) = 0
                    Vts = 0
                Else
                    If 池形状table.Rows(cnt - 1).Item(1) > 池形状table.Rows(cnt).Item(1) Then
                        If 静的Flag = False Then
                            Beep()
                            MessageBox.Show("上部標高が下部標高より低くなっています。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            静的Flag = True
                        Else
                            静的Flag = False
                        End If
                        通しフラグ = False
                        Exit Do
                    ElseIf 池形状table.Rows(cnt).Item(1) > 池形状table.Rows(cnt - 1).Item(1) Then
                        H = 池形状table.Rows(cnt).Item(1) - 池形状table.Rows(cnt - 1).Item(1)
                        AB = 池形状table.Rows(cnt - 1).Item(2)
                        AT = 池形状table.Rows(cnt).Item(2)
                        If Form1.四角錐台RdoBtn.Checked = True Then
                            ' Frustum formula versus mean end area. For example, areas 100 and 400
                            ' over H 2 give (100+400+200)*2/3 ≈ 466.7 here and 250*2 = 500 below.
                            Vol = ((AB + AT + Math.Sqrt(AB * AT)) * H) / 3 '2.0.0.33以降
                        Else
                            Vol = ((AT + AB) / 2) * H '2.0.0.32と前の計算
                        End If
                        Vts = Vts + Vol
                        池形状table.Rows(cnt).Item(3) = Vts
                        H_Flg = 1
                        計算結果.池容量.容量(icnt).idx = icnt + 1
                        計算結果.池容量.容量(icnt).BotmH = 池形状table.Rows(cnt - 1).Item(1)
                        計算結果.池容量.容量(icnt).TopH = 池形状table.Rows(cnt).Item(1)
                        計算結果.池容量.容量(icnt).H = H
                        計算結果.池容量.容量(icnt).BotmA = AB
                        計算結果.池容量.容量(icnt).TopA = AT
                        計算結果.池容量.容量(icnt).Vol = Vts
                        計算結果.池容量.ΣVol = Vts
                        計算結果.池容量.icnt = icnt + 1
                        ' Each rise records one segment: idx is 1-based, Vol and ΣVol hold the
                        ' running total, and icnt is the segment count.
                        icnt = icnt + 1
                    Else
                        ' An equal elevation copies the running volume. H_Flg is 1 after a rise,
                        ' so a rise row plus one equal row pass and a third row at that height
                        ' fails. At the table's start, where H_Flg is 0, a fourth equal row is the
                        ' first to fail.
                        If H_Flg < 2 Then
                            池形状table.Rows(cnt).Item(3) = Vts
                            H_Flg = H_Flg + 1
                        Else
                            If 静的Flag = False Then
                                MsgBox("同一の高さが３段連続しています")
                                静的Flag = True
                            Else
                                静的Flag = False
                            End If
                            通しフラグ = False
                            Exit Do
                        End If
                    End If
                End If
                cnt += 1
            Loop While cnt < 池形状table.Rows.Count
            ' Each Exit Do above leaves cnt on its row, so only a table read to its last row passes.
            通しフラグ = cnt >= 池形状table.Rows.Count
        Catch ex As Exception
        End Try
        Return 通しフラグ
    End Function
    '放流特性計算(呼び出し側ロジックで使うので戻り値が必須。）
    ''' <summary>
    ''' 放流特性計算
    ''' </summary>
    ''' <param name="計算条件"></param>
    ''' <param name="ListCnt"></param>
    ''' <param name="水位上昇Pit"></param>
    ''' <returns></returns>
    Public Function 放流特性計算(ByRef 計算条件 As Class1.計算条件, ByVal ListCnt As Integer, ByVal 水位上昇Pit As Single) As Boolean
        '内側の変数(この関数だけで使うもの) 
        Dim flg As Boolean
        Dim wH As Single
        Dim cnt, mcnt, H_Range1, H_Range2, nKeta As Int32
        wH = 計算条件.オリフィス(0).HL '下段オリフィスの高さ
        ' Number of level steps from the lower orifice's HL to 池形状(ListCnt − 1).H, with 水位上昇Pit
        ' divided by 1000. For example, 10.0 to 12.0 at pitch 10 gives 200, so levels 0..200.
        nKeta = ((計算条件.池形状(ListCnt - 1).H) - wH) / (水位上昇Pit / 1000)
        ReDim 計算結果.放流特性(nKeta)

        cnt = 0
        mcnt = 0
        Dim BtA, TpA, Asb, Hbn As Single
        flg = True
        ' Each segment is treated as a square-section frustum: its sides are √area, and Asb is the
        ' half-side growth per unit height. For example, areas 100 and 400 over H 2 give sides 10
        ' and 20 and Asb 2.5.
        BtA = Math.Sqrt(計算結果.池容量.容量(mcnt).BotmA) '下側面積
        TpA = Math.Sqrt(計算結果.池容量.容量(mcnt).TopA) '上側面積
        Asb = (TpA / 2 - BtA / 2) / 計算結果.池容量.容量(mcnt).H
        Do While cnt <= nKeta

            計算結果.放流特性(cnt).H = 計算条件.オリフィス(0).HL + cnt * (水位上昇Pit / 1000)

            ' Without an upper orifice, H_Range2 stays 0 and 放流量計算 does not read it.
            H_Range1 = 水位範囲判定(計算条件, 計算結果.放流特性(cnt).H, 0) '単孔オリフィスの時は１孔のみの判定
            If 計算条件.UperOriflg = True Then
                H_Range2 = 水位範囲判定(計算条件, 計算結果.放流特性(cnt).H, 1)
            End If

            Call 放流量計算(計算条件, 計算結果.放流特性(cnt).H, H_Range1, H_Range2, 計算結果.放流特性(cnt).BotmOrQo, 計算結果.放流特性(cnt).TopOrQo, 計算結果.放流特性(cnt).KoQo)
            計算結果.放流特性(cnt).Qo = 計算結果.放流特性(cnt).BotmOrQo + 計算結果.放流特性(cnt).TopOrQo + 計算結果.放流特性(cnt).KoQo

            ' Moves to the next segment, at most one per level, once the level passes the current
            ' segment's top. The last level never moves on.
            If 計算結果.放流特性(cnt).H > 計算結果.池容量.容量(mcnt).TopH And cnt < nKeta Then '水位上限を超えたら容量の先頭レコードからカウントする
                mcnt = mcnt + 1
                BtA = Math.Sqrt(計算結果.池容量.容量(mcnt).BotmA) '下側面積
                TpA = Math.Sqrt(計算結果.池容量.容量(mcnt).TopA) '上側面積
                Asb = (TpA / 2 - BtA / 2) / 計算結果.池容量.容量(mcnt).H
            End If
            Hbn = 計算結果.池容量.容量(mcnt).TopH - 計算結果.放流特性(cnt).H '天端標高との差
            Dim A2Hsp As Double
            Dim TopA As Double = 計算結果.池容量.容量(mcnt).TopA

            '水深までの面積を算出し'
            '容量に集約させる'
            計算結果.放流特性(cnt).F = (TpA - Hbn * Asb * 2) ^ 2
            ' F rebuilds the area at this level from the side shrunk by Hbn. With the segment
            ' above (TopA 400, Vol ≈ 466.7) and Hbn 1, the side is 20 − 1*2.5*2 = 15 and F is 225.
            ' The frustum branch then removes 1*(225+400+300)/3 ≈ 308.3, leaving ≈ 158.3.
            A2Hsp = 計算結果.放流特性(cnt).F

            If Form1.四角錐台RdoBtn.Checked = True Then '2.0.0.33以降
                計算結果.放流特性(cnt).Vol = 計算結果.池容量.容量(mcnt).Vol - Hbn * (A2Hsp + TopA + Math.Sqrt(A2Hsp * TopA)) / 3
            Else
                計算結果.放流特性(cnt).Vol = 計算結果.池容量.容量(mcnt).Vol - ((TopA + A2Hsp) / 2) * Hbn '2.0.0.32と前の計算
            End If

            cnt = cnt + 1
        Loop

        ' flg is never changed, so the result is always True.
        Return flg
    End Function


    ''' <summary>
    ''' 水位範囲を判別し対応番号を返す
    ''' </summary>
    ''' <param name="計算条件"></param>
    ''' <param name="水位"></param>
    ''' <param name="OrIdx"></param>
    ''' <returns></returns>
    Public Function 水位範囲判定(ByRef 計算条件 As Class1.計算条件, ByVal 水位 As Double, ByVal OrIdx As Int16) As Int32
        '水位を減じて戻し値を０～４とする

        If 水位 <= 計算条件.オリフィス(OrIdx).HL Then
            水位範囲判定 = Class1.水位範囲Zer 'h1<HLはNGなので判定対象外
        ElseIf 計算条件.オリフィス(OrIdx).Type = Class1.矩形オリフィス Then
            ' Bands are set by height above HL in multiples of DL: up to 1.2·DL is Min, below
            ' 1.8·DL is Mid, from 1.8·DL to HWL is Max, and above HWL is Ovr. A level above HWL
            ' but below HL + 1.8·DL still gets Min or Mid, because those tests come first.
            If 水位 <= 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).DL * 1.2) Then
                水位範囲判定 = Class1.水位範囲Min
            ElseIf 水位 > 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).DL * 1.2) And 水位 < 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).DL * 1.8) Then
                水位範囲判定 = Class1.水位範囲Mid
            ElseIf 水位 >= 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).DL * 1.8) And 水位 <= 計算条件.洪水吐.HWL Then
                水位範囲判定 = Class1.水位範囲Max
            ElseIf 水位 > 計算条件.洪水吐.HWL Then
                水位範囲判定 = Class1.水位範囲Ovr
            End If
        Else '矩形オリフィス以外の時（管渠、円形オリフィス）
            ' Same bands, with the diameter φ in place of DL.
            If 水位 <= 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).φ * 1.2) Then
                水位範囲判定 = Class1.水位範囲Min
            ElseIf 水位 > 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).φ * 1.2) And 水位 < 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).φ * 1.8) Then
                水位範囲判定 = Class1.水位範囲Mid
            ElseIf 水位 >= 計算条件.オリフィス(OrIdx).HL + (計算条件.オリフィス(OrIdx).φ * 1.8) And 水位 <= 計算条件.洪水吐.HWL Then
                水位範囲判定 = Class1.水位範囲Max
            ElseIf 水位 > 計算条件.洪水吐.HWL Then
                水位範囲判定 = Class1.水位範囲Ovr
            End If
        End If
    End Function

    ''' <summary>
    ''' 対応番号ごとに該当する範囲ごとの放流計算
    ''' </summary>
    ''' <param name="BotmOrQo"></param>
    ''' <param name="TopOrQo"></param>
    Public Sub 放流量計算(ByRef 計算条件 As Class1.計算条件, ByVal 水位 As Double, ByVal 水位範囲1 As Int32, ByVal 水位範囲2 As Int32, ByRef BotmOrQo As Single, ByRef TopOrQo As Single, ByRef KoQo As Single)

        ' Twice the gravitational constant, i.e. the 2g under the square roots.
        Const g As Single = Class1.重力加速度 * 2 '9.8*2=19.6
        Dim BotmOr_HL, BotmOr_BL, BotmOr_DL, BotmOr_C1, BotmOr_C2, BotmOr_Φ, KoA As Single
        ' The BotmOr_ locals hold orifice 0 here and are reloaded for orifice 1 below. BL and DL
        ' are read only for rectangular openings, and Φ only for the others.
        BotmOr_HL = 計算条件.オリフィス(0).HL
        If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
            BotmOr_BL = 計算条件.オリフィス(0).BL
            BotmOr_DL = 計算条件.オリフィス(0).DL
        Else
            BotmOr_Φ = 計算条件.オリフィス(0).φ
        End If

        BotmOr_C1 = 計算条件.オリフィス(0).C1
        BotmOr_C2 = 計算条件.オリフィス(0).C2

        KoA = 計算条件.洪水吐.B
        Dim KouC3 As Single = 計算条件.洪水吐.C3

        Select Case 水位範囲1
            Case Class1.水位範囲Zer 'h<=h1の時
                BotmOrQo = 0
                KoQo = 0
            Case Class1.水位範囲Min 'h1<h<=h1+0.2dl
                If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                    ' Weir-type flow for a partly filled opening: C2 × width × depth^1.5.
                    BotmOrQo = BotmOr_C2 * BotmOr_BL * ((水位 - BotmOr_HL) ^ 1.5)
                Else ' 円形の時
                    Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, 水位)
                    ' Depth^1.5 / depth reduces to √depth, so this is C2 × wetted area × √depth.
                    ' The band guarantees depth > 0.
                    BotmOrQo = BotmOr_C2 * bA * (((水位 - BotmOr_HL) ^ 1.5) / (水位 - BotmOr_HL))
                End If
                KoQo = 0
            Case Class1.水位範囲Mid 'h1+0.2dl<h<h1+0.8dl
                Dim h1, f1, h2, f2, FLine As Double
                If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                    h1 = BotmOr_HL + BotmOr_DL * 1.2
                    f1 = BotmOr_C2 * BotmOr_BL * ((h1 - BotmOr_HL) ^ 1.5)
                    h2 = BotmOr_HL + BotmOr_DL * 1.8
                    f2 = BotmOr_C1 * BotmOr_DL * BotmOr_BL * Math.Sqrt(g * ((h2 - BotmOr_HL) - BotmOr_DL / 2))
                Else '円形オリフィス、または管渠のとき
                    h1 = BotmOr_HL + BotmOr_Φ * 1.2
                    Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, h1)
                    f1 = BotmOr_C2 * bA * (((h1 - BotmOr_HL) ^ 1.5) / (h1 - BotmOr_HL))
                    h2 = BotmOr_HL + BotmOr_Φ * 1.8
                    bA = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, h2)
                    f2 = BotmOr_C1 * bA * Math.Sqrt(g * ((h2 - BotmOr_HL) - BotmOr_Φ / 2))
                End If

                ' The Mid band is a straight line from the Min formula at h1 = HL + 1.2·D to the
                ' Max formula at h2 = HL + 1.8·D, so flow has no jump at either edge. For example,
                ' f1 2 and f2 5 over h1 10.6 and h2 10.9 give 3.5 at 10.75.
                FLine = (f2 - f1) / (h2 - h1)
                BotmOrQo = f1 + (水位 - h1) * FLine
                KoQo = 0
            Case Class1.水位範囲Max 'h1 + 0.8dl <= h <= Hwl
                If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                    ' Orifice flow with the head measured to the opening's mid-height: C1 × area ×
                    ' √(2g(h − HL − D/2)).
                    BotmOrQo = BotmOr_C1 * BotmOr_DL * BotmOr_BL * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_DL / 2))
                Else ' 円形オリフィスの時
                    Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, 水位)
                    BotmOrQo = BotmOr_C1 * bA * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_Φ / 2))
                End If

                KoQo = 0
            Case Class1.水位範囲Ovr '洪水吐き越流部での計算(下部)
                If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                    BotmOrQo = BotmOr_C1 * BotmOr_DL * BotmOr_BL * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_DL / 2))
                Else ' 円形オリフィスの時
                    Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, 水位)
                    BotmOrQo = BotmOr_C1 * bA * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_Φ / 2))
                End If

                ' The spillway adds C3 × B × (h − HWL)^1.5. It is set only from the lower
                ' orifice's band.
                KoQo = KouC3 * KoA * ((水位 - 計算条件.洪水吐.HWL) ^ 1.5)
        End Select

        ' The upper orifice repeats the same bands without a spillway term. When UperOriflg is
        ' False, TopOrQo is not assigned and keeps its prior value.
        If 計算条件.UperOriflg = True Then
            BotmOr_HL = 計算条件.オリフィス(1).HL
            If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                BotmOr_BL = 計算条件.オリフィス(1).BL
                BotmOr_DL = 計算条件.オリフィス(1).DL
            Else
                BotmOr_Φ = 計算条件.オリフィス(1).φ
            End If

            BotmOr_C1 = 計算条件.オリフィス(1).C1
            BotmOr_C2 = 計算条件.オリフィス(1).C2

            Select Case 水位範囲2
                Case Class1.水位範囲Zer
                    TopOrQo = 0
                Case Class1.水位範囲Min '矩形の時

                    If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                        TopOrQo = BotmOr_C2 * BotmOr_BL * ((水位 - BotmOr_HL) ^ 1.5)
                    Else '円形の時
                        Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, 水位)
                        TopOrQo = BotmOr_C2 * bA * (((水位 - BotmOr_HL) ^ 1.5) / (水位 - BotmOr_HL))
                    End If
                Case Class1.水位範囲Mid
                    Dim h1, f1, h2, f2, FLine As Double
                    If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                        h1 = BotmOr_HL + BotmOr_DL * 1.2
                        f1 = BotmOr_C2 * BotmOr_BL * ((h1 - BotmOr_HL) ^ 1.5)
                        h2 = BotmOr_HL + BotmOr_DL * 1.8
                        f2 = BotmOr_C1 * BotmOr_DL * BotmOr_BL * Math.Sqrt(g * ((h2 - BotmOr_HL) - BotmOr_DL / 2))
                    Else '円形オリフィス、または管渠のとき
                        h1 = BotmOr_HL + BotmOr_Φ * 1.2
                        Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, h1)
                        f1 = BotmOr_C2 * bA * (((h1 - BotmOr_HL) ^ 1.5) / (h1 - BotmOr_HL))
                        h2 = BotmOr_HL + BotmOr_Φ * 1.8
                        bA = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, h2)
                        f2 = BotmOr_C1 * bA * Math.Sqrt(g * ((h2 - BotmOr_HL) - BotmOr_Φ / 2))
                    End If

                    FLine = (f2 - f1) / (h2 - h1)
                    TopOrQo = f1 + (水位 - h1) * FLine
                Case Class1.水位範囲Max
                    If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                        TopOrQo = BotmOr_C1 * BotmOr_DL * BotmOr_BL * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_DL / 2))
                    Else ' 円形オリフィスの時
                        Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, 水位)
                        TopOrQo = BotmOr_C1 * bA * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_Φ / 2))
                    End If

                Case Class1.水位範囲Ovr '洪水吐き越流部
                    If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                        TopOrQo = BotmOr_C1 * BotmOr_DL * BotmOr_BL * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_DL / 2))
                    Else ' 円形オリフィスの時
                        Dim bA As Single = 円形通水断面計算(BotmOr_HL, BotmOr_Φ, 水位)
                        TopOrQo = BotmOr_C1 * bA * Math.Sqrt(g * (水位 - BotmOr_HL - BotmOr_Φ / 2))
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' 円形の通過断面積を求めるために面積を求める
    ''' </summary>
    ''' <param name="HL">下段オリフィス標高</param>
    ''' <param name="φ">オリフィス口径</param>
    ''' <param name="水位"></param>
    ''' <returns>オリフィス通過断面積</returns>
    Private Function 円形通水断面計算(ByRef HL As Single, ByRef φ As Single, ByRef 水位 As Double) As Single

        Dim AB As Single
        Dim 半径 As Single
        Dim マリ高 As Single
        Dim マリ高1 As Single
        Dim 弦長 As Single
        Dim 角度r As Single
        Dim AB2 As Single
        Dim PI As Double
        Dim 角度s As Double

        PI = System.Math.Atan(1) * 4


        半径 = φ / 2 'オリフィス口径の半分(半径でないと周率を求められない)
        マリ高 = 水位 - HL '0点調整
        ' Wetted area for depth d = 水位 − HL. Callers pass only levels above HL.
        Select Case マリ高
            Case Is < 半径
                マリ高1 = 半径 - マリ高
                角度s = System.Math.Asin(マリ高1 / 半径) '→弧度法で求められるので変換
                角度r = PI - (角度s * 2)
                弦長 = (マリ高1 / System.Math.Tan(角度s)) * 2 '通常の2分の1の変わりないと面積オーバー
                ' Below the centre, m = r − d is the chord's distance from the centre, and the
                ' segment angle is π − 2·asin(m/r). The area is that sector less the triangle
                ' under the chord. For example, φ 0.6 and d 0.15 give angle 2π/3, sector ≈ 0.0942,
                ' chord ≈ 0.520, triangle ≈ 0.039 and area ≈ 0.055.
                AB2 = ((半径 ^ 2) * PI * 角度r) / (2 * PI)
                AB = AB2 - ((弦長 * マリ高1) / 2)
            Case 半径
                AB = (半径 ^ 2) * PI / 2
            Case Is < φ
                マリ高1 = マリ高 - 半径
                角度s = System.Math.Asin(マリ高1 / 半径) '→弧度法で求められるので変換
                角度r = PI - (角度s * 2)
                弦長 = (マリ高1 / System.Math.Tan(角度s)) * 2 '通常の2分の1の変わりないと面積オーバー
                ' Above the centre, the same sector-minus-triangle gives the dry part above the
                ' water, and the full circle less that part is the wetted area.
                AB2 = ((半径 ^ 2) * PI * 角度r) / (2 * PI) - ((弦長 * マリ高1) / 2)
                AB = (半径 ^ 2) * PI - AB2
            ' Up to 1.2·φ, the full area is scaled by d/φ, reaching 1.2 times the circle at 1.2·φ.
            ' Deeper levels use the plain full area.
            Case Is <= CType(φ * 1.2#, Single)
                AB = (半径 ^ 2) * PI * (マリ高 / φ)
            Case Else
                AB = (半径 ^ 2) * PI

        End Select
        Return AB
    End Function

End Module
