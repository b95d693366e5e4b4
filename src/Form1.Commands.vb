' Form1's command side: it prepares the input controls at load, checks or records a license key
' file when the form is first shown, and handles the menu and toolbar commands for new, open,
' save, page setup, preview, print, calculate and exit. It also edits rows of the catchment-area
' and pond-shape tables and blanks non-numeric text in the formula and orifice boxes. The handlers
' share 計算条件, Filename and the flags Keyflg, Titlechangeflg, Filereadflg, PreviewCallflg and
' 計算flg. Save and print stay disabled from load, and after 新規作成, until a calculation whose three
' steps all return True runs while Keyflg is True.
Imports System.IO                                      ' データ保存で必要
Imports System.Drawing.Printing
Imports System.Reflection
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each NumericUpDown range is set one step wider than the Class1 limits on both ends: the
    ''' Increment for decimal controls and 1 for whole-number ones. If a Max were 2.0 with a step of
    ''' 0.05, the control would accept 2.05. The upper-orifice controls and the lower diameter box
    ''' start disabled. The save, preview and print items start disabled and are enabled only by
    ''' 計算開始ToolStripMenuItem2_Click.
    ''' </summary>
    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'パラメータの初期化
        ReDim 計算条件.集水面積(99)
        ' ReDim with an upper bound of 99 gives 100 elements (0 to 99) for both the catchment and
        ' pond arrays; 新規作成 later clears them with Array.Clear without resizing, so these sizes
        ' hold for the whole run.
        ReDim 計算条件.池形状(99)
        ' Upper bound 1 gives two orifice elements, indexes 0 and 1.
        ReDim 計算条件.オリフィス(1)

        '画面表示
        ' 降雨強度補正NumBtn
        降雨強度補正NumBtn.DecimalPlaces = 2
        降雨強度補正NumBtn.Maximum = Class1.降雨強度補正Max + Class1.降雨強度補正増減値
        降雨強度補正NumBtn.Minimum = Class1.降雨強度補正Min - Class1.降雨強度補正増減値
        降雨強度補正NumBtn.Increment = Class1.降雨強度補正増減値

        '降雨継続時間NumBtn
        降雨継続時間NumBtn.Maximum = Class1.降雨継続時間Max + 1
        降雨継続時間NumBtn.Minimum = Class1.降雨継続時間Min - 1
        降雨継続時間NumBtn.Value = Class1.降雨継続時間Def

        ' 計算時間間隔NumBtn
        計算時間間隔NumBtn.Maximum = Class1.計算時間間隔Max + 1
        計算時間間隔NumBtn.Minimum = Class1.計算時間間隔Min - 1
        計算時間間隔NumBtn.Value = Class1.計算時間間隔初期値

        ' 計算打切時間NumBtn
        計算打切時間NumBtn.Maximum = Class1.計算打切時間Max + 1
        計算打切時間NumBtn.Minimum = Class1.計算打切時間Min - 1
        計算打切時間NumBtn.Value = Class1.計算打切時間Def

        ' 下流量係数C1NumBtn
        下流量係数C1NumBtn.Maximum = Class1.流量係数C1Max + Class1.流量係数増減値
        下流量係数C1NumBtn.Minimum = Class1.流量係数C1min - Class1.流量係数増減値
        下流量係数C1NumBtn.Increment = Class1.流量係数増減値

        ' 下流量係数C2NumBtn
        下流量係数C2NumBtn.Maximum = Class1.流量係数C2Max + Class1.流量係数増減値
        下流量係数C2NumBtn.Minimum = Class1.流量係数C2min - Class1.流量係数増減値
        下流量係数C2NumBtn.Increment = Class1.流量係数増減値

        ' 上流量係数C1NumBtn
        上流量係数C1NumBtn.Maximum = Class1.流量係数C1Max + Class1.流量係数増減値
        上流量係数C1NumBtn.Minimum = Class1.流量係数C1min - Class1.流量係数増減値
        上流量係数C1NumBtn.Increment = Class1.流量係数増減値

        ' 上流量係数C2NumBtn
        上流量係数C2NumBtn.Maximum = Class1.流量係数C2Max + Class1.流量係数増減値
        上流量係数C2NumBtn.Minimum = Class1.流量係数C2min - Class1.流量係数増減値
        上流量係数C2NumBtn.Increment = Class1.流量係数増減値

        ' 流量係数C3NumBtn
        流量係数C3NumBtn.Maximum = Class1.流量係数C3Max + Class1.流量係数増減値
        流量係数C3NumBtn.Minimum = Class1.流量係数C3min - Class1.流量係数増減値
        流量係数C3NumBtn.Increment = Class1.流量係数増減値

        ' 水位上昇NumBtn
        水位上昇NumBtn.Maximum = Class1.水位上昇Max + Class1.水位上昇ピッチ増減値
        水位上昇NumBtn.Minimum = Class1.水位上昇Min - Class1.水位上昇ピッチ増減値
        水位上昇NumBtn.Increment = Class1.水位上昇ピッチ増減値

        ' 水位許容誤差NumBtn
        水位許容誤差NumBtn.Maximum = Class1.許容誤差Max + Class1.許容誤差増減値
        水位許容誤差NumBtn.Minimum = Class1.許容誤差Min - Class1.許容誤差増減値
        水位許容誤差NumBtn.Increment = Class1.許容誤差増減値

        'オリフィス形状を定義
        下オリフィス形状CmbBox.Items.Add("矩形")
        下オリフィス形状CmbBox.Items.Add("円形")
        下オリフィス形状CmbBox.SelectedIndex = 0
        上オリフィス形状CmbBox.Items.Add("矩形")
        上オリフィス形状CmbBox.Items.Add("円形")
        上オリフィス形状CmbBox.SelectedIndex = 0

        '降雨強度式選択を表示
        降雨強度式CmbBoxIn()

        '集水面積表の表示
        集水面積DataGridIn()
        '池形状表の表示
        池形状DataGridIn()

        '上下オリフィス設定
        下オリフィス径TxtBox.Enabled = False
        上オリフィス形状CmbBox.Enabled = False
        上オリフィス敷高TxtBox.Enabled = False
        上オリフィス幅TxtBox.Enabled = False
        上オリフィス高TxtBox.Enabled = False
        上オリフィス径TxtBox.Enabled = False
        上流量係数C1NumBtn.Enabled = False
        上流量係数C2NumBtn.Enabled = False

        '各ボタンの使用可否設定
        保存ToolStripMenuItem1.Enabled = False
        別名で保存ToolStripMenuItem1.Enabled = False
        印刷プレビューToolStripMenuItem1.Enabled = False
        印刷ToolStripMenuItem1.Enabled = False
        保存ToolStrp1.Enabled = False
        プレビューToolStrp1.Enabled = False
        印刷ToolStrp1.Enabled = False

        '「調整池名」入力ボックスに焦点を与える
        調整池名TxtBox.Focus()
    End Sub

    ''' <summary>
    ''' Looks for Toroku.ric beside the executable. If it exists, one length-prefixed string is read
    ''' into OKkey, and only a match with one of the two accepted values sets Keyflg True. A
    ''' mismatch shows a notice and leaves Keyflg unchanged. If the file is missing, Form4 is shown
    ''' modally, and on OK the current OKkey is written to a new file. Keyflg only decides whether
    ''' save and print are enabled after a calculation; it never blocks the calculation itself.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' ライセンスファイルロード
        Dim TorokuFileName As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location) + "\Toroku.ric"
        ' Declared outside the branches because both the read path and the write path use FS.
        Dim FS As FileStream
        Dim BR As BinaryReader
        If System.IO.File.Exists(TorokuFileName) = True Then
            FS = New FileStream(TorokuFileName, FileMode.Open)
            BR = New BinaryReader(FS)
            Try
                ' A failed read is swallowed, so OKkey keeps whatever value it had before and is
                ' then checked as usual.
                OKkey = BR.ReadString()
            Catch ex As Exception
            End Try
            FS.Close()
            BR.Close()
            FS.Dispose()
            BR.Dispose()
            If (OKkey = "R1208K") Or (OKkey = "ZeroFighter") Then
                Keyflg = True
            Else
                MsgBox("お持ちのライセンスキーではご使用になれません。", MsgBoxStyle.Information, "お知らせ")
            End If
        Else
            'ライセンスキーファイルが無い場合（旧V4側からの乗換（又はV5初登録）者）の処理
            If Form4.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'キーファイル書き込み処理
                Dim BW As BinaryWriter
                ' BinaryWriter.Write(String) writes a length prefix and then the text, which is
                ' the same layout ReadString expects on the next start.
                Try
                    FS = New FileStream(TorokuFileName, FileMode.Create)
                    BW = New BinaryWriter(FS)
                    BW.Write(OKkey)
                Catch ex As Exception
                    ' If the file cannot be created or written, the session runs without the key,
                    ' so results can be viewed but not saved or printed.
                    Keyflg = False
                    Exit Sub
                End Try
                FS.Close()
                BW.Close()
                FS.Dispose()
                BW.Dispose()
                Keyflg = True
            Else
                ' Cancelling the registration dialog also leaves save and print unavailable after
                ' calculations.
                Keyflg = False
            End If
        End If
    End Sub

    'プログラム終了時
    Private Sub Form1_FormClosing(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit, called from the menu and toolbar exit handlers, also raises
        ' FormClosing, so answering No keeps the program running on those paths too.
        If MsgBox("プログラムを終了しますか？", _
                  MsgBoxStyle.YesNo, "確認") = MsgBoxResult.No Then

            'YesNoダイアログでNoボタンが押されたとき終了処理をキャンセル
            e.Cancel = True
        End If
    End Sub
    '新規作成
    Private Sub 新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click
        ' すべての入力項目を初期化する
        ' パラメーターの初期化
        調整池名TxtBox.Clear()
        計算条件.調整池名 = vbNullString
        ' 初期値 is never assigned; each sub-record of 計算条件 below is reset by copying the matching
        ' member from it.
        Dim 初期値 As Class1.計算条件
        計算条件.降雨強度式 = 初期値.降雨強度式
        降雨強度種類CmbBox.SelectedIndex = 0
        降雨強度式aTxtBox.Clear()
        降雨強度式bTxtBox.Clear()
        指数形式ChkBox.Checked = True
        降雨強度式n1TxtBox.Clear()
        降雨強度式n2TxtBox.Clear()
        短時降雨式RdoBtn.Checked = True
        長時降雨式RdoBtn.Checked = False
        降雨強度補正NumBtn.Value = 1
        計算条件.降雨条件 = 初期値.降雨条件
        降雨継続時間NumBtn.Value = 1
        計算時間間隔NumBtn.Value = 10
        計算打切時間NumBtn.Value = 1
        前方波形RdoBtn.Checked = True
        中央波形RdoBtn.Checked = False
        後方波形RdoBtn.Checked = False

        計算条件.許容放流 = 初期値.許容放流
        許容放流TxtBox.Clear()

        ' Array.Clear sets every element back to its default but keeps the 100-element length from
        ' Form1_Load.
        Array.Clear(計算条件.集水面積, 0, 計算条件.集水面積.Length)
        '新しい「集水面積表」をデータセット「集水Table」に追加し、データソースプロパティを設定する
        ' As in 集水面積DataGridIn, the new-row line is hidden while the emptied table gets its row, so
        ' the current cell is then put on that row by hand; the No set below raises CellValueChanged,
        ' which reads it.
        集水面積GrdVw.AllowUserToAddRows = False
        集水Table.Clear()
        集水Row = 集水Table.NewRow()
        集水Table.Rows.Add(集水Row) 'データセットに行を追加
        集水面積GrdVw.AllowUserToAddRows = True
        集水面積GrdVw.DataSource = 集水Table　　　　　 'データソースプロパティをデータセットテーブルに設定
        集水面積GrdVw.CurrentCell = 集水面積GrdVw(0, 0)
        集水面積GrdVw(0, 0).Value = 1　　　　　　　  '最初の行「流域No」を1にする
        Σ面積Lbl.Text = vbNullString
        平均流出係数Lbl.Text = vbNullString

        ' Both orifice elements are reset together, and the upper-orifice check box is then
        ' unchecked.
        Array.Clear(計算条件.オリフィス, 0, 計算条件.オリフィス.Length)
        下オリフィス形状CmbBox.SelectedIndex = 0
        下オリフィス敷高TxtBox.Clear()
        下オリフィス幅TxtBox.Clear()
        下オリフィス高TxtBox.Clear()
        下オリフィス径TxtBox.Clear()
        下流量係数C1NumBtn.Value = 0.7
        下流量係数C2NumBtn.Value = 1.8
        上オリフィスChkBox.Checked = False
        上オリフィス形状CmbBox.SelectedIndex = 0
        上オリフィス敷高TxtBox.Clear()
        上オリフィス幅TxtBox.Clear()
        上オリフィス高TxtBox.Clear()
        上オリフィス径TxtBox.Clear()
        上流量係数C1NumBtn.Value = 0.7
        上流量係数C2NumBtn.Value = 1.8

        計算条件.洪水吐 = 初期値.洪水吐
        洪水吐敷高HWLTxtBox.Clear()
        洪水吐幅BTxtBox.Clear()
        流量係数C3NumBtn.Value = 1.8

        ' This mirrors the catchment-table reset above: the new-row line is hidden while the
        ' single row is added, then the current cell is placed on row 0 before its No is set to 1.
        Array.Clear(計算条件.池形状, 0, 計算条件.池形状.Length)
        '新しい池形状をデータセット「池形状Table」に追加、「池形状GrdVw」にデータソースプロパティを設定する
        池形状GrdVw.AllowUserToAddRows = False
        池形状Table.Clear()
        池形状Row = 池形状Table.NewRow()
        池形状Table.Rows.Add(池形状Row)　　           'データセットに行を追加
        池形状GrdVw.AllowUserToAddRows = True
        池形状GrdVw.DataSource = 池形状Table　　　　 'データソースプロパティをデータセットテーブルに設定
        池形状GrdVw.CurrentCell = 池形状GrdVw(0, 0)
        池形状GrdVw(0, 0).Value = 1　　　　　　　　　'最初の行「No」を1にする
        水位上昇NumBtn.Value = 10
        水位許容誤差NumBtn.Value = 1
        四角錐台RdoBtn.Checked = True
        四角錐台簡易RdoBtn.Checked = False
        ' With Filename empty, the next overwrite save goes through the file dialog.
        Filename = vbNullString

        '印刷プレビューは使用不可にする
        保存ToolStripMenuItem1.Enabled = False
        別名で保存ToolStripMenuItem1.Enabled = False
        印刷プレビューToolStripMenuItem1.Enabled = False
        印刷ToolStripMenuItem1.Enabled = False
        保存ToolStrp1.Enabled = False
        プレビューToolStrp1.Enabled = False
        印刷ToolStrp1.Enabled = False

    End Sub
    '開く操作
    Private Sub 開くToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem1.Click
        ' The same Class1 extension filter is used for opening and for both save commands.
        OpenFileDialog1.Filter = Class1.拡張子
        ' Any dialog result other than Cancel counts as a chosen file.
        If OpenFileDialog1.ShowDialog() <> DialogResult.Cancel Then
            ' If BinaryRead returns False, the controls are not refilled and Filename keeps its
            ' previous value.
            If BinaryRead(計算条件, OpenFileDialog1.FileName) = True Then
                ' Filereadflg is True only while Dataget fills the controls and is cleared again
                ' at the end of this handler.
                Filereadflg = True
                'データセットをウィンドウ上に描画
                Dataget()
                ' Only a file that was read becomes the one an overwrite save writes to.
                Filename = OpenFileDialog1.FileName
            End If
        End If
        印刷プレビューToolStripMenuItem1.Enabled = False
        印刷ToolStripMenuItem1.Enabled = False
        保存ToolStrp1.Enabled = False
        プレビューToolStrp1.Enabled = False
        印刷ToolStrp1.Enabled = False
        ' Cleared on every path, including a cancelled dialog or a failed read.
        Filereadflg = False
    End Sub
    '上書き保存操作
    Private Sub 保存ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem1.Click
        ' Nothing is written unless DataCheck passes. Dataset(False) copies the controls into 計算条件
        ' first, so the file holds what is currently on screen.
        If DataCheck() = True Then
            'ウィンドウ上に描画されたデータをデータセットに取り込み
            Dataset(False)
            ' Filename is empty after 新規作成, or when no file has been opened yet, so the user is
            ' asked for a name.
            If String.IsNullOrEmpty(Filename) Then
                SaveFileDialog1.Filter = Class1.拡張子
                If SaveFileDialog1.ShowDialog() <> DialogResult.Cancel Then
                    BinaryWrite(計算条件, SaveFileDialog1.FileName, False)
                End If
            Else
                BinaryWrite(計算条件, Filename, False)
            End If
        End If
    End Sub
    '別名で保存操作
    Private Sub 別名で保存ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 別名で保存ToolStripMenuItem1.Click
        ' Always asks for a name, even when Filename is set, and writes the same way an overwrite
        ' save does.
        If DataCheck() = True Then
            'ウィンドウ上に描画されたデータをデータセットに取り込み
            Dataset(False)
            SaveFileDialog1.Filter = Class1.拡張子
            If SaveFileDialog1.ShowDialog() <> DialogResult.Cancel Then
                BinaryWrite(計算条件, SaveFileDialog1.FileName, False)
            End If
        End If
    End Sub

    '印刷設定操作
    Private Sub 印刷設定ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷設定ToolStripMenuItem1.Click
        'PageSetupDialogクラスのインスタンスを作成
        Dim psd As New PageSetupDialog()
        'はじめは標準の設定にしておく
        psd.PageSettings = New PageSettings()
        'デフォルトのプリンタの設定などを表示する
        psd.PageSettings = PrintDocument1.DefaultPageSettings
        'ミリメートルで表示されるようにする
        psd.EnableMetric = True
        'ダイアログを表示する
        If psd.ShowDialog() = DialogResult.OK Then
            '印刷ドキュメントのデフォルトページ設定を更新
            PrintDocument1.DefaultPageSettings = psd.PageSettings
        End If
        ' The chosen page settings were already copied to PrintDocument1 on OK, so the dialog can
        ' be disposed here.
        psd.Dispose()
    End Sub

    '印刷プレビュー操作
    Private Sub 印刷プレビューToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷プレビューToolStripMenuItem1.Click
        ' Form3 is created before the check but is shown only when DataCheck passes; preview
        ' follows only if it returns OK.
        Dim PreviewDlg As New Form3
        If DataCheck() = True Then
            ' Only a title edit (Titlechangeflg, set by the pond name box) re-reads the controls. Otherwise the
            ' preview uses 計算条件 as captured by the last calculation run.
            If Titlechangeflg = True Then ' Form3-2から波形変換されていれば常にデータセットする            
                'ウィンドウ上に描画されたデータをデータセットに取り込み
                Dataset(Titlechangeflg)
                ' Resetting the flag means later previews or prints reuse 計算条件 until the pond name
                ' changes again.
                Titlechangeflg = False
            End If
            If PreviewDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' PreviewCallflg is True only while the preview dialog is open. It is cleared at
                ' the end of this handler, also when Form3 is cancelled.
                PreviewCallflg = True
                ' The preview window is sized to the primary screen's full bounds, not its working
                ' area.
                Dim myRect As Rectangle = Screen.PrimaryScreen.Bounds
                'プレビューウィンドウを画面の大きさに合わせる
                PrintPreviewDialog1.Height = myRect.Height
                PrintPreviewDialog1.Width = myRect.Width
                PrintPreviewDialog1.Document = Me.PrintDocument1
                ' Mono's preview leaves its own controller on the document, which would send the next
                ' print to the preview too, so the document's controller is put back afterwards. A print
                ' leaves a printing one, which Mono's preview would print through, so the document has
                ' none while the preview makes its own.
                Dim 印刷制御 As PrintController = PrintDocument1.PrintController
                PrintDocument1.PrintController = Nothing
                ' Because the Catch does not rethrow, a failed preview is reported with a beep and
                ' a message, and the saved controller is still restored below.
                Try
                    PrintPreviewDialog1.ShowDialog()
                Catch ex As Exception
                    Beep()
                    System.Windows.Forms.MessageBox.Show(ex.Message)
                End Try
                PrintDocument1.PrintController = 印刷制御
            End If
            PreviewCallflg = False
        End If
    End Sub

    '印刷操作
    Private Sub 印刷ToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷ToolStripMenuItem1.Click
        ' Uses the same rule as the preview: controls are re-read into 計算条件 only after a pond-name
        ' edit.
        If DataCheck() = True Then
            If Titlechangeflg = True Then ' Form3-2から波形変換されていれば常にデータセットする
                'ウィンドウ上に描画されたデータをデータセットに取り込み                
                Dataset(Titlechangeflg)
                Titlechangeflg = False
            End If

            PrintDialog1.Document = Me.PrintDocument1
            ' AllowSomePages lets the user choose a page range, which PrinterSettings then carries
            ' into Print.
            PrintDialog1.AllowSomePages = True
            ' A failure from the dialog or from Print is shown as a message after a beep, and the
            ' form stays open.
            Try
                If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' All pages clears the range an earlier print or preview left, as Form3 does.
                    If PrintDocument1.PrinterSettings.PrintRange = PrintRange.AllPages Then
                        PrintDocument1.PrinterSettings.FromPage = 0
                        PrintDocument1.PrinterSettings.ToPage = 0
                    End If
                    PrintDocument1.Print()
                End If
            Catch ex As Exception
                Beep()
                System.Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    '終了操作
    Private Sub 終了ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem1.Click
        ' Goes through Form1_FormClosing, so the user is asked to confirm.
        Application.Exit()
    End Sub

    '　計算開始メニュー選択時
    Private Sub 計算開始ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 計算開始ToolStripMenuItem2.Click
        ' 計算flg goes True at the start and is cleared only when all three steps succeed and Keyflg
        ' is True. A failed check or step, or an unlicensed run, leaves it True.
        Dim WFrm As New Form2
        計算flg = True

        ' Each stage runs only if the one before returned True. Inflow is computed first, then the
        ' discharge curve (using the pond-table row count and the level step), then storage (using
        ' the level step and the tolerance). A False result stops the chain silently, and save and
        ' print keep their earlier state.
        If DataCheck() = True Then
            'ウィンドウ上に描画されたデータをデータセットに取り込み
            Dataset(False)
            ' 流入量計算
            If 流入量計算(計算条件) = True Then
                '放流特性曲線
                If 放流特性計算(計算条件, 池形状Table.Rows.Count, 水位上昇NumBtn.Value) = True Then
                    '貯留量
                    If 貯留量計算(計算条件, 水位上昇NumBtn.Value, 水位許容誤差NumBtn.Value) = True Then
                        ' The allowable discharge and cutoff time are copied out before Form2 is
                        ' shown, presumably for its use.
                        Module6.許容放流量 = 計算条件.許容放流
                        計算打切時間 = 計算条件.降雨条件.計算打切時間
                        '計算結果表示
                        WFrm.ShowDialog()
                        ' Without a valid key, results are still shown in Form2, but save, preview
                        ' and print stay as they were.
                        If Keyflg = True Then
                            '各ボタンの使用可否設定
                            保存ToolStripMenuItem1.Enabled = True
                            別名で保存ToolStripMenuItem1.Enabled = True
                            印刷プレビューToolStripMenuItem1.Enabled = True
                            印刷ToolStripMenuItem1.Enabled = True
                            保存ToolStrp1.Enabled = True
                            プレビューToolStrp1.Enabled = True
                            印刷ToolStrp1.Enabled = True
                            計算flg = False
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    '　バージョン情報選択時
    '　　AboutBoxを表示する
    Private Sub バージョン情報ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem1.Click
        ' Plays the asterisk system sound before the modal About box.
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
        AboutBox1.ShowDialog() 'VS2008はShowDialogじゃないと動かない
    End Sub

    ''' <summary>
    ''' Each toolbar handler below passes its own sender and args to the matching menu handler, so
    ''' both routes share the same checks and flag handling.
    ''' </summary>
    Private Sub 新規ToolStrip1_Click(sender As Object, e As EventArgs) Handles 新規ToolStrip1.Click
        新規作成ToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub 開くToolStrp1_Click(sender As Object, e As EventArgs) Handles 開くToolStrp1.Click
        開くToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub 保存ToolStrp1_Click_1(sender As Object, e As EventArgs) Handles 保存ToolStrp1.Click
        保存ToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub プレビューToolStrp1_Click_1(sender As Object, e As EventArgs) Handles プレビューToolStrp1.Click
        印刷プレビューToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub 印刷ToolStrp1_Click(sender As Object, e As EventArgs) Handles 印刷ToolStrp1.Click
        印刷ToolStripMenuItem1_Click_1(sender, e)
    End Sub

    Private Sub 計算ToolStrp1_Click(sender As Object, e As EventArgs) Handles 計算ToolStrp1.Click
        計算開始ToolStripMenuItem2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same as the menu exit, so the closing confirmation applies here too.
    ''' </summary>
    Private Sub 終了ToolStrp1_Click(sender As Object, e As EventArgs) Handles 終了ToolStrp1.Click
        Application.Exit()
    End Sub

    '集水面積表挿入ボタンクリック。
    Private Sub 集水面積挿入Btn_Click(sender As Object, e As EventArgs) Handles 集水面積挿入Btn.Click
        ' Inserts a blank row before the current row without renumbering. A new row is appended
        ' that copies the last row's values, with No set to its No + 1. The value cells from the
        ' current row down to the second-to-last are then shifted one row down, and the current
        ' row's values are set to 0. Example: rows 1:A, 2:B, 3:C with the cursor on index 1 become
        ' 1:A, 2:0, 3:B, 4:C.
        Dim CurrentRow As Integer
        Dim TableRows As Integer
        CurrentRow = 集水面積GrdVw.CurrentRow.Index
        TableRows = 集水Table.Rows.Count
        If CurrentRow < 0 Then
            Exit Sub
        End If
        Dim strMsg As String
        strMsg = "流域No " & 集水Table.Rows(CurrentRow).Item(0) & "の前に挿入しますか？"
        Dim Ans As DialogResult
        Beep()
        Ans = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Ans = DialogResult.Yes Then
            'データセットに行を追加
            集水Row = 集水Table.NewRow()
            集水Row.Item(0) = 集水Table.Rows(TableRows - 1).Item(0) + 1
            集水Row.Item(1) = 集水Table.Rows(TableRows - 1).Item(1)
            集水Row.Item(2) = 集水Table.Rows(TableRows - 1).Item(2)
            集水Table.Rows.Add(集水Row)
            TableRows = TableRows - 1
            ' Walks upward from the former last row, copying each row from the one above, and
            ' stops once the index reaches the current row.
            Do While CurrentRow < TableRows
                集水Table.Rows(TableRows).Item(1) = 集水Table.Rows(TableRows - 1).Item(1)
                集水Table.Rows(TableRows).Item(2) = 集水Table.Rows(TableRows - 1).Item(2)
                TableRows = TableRows - 1
            Loop
            集水Table.Rows(TableRows).Item(1) = 0
            集水Table.Rows(TableRows).Item(2) = 0
            '「集水面積表」をデータセット集水Tableで更新する
            集水面積GrdVw.DataSource = 集水Table
        End If
    End Sub

    '集水面積表削除ボタンクリック。
    Private Sub 集水面積削除Btn_Click(sender As Object, e As EventArgs) Handles 集水面積削除Btn.Click
        ' If the current row is the last one and both value cells are empty, only its No is set to
        ' its position and nothing is deleted or asked.
        Dim i As Integer
        Dim strMsg As String
        i = 集水面積GrdVw.CurrentRow.Index
        If i < 0 Then
            Exit Sub
        End If
        If i = 集水Table.Rows.Count - 1 And _
            IsDBNull(集水Table.Rows(i).Item(1)) = True And _
            IsDBNull(集水Table.Rows(i).Item(2)) = True Then
            集水Table.Rows(i).Item(0) = i + 1
            Exit Sub
        End If
        ' For any other row, deletion needs a Yes. Afterward, every row from that index on gets No
        ' = index + 1, and the total area and weighted average runoff labels are recomputed.
        strMsg = "流域No " & _
                     集水Table.Rows(i).Item(0) & "を削除しますか？"
        Dim Ans As DialogResult
        Beep()
        Ans = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If Ans = DialogResult.Yes Then
            'データセットの行を削除する
            集水Table.Rows(i).Delete()
            ' Example: deleting No 2 from 1, 2, 3, 4 renumbers the rows that follow, giving 1, 2,
            ' 3.
            Do While i < 集水Table.Rows.Count
                集水Table.Rows(i).Item(0) = i + 1
                i = i + 1
            Loop
            '「集水面積表」をデータセット集水Tableで更新する
            集水面積GrdVw.DataSource = 集水Table
            集水面積合計計算(集水Table)
            Σ面積Lbl.Text = Format(平均流出係数.ΣA, "#,##0.##0")
            '合計面積・加重平均流出係数の再計算
            平均流出係数計算(集水Table)
            平均流出係数Lbl.Text = Format(平均流出係数.AVG, "0.##0")
        End If
    End Sub

    '流域No振り直しボタンクリック。
    Private Sub 流域No振直Btn_Click(sender As Object, e As EventArgs) Handles 流域No振直Btn.Click
        ' After confirmation, every row's No is set to its position + 1 and the value columns are
        ' left untouched. For example, Nos 1, 3, 7 become 1, 2, 3.
        Dim i As Integer
        Dim TableRows As Integer
        TableRows = 集水Table.Rows.Count
        If TableRows < 0 Then
            Exit Sub
        End If
        Dim strMsg As String
        strMsg = "流域Noの振り直しを行いますか？"
        Dim Ans As DialogResult
        Beep()
        Ans = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If Ans = DialogResult.Yes Then
            For i = 0 To TableRows - 1
                集水Table.Rows(i).Item(0) = i + 1
            Next i
        End If
    End Sub

    '池形状表挿入ボタンクリック。
    Private Sub 池形状挿入Btn_Click(sender As Object, e As EventArgs) Handles 池形状挿入Btn.Click
        ' Works like the catchment insert, but it shifts three value columns and takes the row
        ' from CurrentCell. Example: 1:A, 2:B with the cursor on index 0 becomes 1:0, 2:A, 3:B.
        Dim CurrentRow As Integer
        Dim TableRows As Integer
        CurrentRow = 池形状GrdVw.CurrentCell.RowIndex
        TableRows = 池形状Table.Rows.Count
        If CurrentRow < 0 Then
            Exit Sub
        End If
        Dim strMsg As String
        strMsg = "No " & 池形状Table.Rows(CurrentRow).Item(0) & "の前に挿入しますか？"
        Dim Ans As DialogResult
        Beep()
        Ans = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Ans = DialogResult.Yes Then
            'データセットに行を追加
            池形状Row = 池形状Table.NewRow()
            池形状Row.Item(0) = 池形状Table.Rows(TableRows - 1).Item(0) + 1
            池形状Row.Item(1) = 池形状Table.Rows(TableRows - 1).Item(1)
            池形状Row.Item(2) = 池形状Table.Rows(TableRows - 1).Item(2)
            池形状Row.Item(3) = 池形状Table.Rows(TableRows - 1).Item(3)
            池形状Table.Rows.Add(池形状Row)
            ' Starts at the former last row, because the appended row already holds a copy of it.
            TableRows = TableRows - 1
            Do While CurrentRow < TableRows
                池形状Table.Rows(TableRows).Item(1) = 池形状Table.Rows(TableRows - 1).Item(1)
                池形状Table.Rows(TableRows).Item(2) = 池形状Table.Rows(TableRows - 1).Item(2)
                池形状Table.Rows(TableRows).Item(3) = 池形状Table.Rows(TableRows - 1).Item(3)
                TableRows = TableRows - 1
            Loop
            池形状Table.Rows(TableRows).Item(1) = 0
            池形状Table.Rows(TableRows).Item(2) = 0
            池形状Table.Rows(TableRows).Item(3) = 0
            '「池形状表」をデータセット池形状Tableで更新する
            池形状GrdVw.DataSource = 池形状Table
        End If
    End Sub

    '池形状削除ボタンクリック。
    Private Sub 池形状削除Btn_Click(sender As Object, e As EventArgs) Handles 池形状削除Btn.Click
        ' Works like the catchment delete with three value columns. The pond volume is recomputed
        ' after either answer, but not on the empty-last-row path, which exits first.
        Dim i As Integer
        Dim strMsg As String
        i = 池形状GrdVw.CurrentCell.RowIndex
        If i < 0 Then
            Exit Sub
        End If
        ' An empty last row is only renumbered, with no prompt and no volume recalculation.
        If i = 池形状Table.Rows.Count - 1 And _
            IsDBNull(池形状Table.Rows(i).Item(1)) = True And _
            IsDBNull(池形状Table.Rows(i).Item(2)) = True And _
            IsDBNull(池形状Table.Rows(i).Item(3)) = True Then
            池形状Table.Rows(i).Item(0) = i + 1
            Exit Sub
        End If
        strMsg = "No " & _
                     池形状Table.Rows(i).Item(0) & "を削除しますか？"
        Dim Ans As DialogResult
        Beep()
        Ans = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Ans = DialogResult.Yes Then
            'データセットの行を削除する
            池形状Table.Rows(i).Delete()
            ' Rows from the deleted index on get No = index + 1.
            Do While i < 池形状Table.Rows.Count
                池形状Table.Rows(i).Item(0) = i + 1
                i = i + 1
            Loop
            '「池形状表」をデータセット池形状Tableで更新する
            池形状GrdVw.DataSource = 池形状Table
        End If
        '面積の再計算
        池容量計算(池形状Table)
    End Sub

    '池形状Noの振り直し
    Private Sub 池形状No振直Btn_Click(sender As Object, e As EventArgs) Handles 池形状No振直Btn.Click
        ' Renumbers every pond row to its position + 1 after a Yes.
        Dim i As Integer
        Dim TableRows As Integer
        TableRows = 池形状Table.Rows.Count
        If TableRows < 0 Then
            Exit Sub
        End If
        Dim strMsg As String
        strMsg = "Noの振り直しを行いますか？"
        Dim Ans As DialogResult
        Beep()
        Ans = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If Ans = DialogResult.Yes Then
            For i = 0 To TableRows - 1
                池形状Table.Rows(i).Item(0) = i + 1
            Next i
        End If
    End Sub

    Private Sub 調整池名TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 調整池名TxtBox.TextChanged
        ' This fires for any text change, including one made by code such as the Clear in 新規作成
        ' when the box held text. The next preview or print then re-reads every control into 計算条件
        ' before use.
        Titlechangeflg = True
    End Sub

    '降雨強度式入力時
    '　数値以外なら、キャンセル
    Private Sub 降雨強度式aTxtBox_TextChanged(sender As Object, e As EventArgs) Handles 降雨強度式aTxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(降雨強度式aTxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            降雨強度式aTxtBox.Text = ""
        End If
    End Sub

    'b入力時
    '　マイナスは任意
    '　それ以外で数値以外なら、キャンセル
    Private Sub 降雨強度式bTxtBox_TextChanged(sender As Object, e As EventArgs) Handles 降雨強度式bTxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If 降雨強度式bTxtBox.Text <> "-" Then
            ' A lone minus sign is let through so a negative b can be typed one character at a
            ' time. Any other non-numeric text, such as "-x", empties the box.
            If IsNumeric(降雨強度式bTxtBox.Text) = False Then
                '数値でないときは、テキストボックスを空にする
                降雨強度式bTxtBox.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Because the box empties on any non-numeric text, an in-progress entry such as a lone "-" is
    ''' wiped as soon as it appears.
    ''' </summary>
    Private Sub 降雨強度式n1TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 降雨強度式n1TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(降雨強度式n1TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            降雨強度式n1TxtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same numeric filter as n1; empty text stays empty.
    ''' </summary>
    Private Sub 降雨強度式n2TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 降雨強度式n2TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(降雨強度式n2TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            降雨強度式n2TxtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Typing or pasting any non-numeric text into the lower orifice sill height box clears it
    ''' completely.
    ''' </summary>
    Private Sub 下オリフィス敷高TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 下オリフィス敷高TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(下オリフィス敷高TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            下オリフィス敷高TxtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same filter for the lower orifice width; a value cannot be started with a minus sign.
    ''' </summary>
    Private Sub 下オリフィス幅TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 下オリフィス幅TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(下オリフィス幅TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            下オリフィス幅TxtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same filter for the lower orifice height.
    ''' </summary>
    Private Sub 下オリフィス高TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 下オリフィス高TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(下オリフィス高TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            下オリフィス高TxtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same filter for the lower orifice diameter, which starts disabled in Form1_Load.
    ''' </summary>
    Private Sub 下オリフィス径TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 下オリフィス径TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(下オリフィス径TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            下オリフィス径TxtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same filter for the upper orifice sill height, which starts disabled in Form1_Load.
    ''' </summary>
    Private Sub 上オリフィス敷高TxtBox_TextChanged(sender As Object, e As EventArgs) Handles 上オリフィス敷高TxtBox.TextChanged
        'テキストボックスに入力された値が数値かどうか調べる
        If IsNumeric(上オリフィス敷高TxtBox.Text) = False Then
            '数値でないときは、テキストボックスを空にする
            上オリフィス敷高TxtBox.Text = ""
        End If
    End Sub

End Class
