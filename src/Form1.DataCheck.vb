' Checks the form's inputs before a calculation run and prepares the grid that holds the pond
' shape. 池形状DataGridIn builds and binds the four-column pond table and seeds it with one row.
' DataCheck later reads that same table together with 集水Table and the text boxes and numeric
' controls. Checks run in tab order: rainfall and catchment on tab 0, orifices, spillway and pond
' on tab 1, then the level-iteration settings on tab 2. The first failure shows a message,
' switches to that tab, focuses the control at fault and returns False. A blank last row in either
' grid is deleted as a side effect.
Option Strict Off

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DataCheck relies on this column order: it reads the level from index 1, the area from index
    ''' 2 and the volume from index 3. It compares the levels with the sill heights, so this setup
    ''' has to run before any check. Column 0 auto-increments from 1, so the seeded first row gets
    ''' No 1.
    ''' </summary>
    Private Sub 池形状DataGridIn()
        Dim CellToolTip1 As String = "→キーでセル移動しても容量の値が変わらない時は" & vbCrLf _
                                     & "『容量 m3』の列をクリックして下さい。"
        池形状Table.Columns.Add("No", GetType(System.Int16))
        池形状Table.Columns.Add("水位 m", GetType(System.Single))
        池形状Table.Columns.Add("面積 m2", GetType(System.Double))
        池形状Table.Columns.Add("容量 m3", GetType(System.Double))

        ' Mono binds a grid again when its window is made, which drops the column settings below.
        ' This grid sits on a tab that is not shown yet, so its window is made before it is bound.
        Dim 窓 As IntPtr = 池形状GrdVw.Handle
        池形状GrdVw.DataSource = 池形状Table

        '第１列目
        With 池形状GrdVw.Columns(0)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 60
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The No column is filled by auto-increment, so it is read-only. Black-on-white
            ' selection colours make a selected cell look like an unselected one, so the column
            ' never appears highlighted.
            .ReadOnly = True
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.White
        End With
        '第2列目
        With 池形状GrdVw.Columns(1)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The format rounds only the display, to three decimals with thousands separators. The
            ' stored value is untouched, so 10.5004 shows as 10.500 but still fails the exact
            ' level comparisons in DataCheck.
            .DefaultCellStyle.Format = "#,##0.##0"
        End With
        '第3列目
        With 池形状GrdVw.Columns(2)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,##0.##0"
        End With
        '第4列目
        With 池形状GrdVw.Columns(3)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Volume is read-only here. The tooltip tells the user to click this column if the
            ' volume does not update after moving with the arrow key.
            .ReadOnly = True
            .DefaultCellStyle.Format = "#,##0.##0"
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.White
            .ToolTipText = CellToolTip1
        End With

        '新しい行の自動作成
        池形状Table.Columns(0).AutoIncrement = True
        池形状Table.Columns(0).AutoIncrementSeed = 1
        池形状Table.Columns(0).AutoIncrementStep = 1

        '削除選択ボタンを表示しない
        池形状Table.DefaultView.AllowDelete = False

        '新しい行の追加
        ' Mono moves the current cell onto the new-row line when an empty bound table gets its first
        ' row, which leaves a stray pending row in the view; the line is hidden while the row is added.
        池形状GrdVw.AllowUserToAddRows = False
        池形状Row = 池形状Table.NewRow
        池形状Table.Rows.Add(池形状Row)
        池形状GrdVw.AllowUserToAddRows = True
    End Sub
    ''' <summary>
    ''' Returns True only if every check below passes. The function name also serves as a flag: the
    ''' grid loops set it False when they find a blank cell, and any path that reaches the end keeps
    ''' the initial True.
    ''' </summary>
    Private Function DataCheck() As Boolean
        DataCheck = True
        Dim L As Integer
        '*********************************************************************
        '       降雨強度式のチェック
        '*********************************************************************
        If 降雨強度式aTxtBox.Text = "" Then
            MsgBox("降雨強度式の値がありません")
            TabControl1.SelectedIndex = 0
            降雨強度式aTxtBox.Focus()
            Return False
        ElseIf 降雨強度式bTxtBox.Text = "" And 降雨強度種類CmbBox.SelectedIndex <> Class1.シャーマン式 Then
            MsgBox("降雨強度式の値がありません")
            TabControl1.SelectedIndex = 0
            降雨強度式bTxtBox.Focus()
            Return False
        ElseIf (降雨強度種類CmbBox.SelectedIndex = Class1.君島式 Or 降雨強度種類CmbBox.SelectedIndex = Class1.シャーマン式) AndAlso 降雨強度式n1TxtBox.Text = "" Then
            MsgBox("降雨強度式の値がありません")
            TabControl1.SelectedIndex = 0
            降雨強度式n1TxtBox.Focus()
            Return False
        End If
        ' And binds tighter than Or, so this reads as (君島式 and checked) or (シャーマン式 and checked).
        ' In those cases n2 must be present and nonzero.
        If (降雨強度種類CmbBox.SelectedIndex = Class1.君島式 And 指数形式ChkBox.Checked = True Or 降雨強度種類CmbBox.SelectedIndex = Class1.シャーマン式 And 指数形式ChkBox.Checked = True) Then
            If 降雨強度式n2TxtBox.Text = "" Then
                MsgBox("降雨強度式の値がありません")
                TabControl1.SelectedIndex = 0
                降雨強度式n2TxtBox.Focus()
                Return False
            ElseIf 降雨強度式n2TxtBox.Text = 0 Then
                MsgBox("分母に０は入力できません")
                TabControl1.SelectedIndex = 0
                降雨強度式n2TxtBox.Focus()
                Return False
            End If
        End If

        With 降雨強度補正NumBtn
            ' The correction factor is accepted from 0.1 to 2 inclusive. The duration, time step
            ' and cut-off limits below come from Class1.
            If .Value < 0.1D Then
                MsgBox("降雨強度補正係数がが最小値未満になっています。")
                TabControl1.SelectedIndex = 0
                降雨強度補正NumBtn.Focus()
                Return False
            ElseIf .Value > 2 Then
                MsgBox("降雨強度補正係数が最大値より大きくになっています。")
                TabControl1.SelectedIndex = 0
                降雨強度補正NumBtn.Focus()
                Return False
            End If
        End With

        With 降雨継続時間NumBtn
            If .Value < Class1.降雨継続時間Min Then
                MsgBox("降雨継続時間が最小時間未満になっています。")
                TabControl1.SelectedIndex = 0
                降雨継続時間NumBtn.Focus()
                Return False
            ElseIf .Value > Class1.降雨継続時間Max Then
                MsgBox("降雨継続時間が最大時間より大きくになっています。")
                TabControl1.SelectedIndex = 0
                降雨継続時間NumBtn.Focus()
                Return False
            End If
        End With
        With 計算時間間隔NumBtn
            If .Value < Class1.計算時間間隔Min Then
                MsgBox("計算時間間隔が最小間隔未満になっています。")
                TabControl1.SelectedIndex = 0
                計算時間間隔NumBtn.Focus()
                Return False
            ElseIf .Value > Class1.計算時間間隔Max Then
                MsgBox("計算時間間隔が最大間隔より大きくになっています。")
                TabControl1.SelectedIndex = 0
                計算時間間隔NumBtn.Focus()
                Return False
            End If
        End With

        With 計算打切時間NumBtn
            If .Value < Class1.計算打切時間Min Then
                MsgBox("計算打切り時間が最小時間未満になっています。")
                TabControl1.SelectedIndex = 0
                計算打切時間NumBtn.Focus()
                Return False
            ElseIf .Value > Class1.計算打切時間Max Then
                MsgBox("計算打切り時間が最大時間より大きくになっています。")
                TabControl1.SelectedIndex = 0
                計算打切時間NumBtn.Focus()
                Return False
            End If
            ' Rain duration must not exceed the cut-off time. For example, duration 60 with
            ' cut-off 50 fails, and focus goes to the duration control, not the cut-off.
            If 降雨継続時間NumBtn.Value > .Value Then
                MsgBox("計算打切り時間は降雨継続時間以上としてください")
                TabControl1.SelectedIndex = 0
                降雨継続時間NumBtn.Focus()
                Return False
            End If
        End With

        If 許容放流TxtBox.Text = "" Then
            MsgBox("許容放流量の値がありません")
            TabControl1.SelectedIndex = 0
            許容放流TxtBox.Focus()
            Return False
        ElseIf 集水Table.Rows.Count <= 0 Then
            MsgBox("流出係数がセットされていません")
            TabControl1.SelectedIndex = 0
            集水面積GrdVw.Focus()
            Return False
        End If

        集水面積GrdVw.CurrentCell = 集水面積GrdVw(0, 0)
        ' The current cell was moved to (0,0) just above to end any edit, so typed values are in
        ' 集水Table before the scan. The scan checks columns 1 and 2 of each row and does not check
        ' column 0.
        L = 0
        Do While L < 集水Table.Rows.Count
            If IsDBNull(集水Table.Rows(L).Item(1)) Or IsDBNull(集水Table.Rows(L).Item(2)) Then
                ' A blank cell in any row but the last is an error. A blank last row, usually the
                ' one the user never filled, is deleted and the grid is rebound. For example, with
                ' three rows and row 3 blank, row 3 is removed and the check passes; if row 2 is
                ' blank, the check fails.
                If L < 集水Table.Rows.Count - 1 Then
                    DataCheck = False
                    Exit Do
                Else
                    集水Table.Rows(L).Delete()
                    集水面積GrdVw.DataSource = 集水Table
                    Exit Do
                End If
            End If
            L = L + 1
        Loop
        If DataCheck = False Then
            MsgBox("集水面積テーブルに未入力ヶ所があります")
            TabControl1.SelectedIndex = 0
            集水面積GrdVw.Focus()
            Return False
        End If
        '**************************************************************************
        If 下オリフィス敷高TxtBox.Text = "" Then
            MsgBox("下段オリフィス敷高の値がありません")
            TabControl1.SelectedIndex = 1
            下オリフィス敷高TxtBox.Focus()
            Return False
        ElseIf 下オリフィス形状CmbBox.SelectedIndex = Class1.矩形オリフィス And 下オリフィス幅TxtBox.Text = "" Then
            MsgBox("下段オリフィス幅の値がありません")
            TabControl1.SelectedIndex = 1
            下オリフィス幅TxtBox.Focus()
            Return False
        ElseIf 下オリフィス形状CmbBox.SelectedIndex = Class1.矩形オリフィス And 下オリフィス高TxtBox.Text = "" Then
            MsgBox("下段オリフィス高の値がありません")
            TabControl1.SelectedIndex = 1
            下オリフィス高TxtBox.Focus()
            Return False
        ElseIf 下オリフィス形状CmbBox.SelectedIndex = Class1.円形オリフィス And 下オリフィス径TxtBox.Text = "" Then
            MsgBox("下段オリフィス直径の値がありません")
            TabControl1.SelectedIndex = 1
            下オリフィス径TxtBox.Focus()
            Return False
        ElseIf Convert.ToSingle(下流量係数C1NumBtn.Value) < 0.6F Or Convert.ToSingle(下流量係数C1NumBtn.Value) > 0.95F Then
            MsgBox("下段オリフィス流量係数Ｃ１の値が範囲外です")
            TabControl1.SelectedIndex = 1
            下流量係数C1NumBtn.Focus()
            Return False
        ElseIf Convert.ToSingle(下流量係数C2NumBtn.Value) < 1.7F Or Convert.ToSingle(下流量係数C2NumBtn.Value) > 2.5F Then
            MsgBox("下段オリフィス流量係数Ｃ２の値が範囲外です")
            TabControl1.SelectedIndex = 1
            下流量係数C2NumBtn.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True And 上オリフィス敷高TxtBox.Text = "" Then
            MsgBox("上段オリフィス敷高の値がありません")
            TabControl1.SelectedIndex = 1
            上オリフィス敷高TxtBox.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True And 上オリフィス形状CmbBox.SelectedIndex = Class1.矩形オリフィス And 上オリフィス幅TxtBox.Text = "" Then
            MsgBox("上段オリフィス幅の値がありません")
            TabControl1.SelectedIndex = 1
            上オリフィス幅TxtBox.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True And 上オリフィス形状CmbBox.SelectedIndex = Class1.矩形オリフィス And 上オリフィス高TxtBox.Text = "" Then
            MsgBox("上段オリフィス高の値がありません")
            TabControl1.SelectedIndex = 1
            上オリフィス高TxtBox.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True And 上オリフィス形状CmbBox.SelectedIndex = Class1.円形オリフィス And 上オリフィス径TxtBox.Text = "" Then
            MsgBox("上段オリフィス直径の値がありません")
            TabControl1.SelectedIndex = 1
            上オリフィス径TxtBox.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True And (Convert.ToSingle(上流量係数C1NumBtn.Value) < 0.6F Or Convert.ToSingle(上流量係数C1NumBtn.Value) > 0.95F) Then
            MsgBox("上段オリフィス流量係数Ｃ１の値が範囲外です")
            TabControl1.SelectedIndex = 1
            上流量係数C1NumBtn.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True And (Convert.ToSingle(上流量係数C2NumBtn.Value) < 1.7F Or Convert.ToSingle(上流量係数C2NumBtn.Value) > 2.5F) Then
            MsgBox("上段オリフィス流量係数Ｃ２の値が範囲外です")
            TabControl1.SelectedIndex = 1
            上流量係数C2NumBtn.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True AndAlso CSng(上オリフィス敷高TxtBox.Text) < CSng(下オリフィス敷高TxtBox.Text) Then
            MsgBox("上段オリフィス敷高が下段オリフィス敷高より低い値になっています。")
            TabControl1.SelectedIndex = 1
            上オリフィス敷高TxtBox.Focus()
            Return False
        ElseIf 洪水吐敷高HWLTxtBox.Text = "" Then
            MsgBox("洪水吐き敷き高の値がありません")
            TabControl1.SelectedIndex = 1
            洪水吐敷高HWLTxtBox.Focus()
            Return False
        ElseIf 洪水吐幅BTxtBox.Text = "" Then
            MsgBox("洪水吐き幅の値がありません")
            TabControl1.SelectedIndex = 1
            洪水吐幅BTxtBox.Focus()
            Return False
        ElseIf Convert.ToSingle(流量係数C3NumBtn.Value) < 1.7F Or Convert.ToSingle(流量係数C3NumBtn.Value) > 2.5F Then
            MsgBox("流量係数Ｃ３の値が範囲外です")
            TabControl1.SelectedIndex = 1
            流量係数C3NumBtn.Focus()
            Return False
        ElseIf 上オリフィスChkBox.Checked = True AndAlso CSng(上オリフィス敷高TxtBox.Text) > CSng(洪水吐敷高HWLTxtBox.Text) Then
            MsgBox("上段オリフィス敷高が洪水吐き敷高より高い値になっています。")
            TabControl1.SelectedIndex = 1
            上オリフィス敷高TxtBox.Focus()
            Return False
        ElseIf 池形状Table.Rows.Count <= 0 Then
            MsgBox("池の形状が入力されていません")
            TabControl1.SelectedIndex = 1
            池形状GrdVw.Focus()
            Return False
        End If
        '**************************************
        池形状GrdVw.CurrentCell = 池形状GrdVw(0, 0)
        L = 0
        ' The first pond row is the pond bottom, and its level must equal the lower orifice sill
        ' exactly as a Single, e.g. 10.5 matches 10.50 but not 10.501; a blank first level matches
        ' nothing. Moving the current cell to (0,0) just above ends any edit in progress, so typed
        ' values are in the table before they are read.
        If IsDBNull(池形状Table.Rows(L).Item(1)) OrElse CSng(下オリフィス敷高TxtBox.Text) <> 池形状Table.Rows(L).Item(1) Then
            MsgBox("下段オリフィス敷き高と池底版高が合いません")
            TabControl1.SelectedIndex = 1
            池形状GrdVw.Focus()
            Return False
        End If
        ' Ok1 becomes True when some level equals the spillway sill exactly. Ok2 becomes True when
        ' some level lies above it. Both are required, so the table must reach the sill and go
        ' beyond it.
        Dim Ok1 As Boolean = False
        Dim Ok2 As Boolean = False
        Do While L < 池形状Table.Rows.Count
            ' Blank cells are handled as in the catchment loop, but all three value columns are
            ' tested. When a blank last row is deleted, the loop exits before that row is compared
            ' with the sill.
            If IsDBNull(池形状Table.Rows(L).Item(1)) Or IsDBNull(池形状Table.Rows(L).Item(2)) Or _
                 IsDBNull(池形状Table.Rows(L).Item(3)) Then
                If L < 池形状Table.Rows.Count - 1 Then
                    DataCheck = False
                    Exit Do
                Else
                    池形状Table.Rows(L).Delete()
                    池形状GrdVw.DataSource = 池形状Table
                    Exit Do
                End If
            End If
            ' For example, a spillway sill of 12.0 with levels 10.5, 11.0, 12.0 and 12.5 sets Ok1
            ' at 12.0 and Ok2 at 12.5. A table that stops at 12.0 fails Ok2.
            If CSng(洪水吐敷高HWLTxtBox.Text) = 池形状Table.Rows(L).Item(1) Then
                Ok1 = True
            End If
            If CSng(洪水吐敷高HWLTxtBox.Text) < 池形状Table.Rows(L).Item(1) Then
                Ok2 = True
            End If
            L = L + 1
        Loop
        If DataCheck = False Then
            MsgBox("池形状テーブルに未入力ヶ所があります")
            TabControl1.SelectedIndex = 1
            池形状GrdVw.Focus()
            Return False
        End If
        If Ok1 = False Then
            MsgBox("洪水吐き敷き高と同じ高さがありません")
            TabControl1.SelectedIndex = 1
            池形状GrdVw.Focus()
            Return False
        End If
        If Ok2 = False Then
            MsgBox("洪水吐き敷き高を超える高さがありません")
            TabControl1.SelectedIndex = 1
            池形状GrdVw.Focus()
            Return False
        End If
        '*************************************************************************************
        If Convert.ToSingle(水位上昇NumBtn.Value) < 1 Or Convert.ToSingle(水位上昇NumBtn.Value) > 10 Then
            MsgBox("水位上昇ピッチの値が範囲外です")
            TabControl1.SelectedIndex = 2
            水位上昇NumBtn.Focus()
            Return False
        ElseIf Convert.ToSingle(水位許容誤差NumBtn.Value) < 0.1F Or Convert.ToSingle(水位許容誤差NumBtn.Value) > 10 Then
            MsgBox("許容誤差の値が範囲外です")
            TabControl1.SelectedIndex = 2
            水位許容誤差NumBtn.Focus()
            Return False
        End If
    End Function
End Class
