' Saves the current chart as a row in a local Access database, and otherwise behaves as a reusable
' window that is hidden rather than closed. The remark box is the only value typed here; name, sex
' and pillars are read from globals, so those must be set before Save is clicked. Closing, Cancel
' and a successful save all hide the form and give focus back to Main_Window, so the same instance
' and its remark text are kept between uses.
Namespace telneria
Public Class Form_SaveGZ
    Private Sub Form_SaveGZ_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close by the user becomes a hide; closes for application exit or system shutdown
        ' go ahead so they are not blocked.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub

    Private Sub Form_SaveGZ_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Form_MouseMove(sender As Object, e As System.EventArgs) Handles MyBase.MouseMove
        Main_Window.Label_Status.Text = "保存干支排盘数据。"
    End Sub

    Private Sub Form_SaveGZ_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Either extreme is undone by going back to Normal, which raises Resize again but then
        ' passes both checks.
        If Me.WindowState = FormWindowState.Minimized Then
            MessageBox.Show("当前窗口不允许最小化")
            Me.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            MessageBox.Show("当前窗口不允许最大化")
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub Button_Save_Click(sender As System.Object, e As System.EventArgs) Handles Button_Save.Click
        Dim txt2 As String = Me.TextBox_Remark.Text
        ' The file and its BaziSaveGZ table must already exist, since only an INSERT is issued.
        Dim path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\" + "SaveData.mdb"
        Dim path_dir As String = path
        Dim myconn As New System.Data.OleDb.OleDbConnection
        Dim Pancizhu As String = Me.TextBox_Remark.Text
        Dim mycomm As System.Data.OleDb.OleDbCommand = Nothing
        Try
            myconn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & path_dir & ";Persist Security Info=False;"
            myconn.Open()
            Dim strsav As String = "INSERT INTO BaziSaveGZ(客户姓名,性别,八字,排盘日期,备注)VALUES(?,?,?,?,?)"

            mycomm = New System.Data.OleDb.OleDbCommand(strsav, myconn)
            ' OLE DB parameters are matched by position, not by name, so these five calls must
            ' stay in the same order as the column list; If(x, "") stores an empty string when a
            ' global is Nothing.
            mycomm.Parameters.AddWithValue("?", If(Global_ChunGZ_Name, ""))
            mycomm.Parameters.AddWithValue("?", If(Global_ChunGZ_Sex, ""))
            mycomm.Parameters.AddWithValue("?", If(Global_ChunGZ_AllsizhuGZ, ""))
            ' The chart date is stored as text in the current culture's date format.
            mycomm.Parameters.AddWithValue("?", Now.ToString)
            mycomm.Parameters.AddWithValue("?", If(Pancizhu, ""))
            mycomm.ExecuteNonQuery()
            MessageBox.Show("保存排盘数据成功！" + vbLf + vbLf + "文件保存在：" + path + vbLf + vbLf + "请定时备份，以免被程序误删")
            myconn.Close()
            myconn.ConnectionString = Nothing
            mycomm.CommandText = Nothing
            mycomm.Dispose()
            myconn = Nothing
            Me.Hide()
            Main_Window.Focus()
        Catch ex As Exception
            ' On failure the form stays open with its remark kept, so the user can try again.
            MessageBox.Show("写入数据失败，请检查数据库是否有损坏！")
            If mycomm IsNot Nothing Then mycomm.Dispose()
            If myconn IsNot Nothing Then myconn.Dispose()
        End Try
        ' Runs after both the success and the failure path.
        App_GCcollect()
    End Sub

    Private Sub Button_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancel.Click
        Me.Hide()
        Main_Window.Focus()
    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            System.Diagnostics.Process.Start("https://www.vendor-help.example/software/xfbz/v3/help/save.html")
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
