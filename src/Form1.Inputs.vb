' Checks and reacts to the form's input controls. Text boxes for orifice size, allowed discharge
' and spillway accept only text that IsNumeric passes and blank out anything else. Numeric up-down
' controls set an ErrorProvider message on themselves when their value reaches either end of their
' range and remove it otherwise. Check boxes and combo boxes show, hide, enable, clear or preset
' the fields of the rainfall-intensity formula and of the upper and lower orifices, with
' Filereadflg deciding whether the formula exponents are kept. The 四角錐台 radio button reruns 池容量計算
' on 池形状Table.
Partial Public Class Form1
    Inherits Form

#Region "オリフィス制御"

    ''上オリフィス幅,高さ,直径の入力受付
    Private Sub 上オリフィス幅TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 上オリフィス幅TxtBox.TextChanged
        ' Any entry that is not numeric wipes the whole box, not just the last keystroke. Clearing
        ' raises TextChanged once more; the empty text fails IsNumeric again, and since the text
        ' no longer changes the cycle stops there. "" is written, not Nothing: Mono raises TextChanged
        ' for Nothing even on an empty box, which would never stop.
        If Not IsNumeric(上オリフィス幅TxtBox.Text) Then
            上オリフィス幅TxtBox.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same wipe-on-non-numeric rule as the width box; text that IsNumeric accepts, such as "1.5",
    ''' stays exactly as typed.
    ''' </summary>
    Private Sub 上オリフィス高TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 上オリフィス高TxtBox.TextChanged
        If Not IsNumeric(上オリフィス高TxtBox.Text) Then
            上オリフィス高TxtBox.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' The diameter box is also blanked from outside, by unchecking 上オリフィスChkBox and by picking the
    ''' rectangular shape, and each of those writes comes back through this handler as an empty,
    ''' non-numeric text.
    ''' </summary>
    Private Sub 上オリフィス径TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 上オリフィス径TxtBox.TextChanged
        If Not IsNumeric(上オリフィス径TxtBox.Text) Then
            上オリフィス径TxtBox.Text = ""
        End If
    End Sub

    ''許容放流量
    Private Sub 許容放流量TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 許容放流TxtBox.TextChanged
        ' Allowed discharge follows the same rule, so an empty box is the only state a bad entry
        ' can leave behind.
        If Not IsNumeric(許容放流TxtBox.Text) Then
            許容放流TxtBox.Text = ""
        End If
    End Sub

    ''洪水吐敷高,幅
    Private Sub 洪水吐敷高HWLTxtBox_TextChanged(sender As Object, e As EventArgs) Handles 洪水吐敷高HWLTxtBox.TextChanged
        ' Spillway crest height keeps whatever numeric text was typed; no range check is made
        ' here.
        If Not IsNumeric(洪水吐敷高HWLTxtBox.Text) Then
            洪水吐敷高HWLTxtBox.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Spillway width uses the same all-or-nothing clearing as the other boxes in this region.
    ''' </summary>
    Private Sub 洪水吐幅BTxtBox_TextChanged(sender As Object, e As EventArgs) Handles 洪水吐幅BTxtBox.TextChanged
        If Not IsNumeric(洪水吐幅BTxtBox.Text) Then
            洪水吐幅BTxtBox.Text = ""
        End If
    End Sub
#End Region

