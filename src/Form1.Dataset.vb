' Moves the pond design inputs between the form's controls and the shared 計算条件 structure, and
' sends them to printing. Dataset reads text boxes, numeric spinners, radio buttons and the two
' grid tables into 計算条件. Dataget writes 計算条件 back into the same controls and rebuilds both tables,
' each ending in a blank numbered entry row. The two meet on one rule: Dataset re-creates the area
' and pond-shape arrays with 100 default slots, and Dataget stops at the first slot whose idx is
' 0. The PrintPage handler hands 計算条件, 計算結果 and both tables to PrintDocset, with a page flag taken
' from the printer or preview page range.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the form's inputs into 計算条件. With TitleOnlyflg True only the pond name is refreshed,
    ''' and every other member keeps its earlier value. A blank name box stores the fixed
    ''' placeholder name instead of an empty string.
    ''' </summary>
    Private Sub Dataset(Optional ByVal TitleOnlyflg As Boolean = False)
        '/// 印刷タイトル
        If 調整池名TxtBox.Text = "" Then
            計算条件.調整池名 = "名称未設定調整池"
        Else
            計算条件.調整池名 = 調整池名TxtBox.Text
        End If

        If TitleOnlyflg = False Then
            計算条件.降雨強度式.種類 = 降雨強度種類CmbBox.SelectedIndex
            計算条件.降雨強度式.A = 降雨強度式aTxtBox.Text
            計算条件.降雨強度式.B = 降雨強度式bTxtBox.Text
            計算条件.降雨強度式.n1 = 降雨強度式n1TxtBox.Text
            計算条件.降雨強度式.n2 = 降雨強度式n2TxtBox.Text
            計算条件.降雨強度式.n形式 = 指数形式ChkBox.Checked
            計算条件.降雨強度式.短時間降雨 = 短時降雨式RdoBtn.Checked
            計算条件.降雨強度式.長時間降雨 = 長時降雨式RdoBtn.Checked
            計算条件.降雨強度式.補正 = 降雨強度補正NumBtn.Value

            計算条件.降雨条件.降雨継続時間 = 降雨継続時間NumBtn.Value
            計算条件.降雨条件.計算時間間隔 = 計算時間間隔NumBtn.Value
            計算条件.降雨条件.計算打切時間 = 計算打切時間NumBtn.Value
            計算条件.降雨条件.前方集中型 = 前方波形RdoBtn.Checked
            計算条件.降雨条件.中央集中型 = 中央波形RdoBtn.Checked
            計算条件.降雨条件.後方集中型 = 後方波形RdoBtn.Checked

            計算条件.許容放流 = 許容放流TxtBox.Text

            Dim i = 0
            ' ReDim without Preserve discards earlier entries and leaves 100 default slots, 0 to
            ' 99. Slots after the copied rows therefore keep idx 0, the end marker Dataget looks
            ' for. Every table row is copied, so the table must hold at most 100 rows.
            ReDim 計算条件.集水面積(99)
            While i < 集水Table.Rows.Count
                計算条件.集水面積(i).idx = 集水Table.Rows(i)(0)
                計算条件.集水面積(i).A = 集水Table.Rows(i)(1)
                計算条件.集水面積(i).F = 集水Table.Rows(i)(2)
                i = i + 1
            End While

            '//////////////////////////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////////////////////////
            If 上オリフィスChkBox.Checked = True Then
                計算条件.UperOriflg = True
            Else
                計算条件.UperOriflg = False
            End If
            計算条件.オリフィス(0).Type = 下オリフィス形状CmbBox.SelectedIndex
            計算条件.オリフィス(0).HL = 下オリフィス敷高TxtBox.Text
            ' A rectangular orifice is described by width BL and height DL, and any other shape by
            ' diameter φ. The unused dimensions are zeroed so that values from an earlier shape do
            ' not remain.
            If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
                計算条件.オリフィス(0).BL = 下オリフィス幅TxtBox.Text
                計算条件.オリフィス(0).DL = 下オリフィス高TxtBox.Text
                計算条件.オリフィス(0).φ = 0
            Else
                計算条件.オリフィス(0).BL = 0
                計算条件.オリフィス(0).DL = 0
                計算条件.オリフィス(0).φ = 下オリフィス径TxtBox.Text
            End If
            計算条件.オリフィス(0).C1 = 下流量係数C1NumBtn.Value
            計算条件.オリフィス(0).C2 = 下流量係数C2NumBtn.Value
            ' The upper orifice's shape and dimensions are taken only when its check box is
            ' ticked. Otherwise オリフィス(1) keeps whatever it held, while its C1 and C2 are copied in
            ' either case.
            If 上オリフィスChkBox.Checked = True Then
                計算条件.オリフィス(1).Type = 上オリフィス形状CmbBox.SelectedIndex
                計算条件.オリフィス(1).HL = 上オリフィス敷高TxtBox.Text
                If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                    計算条件.オリフィス(1).BL = 上オリフィス幅TxtBox.Text
                    計算条件.オリフィス(1).DL = 上オリフィス高TxtBox.Text
                    計算条件.オリフィス(1).φ = 0
                Else
                    計算条件.オリフィス(1).BL = 0
                    計算条件.オリフィス(1).DL = 0
                    計算条件.オリフィス(1).φ = 上オリフィス径TxtBox.Text
                End If
            End If
            計算条件.オリフィス(1).C1 = 上流量係数C1NumBtn.Value
            計算条件.オリフィス(1).C2 = 上流量係数C2NumBtn.Value

            計算条件.洪水吐.HWL = 洪水吐敷高HWLTxtBox.Text
            計算条件.洪水吐.B = 洪水吐幅BTxtBox.Text
            計算条件.洪水吐.C3 = 流量係数C3NumBtn.Value
            '********************************************************************************
            '********************************************************************************

            i = 0
            ' Only the leading complete rows are copied. The first row with an empty value in
            ' column 1, 2 or 3, such as the blank entry row Dataget appends, ends the copy and
            ' everything after it is ignored. As for the areas, ReDim leaves no stale entries.
            ReDim 計算条件.池形状(99)
            While i < 池形状Table.Rows.Count
                If (IsDBNull(池形状Table.Rows(i)(1)) = True Or _
                    IsDBNull(池形状Table.Rows(i)(2)) = True Or _
                    IsDBNull(池形状Table.Rows(i)(3)) = True) Then Exit While
                計算条件.池形状(i).idx = 池形状Table.Rows(i)(0)
                計算条件.池形状(i).H = 池形状Table.Rows(i)(1)
                計算条件.池形状(i).A = 池形状Table.Rows(i)(2)
                i = i + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from 計算条件, the reverse of Dataset, then recomputes the derived labels and
    ''' pond capacity from the rebuilt tables. Text boxes for dimensions that do not apply to the
    ''' stored orifice shape are emptied rather than left with old text.
    ''' </summary>
    Private Sub Dataget()
        Dim i As Integer

        調整池名TxtBox.Text = 計算条件.調整池名

        降雨強度種類CmbBox.SelectedIndex = 計算条件.降雨強度式.種類
        降雨強度式aTxtBox.Text = 計算条件.降雨強度式.A
        降雨強度式bTxtBox.Text = 計算条件.降雨強度式.B
        降雨強度式n1TxtBox.Text = 計算条件.降雨強度式.n1
        降雨強度式n2TxtBox.Text = 計算条件.降雨強度式.n2
        指数形式ChkBox.Checked = 計算条件.降雨強度式.n形式
        短時降雨式RdoBtn.Checked = 計算条件.降雨強度式.短時間降雨
        長時降雨式RdoBtn.Checked = 計算条件.降雨強度式.長時間降雨
        降雨強度補正NumBtn.Value = 計算条件.降雨強度式.補正

        降雨継続時間NumBtn.Value = 計算条件.降雨条件.降雨継続時間
        計算時間間隔NumBtn.Value = 計算条件.降雨条件.計算時間間隔
        計算打切時間NumBtn.Value = 計算条件.降雨条件.計算打切時間

        許容放流TxtBox.Text = 計算条件.許容放流

        前方波形RdoBtn.Checked = 計算条件.降雨条件.前方集中型
        中央波形RdoBtn.Checked = 計算条件.降雨条件.中央集中型
        後方波形RdoBtn.Checked = 計算条件.降雨条件.後方集中型

        '//////////////////////////////////////////////////////////////////////////////////////
        i = 0
        ' As in 集水面積DataGridIn, the new-row line is hidden while the emptied table is refilled.
        集水面積GrdVw.AllowUserToAddRows = False
        集水Table.Clear()
        While i < 100
            ' A slot with idx 0 ends the list. Example: with areas stored under idx 1, 2 and 3,
            ' slot 3 holds idx 0, so the loop stops at i = 3 and the blank row added below gets
            ' number 3 + 1 = 4.
            If 計算条件.集水面積(i).idx = 0 Then Exit While
            集水Row = 集水Table.NewRow()
            集水Row(0) = 計算条件.集水面積(i).idx
            集水Row(1) = 計算条件.集水面積(i).A
            集水Row(2) = 計算条件.集水面積(i).F
            集水Table.Rows.Add(集水Row)
            集水面積GrdVw.DataSource = 集水Table
            i += 1
        End While
        ' The total and average labels are computed once the whole table is loaded, with no
        ' stored areas too.
        集水面積合計計算(集水Table)
        Σ面積Lbl.Text = Format(平均流出係数.ΣA, "#,##0.##0")
        平均流出係数計算(集水Table)
        平均流出係数Lbl.Text = Format(平均流出係数.AVG, "0.##0")
        集水Row = 集水Table.NewRow()
        集水Row(0) = 集水Table.Rows.Count + 1
        集水Table.Rows.Add(集水Row)
        集水面積GrdVw.DataSource = 集水Table
        集水面積GrdVw.AllowUserToAddRows = True
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////
        上オリフィスChkBox.Checked = 計算条件.UperOriflg
        下オリフィス形状CmbBox.SelectedIndex = 計算条件.オリフィス(0).Type
        下オリフィス敷高TxtBox.Text = 計算条件.オリフィス(0).HL
        If 計算条件.オリフィス(0).Type = Class1.矩形オリフィス Then
            下オリフィス幅TxtBox.Text = 計算条件.オリフィス(0).BL
            下オリフィス高TxtBox.Text = 計算条件.オリフィス(0).DL
            下オリフィス径TxtBox.Text = ""
        Else
            下オリフィス幅TxtBox.Text = ""
            下オリフィス高TxtBox.Text = ""
            下オリフィス径TxtBox.Text = 計算条件.オリフィス(0).φ
        End If
        下流量係数C1NumBtn.Value = 計算条件.オリフィス(0).C1
        下流量係数C2NumBtn.Value = 計算条件.オリフィス(0).C2
        上オリフィス形状CmbBox.SelectedIndex = 計算条件.オリフィス(1).Type
        ' The upper shape combo is set even when there is no upper orifice. Its width, height and
        ' diameter boxes are filled only when UperOriflg is True and are cleared otherwise.
        If 計算条件.UperOriflg = True Then
            上オリフィス敷高TxtBox.Text = 計算条件.オリフィス(1).HL
            If 計算条件.オリフィス(1).Type = Class1.矩形オリフィス Then
                上オリフィス幅TxtBox.Text = 計算条件.オリフィス(1).BL
                上オリフィス高TxtBox.Text = 計算条件.オリフィス(1).DL
                上オリフィス径TxtBox.Text = ""
            Else
                上オリフィス幅TxtBox.Text = ""
                上オリフィス高TxtBox.Text = ""
                上オリフィス径TxtBox.Text = 計算条件.オリフィス(1).φ
            End If
        Else
            上オリフィス幅TxtBox.Text = ""
            上オリフィス高TxtBox.Text = ""
            上オリフィス径TxtBox.Text = ""
        End If

        上流量係数C1NumBtn.Value = 計算条件.オリフィス(1).C1
        上流量係数C2NumBtn.Value = 計算条件.オリフィス(1).C2

        洪水吐敷高HWLTxtBox.Text = 計算条件.洪水吐.HWL
        洪水吐幅BTxtBox.Text = 計算条件.洪水吐.B
        流量係数C3NumBtn.Value = 計算条件.洪水吐.C3
        '//////////////////////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////////////////////

        池形状GrdVw.AllowUserToAddRows = False
        池形状Table.Clear()
        i = 0
        ' Uses the same end rule as the area loop. Afterwards the pond table gets its own blank
        ' numbered row, and 池容量計算 runs once on the finished table.
        While i < 100
            If 計算条件.池形状(i).idx = 0 Then Exit While
            池形状Row = 池形状Table.NewRow()
            池形状Row(0) = 計算条件.池形状(i).idx
            池形状Row(1) = 計算条件.池形状(i).H
            池形状Row(2) = 計算条件.池形状(i).A
            池形状Table.Rows.Add(池形状Row)
            池形状GrdVw.DataSource = 池形状Table
            i = i + 1
        End While
        池形状Row = 池形状Table.NewRow()
        池形状Row(0) = 池形状Table.Rows.Count + 1
        池形状Table.Rows.Add(池形状Row)
        池形状GrdVw.DataSource = 池形状Table
        池形状GrdVw.AllowUserToAddRows = True

        池容量計算(池形状Table)
    End Sub

    ''' <summary>
    ''' Each time the preview dialog loads, it is centred on the screen and shown without an icon.
    ''' </summary>
    Private Sub PrintPreviewDialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load
        PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
        PrintPreviewDialog1.ShowIcon = False
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim PageFlg As Boolean = False
        ' PreviewCallflg marks a print started from the preview. On every page event the stored
        ' preview range then replaces the printer settings' FromPage and ToPage before they are
        ' tested.
        If PreviewCallflg = True Then
            e.PageSettings.PrinterSettings.FromPage = PreviewFromPage
            e.PageSettings.PrinterSettings.ToPage = PreviewToPage
        End If
        ' PageFlg becomes True only when FromPage and ToPage are zero or below. Set in the preview,
        ' that range decides the flag handed to PrintDocset.
        If e.PageSettings.PrinterSettings.FromPage <= 0 And _
            e.PageSettings.PrinterSettings.ToPage <= 0 Then
            PageFlg = True
        End If

        ' PrintDocset receives the settings, the results, both tables and the current 水位上昇 spinner
        ' value, together with sender and e, so the page itself is drawn there.
        PrintDocset(計算条件, 計算結果, 集水Table, 池形状Table, 水位上昇NumBtn.Value, PageFlg, sender, e)
    End Sub

End Class
