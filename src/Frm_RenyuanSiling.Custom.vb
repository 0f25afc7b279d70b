' Lets the user edit a custom ("DIY") monthly division scheme in a panel of combo boxes and store
' it in an Access database in the user's application-data folder. Modify calls readDIYdata and
' then copies the shared arrays RenyuanFenye_FenyeShu, RenyuanFenye_YuefenFenyeWX and
' RenyuanFenye_YuefenFenyeTS into the controls whose names match (months 1 to 12, slots 1 to 4).
' Save asks for confirmation and copies the controls back into the same arrays through
' InputText_Combobox. It then empties FenyeMode_DIY, inserts twelve rows and loads the DIY scheme
' through Select_Renyuan. Modify enables Save, and a save disables it again.
Imports System.Data.OleDb

Namespace telneria
Partial Public Class Frm_RenyuanSiling
    Inherits System.Windows.Forms.Form

    '用户要修改
    Private Sub Button_Modify_Click(sender As Object, e As EventArgs) Handles Button_Modify.Click
        '显示修改窗口，并隐藏显示窗口
        Panel_ModifyFenye.Visible = True
        RichTextBox_RYSLFY.Visible = False

        'DIY人元司令方案从数据库中读取出来
        readDIYdata()

        'Panel的通用方案必须填充完成，否则用户无法点击"应用"
        '将对应的方案从数据库中读取出来，输入各个控件
        Dim i As Integer, j As Integer
        ' Each ComboBox is checked against all 12 count names and 96 element/day names. For
        ' example, "ComboBox_Fenye3_WX2" receives RenyuanFenye_YuefenFenyeWX(3, 2), and controls
        ' matching no name keep their text.
        Dim ctl As Control
        ' The catch is empty, so an error stops the filling silently and later boxes keep their
        ' previous text.
        Try
            For Each ctl In TableLayoutPanel_Renyuan.Controls
                If TypeOf ctl Is ComboBox Then
                    '填写分夜数
                    For i = 1 To 12
                        If ctl.Name = "ComboBox_Fenyeshu_" & i Then '官方模式(索引从1开始，故舍弃0位)
                            ctl.Text = RenyuanFenye_FenyeShu(i).ToString
                        End If
                    Next
                    '填写月分夜的五行
                    For i = 1 To 12
                        For j = 1 To 4
                            If ctl.Name = "ComboBox_Fenye" & i & "_WX" & j Then '官方模式(索引从1开始，故舍弃0位)
                                ctl.Text = RenyuanFenye_YuefenFenyeWX(i, j)
                            End If
                        Next
                    Next
                    '填写月分夜的天数
                    For i = 1 To 12
                        For j = 1 To 4
                            If ctl.Name = "ComboBox_Fenye" & i & "_TS" & j Then '官方模式(索引从1开始，故舍弃0位)
                                ctl.Text = RenyuanFenye_YuefenFenyeTS(i, j).ToString
                            End If
                        Next
                    Next
                End If
            Next
        Catch ex As Exception
        End Try
        '载入完毕后将下拉框选至"DIY方案"
        RemoveHandler Me.ComboBox_SelectRenyuan.SelectedIndexChanged, AddressOf Me.ComboBox_SelectRenyuan_SelectedIndexChanged
        ' The handler is detached so that selecting entry 2 does not run
        ' ComboBox_SelectRenyuan_SelectedIndexChanged while the panel holds the values just filled
        ' in. It is reattached immediately afterwards.
        Me.ComboBox_SelectRenyuan.SelectedIndex = 2
        AddHandler Me.ComboBox_SelectRenyuan.SelectedIndexChanged, AddressOf Me.ComboBox_SelectRenyuan_SelectedIndexChanged

        '按钮使能
        Me.Button_Save.Enabled = True
    End Sub

    '点击保存
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        '询问一次
        Dim res As DialogResult
        ' With Button2 as the default, Cancel has focus, so pressing Enter does not overwrite the
        ' saved data.
        res = MessageBox.Show("此操作会覆盖原来的自定义人元司令分野数据，确认要修改吗？", "覆盖原来数据", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If res = DialogResult.OK Then
            'DIY人元司令方案从控件中覆盖到系统中
            Try
                ' InputText_Combobox writes into the shared arrays as it goes. A failure partway
                ' leaves the earlier arrays updated even though nothing reaches the database.
                InputText_Combobox()
            Catch ex As Exception
                MessageBox.Show("请完整填写所有数据！")
                Exit Sub
            End Try

            'DIY数据写入数据库
            Dim SaveFileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\" & "SaveData.mdb"    '拼接数据库路径
            Dim mdbFileName As String = SaveFileName

            Dim WriteConn As New OleDbConnection
            Dim strWriteSQL As String

            '启用SQL命令输入数据
            Dim DBOleCmd As New OleDbCommand

            Try
                ' Opening the .mdb file requires the ACE 12.0 OLE DB provider. If the open fails,
                ' control goes to the outer catch, and no rows are deleted or inserted.
                WriteConn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mdbFileName & ";Persist Security Info=False;"  '用Access 2007驱动器连接指定全路径的mdb文件 
                WriteConn.Open()

                'SQL强制删除所有原数据
                Try
                    'SQL命令删除数据库内所有数据
                    strWriteSQL = "DELETE * FROM FenyeMode_DIY"
                    ' All existing rows are removed before inserting, so the table ends up with
                    ' only the twelve new months. If the delete fails, GoTo CloseConn skips the
                    ' inserts and the success message.
                    DBOleCmd.CommandText = strWriteSQL
                    DBOleCmd.Connection = WriteConn
                    DBOleCmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show("清除原数据失败，请重启软件后再次尝试！")
                    GoTo CloseConn
                End Try

                'SQL循环写入12个月的DIY方案
                For i As Integer = 1 To 12
                    ' OleDb binds "?" placeholders by position, so the order of the AddWithValue
                    ' calls below fixes the column mapping, not the @ names. Count is bracketed
                    ' because it is also an Access SQL function name.
                    strWriteSQL = "INSERT INTO FenyeMode_DIY([Count],FenyeWX1,FenyeTS1,FenyeWX2,FenyeTS2,FenyeWX3,FenyeTS3,FenyeWX4,FenyeTS4)" &
                                          "VALUES(?,?,?,?,?,?,?,?,?)"    '用ACCESS数据库的SQL语句写入全部DIY数据
                    DBOleCmd.CommandText = strWriteSQL
                    DBOleCmd.Connection = WriteConn
                    ' The same command object is reused on every pass, so the previous month's
                    ' nine parameters must be removed first.
                    DBOleCmd.Parameters.Clear()
                    DBOleCmd.Parameters.AddWithValue("@Count", CStr(RenyuanFenye_FenyeShu(i)))
                    ' Appending "" turns a Nothing element into an empty string. All values,
                    ' numbers included, are passed as text.
                    DBOleCmd.Parameters.AddWithValue("@FenyeWX1", RenyuanFenye_YuefenFenyeWX(i, 1) & "")
                    DBOleCmd.Parameters.AddWithValue("@FenyeTS1", CStr(RenyuanFenye_YuefenFenyeTS(i, 1)))
                    DBOleCmd.Parameters.AddWithValue("@FenyeWX2", RenyuanFenye_YuefenFenyeWX(i, 2) & "")
                    DBOleCmd.Parameters.AddWithValue("@FenyeTS2", CStr(RenyuanFenye_YuefenFenyeTS(i, 2)))
                    DBOleCmd.Parameters.AddWithValue("@FenyeWX3", RenyuanFenye_YuefenFenyeWX(i, 3) & "")
                    DBOleCmd.Parameters.AddWithValue("@FenyeTS3", CStr(RenyuanFenye_YuefenFenyeTS(i, 3)))
                    DBOleCmd.Parameters.AddWithValue("@FenyeWX4", RenyuanFenye_YuefenFenyeWX(i, 4) & "")
                    DBOleCmd.Parameters.AddWithValue("@FenyeTS4", CStr(RenyuanFenye_YuefenFenyeTS(i, 4)))
                    ' If an insert throws, the outer catch runs and CloseConn is skipped. The
                    ' table has already been emptied, and any months inserted so far remain.
                    DBOleCmd.ExecuteNonQuery()  '运行写入SQL程序
                Next i

                MessageBox.Show("保存自定义数据成功！" & vbLf & vbLf & "文件保存在：" & SaveFileName & vbLf & vbLf & "请定时备份，以免被程序误删")

CloseConn:
                ' Both normal completion and a failed delete arrive here. After cleanup, both
                ' paths load the DIY scheme. Select_Renyuan is called directly when the index is
                ' already 2, because setting the same index would raise no change event.
                WriteConn.Close()
                WriteConn.ConnectionString = Nothing    '释放关闭数据库
                DBOleCmd.CommandText = Nothing  '释放写入SQL语句的字符串变量
                DBOleCmd.Dispose()  '释放SQL运行控件
                DBOleCmd = Nothing  '释放SQL运行控件
                WriteConn = Nothing 'Dispose数据库

                '写入完毕，转到DIY方案（下拉框已在"修改"时无事件地选到DIY方案，此时须直接调入）
                If ComboBox_SelectRenyuan.SelectedIndex = 2 Then Select_Renyuan() Else ComboBox_SelectRenyuan.SelectedIndex = 2
            Catch ex As Exception
                ' This also reports a failed connection open. In every case, Save is disabled and
                ' memory is collected afterwards.
                MessageBox.Show("写入数据失败，请检查数据库是否有损坏！")
            End Try

            '按钮失能
            Me.Button_Save.Enabled = False

            '回收内存
            App_GCcollect()
        End If
    End Sub

    '将控件内的文本保存至方案
    Private Sub InputText_Combobox()
        '读取DIY方案（循环读取12个月的数据）
        Dim i As Integer, j As Integer
        Dim ctl As Control
            ' There is no Try here, so any conversion error propagates to Button_Save_Click, which
            ' shows the "fill in all data" message.
            For Each ctl In TableLayoutPanel_Renyuan.Controls
                If TypeOf ctl Is ComboBox Then
                    '填写分夜数
                    For i = 1 To 12
                        If ctl.Name = "ComboBox_Fenyeshu_" & i Then '官方模式(索引从1开始，故舍弃0位)
                            ' An empty or non-numeric entry throws here, and the caller's catch
                            ' saves nothing.
                            RenyuanFenye_FenyeShu(i) = CType(ctl.Text, Integer)
                        End If
                    Next
                    '填写月分夜的五行
                    For i = 1 To 12
                        For j = 1 To 4
                            If ctl.Name = "ComboBox_Fenye" & i & "_WX" & j Then '官方模式(索引从1开始，故舍弃0位)
                                RenyuanFenye_YuefenFenyeWX(i, j) = CType(ctl.Text, String)
                            End If
                        Next
                    Next
                    '填写月分夜的天数
                    For i = 1 To 12
                        For j = 1 To 4
                            If ctl.Name = "ComboBox_Fenye" & i & "_TS" & j Then '官方模式(索引从1开始，故舍弃0位)
                                ' The day count must parse as an Integer; an empty box throws just
                                ' like the count box does.
                                RenyuanFenye_YuefenFenyeTS(i, j) = CType(ctl.Text, Integer)
                            End If
                        Next
                    Next
                End If
            Next
    End Sub

    '帮助
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' Opens the help page in the default browser; a failure to launch is ignored.
            Process.Start("https://www.bazi-soft.example/software/xfbz/v3/help/settingrysl.html")
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
