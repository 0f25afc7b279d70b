' Saves the current birth chart, held in Global_ values set elsewhere in the program, as one row
' in a .mdb database file under the user's application data folder. The save button opens an OLE
' DB connection, inserts twelve positional parameters, reports where the file is, then hides the
' form and returns focus to Main_Window. On failure it disposes the command and connection and
' shows an error instead. User closing, cancelling and a successful save all hide the form rather
' than dispose it, so the same instance can be shown again.
Option Explicit On
Namespace telneria
Public Class Save_PersonalData
    Private Sub Save_PersonalData_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes started by the user are turned into a hide; closes from application shutdown
        ' or other causes go ahead and dispose the form.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Hide()
        Main_Window.Focus()
    End Sub

    Private Sub Save_PersonalData_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "保存生日数据窗口。"
    End Sub
    '由于不允许主窗体最大化，所以就不允许它的子窗体最大化
    Private Sub Save_PersonalData_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Setting WindowState back to Normal raises Resize again, but in Normal state neither
        ' branch runs, so the message is not repeated.
        If WindowState = Windows.Forms.FormWindowState.Minimized Then
            MessageBox.Show("当前窗口不允许最小化")
            WindowState = Windows.Forms.FormWindowState.Normal
        End If
        If WindowState = Windows.Forms.FormWindowState.Maximized Then
            MessageBox.Show("当前窗口不允许最大化")
            WindowState = Windows.Forms.FormWindowState.Normal
        End If
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        Dim StrRemark As String = TextBox_Remark.Text

        ' The file and its BaziSavedata table must already exist; otherwise Open or
        ' ExecuteNonQuery throws and the catch block reports the failure.
        Dim StrPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\" + "SaveData.mdb"

        Dim BDsource As String = StrPath '路径

        Dim mycon As New System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand = Nothing

        Dim Bremark As String = TextBox_Remark.Text
        Try

            mycon.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source=" & BDsource & ";Persist Security Info=False;"
            mycon.Open()
            ' OLE DB binds the ? placeholders by position, so the parameters below must be added
            ' in exactly this column order; their @p names play no part in binding.
            Dim sql As String = "INSERT INTO BaziSavedata(客户姓名,性别,省,市,县,输入经度,公历生日,是否真太阳时排盘,是否使用经度,八字,排盘日期,备注)VALUES(?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New System.Data.OleDb.OleDbCommand(sql, mycon)
            ' If(x, "") turns a value that was never set (Nothing) into empty text before it is
            ' stored.
            cmd.Parameters.AddWithValue("@p1", If(Global_BirPaipan_Name, ""))
            cmd.Parameters.AddWithValue("@p2", If(Global_BirPaipan_Sex, ""))
            cmd.Parameters.AddWithValue("@p3", If(Global_Province_BirPaipan, ""))
            cmd.Parameters.AddWithValue("@p4", If(Global_City_BirPaipan, ""))
            cmd.Parameters.AddWithValue("@p5", If(Global_Country_BirPaipan, ""))
            ' Numeric, date and boolean values are stored as ToString text, so their format
            ' follows the current culture settings.
            cmd.Parameters.AddWithValue("@p6", Global_BirPaipan_Jingdu.ToString)
            cmd.Parameters.AddWithValue("@p7", Global_BirPaipan_GLBirthday.ToString)
            cmd.Parameters.AddWithValue("@p8", Global_BirPaipan_IfST.ToString)
            cmd.Parameters.AddWithValue("@p9", Global_BirPaipan_IFshuruJingdu.ToString)
            cmd.Parameters.AddWithValue("@p10", If(Global_BirPaipan_AllsizhuGZ, ""))
            cmd.Parameters.AddWithValue("@p11", Now.ToString)
            cmd.Parameters.AddWithValue("@p12", If(Bremark, ""))
            cmd.ExecuteNonQuery()
            MessageBox.Show("保存排盘数据成功！" + vbLf + vbLf + "文件保存在：" + StrPath + vbLf + vbLf + "请定时备份，以免被程序误删")
            mycon.Close()
            mycon.ConnectionString = Nothing
            cmd.CommandText = Nothing
            cmd.Dispose()
            mycon = Nothing
            Hide()
            Main_Window.Focus()
        Catch ex As Exception
            If cmd IsNot Nothing Then cmd.Dispose()
            If mycon IsNot Nothing Then mycon.Dispose()
            MessageBox.Show("写入数据失败，请检查数据库是否有损坏！")
        End Try
        ' Runs after both the success path and the failure path.
        App_GCcollect() '回收内存

    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Hide()
        Main_Window.Focus()
    End Sub


    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' Any error from starting the help page is caught and ignored, so a failed launch does
            ' not stop the form.
            System.Diagnostics.Process.Start("https://www.software-vendor.example/software/xfbz/v3/help/save.html")
        Catch ex As Exception
        End Try

    End Sub
End Class
End Namespace
