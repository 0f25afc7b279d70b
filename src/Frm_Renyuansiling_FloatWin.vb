' Shows a small floating window anchored to the lower-left of Main_Window. The window cannot be
' closed by the user, and closing it only returns focus to the main window. Its button opens the
' Frm_RenyuanSiling settings form, creating a new one if needed. Its help item tries to open a web
' page.
Namespace telneria
Public Class Frm_Renyuansiling_FloatWin

    Private Sub Frm_Renyuansiling_FloatWin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' For example, with Main_Window Top 100 and Height 800, and this window's Height 200, Top
        ' becomes 580, so its bottom edge sits 120 pixels above the main window's bottom.
        Me.Left = Main_Window.Left + 5
        Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 120
        Me.BringToFront()
    End Sub

    Private Sub Frm_Renyuansiling_FloatWin_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes for any other reason, such as application exit, proceed normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        ' A user close is always cancelled, so the window stays open.
        e.Cancel = True
        Main_Window.Focus()
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles MyBase.MouseMove
        Main_Window.Label_Status.Text = "当前排盘日期人元司令分野数据。"
    End Sub

    Private Sub Button_RYSLsetting_Click(sender As Object, e As EventArgs) Handles Button_RYSLsetting.Click
        RYSL_fromFolatButton = True
        ' A closed form is disposed and cannot be shown again, so a fresh instance replaces it.
        If Form_RenyuanSiling.IsDisposed Then
            Form_RenyuanSiling = New Frm_RenyuanSiling
        End If
        Form_RenyuanSiling.Show()

    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' If the browser fails to launch, the error is swallowed silently.
            Process.Start("https://www.bazi-help.example/software/xfbz/v3/help/rysl.html")
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
