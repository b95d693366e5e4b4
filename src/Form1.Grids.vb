Partial Public Class Form1

    ' テーブルの定義　集水Table

    ''' <summary>
    ''' 行数 is Static, so it survives between events. It lets one row be appended per entry into the
    ''' grid's extra input line. It is reset to 0 on the next RowEnter that fails the condition, or
    ''' at once when 計算flg is set.
    ''' </summary>
    Private Sub 集水面積GrdVw_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles 集水面積GrdVw.RowEnter

        Static 行数 As Short = 0
        Dim 空白行カウント As Short = 0

        If IsNothing(集水面積GrdVw.CurrentRow) = False Then


            If (集水面積GrdVw.Rows.Count > 集水Table.Rows.Count) And 行数 < 1 Then

                For i As Short = 集水面積GrdVw.Rows.Count - 1 To 0 Step -1

                    ' A row counts as blank when both area and coefficient are DBNull. A row is
                    ' added only when no blank row exists, so at most one blank row is kept.
                    If IsDBNull(集水面積GrdVw(1, i).Value) And IsDBNull(集水面積GrdVw(2, i).Value) Then

                        空白行カウント += 1

                    End If

                Next


                行数 += 1

                ' The new number is the row count plus one; for example, three rows give No 4.
                ' This relies on rows never being deleted.
                If 空白行カウント < 1 Then

                    集水Row = 集水Table.NewRow(): 集水Row(0) = 集水Table.Rows.Count + 1: 集水Table.Rows.Add(集水Row)

                End If

                If 計算flg = True Then

                    行数 = 0

                Else

                End If


            Else

                If 行数 > 0 Then

                    行数 = 0

                Else

                End If

            End If

        Else

        End If

    End Sub

    Private Sub 池形状GrdVw_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles 池形状GrdVw.RowEnter

        Static 行数 As Short = 0
        Dim 空白行カウント As Short = 0

        If IsNothing(池形状GrdVw.CurrentRow) = False Then


            If (池形状GrdVw.Rows.Count > 池形状Table.Rows.Count) And 行数 < 1 Then

                For i As Short = 池形状GrdVw.Rows.Count - 1 To 0 Step -1

                    If IsDBNull(池形状GrdVw(1, i).Value) And IsDBNull(池形状GrdVw(2, i).Value) And IsDBNull(池形状GrdVw(3, i).Value) Then

                        空白行カウント += 1

                    End If

                Next


                行数 += 1

                If 空白行カウント = 0 Then

                    池形状Row = 池形状Table.NewRow(): 池形状Row(0) = 池形状Table.Rows.Count + 1: 池形状Table.Rows.Add(池形状Row)

                End If

                If 計算flg = True Then

                    行数 = 0

                Else

                End If


            Else

                If 行数 > 0 Then

                    行数 = 0

                Else

                End If

            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' Mono makes the new-row line a pending row of its own as soon as it becomes current, and
    ''' leaves stray rows behind it. A click on that line therefore ends on the blank numbered row at
    ''' the end, through 空白行へ.
    ''' </summary>
    Private Sub GrdVw_MouseDown(sender As Object, e As MouseEventArgs) Handles 集水面積GrdVw.MouseDown, 池形状GrdVw.MouseDown
        Dim g = CType(sender, DataGridView)
        If g.NewRowIndex > 0 AndAlso g.HitTest(e.X, e.Y).RowIndex = g.NewRowIndex Then 空白行へ(g, 1)
    End Sub

    ''' <summary>
    ''' Enter or ↓ on a table's last row, or Tab from its last cell, would step onto the new-row line
    ''' as well. The value being typed is committed first; the key then goes to the row below when
    ''' the commit has added one, and otherwise ends where a click on the new-row line ends.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Dim 欄 = Control.FromHandle(msg.HWnd)
        For Each g In {集水面積GrdVw, 池形状GrdVw}
            If (欄 Is g OrElse g.Contains(欄)) AndAlso g.CurrentCell IsNot Nothing AndAlso g.NewRowIndex > 0 AndAlso g.CurrentCell.RowIndex >= g.NewRowIndex - 1 AndAlso
               (keyData = Keys.Enter Or keyData = Keys.Down Or keyData = Keys.Tab And g.CurrentCell.ColumnIndex = g.ColumnCount - 1) Then
                Dim 列 = If(keyData = Keys.Tab, 0, g.CurrentCell.ColumnIndex)
                g.EndEdit()
                If g.CurrentCell.RowIndex < g.NewRowIndex - 1 Then g.CurrentCell = g(列, g.CurrentCell.RowIndex + 1) Else 空白行へ(g, 列)
                Return True
            End If
        Next
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Takes the RowEnter rule, which adds the blank numbered row when none exists, then hides the
    ''' new-row line until the click or key is over and puts the current cell on the last row.
    ''' </summary>
    Private Sub 空白行へ(g As DataGridView, 列 As Integer)
        If g Is 集水面積GrdVw Then 集水面積GrdVw_RowEnter(g, Nothing) Else 池形状GrdVw_RowEnter(g, Nothing)
        g.AllowUserToAddRows = False
        g.CurrentCell = g(列, g.Rows.Count - 1)
        g.BeginInvoke(Sub() g.AllowUserToAddRows = True)
    End Sub

    Private Sub 集水面積GrdVw_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles 集水面積GrdVw.CellValueChanged

        Dim 行数 As Short = 集水面積GrdVw.CurrentCell.RowIndex

        Try

            ' Only a complete row at the end of the table adds a new blank row. The DataSource is
            ' reassigned so the grid shows it.
            If (Not IsDBNull(集水Table.Rows(行数)(0))) And
               (Not IsDBNull(集水Table.Rows(行数)(1))) And
               (Not IsDBNull(集水Table.Rows(行数)(2))) Then

                If 集水面積GrdVw.CurrentCell.RowIndex >= (集水Table.Rows.Count - 1) Then

                    '''行を追加
                    集水Row = 集水Table.NewRow: If 集水面積GrdVw(0, 行数).Value >= 集水Table.Rows.Count Then : 集水Row(0) = 集水Table.Rows.Count + 1 : End If : 集水Table.Rows.Add(集水Row)
                    集水面積GrdVw.DataSource = 集水Table

                Else

                End If

            Else

            End If

        Catch ex As Exception

            ' Any exception here, such as an index past the table's last row, leaves without
            ' recalculating the totals.
            Exit Sub

        End Try

        ' "#,##0.##0" gives three decimals with thousands separators, e.g. 1234.5 shows as
        ' "1,234.500".
        If 集水Table.Rows.Count > 0 Then: 集水面積合計計算(集水Table): Σ面積Lbl.Text = Format(平均流出係数.ΣA, "#,##0.##0")

        End If

        If 集水Table.Rows.Count > 0 Then: 平均流出係数計算(集水Table): 平均流出係数Lbl.Text = Format(平均流出係数.AVG, "0.##0")

        End If


    End Sub

    Private Sub 池形状GrdVw_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles 池形状GrdVw.CellValueChanged

        Dim 行数 As Short = 池形状GrdVw.CurrentCell.RowIndex

        Try

            If (Not IsDBNull(池形状Table.Rows(行数)(0))) And
               (Not IsDBNull(池形状Table.Rows(行数)(1))) And
               (Not IsDBNull(池形状Table.Rows(行数)(2))) Then

                If 池形状GrdVw.CurrentCell.RowIndex >= (池形状Table.Rows.Count - 1) Then

                    '''行を追加
                    池形状Row = 池形状Table.NewRow: If 池形状GrdVw(0, 行数).Value >= 池形状Table.Rows.Count Then : 池形状Row(0) = 池形状Table.Rows.Count + 1 : End If : 池形状Table.Rows.Add(池形状Row)
                    池形状GrdVw.DataSource = 池形状Table

                Else

                End If

            Else

            End If

        Catch ex As Exception

            Exit Sub

        End Try

        ' 池形状セル更新flg True marks a change made by code; it is reset and the input checks are
        ' skipped. Writing 0 into column 2 re-enters this handler for that cell.
        If 池形状セル更新flg = False Then

            If e.ColumnIndex = 1 Then

                If IsDBNull(池形状GrdVw(e.ColumnIndex + 1, e.RowIndex).Value) Then
                    池形状GrdVw(e.ColumnIndex + 1, e.RowIndex).Value = 0
                End If

                池形状セル更新flg = False

            ElseIf e.ColumnIndex = 2 And IsDBNull(池形状GrdVw(1, e.RowIndex).Value) Then

                ' An area entered before its level is rejected, and capacity is not recalculated.
                MsgBox("水位の入力を先に行って下さい。", MsgBoxStyle.OkOnly)
                Exit Sub

            End If

        Else

            池形状セル更新flg = False

        End If

        池容量計算(池形状Table)
        池形状GrdVw.UpdateCellValue(3, 行数)

    End Sub

    ''' <summary>
    ''' The item order must match the Select Case indices. Setting SelectedIndex to 0 fires
    ''' SelectedIndexChanged and lays out the first formula's fields.
    ''' </summary>
    Private Sub 降雨強度式CmbBoxIn()

        降雨強度種類CmbBox.Items.Add("君島式")
        降雨強度種類CmbBox.Items.Add("タルボット式")
        降雨強度種類CmbBox.Items.Add("シャーマン式")
        降雨強度種類CmbBox.Items.Add("久野・石黒式")
        降雨強度種類CmbBox.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Column order is fixed, because the handlers address area and coefficient by index 1 and 2.
    ''' AllowDelete False blocks row deletion through the grid, which keeps the numbering
    ''' contiguous.
    ''' </summary>
    Private Sub 集水面積DataGridIn()

        ' テーブルの定義　集水Table
        集水Table.Columns.Add("流域No", GetType(Short))
        集水Table.Columns.Add("集水面積 ha", GetType(Double))
        集水Table.Columns.Add("流出係数", GetType(Single))

        '集水面積データグリッドにテーブルをセット
        集水面積GrdVw.DataSource = 集水Table

        ' 各カラム幅、見出し、書式、入力規則の設定
        ' カラム0  「流域No」
        With 集水面積GrdVw.Columns(0)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 80
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Format = "#0"
            .ReadOnly = True
            ' Selection colours match the normal colours, so the read-only number column does not
            ' look selected.
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .DefaultCellStyle.SelectionBackColor = Color.White

        End With

        ' カラム1  「集水面積」
        With 集水面積GrdVw.Columns(1)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 110
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,##0.##0"
        End With

        ' カラム2  「流出係数」
        With 集水面積GrdVw.Columns(2)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Width = 90
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,##0.##0"
        End With

        集水Table.Columns(0).AutoIncrement = True
        集水Table.Columns(0).AutoIncrementSeed = 1
        集水Table.Columns(0).AutoIncrementStep = 1

        集水Table.DefaultView.AllowDelete = False

        ' Mono moves the current cell onto the new-row line when an empty bound table gets its first
        ' row, which leaves a stray pending row in the view; the line is hidden while the row is added.
        集水面積GrdVw.AllowUserToAddRows = False
        集水Row = 集水Table.NewRow: 集水Table.Rows.Add(集水Row)
        集水面積GrdVw.AllowUserToAddRows = True

    End Sub


End Class
