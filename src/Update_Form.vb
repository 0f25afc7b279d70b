' Shows the update notice in a reusable window owned by Main_Window. A user close only hides it,
' and loading sets a title showing the current and server version text.
Namespace telneria
Public Class Update_Form
    Private Sub Update_Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            Call SubMain.Main_Window.Focus()
        End If
    End Sub

    Private Sub Update_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Owner = SubMain.Main_Window
        Text = "有新版本（当前版本：" & SubMain.Global_Version & ",新版本：" & Global_newVersion & "）"
    End Sub
End Class
End Namespace