#Region "定数の条件"


    'ErrMessageに取得したエラーメッセージを代入

    ''降雨強度
    Private Sub 降雨強度補正NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 降雨強度補正NumBtn.ValueChanged

        ' Both comparisons are inclusive, so a value sitting exactly on the control's Minimum or
        ' Maximum is flagged too. The limits in the message are Class1's constants and are not read
        ' from the control, so keep them in step with the designer ranges.
        If 降雨強度補正NumBtn.Value <= 降雨強度補正NumBtn.Minimum Or _
           降雨強度補正NumBtn.Value >= 降雨強度補正NumBtn.Maximum Then

            ' "0.00" always prints two decimals, so a limit of 1 reads "1.00"; the other range
            ' messages use CStr, which drops trailing zeros.
            Dim Min As String = Format(Class1.降雨強度補正Min, "0.00")
            Dim Max As String = Format(Class1.降雨強度補正Max, "0.00")

            Dim ErrMessage As String = "降雨強度式の補正は" & Min & "～" & Max & "以下でお願いします。"
            エラーPro.SetError(降雨強度補正NumBtn, ErrMessage)

        Else
            エラーPro.SetError(降雨強度補正NumBtn, Nothing)
        End If
    End Sub

    ''降雨継続時間
    Private Sub 降雨継続時間NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 降雨継続時間NumBtn.ValueChanged

        ' ErrorProvider keeps one message per control, and SetError with Nothing removes the icon,
        ' so moving back inside the range clears the warning.
        If 降雨継続時間NumBtn.Value <= 降雨継続時間NumBtn.Minimum Or _
           降雨継続時間NumBtn.Value >= 降雨継続時間NumBtn.Maximum Then

            ' The limits are whole numbers with 時間 appended; CStr of 24 gives "24時間".
            Dim Min As String = CStr(Class1.降雨継続時間Min) & "時間"
            Dim Max As String = CStr(Class1.降雨継続時間Max) & "時間"

            Dim ErrMessage As String = "降雨継続時間は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(降雨継続時間NumBtn, ErrMessage)

        Else
            エラーPro.SetError(降雨継続時間NumBtn, Nothing)
        End If
    End Sub

    ''計算時間間隔
    Private Sub 計算時間間隔NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 計算時間間隔NumBtn.ValueChanged

        ' The interval limits are shown in minutes (分), while duration and cutoff are shown in
        ' hours.
        If 計算時間間隔NumBtn.Value <= 計算時間間隔NumBtn.Minimum Or _
           計算時間間隔NumBtn.Value >= 計算時間間隔NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.計算時間間隔Min) & "分"
            Dim Max As String = CStr(Class1.計算時間間隔Max) & "分"

            Dim ErrMessage As String = "計算時間間隔は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(計算時間間隔NumBtn, ErrMessage)

        Else
            エラーPro.SetError(計算時間間隔NumBtn, Nothing)
        End If
    End Sub

    ''計算打切時間
    Private Sub 計算打切時間NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 計算打切時間NumBtn.ValueChanged

        ' Same inclusive check; a value equal to the control's Maximum is flagged even though the
        ' control allows it.
        If 計算打切時間NumBtn.Value <= 計算打切時間NumBtn.Minimum Or _
           計算打切時間NumBtn.Value >= 計算打切時間NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.計算打切時間Min) & "時間"
            Dim Max As String = CStr(Class1.計算打切時間Max) & "時間"

            Dim ErrMessage As String = "計算打切り時間は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(計算打切時間NumBtn, ErrMessage)

        Else
            エラーPro.SetError(計算打切時間NumBtn, Nothing)
        End If
    End Sub


    ''下流量係数の設定

    Private Sub 下流量係数C1NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 下流量係数C1NumBtn.ValueChanged

        ' Only the control range decides when the error shows; Class1's constants only supply the
        ' numbers in the text.
        If 下流量係数C1NumBtn.Value <= 下流量係数C1NumBtn.Minimum Or _
           下流量係数C1NumBtn.Value >= 下流量係数C1NumBtn.Maximum Then

            ' CStr follows the current culture, so the decimal separator in the message can differ
            ' by locale; 0.6 prints as "0.6".
            Dim Min As String = CStr(Class1.流量係数C1min)
            Dim Max As String = CStr(Class1.流量係数C1Max)

            Dim ErrMessage As String = "流量係数Ｃ１は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(下流量係数C1NumBtn, ErrMessage)

        Else
            エラーPro.SetError(下流量係数C1NumBtn, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The lower and upper C2 controls quote the same Class1.流量係数C2min and Max, so both messages
    ''' show one range whatever limits each control has.
    ''' </summary>
    Private Sub 下流量係数C2NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 下流量係数C2NumBtn.ValueChanged

        If 下流量係数C2NumBtn.Value <= 下流量係数C2NumBtn.Minimum Or _
           下流量係数C2NumBtn.Value >= 下流量係数C2NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.流量係数C2min)
            Dim Max As String = CStr(Class1.流量係数C2Max)

            Dim ErrMessage As String = "流量係数Ｃ２は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(下流量係数C2NumBtn, ErrMessage)

        Else
            エラーPro.SetError(下流量係数C2NumBtn, Nothing)
        End If
    End Sub

    ''上流量係数の設定
    Private Sub 上流量係数C1NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 上流量係数C1NumBtn.ValueChanged

        ' Upper C1 reuses the lower C1 constants and message, so only the control that receives
        ' the error differs.
        If 上流量係数C1NumBtn.Value <= 上流量係数C1NumBtn.Minimum Or _
           上流量係数C1NumBtn.Value >= 上流量係数C1NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.流量係数C1min)
            Dim Max As String = CStr(Class1.流量係数C1Max)

            Dim ErrMessage As String = "流量係数Ｃ１は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(上流量係数C1NumBtn, ErrMessage)

        Else
            エラーPro.SetError(上流量係数C1NumBtn, Nothing)
        End If
    End Sub

    Private Sub 上流量係数C2NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 上流量係数C2NumBtn.ValueChanged

        If 上流量係数C2NumBtn.Value <= 上流量係数C2NumBtn.Minimum Or _
           上流量係数C2NumBtn.Value >= 上流量係数C2NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.流量係数C2min)
            Dim Max As String = CStr(Class1.流量係数C2Max)

            Dim ErrMessage As String = "流量係数Ｃ２は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(上流量係数C2NumBtn, ErrMessage)

        Else
            エラーPro.SetError(上流量係数C2NumBtn, Nothing)
        End If
    End Sub

    ''流量係数３の設定

    Private Sub 流量係数C3NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 流量係数C3NumBtn.ValueChanged

        ' C3 has a single control and its own pair of Class1 limits.
        If 流量係数C3NumBtn.Value <= 流量係数C3NumBtn.Minimum Or _
           流量係数C3NumBtn.Value >= 流量係数C3NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.流量係数C3min)
            Dim Max As String = CStr(Class1.流量係数C3Max)

            Dim ErrMessage As String = "流量係数Ｃ３は" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(流量係数C3NumBtn, ErrMessage)

        Else
            エラーPro.SetError(流量係数C3NumBtn, Nothing)
        End If
    End Sub


    ''水位上昇ピッチ
    Private Sub 水位上昇NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 水位上昇NumBtn.ValueChanged

        If 水位上昇NumBtn.Value <= 水位上昇NumBtn.Minimum Or _
           水位上昇NumBtn.Value >= 水位上昇NumBtn.Maximum Then

            ' The Single limits 1.0 and 10.0 give "1" and "10", so this message shows no decimals.
            Dim Min As String = CStr(Class1.水位上昇Min)
            Dim Max As String = CStr(Class1.水位上昇Max)

            Dim ErrMessage As String = "水位上昇ピッチは" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(水位上昇NumBtn, ErrMessage)

        Else
            エラーPro.SetError(水位上昇NumBtn, Nothing)
        End If
    End Sub

    ''水位許容誤差
    Private Sub 水位許容誤差NumBtn_ValueChanged(sender As Object, e As EventArgs) Handles 水位許容誤差NumBtn.ValueChanged

        ' Tolerance limits go through CStr as well, so decimal limits print with as many digits as
        ' the stored value needs.
        If 水位許容誤差NumBtn.Value <= 水位許容誤差NumBtn.Minimum Or _
           水位許容誤差NumBtn.Value >= 水位許容誤差NumBtn.Maximum Then

            Dim Min As String = CStr(Class1.許容誤差Min)
            Dim Max As String = CStr(Class1.許容誤差Max)

            Dim ErrMessage As String = "水位許容誤差" & Min & "～" & Max & "以内でお願いします。"
            エラーPro.SetError(水位許容誤差NumBtn, ErrMessage)

        Else
            エラーPro.SetError(水位許容誤差NumBtn, Nothing)
        End If
    End Sub

    ''指数形式の表示及び非表示の設定

    Private Sub 指数形式ChkBox_CheckedChanged(sender As Object, e As EventArgs) Handles 指数形式ChkBox.CheckedChanged

        ' When Filereadflg is True the n1 and n2 texts are left untouched, so values already in
        ' the boxes survive the toggle; otherwise both are blanked for fresh entry.
        If 指数形式ChkBox.Checked = True Then
            '指数形式にしたときの設定
            '指数形式の場合の第2項の表示

            If Filereadflg = False Then
                降雨強度式n1TxtBox.Text = ""
                降雨強度式スラッシュLbl.Visible = True
                降雨強度式n2TxtBox.Visible = True
                降雨強度式n2TxtBox.Text = ""
            Else
                降雨強度式スラッシュLbl.Visible = True
                降雨強度式n2TxtBox.Visible = True
            End If
        Else
            ' Unchecking always writes 1 into the hidden n2 box, whatever Filereadflg is, so n2
            ' holds a value even when only n1 is shown.
            If Filereadflg = False Then
                降雨強度式n1TxtBox.Text = ""
            Else
            End If
            降雨強度式スラッシュLbl.Visible = False
            降雨強度式n2TxtBox.Text = 1
            降雨強度式n2TxtBox.Visible = False
        End If


    End Sub
