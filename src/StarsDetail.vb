' A detail window that sits over Main_Window, is hidden rather than closed, and is held at normal
' size. Links in its rich text box and the help menu item open in the system's default handler,
' and moving the mouse over the form updates the main window's status label.
Imports System.Data.SqlClient
Namespace telneria
Public Class StarsDetail

    Private Sub StarsDetail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling a user close keeps this instance for reuse; it is only hidden.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            Main_Window.Focus()
        End If
    End Sub

    Private Sub StarsDetail_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "神煞详细说明：原始资料来源于《三命通会》"
    End Sub

    Private Sub StarsDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Offsets the window 12 pixels down and 10 right from the main window's corner.
        Me.Top = Main_Window.Top + 12
        Me.Left = Main_Window.Left + 10
        RichTextBox_Stars.Show()
    End Sub

    Private Sub RichTextBox_Stars_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox_Stars.LinkClicked
        Process.Start(e.LinkText)
    End Sub

    Private Sub StarsDetail_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            MessageBox.Show("当前窗口不允许最小化")
            ' Setting Normal raises Resize again, but neither branch matches then, so this does
            ' not loop.
            Me.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            MessageBox.Show("当前窗口不允许最大化")
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' Launch failures are swallowed, so the item silently does nothing.
            System.Diagnostics.Process.Start("https://www.software-help.example/software/xfbz/v3/help/stardetail.html")
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
