Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: runs all window work on one thread, because My.Forms keeps its default instances
''' per thread and Mono queues a window's messages to the thread that made it. A timer on that
''' thread hands each modal window the code opens to the next queued answer.
''' </summary>
Friend NotInheritable Class Ui

    Private Shared ReadOnly 仕事 As New BlockingCollection(Of Action)
    Private Shared 応答Timer As System.Windows.Forms.Timer
    Private Shared 処理済 As Form
    Private Shared 現在 As Form1

    ''' <summary>The next modal windows go to these, one each, in order.</summary>
    Friend Shared ReadOnly 応答 As New Queue(Of Action(Of Form))
    ''' <summary>What each answered message box said, in order.</summary>
    Friend Shared ReadOnly 表示 As New List(Of String)

    Shared Sub New()
        Dim t As New Thread(AddressOf 待機) With {.IsBackground = True}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    Private Shared Sub 待機()
        応答Timer = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler 応答Timer.Tick, AddressOf 応答する
        応答Timer.Start()
        For Each a In 仕事.GetConsumingEnumerable()
            a()
        Next
    End Sub

    ''' <summary>Runs body on the window thread and waits for it; its failures come back here.</summary>
    Friend Shared Sub Run(body As Action)
        Dim 例外 As ExceptionDispatchInfo = Nothing
        Using 終了 As New ManualResetEventSlim
            仕事.Add(Sub()
                       Try
                           body()
                       Catch ex As Exception
                           例外 = ExceptionDispatchInfo.Capture(ex)
                       End Try
                       終了.Set()
                   End Sub)
            If Not 終了.Wait(TimeSpan.FromSeconds(60)) Then
                Throw New TimeoutException("still open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(x) x.GetType().Name & " " & 文(x))))
            End If
        End Using
        If 例外 IsNot Nothing Then 例外.Throw()
    End Sub

    Private Shared Sub 応答する(sender As Object, e As EventArgs)
        Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
        If f Is Nothing OrElse f Is 処理済 Then Return
        処理済 = f
        AddHandler f.VisibleChanged, AddressOf 隠れた
        ' The answer runs outside this tick, so that a window it opens in turn gets ticks too.
        Dim 答え = If(応答.Count > 0, 応答.Dequeue(), AddressOf 最初の釦)
        f.BeginInvoke(Sub() 答え(f))
    End Sub

    ''' <summary>For a window nobody expected: notes what it said and takes its first button.</summary>
    Private Shared Sub 最初の釦(f As Form)
        表示.Add(文(f))
        Dim 釦 = TryCast(値(f, "buttons"), Button())
        If 釦 IsNot Nothing Then 釦(0).PerformClick() Else f.Close()
    End Sub

    ''' <summary>A dialog that is shown again (file dialogs keep their window) counts as new.</summary>
    Private Shared Sub 隠れた(sender As Object, e As EventArgs)
        Dim f = CType(sender, Form)
        If f.Visible Then Return
        RemoveHandler f.VisibleChanged, AddressOf 隠れた
        If f Is 処理済 Then 処理済 = Nothing
    End Sub

    ''' <summary>The text of a message box (the caption of any other window).</summary>
    Friend Shared Function 文(f As Form) As String
        Dim s = TryCast(値(f, "msgbox_text"), String)
        Return If(s, f.Text)
    End Function

    ''' <summary>An answer that notes what the message box said and presses the given button.</summary>
    Friend Shared Function 答える(結果 As DialogResult) As Action(Of Form)
        Return Sub(f)
                   表示.Add(文(f))
                   f.DialogResult = 結果
               End Sub
    End Function

    ''' <summary>Lets queued window messages run until the queued answers are used, ten seconds at most.</summary>
    Friend Shared Sub 待つ()
        Dim 期限 = DateTime.Now.AddSeconds(10)
        Do
            Application.DoEvents()
            Thread.Sleep(20)
        Loop Until 応答.Count = 0 AndAlso Application.OpenForms.Cast(Of Form)().All(Function(x) Not x.Modal) OrElse DateTime.Now > 期限
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The default Form1, new and shown as the program starts it. Its licence dialog goes to
    ''' 鍵への答え, or is answered お試し. A window left by an earlier test is closed first (its exit
    ''' prompt answered Yes).
    ''' </summary>
    Friend Shared Function 主画面(Optional 鍵への答え As Action(Of Form) = Nothing) As Form1
        Run(Sub()
                If 現在 IsNot Nothing AndAlso Not 現在.IsDisposed Then
                    応答.Enqueue(答える(DialogResult.Yes))
                    現在.Close()
                End If
                応答.Clear()
                表示.Clear()
                現在 = My.MyProject.Forms.Form1
                応答.Enqueue(If(鍵への答え, Sub(f) CType(f, Form4).お試しBtn.PerformClick()))
                現在.Show()
                待つ()
                表示.Clear()
            End Sub)
        Return 現在
    End Function

    ''' <summary>
    ''' Types the small pond of the README's example: Talbot R = 5000 / (t + 40), one hour of rain cut
    ''' off at three hours, two catchments (1 ha at 0.5, 3 ha at 0.9), a 0.3 m square lower orifice
    ''' at 10 m, a 2 m spillway at 12 m, and levels 10 to 13 m with areas 600 to 1200 m2. 面積倍 scales
    ''' the areas; 段差 sets the step between levels (the crest stays the third level).
    ''' </summary>
    Friend Shared Sub 小さな池(f As Form1, Optional 面積倍 As Double = 1, Optional 段差 As Double = 1)
        f.TabControl1.SelectedIndex = 0
        f.調整池名TxtBox.Text = "テスト池"
        f.降雨強度種類CmbBox.SelectedIndex = 1
        f.降雨強度式aTxtBox.Text = "5000"
        f.降雨強度式bTxtBox.Text = "40"
        f.降雨継続時間NumBtn.Value = 1
        f.計算打切時間NumBtn.Value = 3
        f.許容放流TxtBox.Text = "0.5"
        入力(f.集水面積GrdVw, 1, 0, "1")
        入力(f.集水面積GrdVw, 2, 0, "0.5")
        入力(f.集水面積GrdVw, 1, 1, "3")
        入力(f.集水面積GrdVw, 2, 1, "0.9")
        f.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        f.下オリフィス敷高TxtBox.Text = "10"
        f.下オリフィス幅TxtBox.Text = "0.3"
        f.下オリフィス高TxtBox.Text = "0.3"
        f.洪水吐敷高HWLTxtBox.Text = CStr(10 + 2 * 段差)
        f.洪水吐幅BTxtBox.Text = "2"
        For i = 0 To 3
            入力(f.池形状GrdVw, 1, i, CStr(10 + i * 段差))
            入力(f.池形状GrdVw, 2, i, CStr((600 + 200 * i) * 面積倍))
        Next
        f.TabControl1.SelectedIndex = 0
        表示.Clear()
    End Sub

    ''' <summary>An answer for the file dialog dlg: types the file name and presses its open/save button.</summary>
    Friend Shared Function ファイル名(dlg As FileDialog, 名前 As String) As Action(Of Form)
        Return Sub(f)
                   CType(値(dlg, "fileNameComboBox"), ComboBox).Text = 名前
                   CType(値(dlg, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Types text into a grid cell as a user does: select it, edit, and leave the edit.</summary>
    Friend Shared Sub 入力(g As DataGridView, 列 As Integer, 行 As Integer, 文字 As String)
        g.Focus()
        g.CurrentCell = g(列, 行)
        g.BeginEdit(True)
        g.EditingControl.Text = 文字
        g.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>A field of o, private ones too.</summary>
    Friend Shared Function 値(o As Object, 名前 As String) As Object
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim fi = t.GetField(名前, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    ''' <summary>Calls a method of o, private ones too.</summary>
    Friend Shared Function 呼ぶ(o As Object, 名前 As String, ParamArray 引数 As Object()) As Object
        Return o.GetType().GetMethod(名前, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(o, 引数)
    End Function

End Class
