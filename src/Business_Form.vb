Namespace telneria
Public Class Business_Form

    '加载窗体
    Private Sub Business_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    '窗体激活的时候提示
    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Runs when the form is activated; the browser fills the whole client area.
        Main_Window.Label_Status.Text = "可打赏作者，或寻求商务合作。"
    End Sub
    '帮助
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            Process.Start("https://www.bazi-soft.example/software/xfbz/v3/help/save.html")
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
