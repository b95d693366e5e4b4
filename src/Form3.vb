''' <summary>
''' Dialog that asks for a page range and returns it through the shared PreviewFromPage and
''' PreviewToPage values together with DialogResult. The two number boxes are enabled only while the
''' page-range radio button is chosen. OK reads and normalizes the range, and Cancel zeroes it.
''' </summary>
Public Class Form3

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        開始NumBtn.Enabled = False
        終了NumBtn.Enabled = False

    End Sub

    ''' <summary>
    ''' Choosing all pages also zeroes both boxes, so a range typed earlier is not read later by OK.
    ''' </summary>
    Private Sub すべて印刷RdoBtn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles すべて印刷RdoBtn.CheckedChanged

        開始NumBtn.Enabled = False
        終了NumBtn.Enabled = False
        開始NumBtn.Value = 0
        終了NumBtn.Value = 0

    End Sub

    Private Sub ページ指定RdoBtn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ページ指定RdoBtn.CheckedChanged

        開始NumBtn.Enabled = True
        終了NumBtn.Enabled = True

    End Sub

    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' The boxes' text, not Value: Mono's NumericUpDown may not have taken typed text into Value yet.
        PreviewFromPage = Val(開始NumBtn.Text)
        PreviewToPage = Val(終了NumBtn.Text)


        ' If the start or the end is below 1, both become 0 and PreviewCallflg is set, so 0 to 0
        ' stands for the whole range; the next check then passes because 0 is not above 0.
        If PreviewFromPage < 1 Or PreviewToPage < 1 Then
            PreviewFromPage = 0
            PreviewToPage = 0
            PreviewCallflg = True

        End If

        ' A reversed range is clamped to a single page: start 5 and end 3 gives end 5.
        If PreviewFromPage > PreviewToPage Then
            MessageBox.Show("終了ページは開始ページと同ページにします。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            PreviewToPage = PreviewFromPage
        End If

    End Sub

    Private Sub ＣａｎｃｅｌBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＣａｎｃｅｌBtn.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        PreviewFromPage = 0
        PreviewToPage = 0


    End Sub

End Class
