Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>Jobs 9 to 11: page setup, print preview and print, the last two behind the licence gate.</summary>
Public Class PrintTests

    ''' <summary>The report sections in print order, as Module5 marks them done.</summary>
    Private Shared Function 済み() As Boolean()
        Return {表紙印刷済flg, 条件印刷済flg, 諸元印刷済flg, 容量印刷済flg, 結果印刷済flg, 流入印刷済flg, 特性印刷済flg, 貯留印刷済flg,
                放流印刷済flg, グラフ１済flg, グラフ２済flg}
    End Function

    ''' <summary>
    ''' Calculates a shallow, wide variant of the small pond, whose every section fits on one page:
    ''' Mono's preview measures fonts in pixels where its printer uses hundredths of an inch, so long
    ''' tables would break at other rows on paper. 流域数 catchments beyond the first two get 0.5 ha at 0.5.
    ''' Then previews it through the handler behind the gate with Form3 answered by 範囲 (Nothing: all
    ''' pages). Returns, for each page drawn, the sections done after it.
    ''' </summary>
    Private Shared Function 下見(f As Form1, 範囲 As Action(Of Form3), Optional 流域数 As Integer = 2) As List(Of Boolean())
        Dim 頁 As New List(Of Boolean())
        Dim 終わり = False
        Ui.小さな池(f, 10, 0.1)
        For i = 2 To 流域数 - 1
            Ui.入力(f.集水面積GrdVw, 1, i, "0.5")
            Ui.入力(f.集水面積GrdVw, 2, i, "0.5")
        Next
        Ui.応答.Enqueue(Sub(w) w.Close())
        f.計算開始ToolStripMenuItem2.PerformClick()
        Dim 記録 As Printing.PrintPageEventHandler = Sub(s, e) 頁.Add(済み())
        Dim 完了 As Printing.PrintEventHandler = Sub(s, e) 終わり = True
        AddHandler f.PrintDocument1.PrintPage, 記録
        AddHandler f.PrintDocument1.EndPrint, 完了
        Ui.応答.Enqueue(Sub(w)
                          Dim 指定 = CType(w, Form3)
                          If 範囲 IsNot Nothing Then 範囲(指定)
                          指定.OKBtn.PerformClick()
                      End Sub)
        Ui.応答.Enqueue(Sub(w)
                          Dim 期限 = Now.AddSeconds(30)
                          Do Until 終わり OrElse Now > 期限
                              Application.DoEvents()
                          Loop
                          w.Close()
                      End Sub)
        Ui.呼ぶ(f, "印刷プレビューToolStripMenuItem1_Click", f, EventArgs.Empty)
        RemoveHandler f.PrintDocument1.PrintPage, 記録
        RemoveHandler f.PrintDocument1.EndPrint, 完了
        Return 頁
    End Function

    ''' <summary>How many sections a page left done: they are done in order, so the Trues are a prefix.</summary>
    Private Shared Function 段(頁 As Boolean()) As Integer
        Dim n = Array.IndexOf(頁, False)
        If n < 0 Then n = 頁.Length
        Assert.True(頁.Skip(n).All(Function(b) Not b))
        Return n
    End Function

    <Fact>
    Public Sub PageSetup_ChangesThePrintDocumentsPageSettings()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Assert.False(f.PrintDocument1.DefaultPageSettings.Landscape)
                   Ui.応答.Enqueue(Sub(w)
                                     Dim 設定 = Ui.値(w, "owner")
                                     Assert.IsType(Of PageSetupDialog)(設定)
                                     CType(Ui.値(設定, "radio_landscape"), RadioButton).Checked = True
                                     CType(Ui.値(設定, "button_ok"), Button).PerformClick()
                                 End Sub)
                   f.印刷設定ToolStripMenuItem1.PerformClick()
                   Assert.True(f.PrintDocument1.DefaultPageSettings.Landscape)
               End Sub)
    End Sub

    <Fact>
    Public Sub Preview_DrawsEveryPageInOrder_AndResetsThePageState()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Dim 頁 = 下見(f, Nothing)
                   ' Cover, conditions, pond data, capacity, results, inflow, discharge curve, storage
                   ' routing, outflow, first chart; the second chart ends the job.
                   Assert.Equal(Enumerable.Range(1, 10), 頁.Take(頁.Count - 1).Select(AddressOf 段))
                   Assert.Equal(0, 段(頁.Last()))
                   Assert.Equal(1, currentPage)
                   Assert.False(PreviewCallflg)
               End Sub)
    End Sub

    <Fact>
    Public Sub Preview_CatchmentRowsRunOnFromPageTwoToPageThreeEachOnce()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Dim 次 As New List(Of Integer)
                   Dim 記録 As Printing.PrintPageEventHandler = Sub(s, e) 次.Add(集水idx)
                   AddHandler f.PrintDocument1.PrintPage, 記録
                   下見(f, Nothing, 15)
                   RemoveHandler f.PrintDocument1.PrintPage, 記録
                   ' Page 2 draws rows 1 to 次(1) - 1 and leaves the cursor on the next row; page 3
                   ' draws from there and ends on row 15.
                   Assert.InRange(次(1), 2, 15)
                   Assert.Equal(15, 次(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_SendsTheSamePagesToThePdfPrinter_AndAPreviewAfterItPrintsNothing()
        Dim f = Ui.主画面()
        Dim 出力 = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim 開始 = DateTime.Now.AddSeconds(-1)
        Dim 頁数 As Integer
        Ui.Run(Sub()
                   頁数 = 下見(f, Nothing).Count
                   ' A preview of pages 2 and 3 comes first; the print of all pages still sends every page.
                   下見(f, Sub(d)
                              d.ページ指定RdoBtn.Checked = True
                              d.開始NumBtn.Text = "2"
                              d.終了NumBtn.Text = "3"
                          End Sub)
                   Ui.応答.Enqueue(Sub(w) CType(Ui.値(f.PrintDialog1, "accept_button"), Button).PerformClick())
                   Ui.呼ぶ(f, "印刷ToolStripMenuItem1_Click_1", f, EventArgs.Empty)
                   Assert.Empty(Ui.表示)
               End Sub)
        Dim pdf As FileInfo = Nothing
        Dim 期限 = DateTime.Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(500)
            If Directory.Exists(出力) Then
                pdf = New DirectoryInfo(出力).GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= 開始).OrderBy(Function(x) x.LastWriteTime).LastOrDefault()
            End If
        Loop Until pdf IsNot Nothing AndAlso DateTime.Now - pdf.LastWriteTime > TimeSpan.FromSeconds(1) OrElse DateTime.Now > 期限
        Assert.NotNull(pdf)
        Dim 中身 = Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf.FullName))
        Assert.Equal(頁数, Regex.Matches(中身, "/Type\s*/Page[^s]").Count)

        ' A preview after the print draws every page again and sends nothing to the printer.
        Ui.Run(Sub() Assert.Equal(頁数, 下見(f, Nothing).Count))
        Threading.Thread.Sleep(5000)
        Assert.Single(New DirectoryInfo(出力).GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= 開始))
    End Sub

    <Fact>
    Public Sub PageRange_Form3Rules_AndAPreviewOfPagesTwoToThree()
        Dim f = Ui.主画面()
        Ui.Run(Sub()
                   Using d As New Form3
                       For Each c In {(開始:=0D, 終了:=3D, 結果:={0, 0}), (開始:=5D, 終了:=3D, 結果:={5, 5}), (開始:=2D, 終了:=3D, 結果:={2, 3})}
                           d.開始NumBtn.Value = c.開始
                           d.終了NumBtn.Value = c.終了
                           Ui.呼ぶ(d, "OKBtn_Click", d, EventArgs.Empty)
                           Assert.Equal(c.結果, {PreviewFromPage, PreviewToPage})
                       Next
                       Assert.Equal({"終了ページは開始ページと同ページにします。"}, Ui.表示)
                       Ui.呼ぶ(d, "ＣａｎｃｅｌBtn_Click", d, EventArgs.Empty)
                       Assert.Equal({0, 0}, {PreviewFromPage, PreviewToPage})
                       Assert.Equal(DialogResult.Cancel, d.DialogResult)
                   End Using
                   PreviewCallflg = False

                   ' The pages are typed into the boxes, as a user does, and not set through Value.
                   Dim 頁 = 下見(f, Sub(d)
                                       d.ページ指定RdoBtn.Checked = True
                                       d.開始NumBtn.Text = "2"
                                       d.終了NumBtn.Text = "3"
                                   End Sub)
                   Assert.Equal(2, 頁.Count)
                   Assert.Equal(2, 段(頁(0)))
                   Assert.Equal(0, 段(頁(1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Yaxisset_PicksTopAndStepByBand()
        For Each c In {(最大:=37.2, 最小:=0.0, 上:=40.0, 間:=5.0), (最大:=12.3, 最小:=10.0, 上:=13.0, 間:=1.0),
                       (最大:=750.0, 最小:=0.0, 上:=800.0, 間:=100.0), (最大:=25000.0, 最小:=0.0, 上:=30000.0, 間:=5000.0),
                       (最大:=0.0, 最小:=0.0, 上:=0.001, 間:=0.0005)}
            Dim 上 As Double, 間 As Double = 7
            Yaxisset(c.最大, 上, 間, c.最小)
            Assert.Equal(c.上, 上, 6)
            Assert.Equal(c.間, 間, 6)
        Next
    End Sub

End Class
