' Loads saved birth records from an Access database in the user's application-data folder into a
' read-only grid, and lets the user search it, delete a record or send one record to
' PersonInfo_Frm. Load fills a DataTable through an OleDbDataAdapter and binds it to the grid, and
' Savedate later writes that same bound table's pending changes back. Search_Next walks the grid
' cell by cell from a resume position kept in CurrentRowSX and CurrentColumnSX. Editing the search
' text, the "from first" button and cell clicks all move that position.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Runtime
Namespace telneria
Public Class Input_PersonlaInformation

    ''' <summary>
    ''' Row where the next Search_Next scan starts; it becomes RowsMax + 1 once the scan has passed
    ''' the last row.
    ''' </summary>
    Private CurrentRowSX As Integer
    ''' <summary>
    ''' Column where the scan starts, within the start row only; later rows are scanned from column
    ''' 0.
    ''' </summary>
    Private CurrentColumnSX As Integer

#Region "本窗体事件"

    ''' <summary>
    ''' Closing uses the same teardown as the cancel button: dispose, return focus to the main
    ''' window, then App_GCcollect.
    ''' </summary>
    Private Sub Input_Personal_Info_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
        Main_Window.Focus()
        App_GCcollect()
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles MyBase.MouseMove
        Main_Window.Label_Status.Text = "已保存生日数据调入窗口。"
    End Sub

    Private Sub Input_Personal_Info_load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Owner = Main_Window
        ' DoubleBuffered is a non-public DataGridView property, so it can only be switched on
        ' through reflection; it reduces redraw flicker while the grid scrolls.
        GetType(DataGridView).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(DataGridView_Savedata, True, Nothing)
        DataGridView_Savedata.ReadOnly = True
        DataGridView_Savedata.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Savedate builds the same path and connection string, so both places must change
        ' together.
        Dim DatabaseFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\" + "SaveData.mdb"
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim adp As New OleDbDataAdapter        '数据适配器对象
        Dim dsOleDb = New DataSet        '数据集对象
        conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + DatabaseFile + ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        conn.Open()
        cmd.Connection = conn
        ' Newest ids come first, so row 0 of the grid is the most recent record.
        cmd.CommandText = "select * from bazisavedata order by id DESC"
        adp = New OleDbDataAdapter(cmd)
        adp.Fill(dsOleDb, "bazisavedata")

        ' Columns are addressed by position. Column 0 keeps its database name, and inputData reads
        ' cells 1 to 9 by these same positions, so a change in the table's column order breaks
        ' both places.
        With DataGridView_Savedata
            .DataSource = dsOleDb.Tables(0)
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.False
            .Columns(1).HeaderText = "姓名"
            .Columns(1).Width = 20
            .Columns(2).HeaderText = "性别"
            .Columns(2).Width = 10
            .Columns(3).HeaderText = "省"
            .Columns(4).HeaderText = "市"
            .Columns(5).HeaderText = "区（县）"
            .Columns(6).HeaderText = "差值"
            .Columns(6).Width = 15
            .Columns(7).HeaderText = "公历生日"
            .Columns(8).HeaderText = "真太阳时？"
            .Columns(8).Width = 15
            .Columns(9).HeaderText = "经度？"
            .Columns(9).Width = 15
            .Columns(10).HeaderText = "八字"
            .Columns(11).HeaderText = "排盘日期"
            .Columns(12).HeaderText = "备注"
        End With

        ' The grid keeps its bound DataTable after the connection closes, and edits to it reach
        ' the database only through Savedate.
        conn.Close()
        conn.ConnectionString = Nothing
        cmd.CommandText = Nothing
        adp.Dispose()
        dsOleDb.Dispose()
        dsOleDb = Nothing
        cmd.Dispose()
        cmd = Nothing
        conn = Nothing

        Me.Refresh()
        App_GCcollect()
    End Sub
#End Region

#Region "关闭窗口"
    Private Sub Button_Cacncel_Click(sender As Object, e As EventArgs) Handles Button_Cacncel.Click
        Me.Dispose()
        Main_Window.Focus()
        App_GCcollect()
    End Sub
#End Region