#End Region

#Region "諸元入力時のオリフィス設定"

    ''上流オリフィスの有り無しによる設定
    Private Sub 上オリフィスChkBox_CheckedChanged(sender As Object, e As EventArgs) Handles 上オリフィスChkBox.CheckedChanged

        ' Order matters in the unchecked branch: setting SelectedIndex to 0 can raise
        ' 上オリフィス形状CmbBox_SelectedIndexChanged, which re-enables some fields, and the lines after
        ' it disable everything again. Checking enables width and height but not 径, which is left
        ' to the shape handler. The written Values 0.7 and 1.8 go through the C1 and C2 range
        ' checks.
        If 上オリフィスChkBox.Checked = True Then
            '上オリフィスの入力項目を選択可能に

            上オリフィス形状CmbBox.Enabled = True
            上オリフィス敷高TxtBox.Enabled = True
            上オリフィス幅TxtBox.Enabled = True
            上オリフィス高TxtBox.Enabled = True
            上流量係数C1NumBtn.Enabled = True
            上流量係数C2NumBtn.Enabled = True

        Else
            '上オリフィス入力項目の情報クリア
            上オリフィス形状CmbBox.SelectedIndex = 0
            上オリフィス敷高TxtBox.Text = ""
            上オリフィス幅TxtBox.Text = ""
            上オリフィス高TxtBox.Text = ""
            上オリフィス径TxtBox.Text = ""
            上流量係数C1NumBtn.Value = 0.7
            上流量係数C2NumBtn.Value = 1.8

            '上オリフィスの入力項目を選択不可能に

            上オリフィス形状CmbBox.Enabled = False
            上オリフィス敷高TxtBox.Enabled = False
            上オリフィス幅TxtBox.Enabled = False
            上オリフィス高TxtBox.Enabled = False
            上オリフィス径TxtBox.Enabled = False
            上流量係数C1NumBtn.Enabled = False
            上流量係数C2NumBtn.Enabled = False

        End If
    End Sub

    ''降雨強度種類の変更によるオリフィス変更
    Private Sub 降雨強度種類CmbBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 降雨強度種類CmbBox.SelectedIndexChanged

        ' The Class1 case constants must equal the indexes the items get from the order in which
        ' 降雨強度式CmbBoxIn adds them (0 to 3). Every case blanks a; parts a formula does not use are
        ' hidden and given fixed values: タルボット n1 = n2 = 1, シャーマン b = 0, 久野・石黒 n1 = 1, n2 = 2 with
        ' the label √ｔ.
        Select Case 降雨強度種類CmbBox.SelectedIndex
            Case Class1.君島式
                降雨強度式aTxtBox.Text = ""
                降雨強度式bTxtBox.Visible = True
                降雨強度式bTxtBox.Text = ""
                降雨強度式ｔLbl.Text = "ｔ"
                指数nLbl.Visible = True
                降雨強度式プラスLbl.Visible = True
                降雨強度式ｎイコールLbl.Visible = True

                降雨強度式n1TxtBox.Visible = True
                降雨強度式n1TxtBox.Text = ""
                指数形式ChkBox.Visible = True
                ' Unlike 指数形式ChkBox_CheckedChanged, this path ignores Filereadflg and always
                ' blanks or resets n2.
                If 指数形式ChkBox.Checked = True Then
                    降雨強度式スラッシュLbl.Visible = True
                    降雨強度式n2TxtBox.Visible = True
                    降雨強度式n2TxtBox.Text = ""
                Else
                    降雨強度式スラッシュLbl.Visible = False
                    降雨強度式n2TxtBox.Text = 1
                    降雨強度式n2TxtBox.Visible = False
                End If
            ' The exponent check box is hidden but keeps its Checked state, so switching back to
            ' 君島式 or シャーマン式 restores the n2 layout that state selects.
            Case Class1.タルボット式
                降雨強度式aTxtBox.Text = ""
                降雨強度式bTxtBox.Visible = True
                降雨強度式bTxtBox.Text = ""
                降雨強度式ｔLbl.Text = "ｔ"
                指数nLbl.Visible = False
                降雨強度式プラスLbl.Visible = True
                降雨強度式ｎイコールLbl.Visible = False

                降雨強度式n1TxtBox.Text = 1
                降雨強度式n1TxtBox.Visible = False
                降雨強度式スラッシュLbl.Visible = False
                降雨強度式n2TxtBox.Text = 1
                降雨強度式n2TxtBox.Visible = False
                指数形式ChkBox.Visible = False

            ' b is fixed at 0 and hidden with its plus sign, so only a and the exponent n are
            ' entered.
            Case Class1.シャーマン式
                降雨強度式aTxtBox.Text = ""
                降雨強度式bTxtBox.Text = 0
                降雨強度式bTxtBox.Visible = False
                降雨強度式ｔLbl.Text = "ｔ"
                指数nLbl.Visible = True
                降雨強度式プラスLbl.Visible = False
                降雨強度式ｎイコールLbl.Visible = True

                降雨強度式n1TxtBox.Visible = True
                降雨強度式n1TxtBox.Text = ""
                指数形式ChkBox.Visible = True
                If 指数形式ChkBox.Checked = True Then
                    降雨強度式スラッシュLbl.Visible = True
                    降雨強度式n2TxtBox.Visible = True
                    降雨強度式n2TxtBox.Text = ""
                Else
                    降雨強度式スラッシュLbl.Visible = False
                    降雨強度式n2TxtBox.Text = 1
                    降雨強度式n2TxtBox.Visible = False
                End If

            ' Both exponent boxes are filled and hidden, and the check box is hidden, so n1 and n2
            ' are not open to entry for this formula.
            Case Class1.久野石黒式
                降雨強度式aTxtBox.Text = ""
                降雨強度式bTxtBox.Visible = True
                降雨強度式bTxtBox.Text = ""
                降雨強度式ｔLbl.Text = "√ｔ"
                指数nLbl.Visible = False
                降雨強度式プラスLbl.Visible = True
                降雨強度式ｎイコールLbl.Visible = False

                降雨強度式n1TxtBox.Text = 1
                降雨強度式n1TxtBox.Visible = False
                降雨強度式スラッシュLbl.Visible = False
                降雨強度式n2TxtBox.Text = 2
                降雨強度式n2TxtBox.Visible = False
                指数形式ChkBox.Visible = False

        End Select
    End Sub

    ''下オリフィス
    Private Sub 下オリフィス形状CmbBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 下オリフィス形状CmbBox.SelectedIndexChanged

        ' Any index other than Class1.矩形オリフィス counts as the diameter shape; the boxes of the shape
        ' not in use are blanked, so no stale size is left behind.
        If 下オリフィス形状CmbBox.SelectedIndex = Class1.矩形オリフィス Then
            下オリフィス幅TxtBox.Enabled = True
            下オリフィス高TxtBox.Enabled = True
            下オリフィス径TxtBox.Text = ""
            下オリフィス径TxtBox.Enabled = False

        Else
            下オリフィス幅TxtBox.Text = ""
            下オリフィス高TxtBox.Text = ""
            下オリフィス幅TxtBox.Enabled = False
            下オリフィス高TxtBox.Enabled = False
            下オリフィス径TxtBox.Enabled = True


        End If
    End Sub

    ''上オリフィス
    Private Sub 上オリフィス形状CmbBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 上オリフィス形状CmbBox.SelectedIndexChanged

        ' This runs even while 上オリフィスChkBox is unchecked, so its Enabled changes can be undone by
        ' that check box's handler when it runs afterwards.
        If 上オリフィス形状CmbBox.SelectedIndex = Class1.矩形オリフィス Then
            上オリフィス幅TxtBox.Enabled = True
            上オリフィス高TxtBox.Enabled = True
            上オリフィス径TxtBox.Text = ""
            上オリフィス径TxtBox.Enabled = False

        Else
            上オリフィス幅TxtBox.Text = ""
            上オリフィス高TxtBox.Text = ""
            上オリフィス幅TxtBox.Enabled = False
            上オリフィス高TxtBox.Enabled = False
            上オリフィス径TxtBox.Enabled = True

        End If
    End Sub


#End Region

#Region "データグリットビューで取得した数値を各変数に代入"
    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so choosing the other shape button
    ''' also recomputes; a table with one row or none is skipped.
    ''' </summary>
    Private Sub 四角錐台RdoBtn_CheckedChanged(sender As Object, e As EventArgs) Handles 四角錐台RdoBtn.CheckedChanged

        If 池形状Table.Rows.Count > 1 Then
            池容量計算(池形状Table)
        End If
    End Sub

#End Region

End Class
