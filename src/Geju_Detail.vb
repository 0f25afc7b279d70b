' A details window that opens beside Form_Geju, with each rich text box colored to match its tab
' page. When the user closes it, the form is only hidden and focus goes back to the main window,
' so the same instance can be shown again.
Namespace telneria
Public Class Geju_Detail
    Private Sub Geju_Detail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets only the horizontal position, so the window overlaps the right edge of Form_Geju by
        ' 20 pixels.
        Me.Left = SubMain.Form_Geju.Left + SubMain.Form_Geju.Width - 20
        RichTextBox_Lorlavia.BackColor = TabPage_LorlaviaDianping.BackColor
        RichTextBox_Sanming.BackColor = TabPage_Sanming.BackColor
        RichTextBox_Yuanhai.BackColor = TabPage_Yuanhaiziping.BackColor
        RichTextBox_Gejue.BackColor = TabPage_Gejue.BackColor
        SubMain.Form_Geju.Panel_yisiRuge.Width = SubMain.Form_Geju.Panel_Ruge.Width
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        SubMain.Main_Window.Label_Status.Text = "格局详细说明。"
    End Sub

    Private Sub Geju_Detail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' Cancelling keeps the form alive; other close reasons, such as the application
            ' shutting down, close it normally.
            e.Cancel = True
            Me.Visible = False
            SubMain.Main_Window.Focus()
        End If
    End Sub
    Private Sub RichTextBox_Lorlavia_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox_Lorlavia.LinkClicked
        ' The clicked link text is passed straight to the shell to open.
        Process.Start(e.LinkText)
    End Sub
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' Any error from launching the help page is caught and ignored.
        Try
            Process.Start("https://www.bazi-help.example/software/v3/help/gejudetail.html")
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
