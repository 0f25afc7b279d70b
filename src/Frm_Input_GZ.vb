' Shows the ganzhi chart records saved in the BaziSaveGZ table of SaveData.mdb in the user's
' application data folder, and lets the user search them, delete one, or send one back to the
' chart input form. The load handler fills a DataSet, newest id first, binds its table to the grid
' and closes the connection, so the grid edits a detached DataTable. Search_Next walks cells in
' row-major order from the position held in CurrentRowSX and CurrentColumnSX, which clicks, text
' edits and the From-first button reset. A delete marks the bound row, and Savedate then reopens
' the database and writes the table's pending changes through a command builder. inputData copies
' the current row's name, sex and pillar text into the input form and disposes this form.
Imports System.Data.OleDb
Namespace telneria
Public Class Frm_Input_GZ
    ''' <summary>
    ''' Row and column of the cell where the next Search_Next starts testing; after a match in
    ''' column c it holds c+1, wrapping to column 0 of the next row when c is the last column.
    ''' </summary>
    Dim CurrentRowSX As Integer
    Dim CurrentColumnSX As Integer

    ''' <summary>
    ''' Closing disposes the form and hands focus back to the main window, the same steps the Cancel
    ''' button takes.
    ''' </summary>
    Private Sub Form_Input_GZ_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
        SubMain.Main_Window.Focus()
        App_GCcollect()
    End Sub

    Private Sub Form_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseMove   '设置排盘说明
        SubMain.Main_Window.Label_Status.Text = "调入干支排盘数据。"
    End Sub

    Private Sub Input_Personal_Info_load(sender As Object, e As EventArgs) Handles Me.Load    '数据库操作

        Me.Owner = SubMain.Main_Window     '新窗体设置为主窗体的子窗体
        ' DoubleBuffered is a non-public DataGridView property, so it can only be switched on
        ' through reflection; it reduces flicker while the grid repaints.
        DataGridView_Savedata.GetType.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(DataGridView_Savedata, True, Nothing)  '设置多冲区显示
        DataGridView_Savedata.ReadOnly = True     '设置款只读
        DataGridView_Savedata.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim OleDb_Connection As New OleDbConnection
        Dim OleDb_Command As New OleDbCommand
        Dim OleDb_DataAdapter As New OleDbDataAdapter
        Dim OleDb_DataSet As New DataSet

        Dim ZFJdast_File As String
        ' The database file path is built the same way in Savedate, so both methods open the same
        ' file.
        ZFJdast_File = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\" & "SaveData.mdb"
        OleDb_Connection.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ZFJdast_File & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"    '连接数据库
        OleDb_Connection.Open()        '打开数据库

        OleDb_Command.Connection = OleDb_Connection
        ' Rows come back in descending id order, so grid row 0 holds the highest id.
        OleDb_Command.CommandText = "select * from BaziSaveGZ order by id DESC"

        OleDb_DataAdapter = New OleDbDataAdapter(OleDb_Command)
        OleDb_DataAdapter.Fill(OleDb_DataSet, "BaziSaveGZ")

        With DataGridView_Savedata  '调整宽度
            ' Tables(0) is the BaziSaveGZ table, the only one filled into this DataSet; the grid
            ' keeps its own reference to it through DataSource after the cleanup below.
            .DataSource = OleDb_DataSet.Tables(0)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells     '自动设置列宽
            .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False     '标题不换行

            ' Column 0 is left under its database name and columns 1 to 5 are renamed, so the
            ' query must return at least six columns or these lines throw.
            .Columns(1).HeaderText = "姓名"
            .Columns(1).Width = 20
            .Columns(2).HeaderText = "性别"
            .Columns(2).Width = 10
            .Columns(3).HeaderText = "四柱八字"
            .Columns(4).HeaderText = "排盘日期"
            .Columns(5).HeaderText = "备注"
        End With

        '清空连接字符串
        OleDb_Connection.Close()
        ' The grid never needs the open connection again: Savedate opens its own when changes are
        ' written back.
        OleDb_Connection.ConnectionString = Nothing

        '清空命令行
        OleDb_Command.CommandText = Nothing

        '清空数据适配器
        OleDb_DataAdapter.Dispose()

        '清空数据集
        OleDb_DataSet.Dispose()
        OleDb_DataSet = Nothing

        '清空数据库操作模块
        OleDb_Command.Dispose()
        OleDb_Command = Nothing

        '清空数据库连接
        OleDb_Connection = Nothing

        Me.Refresh()
        App_GCcollect()
    End Sub

    Private Sub Button_Cacncel_Click(sender As Object, e As EventArgs) Handles Button_Cacncel.Click    '关闭窗体
        Me.Dispose()
        SubMain.Main_Window.Focus()
        App_GCcollect()

    End Sub

    ''' <summary>
    ''' Scans from the last row upward, testing every column with Like and a wildcard on each side
    ''' of the search text, so characters such as ? # [ in that text act as pattern symbols; each
    ''' hit selects the row and asks whether to go on.
    ''' </summary>
    Private Sub Search()  '定位查询正则
        If TextBox_Search.Text = "" Then
            MessageBox.Show("请输入查询文字")
        Else
            For row As Integer = Me.DataGridView_Savedata.Rows.Count - 1 To 0 Step -1
                For col As Integer = 0 To Me.DataGridView_Savedata.Columns.Count - 1
                    Dim Result As Boolean = Me.DataGridView_Savedata.Rows(row).Cells(col).Value.ToString Like "*" & TextBox_Search.Text.ToString & "*"
                    If Result = True Then
                        DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(row).Cells(col)
                        DataGridView_Savedata.Rows(row).Selected = True
                        ' Button2 is the default, so pressing Enter answers No and ends the
                        ' search.
                        Dim res As Integer = MessageBox.Show("已经查询到数据，继续查询下一个？", "排盘信息已查询到", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        Select Case res
                            Case DialogResult.Yes
                            Case Else
                                Exit Sub
                        End Select
                    End If
                Next
            Next
            MessageBox.Show("查询已经完成，如未查询到数据，请修改查询文字后再查询")
        End If
    End Sub

    ''' <summary>
    ''' Resets the search position to the first cell; on an empty grid Rows(0) throws and the empty
    ''' Catch leaves the position at 0,0.
    ''' </summary>
    Private Sub Button_FromFirst_Click(sender As Object, e As EventArgs) Handles Button_FromFirst.Click   '从第一行开始
        Try
            CurrentRowSX = 0
            CurrentColumnSX = 0
            DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(0).Cells(0)
            DataGridView_Savedata.HorizontalScrollingOffset = 0
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes two passes: the first only proves that some cell contains the text, and the second
    ''' looks for the next hit from the saved position and stores where to resume.
    ''' </summary>
    Private Sub Search_Next()   '定位查询正则
        Dim RowCount As Integer
        Dim ColumnCount As Integer
        Dim Result As Boolean
        RowCount = DataGridView_Savedata.Rows.Count - 1
        ColumnCount = DataGridView_Savedata.Columns.Count - 1

        If TextBox_Search.Text = "" Then   '查询文字为空
            MessageBox.Show("请输入查询文字")
            Exit Sub
        Else  '查询文字不为空

            ' Example: with 3 rows and 6 columns, RowCount is 2 and ColumnCount is 5; if no cell
            ' matches, the test at row 2, column 5 shows "not found" and leaves the saved position
            ' unchanged.
            For row = 0 To RowCount
                For col = 0 To ColumnCount
                    Result = InStr(Me.DataGridView_Savedata.Rows(row).Cells(col).Value.ToString, TextBox_Search.Text.ToString) > 0
                    If Result = True Then
                        Exit For
                    End If
                    If row = RowCount And col = ColumnCount Then
                        MessageBox.Show("未查询到相关内容。", "查询提示")
                        Exit Sub
                    End If
                Next
                If Result = True Then
                    Exit For
                End If
            Next

            ' A position past the last row means an earlier call already reached the end. On an
            ' empty grid RowCount is -1, so this check also stops the search there.
            If CurrentRowSX > RowCount Then
                MessageBox.Show("已查询到最后一行。", "查询提示")
                Exit Sub
            End If

            ' The inner loop's start is read again for every row, so resetting CurrentColumnSX to
            ' 0 at the end of a row makes the next row start at column 0.
            For row = CurrentRowSX To RowCount
                For col = CurrentColumnSX To ColumnCount
                    Result = InStr(Me.DataGridView_Savedata.Rows(row).Cells(col).Value.ToString, TextBox_Search.Text.ToString) > 0

                    If Result = True Then
                        DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(row).Cells(col)
                        CurrentRowSX = row
                        ' Example: with ColumnCount 5, a hit at row 1, column 2 stores (1,3); a
                        ' hit at row 1, column 5 stores (2,0), so the next call never tests the
                        ' same cell twice.
                        CurrentColumnSX = col + 1
                        If col = ColumnCount Then
                            CurrentRowSX += 1
                            CurrentColumnSX = 0
                        End If
                        Exit Sub
                    End If
                    ' Reaching the last cell pushes CurrentRowSX past RowCount, so the next call
                    ' stops at the end-of-rows check until the position is reset.
                    If row = RowCount And col = ColumnCount Then
                        MessageBox.Show("已查询到最后一行。", "查询提示")
                        CurrentRowSX += 1
                        CurrentColumnSX += 1
                        Exit Sub
                    End If
                    If col = ColumnCount Then
                        CurrentRowSX += 1
                        CurrentColumnSX = 0
                    End If
                Next
            Next
        End If

    End Sub

    Private Sub Button_Next_Click(sender As Object, e As EventArgs) Handles Button_Next.Click  '按钮事件
        Search_Next()
    End Sub

    Private Sub TextBox_Search_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Search.KeyPress  '回车事件
        ' vbCr is the character the Enter key produces, so Enter in the search box acts like the
        ' Next button.
        If e.KeyChar = vbCr Then
            Search_Next()
        End If
    End Sub

    Private Sub DataGridView_Savedata_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Savedata.CellClick  '初始化当前行号
        ' The search start moves to the clicked cell, so the next search tests that cell itself
        ' first. A header click on an empty grid has no current row and changes nothing.
        If DataGridView_Savedata.CurrentRow Is Nothing Then Exit Sub
        CurrentRowSX = DataGridView_Savedata.CurrentRow.Index
        CurrentColumnSX = DataGridView_Savedata.CurrentCell.ColumnIndex
    End Sub

    Private Sub Savedate()
        Dim OleDb_Connection As New OleDbConnection
        Dim OleDb_Command As New OleDbCommand
        Dim OleDb_DataAdapter As New OleDbDataAdapter
        Dim OleDb_DataSet As New DataSet

        Dim ZFJdast_File As String
        ZFJdast_File = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\" & "SaveData.mdb"
        OleDb_Connection.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ZFJdast_File & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"    '连接数据库
        OleDb_Connection.Open()        '打开数据库
        OleDb_Command.Connection = OleDb_Connection

        ' The same SELECT is loaded again so the command builder can derive DELETE and UPDATE
        ' statements from it; those statements are applied to the grid's table, not to this new
        ' DataSet.
        OleDb_Command.CommandText = "select * from BaziSaveGZ order by id DESC"

        OleDb_DataAdapter = New OleDbDataAdapter(OleDb_Command)
        OleDb_DataAdapter.Fill(OleDb_DataSet, "BaziSaveGZ")

        ' GetChanges returns Nothing when no row in the bound table is added, modified or deleted.
        If CType(DataGridView_Savedata.DataSource, DataTable).GetChanges IsNot Nothing Then   '如果数据变化不为空
            ' OleDbCommandBuilder can generate update and delete statements only when the SELECT
            ' returns a primary key or unique column.
            Dim CmdBd As New OleDbCommandBuilder(OleDb_DataAdapter)
            OleDb_DataAdapter.DeleteCommand = CmdBd.DataAdapter.DeleteCommand  '命令生成器   '数据删除事件
            OleDb_DataAdapter.UpdateCommand = CmdBd.DataAdapter.UpdateCommand  '命令生成器   更新事件
            OleDb_DataAdapter.Update(CType(DataGridView_Savedata.DataSource, DataTable))   '更新数据库
            ' Marks every remaining row as unchanged, so a later GetChanges finds nothing until
            ' the next edit.
            CType(DataGridView_Savedata.DataSource, DataTable).AcceptChanges()    '设置当前为数据
            DataGridView_Savedata.Refresh()
            CmdBd = Nothing  '清空命令生成器
        Else
            MessageBox.Show("没有数据被修改，请关闭并重启程序后再尝试操作")
        End If

        '清空连接字符串
        OleDb_Connection.Close()
        OleDb_Connection.ConnectionString = Nothing

        '清空命令行
        OleDb_Command.CommandText = Nothing

        '清空数据适配器
        OleDb_DataAdapter.Dispose()
        OleDb_DataAdapter = Nothing

        '清空数据集
        OleDb_DataSet.Dispose()
        OleDb_DataSet = Nothing

        '清空数据库操作模块
        OleDb_Command.Dispose()
        OleDb_Command = Nothing

        '清空数据库连接
        OleDb_Connection = Nothing
    End Sub

    ''' <summary>
    ''' Any change to the search text restarts the next search from the first cell; the Try hides
    ''' the failure on an empty grid.
    ''' </summary>
    Private Sub TextBox_Search_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Search.TextChanged  '文本改变重新设置坐标
        Try
            CurrentRowSX = 0
            CurrentColumnSX = 0
            DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(0).Cells(0)
            DataGridView_Savedata.HorizontalScrollingOffset = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TextBox_Search_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox_Search.MouseDoubleClick  '双击全选
        TextBox_Search.SelectAll()
    End Sub

    ''' <summary>
    ''' A right click moves the current cell to the clicked cell, so the context menu's delete and
    ''' input items act on the row under the pointer.
    ''' </summary>
    Private Sub DataGridView_Savedata_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView_Savedata.CellMouseDown  '右键单击选中单元格
        Dim RowCount As Integer
        Dim ColumnCount As Integer
        RowCount = DataGridView_Savedata.Rows.Count   '获取最大行数
        ColumnCount = DataGridView_Savedata.Columns.Count  '获取最大列数

        If e.Button = MouseButtons.Right Then
            Try
                ' Header and row-header clicks report index -1, so they fall to the Else branch
                ' and the context menu is hidden.
                If e.RowIndex >= 0 And e.RowIndex < RowCount And e.ColumnIndex >= 0 And e.ColumnIndex < ColumnCount Then   '获取Grid的函数
                    DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    DataGridView_Savedata.Rows(e.RowIndex).Selected = True
                Else
                    MessageBox.Show("请选择单元格！")
                    ContextMenuStrip_Input.Visible = False
                End If
            Catch ex As Exception
            End Try

        End If
    End Sub

    Private Sub ToolStripMenuItem_Delete_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Delete.Click      '右键菜单，删除所选行
        If DataGridView_Savedata.CurrentRow Is Nothing Then Exit Sub
        ' Button2 is the default, so Enter cancels the delete.
        Dim res As Integer = MessageBox.Show("您将要删除选定单元格对应的排盘数据，数据删除后不能恢复，真的要删除吗？", "删除确认", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Select Case res
            Case DialogResult.OK
                ' Deleting the bound row marks its DataRow as deleted (Mono's RemoveAt leaves the
                ' DataRow alone). This must happen before
                ' Savedate, or GetChanges finds nothing to send.
                CType(DataGridView_Savedata.CurrentRow.DataBoundItem, DataRowView).Delete()  '删除数据库行
                Savedate()      '重新更新数据库
            Case DialogResult.Cancel
        End Select

    End Sub

    Private Sub ToolStripMenuItem_Input_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Input.Click  '输入数据
        inputData()
    End Sub

    Private Sub Button_ConfirmInput_Click(sender As Object, e As EventArgs) Handles Button_ConfirmInput.Click   '输入数据
        inputData()
    End Sub

    ''' <summary>
    ''' Column 1 holds the name, column 2 the sex and column 3 the four pillars text; only "男"
    ''' selects the male option, and any other value selects the female one.
    ''' </summary>
    Private Sub inputData()   '输入数据
        Try   '数据赋值
            SubMain.ChungzPaipan_inputForm.TextBox_Name.Text = DataGridView_Savedata.CurrentRow.Cells(1).Value.ToString    '姓名赋值
            If DataGridView_Savedata.CurrentRow.Cells(2).Value.ToString = "男" Then      '性别赋值
                SubMain.ChungzPaipan_inputForm.Button_selMan.Checked = True
            Else
                SubMain.ChungzPaipan_inputForm.Button_selLady.Checked = True
            End If
            SubMain.ChungzPaipan_inputForm.TextBox_SizhuInput.Text = DataGridView_Savedata.CurrentRow.Cells(3).Value.ToString   '四柱八字
        Catch ex As Exception
            MessageBox.Show("请选定一条有效的记录(鼠标点选)")
            Exit Sub
        End Try

        ' The input mode option is set only after a complete copy, just before this form is
        ' disposed.
        SubMain.ChungzPaipan_inputForm.RadioButton_Input.Checked = True  '设置干支排盘
        Me.Dispose()    '关闭窗口
        SubMain.Main_Window.Focus()    '设置主窗体为当前窗体
    End Sub

    Private Sub ToolStripMenuItem_gzHelp_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_gzHelp.Click  '帮助
        Try
            ' Opens the help page with the system's default handler; if no handler can be started,
            ' the error is ignored.
            System.Diagnostics.Process.Start("https://www.vendor.example/software/help/input.html")
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
