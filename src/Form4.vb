''' <summary>
''' License dialog that stays open until a valid key is entered or trial is chosen. OKorNO carries
''' the outcome from the buttons to FormClosing: 0 blocks closing, and it is 0 at the start and
''' after a wrong key; 1 means a key was accepted; 2 means trial.
''' </summary>
Public Class Form4
    Private OKorNO As Int16

    Private Sub 確認Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 確認Btn.Click

        ' Only two fixed keys pass; any other text shows a red message and leaves OKorNO at 0, so
        ' closing is refused.
        If キーTxtBox.Text = "" Or (キーTxtBox.Text <> "R1208K" And キーTxtBox.Text <> "ZeroFighter") Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            入力msgLbl.ForeColor = Color.Red
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
            入力msgLbl.Text = "ライセンスキーが違います。もう一度入力をお願いします。"
            OKorNO = 0
            Exit Sub

        End If

        OKorNO = 1

        ' The accepted key is passed to Form1 before the form closes with OK.
        Form1.OKkey = キーTxtBox.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub お試しBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles お試しBtn.Click

        ' Trial closes with No, since OKorNO is 2 here. OKorNO is set first, because setting
        ' DialogResult can raise FormClosing at once.
        OKorNO = 2

        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If OKorNO = 0 Then
            e.Cancel = True
        End If
    End Sub

    
End Class