#Region "Searching Data"

    Private Sub Search()        '搜索

        If TextBox_Search.Text = "" Then
            MessageBox.Show("请输入查询文字")
            Exit Sub
        End If
        For RowIndex As Integer = DataGridView_Savedata.Rows.Count - 1 To 0 Step -1
            For ColumnIndex = 0 To DataGridView_Savedata.Columns.Count - 1
                If LCase(DataGridView_Savedata.Rows(RowIndex).Cells(ColumnIndex).Value.ToString()) Like "*" & LCase(TextBox_Search.Text.ToString()) & "*" Then
                    DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(RowIndex).Cells(ColumnIndex)        '当前单元格
                    DataGridView_Savedata.Rows(RowIndex).Selected = True        '选定行
                    Dim Result As DialogResult = MessageBox.Show("已经查询到数据，继续查询下一个？", "排盘信息已查询到", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If Result = DialogResult.Yes Then
                        Continue For
                    Else
                        Exit Sub
                    End If
                End If
            Next
        Next
        MessageBox.Show("查询已经完成，如未查询到数据，请修改查询文字后再查询")
    End Sub

    ''' <summary>
    ''' Resets the search to the top-left cell. The Try swallows the exception that Rows(0) throws
    ''' when the grid is empty.
    ''' </summary>
    Private Sub Button_FromFirst_Click(sender As Object, e As EventArgs) Handles Button_FromFirst.Click          '从头开始搜索
        Try
            CurrentRowSX = 0
            CurrentColumnSX = 0
            DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(0).Cells(0)
            DataGridView_Savedata.HorizontalScrollingOffset = 0
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "搜索下一个数据"
    ''' <summary>
    ''' Works in two passes. The first pass scans the whole grid only to learn whether any cell
    ''' matches, and stops with a message if none does. The second pass resumes from the saved
    ''' position, selects the next match, scrolls to it and moves the position past it. On an empty
    ''' grid both loops are skipped, and 0 &gt; -1 gives the "last row" message.
    ''' </summary>
    Private Sub Search_Next()
        If TextBox_Search.Text = "" Then
            MessageBox.Show("请输入查询文字")
            Exit Sub
        End If
        Dim RowsMax As Integer = DataGridView_Savedata.Rows.Count - 1
        Dim ColumnMax As Integer = DataGridView_Savedata.Columns.Count - 1
        For RowIndex As Integer = 0 To RowsMax
            For ColumnIndex = 0 To ColumnMax
                If CellMatchesSearch(DataGridView_Savedata.Rows(RowIndex).Cells(ColumnIndex).Value.ToString()) Then   '即已查询到
                    GoTo ContinueFunction
                ElseIf RowIndex = RowsMax And ColumnIndex = ColumnMax Then '最后一行
                    MessageBox.Show("未查询到相关内容。", "查询提示")
                    Exit Sub
                End If
            Next
        Next
ContinueFunction:
        ' A position past the last row means an earlier call already finished the grid, so nothing
        ' is scanned.
        If CurrentRowSX > RowsMax Then
            MessageBox.Show("已查询到最后一行。", "查询提示")
            Exit Sub
        End If
        For RowIndex = CurrentRowSX To RowsMax
            For ColumnIndex = CurrentColumnSX To ColumnMax
                If CellMatchesSearch(DataGridView_Savedata.Rows(RowIndex).Cells(ColumnIndex).Value.ToString()) Then  '即已查询到
                    DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(RowIndex).Cells(ColumnIndex)        '当前单元格
                    ' Offset sums the widths of the columns before ColumnIndex, so it is the matched
                    ' column's left edge. For example, widths 40, 20 and 10 give 60 for column 2.
                    Dim Offset As Integer = 0
                    For index_i = 0 To ColumnIndex - 1
                        Offset = Offset + DataGridView_Savedata.Columns(index_i).Width        '相对于内部屏幕的偏移量
                    Next
                    ' Matches in columns 0 to 8 leave the grid scrolled fully left. From column 9
                    ' onward, the matched column's left edge is scrolled to the view's left side.
                    If ColumnIndex < 9 Then
                        DataGridView_Savedata.HorizontalScrollingOffset = 0
                    Else
                        DataGridView_Savedata.HorizontalScrollingOffset = Offset
                    End If
                    ' The next call starts just after the match. For example, a match at row 2,
                    ' column 4 sets (2, 5), and a match in the last column sets (3, 0).
                    CurrentRowSX = RowIndex        '下一轮搜索的起始行
                    CurrentColumnSX = ColumnIndex + 1        '下一轮搜索的起始列
                    If ColumnIndex = ColumnMax Then        '最后一列
                        CurrentRowSX = CurrentRowSX + 1
                        CurrentColumnSX = 0
                    End If
                    Exit Sub
                ElseIf RowIndex = RowsMax And ColumnIndex = ColumnMax Then        '最后一行
                    MessageBox.Show("已查询到最后一行。", "查询提示")
                    CurrentRowSX = CurrentRowSX + 1
                    CurrentColumnSX = CurrentColumnSX + 1
                    Exit Sub
                ElseIf ColumnIndex = ColumnMax Then        '最后一列
                    CurrentRowSX = CurrentRowSX + 1
                    CurrentColumnSX = 0
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Case-insensitive substring test: InStr returns the 1-based position or 0. Callers reject an
    ''' empty search text before calling it.
    ''' </summary>
    Private Function CellMatchesSearch(CellText As String) As Boolean
        Return InStr(LCase(CellText), LCase(TextBox_Search.Text.ToString())) > 0
    End Function

    Private Sub Button_Next_Click(sender As Object, e As EventArgs) Handles Button_Next.Click
        Search_Next()
    End Sub

    ''' <summary>
    ''' Enter in the search box acts like the Next button.
    ''' </summary>
    Private Sub TextBox_Search_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Search.KeyPress     '搜索文字，按回车键，搜索下一个
        If e.KeyChar = vbCr Then
            Search_Next()
        End If
    End Sub

    ''' <summary>
    ''' The clicked cell becomes the start position, and that cell itself is tested on the next
    ''' search.
    ''' </summary>
    Private Sub DataGridView_Savedata_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Savedata.CellClick             '单击单元格
        If DataGridView_Savedata.CurrentRow Is Nothing Then Exit Sub
        CurrentRowSX = DataGridView_Savedata.CurrentRow.Index        '更改起始行号
        CurrentColumnSX = DataGridView_Savedata.CurrentCell.ColumnIndex      '更改起始列号
    End Sub
#End Region

#Region "Delete Data"
    ''' <summary>
    ''' Runs the load query again so that the adapter's SelectCommand gives OleDbCommandBuilder the
    ''' schema it needs to generate delete and update commands. Update then writes the pending
    ''' changes of the grid's bound table, not of the freshly filled dsOleDb, which is only
    ''' disposed.
    ''' </summary>
    Private Sub Savedate()        '保存数据，直接用写好的保存数据模块，提高效率
        Dim DatabaseFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\" + "SaveData.mdb"
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim adp As New OleDbDataAdapter        '数据适配器对象
        Dim dsOleDb = New DataSet        '数据集对象
        conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + DatabaseFile + ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        conn.Open()
        cmd.Connection = conn
        cmd.CommandText = "select * from bazisavedata order by id DESC"
        adp = New OleDbDataAdapter(cmd)
        adp.Fill(dsOleDb, "bazisavedata")


        ' GetChanges returns Nothing when the bound table has no added, edited or deleted rows.
        If CType(DataGridView_Savedata.DataSource, DataTable).GetChanges IsNot Nothing Then
            Dim datauodate As OleDbCommandBuilder
            datauodate = New OleDbCommandBuilder(adp)        '应该是必须的
            adp.DeleteCommand = datauodate.DataAdapter.DeleteCommand
            adp.UpdateCommand = datauodate.DataAdapter.UpdateCommand
            adp.Update(CType(DataGridView_Savedata.DataSource, DataTable))
            CType(DataGridView_Savedata.DataSource, DataTable).AcceptChanges()        '接受更新
            DataGridView_Savedata.Refresh()
            datauodate = Nothing
        Else
            MessageBox.Show("没有数据被修改，请关闭并重启程序后再尝试操作")
        End If

        conn.Close()
        conn.ConnectionString = Nothing
        cmd.CommandText = Nothing
        adp.Dispose()
        adp = Nothing
        dsOleDb.Dispose()
        dsOleDb = Nothing
        cmd.Dispose()
        cmd = Nothing
        conn = Nothing
    End Sub

    ''' <summary>
    ''' Any edit to the search text restarts the search from the top-left cell. The Try covers an
    ''' empty grid.
    ''' </summary>
    Private Sub TextBox_Search_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Search.TextChanged
        Try
            CurrentRowSX = 0
            CurrentColumnSX = 0
            DataGridView_Savedata.CurrentCell = DataGridView_Savedata.Rows(0).Cells(0)
            DataGridView_Savedata.HorizontalScrollingOffset = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox_Search_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox_Search.MouseDoubleClick
        TextBox_Search.SelectAll()
    End Sub

    ''' <summary>
    ''' A right click selects the cell under the pointer, so the context menu acts on that row.
    ''' Header cells report index -1 and get a message instead of a selection.
    ''' </summary>
    Private Sub DataGridView_Savedata_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView_Savedata.CellMouseDown
        Dim RowsMax As Integer = DataGridView_Savedata.Rows.Count
        Dim ColumnMax As Integer = DataGridView_Savedata.Columns.Count
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                If e.RowIndex >= 0 And e.RowIndex < RowsMax And e.ColumnIndex >= 0 And e.ColumnIndex < ColumnMax Then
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

    ''' <summary>
    ''' Needs a current row. The user must confirm, and Cancel is the default button.
    ''' </summary>
    Private Sub ToolStripMenuItem_Delete_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Delete.Click
        If DataGridView_Savedata.CurrentRow Is Nothing Then Exit Sub
        Dim Result As DialogResult = MessageBox.Show("您将要删除选定单元格对应的排盘数据，数据删除后不能恢复，真的要删除吗？", "删除确认", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = DialogResult.OK Then
            ' The bound DataRow must be deleted (Mono's RemoveAt leaves it alone) before Savedate
            ' runs. In the other order Savedate finds no
            ' pending change and writes nothing.
            CType(DataGridView_Savedata.CurrentRow.DataBoundItem, DataRowView).Delete()
            Savedate()
        End If
    End Sub

#End Region   

#Region "Input Data to MainWin"

    Private Sub ToolStripMenuItem_Input_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Input.Click
        inputData()
    End Sub

    Private Sub Button_ConfirmInput_Click(sender As Object, e As EventArgs) Handles Button_ConfirmInput.Click       '输出选定的数据到窗口
        inputData()
    End Sub

    ''' <summary>
    ''' Reads the current row by column position and hands it to PersonInfo_Frm. A missing row,
    ''' DBNull in the date or flag columns, or a failed conversion raises an exception. It is
    ''' caught, a message asks for a valid selection, and the window stays open.
    ''' </summary>
    Private Sub inputData()
        Dim name1 As String
        Dim sex1 As String
        Dim location1 As String()
        Dim birthdate1 As DateTime
        Dim Sunriseset1 As Boolean
        Dim longti1 As Boolean
        Try
            name1 = DataGridView_Savedata.CurrentRow.Cells(1).Value.ToString()
            sex1 = DataGridView_Savedata.CurrentRow.Cells(2).Value.ToString()
            ' ReDim with upper bound 3 gives four slots: province, city, district and the
            ' difference column 6.
            ReDim location1(3)
            location1(0) = DataGridView_Savedata.CurrentRow.Cells(3).Value.ToString()
            location1(1) = DataGridView_Savedata.CurrentRow.Cells(4).Value.ToString()
            location1(2) = DataGridView_Savedata.CurrentRow.Cells(5).Value.ToString()
            location1(3) = DataGridView_Savedata.CurrentRow.Cells(6).Value.ToString()
            birthdate1 = CDate(DataGridView_Savedata.CurrentRow.Cells(7).Value)
            Sunriseset1 = CBool(DataGridView_Savedata.CurrentRow.Cells(8).Value)
            longti1 = CBool(DataGridView_Savedata.CurrentRow.Cells(9).Value)

            PersonInfo_Frm.Refresh_BirthdayWin_Auto(name1, sex1, birthdate1, 0, 0, 0, 0, 0, location1, Sunriseset1, longti1, True, False)

            ' With Setting_ZeriYesNo set, the chart is also confirmed right after the fields are
            ' filled in.
            If Setting_ZeriYesNo Then
                PersonInfo_Frm.Paipan_ConfirmKeyDwon()
            End If
        Catch ex As Exception
            MessageBox.Show("请选定一条有效的记录(鼠标点选)")
            Exit Sub
        End Try

        ' Reached only after a successful transfer, so a failed read leaves this window open.
        Me.Dispose()
        Main_Window.Focus()
    End Sub

#End Region

#Region "上下文菜单"

    ''' <summary>
    ''' Opens the help page through the shell's default handler, and any failure to start it is
    ''' ignored.
    ''' </summary>
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            System.Diagnostics.Process.Start("https://help.example/software/v3/help/input.html")
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
End Namespace
