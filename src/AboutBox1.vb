''' <summary>
''' Version window: the program's name, version and author as Class1 keeps them.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ソフト名Lbl.Text = Class1.SoftName
        バージョンLbl.Text = Class1.Version
        作成者Lbl.Text = Class1.Designer
    End Sub

    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        Me.Close()
    End Sub

End Class
