Namespace telneria.Tests
''' <summary>
''' Saving, listing, searching, loading and deleting birthday and pillars data in
''' SaveData.mdb (and the start from the newest saved row),
''' through the program's forms over the OleDb stand-in.
''' </summary>
Public Class SavedDataTests
    ''' <summary>
    ''' Returns the index of the first row, other than the new-row placeholder, whose cell in the
    ''' given column reads exactly text; otherwise it returns -1. The placeholder is skipped because
    ''' CStr of its empty cell gives "", which would match an empty search. Example: with rows "A"
    ''' and "存干支" plus the new row, "存干支" gives 1.
    ''' </summary>
    Private Shared Function GridHas(grid As DataGridView, column As Integer, text As String) As Integer
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow AndAlso CStr(row.Cells(column).Value) = text Then Return row.Index
        Next
        Return -1
    End Function

    <Fact>
    Public Sub PillarsData_SavedListedLoadedAndDeleted()
        ' First step: the pillars chart is cast, the input form's Save opens the save form, and
        ' that form's Save writes the row.
        OnUI(Sub()
                 SubMain.ChungzPaipan_inputForm.Show()
                 SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("存干支", "女", "甲子丙寅丙寅庚寅")
                 SubMain.ChungzPaipan_inputForm.ChunGZPaipan_ConfirmKeyDwon()
                 SubMain.ChungzPaipan_inputForm.Button_Save.PerformClick()
                 SubMain.SaveGZ_form.Button_Save.PerformClick()
             End Sub)
        ' The grid is declared outside the lambdas so every step can use it. Each step assigns it
        ' again from the list form that is current at that moment.
        Dim grid As DataGridView = Nothing
        OnUI(Sub()
                 ' The name and pillars are blanked before listing. The later load must then
                 ' refill them from the saved row, not from the text typed earlier.
                 SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("", "男", "")
                 SubMain.ChungzPaipan_inputForm.Button_InputPaipan.PerformClick()
                 grid = SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata
                 ' In this grid, column 1 holds the name and column 3 the pillars.
                 Dim at As Integer = GridHas(grid, 1, "存干支")
                 Assert.True(at >= 0, "the saved row is not listed")
                 Assert.Equal("甲子丙寅丙寅庚寅", CStr(grid.Rows(at).Cells(3).Value))
                 '查询文字按原文比较：“[”不再使查询出错
                 SubMain.ChungzPaipan_Input_GZ.TextBox_Search.Text = "["
                 ' The last message must be the not-found notice. A search that failed with an
                 ' error would either show some other text or throw out of OnUI.
                 SubMain.ChungzPaipan_Input_GZ.Button_Next.PerformClick()
                 Assert.Equal("未查询到相关内容。", TestProgram.Messages.Last())
                 ' Making the name cell current selects the row that the Input item loads. The
                 ' loaded sex shows as the lady button being checked.
                 grid.CurrentCell = grid.Rows(at).Cells(1)
                 SubMain.ChungzPaipan_Input_GZ.ToolStripMenuItem_Input.PerformClick()
                 Assert.Equal("甲子丙寅丙寅庚寅", SubMain.ChungzPaipan_inputForm.TextBox_SizhuInput.Text)
                 Assert.True(SubMain.ChungzPaipan_inputForm.Button_selLady.Checked)
             End Sub)
        OnUI(Sub()
                 SubMain.ChungzPaipan_inputForm.Button_InputPaipan.PerformClick()
                 grid = SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata
                 ' The list is opened again, so the row index is looked up afresh rather than
                 ' reusing the earlier one.
                 grid.CurrentCell = grid.Rows(GridHas(grid, 1, "存干支")).Cells(1)
                 SubMain.ChungzPaipan_Input_GZ.ToolStripMenuItem_Delete.PerformClick()
                 ' The edited list form is disposed, so the list checked next is a different form
                 ' instance from the one the delete ran on. A result of -1 there means the row is
                 ' gone.
                 SubMain.ChungzPaipan_Input_GZ.Dispose()
                 SubMain.ChungzPaipan_inputForm.Button_InputPaipan.PerformClick()
                 Assert.Equal(-1, GridHas(SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata, 1, "存干支"))
                 '无数据时点列标题（.NET 以行号 -1 引发 CellClick），或右键删除
                 GetType(Frm_Input_GZ).GetMethod("DataGridView_Savedata_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(SubMain.ChungzPaipan_Input_GZ, {SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata, New DataGridViewCellEventArgs(0, -1)})
                 SubMain.ChungzPaipan_Input_GZ.ToolStripMenuItem_Delete.PerformClick()
                 SubMain.ChungzPaipan_Input_GZ.Dispose()
                 SubMain.ChungzPaipan_inputForm.Hide()
             End Sub)
    End Sub
    <Fact>
    Public Sub BirthdayData_SavedSearchedLoadedAndDeleted()
        ' The chart is cast from a birthday with a place, then saved through the main plate's Save
        ' item. The save form must show the name, the sex, the three division names joined without
        ' separators, and the date as yyyy/MM/dd HH:mm.
        OnUI(Sub()
                 SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("存生日", "女", #3/8/1985 14:20:00#, 0, 0, 0, 0, 0, {"广东省", "深圳市", "南山区", ""}, True, False, True, False)
                 SubMain.PersonInfo_Frm.Paipan_ConfirmKeyDwon()
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Save.PerformClick()
                 With SubMain.Save_PersonalData_form
                     Assert.Equal({"存生日", "女", "广东省深圳市南山区", "1985/03/08 14:20"}, {.Label_Name.Text, .Label_Sex.Text, .Label_Division.Text, .Label_Birthday.Text})
                 End With
                 SubMain.Save_PersonalData_form.Button_Save.PerformClick()
                 '开机从最后一条保存数据排盘（Select TOP 1）
                 SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("别人", "男", #1/1/2000#, 0, 0, 0, 0, 0, {"广东省", "深圳市", "南山区", ""}, True, False, True, False)
                 SubMain.PersonInfo_Frm.Paipan_ConfirmKeyDwon()
                 InputSavedLastestDate()
                 Assert.Equal("存生日", Global_BirPaipan_Name)
                 Assert.Equal(#3/8/1985 14:20:00#, Global_BirPaipan_GLBirthday)
             End Sub)
        Dim grid As DataGridView = Nothing
        OnUI(Sub()
                 SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("别人", "男", #1/1/2000#, 0, 0, 0, 0, 0, {"广东省", "深圳市", "南山区", ""}, True, False, True, False)
                 SubMain.PersonInfo_Frm.Paipan_ConfirmKeyDwon()
                 SubMain.PersonInfo_Frm.Button_InputData.PerformClick()
                 grid = SubMain.Input_PersonlaInformation_form.DataGridView_Savedata
                 SubMain.Input_PersonlaInformation_form.TextBox_Search.Text = "存生日"
                 ' Searching from the first row for the exact name must move the grid's current
                 ' row onto the saved record.
                 SubMain.Input_PersonlaInformation_form.Button_FromFirst.PerformClick()
                 Assert.Equal("存生日", CStr(grid.CurrentRow.Cells(1).Value))
                 '“?”按原文查找，不当作任一字符
                 SubMain.Input_PersonlaInformation_form.TextBox_Search.Text = "存生?"
                 SubMain.Input_PersonlaInformation_form.Button_Next.PerformClick()
                 Assert.Equal("未查询到相关内容。", TestProgram.Messages.Last())
                 ' Setting_ZeriYesNo is True only around the confirm click and is set to False
                 ' right after. The confirm must recast the saved birthday.
                 Setting_ZeriYesNo = True
                 SubMain.Input_PersonlaInformation_form.Button_ConfirmInput.PerformClick()
                 Setting_ZeriYesNo = False
                 Assert.Equal("存生日", Global_BirPaipan_Name)
                 Assert.Equal(#3/8/1985 14:20:00#, Global_BirPaipan_GLBirthday)
             End Sub)
        OnUI(Sub()
                 SubMain.PersonInfo_Frm.Button_InputData.PerformClick()
                 grid = SubMain.Input_PersonlaInformation_form.DataGridView_Savedata
                 grid.CurrentCell = grid.Rows(GridHas(grid, 1, "存生日")).Cells(1)
                 SubMain.Input_PersonlaInformation_form.ToolStripMenuItem_Delete.PerformClick()
                 ' The list is closed after the delete, and the next Input click must list no row
                 ' with that name. The last Close and Hide leave neither window open for later
                 ' tests.
                 SubMain.Input_PersonlaInformation_form.Close()
                 SubMain.PersonInfo_Frm.Button_InputData.PerformClick()
                 Assert.Equal(-1, GridHas(SubMain.Input_PersonlaInformation_form.DataGridView_Savedata, 1, "存生日"))
                 SubMain.Input_PersonlaInformation_form.Close()
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub
End Class
End Namespace
