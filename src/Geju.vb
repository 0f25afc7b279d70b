' A form that shows the results of a chart-pattern judgment. On load it syncs a checkbox with the
' detail setting, and when the user closes it the form is only hidden. Both the search button and
' Refresh_GejuPan clear the two result panels, put the notice label back into Panel_Ruge and call
' GjPanduan with either the birth-chart or the ChunGZ pillars. Refresh_GejuPan runs the judgment
' only when Setting_GejuPanCanRefresh is set, and otherwise just shows a prompt.
Namespace telneria
Public Class Geju

    Private Sub Geju_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Setting_ShowGejuDetail Then
            CheckBox_GejuDetail.Checked = True
        Else
            CheckBox_GejuDetail.Checked = False
        End If

    End Sub

    Private Sub Geju_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only user-initiated closes are cancelled, so other close reasons still let the form
        ' close normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        '只改变可见性，防止窗体被销毁
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()

    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles MyBase.MouseMove
        Main_Window.Label_Status.Text = "八字格局判断（试用版）。"
    End Sub

    Private Sub Button_SearchGeju_Click(sender As Object, e As EventArgs) Handles Button_SearchGeju.Click


        Form_Geju.Label_Notify_RG.Visible = True
        ' The notice label is moved onto the form before the panels are cleared, so it is not
        ' removed along with the old results.
        Form_Geju.Label_Notify_RG.Parent = Me

        Panel_Ruge.Controls.Clear()

        Panel_yisiRuge.Controls.Clear()

        Form_Geju.Label_Notify_RG.Parent = Panel_Ruge

        ' Lets the cleared panels and the notice repaint before GjPanduan runs.
        Application.DoEvents()

        ' Global_ifChunGZPaipan selects which set of pillars is judged.
        If Not Global_ifChunGZPaipan Then
            GjPanduan(Global_BirPaipan_AllsizhuGZ)

        Else
            GjPanduan(Global_ChunGZ_AllsizhuGZ)

        End If

        App_GCcollect()

    End Sub

    Public Sub Refresh_GejuPan()

        If Setting_GejuPanCanRefresh Then

            TabControl_Geju.SelectedIndex = 0

            Label_Notify_RG.Visible = True
            Label_Notify_RG.Parent = Me

            Panel_Ruge.Controls.Clear()

            Panel_yisiRuge.Controls.Clear()

            Label_Notify_RG.Parent = Panel_Ruge
            Form_Geju.Label_Notify_RG.Text = "软件没有查询到可入的格局，请人工判断。部分格局疑似入格，请点击 疑似入格 查看！"

            Application.DoEvents()

            If Not Global_ifChunGZPaipan Then
                GjPanduan(Global_BirPaipan_AllsizhuGZ)

            Else
                GjPanduan(Global_ChunGZ_AllsizhuGZ)

            End If

        Else
            TabControl_Geju.SelectedIndex = 0

            Label_Notify_RG.Visible = True
            Label_Notify_RG.Parent = Me

            Panel_Ruge.Controls.Clear()
            Panel_yisiRuge.Controls.Clear()
            Label_Notify_RG.Parent = Panel_Ruge
            Label_Notify_RG.Text = "请点击 查看格局 按键排盘，如需程序自动更新格局盘，请在 设置 界面更改。"

            Application.DoEvents()

        End If

    End Sub


    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' Any failure to open the help page is silently ignored.
        Try
            Process.Start("https://www.software.example/help/geju.html")
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
