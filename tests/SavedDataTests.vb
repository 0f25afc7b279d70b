Namespace telneria.Tests
''' <summary>
''' Jobs 7 to 10: saving, listing, loading and deleting birthday and pillars data in SaveData.mdb,
''' through the program's forms over the OleDb stand-in.
''' </summary>
Public Class SavedDataTests
    Private Shared Function GridHas(grid As DataGridView, column As Integer, text As String) As Integer
        For Each row As DataGridViewRow In grid.Rows
            If Not row.IsNewRow AndAlso CStr(row.Cells(column).Value) = text Then Return row.Index
        Next
        Return -1
    End Function

    <Fact>
    Public Sub PillarsData_SavedListedLoadedAndDeleted()
        OnUI(Sub()
                 SubMain.ChungzPaipan_inputForm.Show()
                 SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("存干支", "女", "甲子丙寅丙寅庚寅")
                 SubMain.ChungzPaipan_inputForm.ChunGZPaipan_ConfirmKeyDwon()
                 SubMain.ChungzPaipan_inputForm.Button_Save.PerformClick()
                 SubMain.SaveGZ_form.Button_Save.PerformClick()
             End Sub)
        Dim grid As DataGridView = Nothing
        OnUI(Sub()
                 SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("", "男", "")
                 SubMain.ChungzPaipan_inputForm.Button_InputPaipan.PerformClick()
                 grid = SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata
                 Dim at As Integer = GridHas(grid, 1, "存干支")
                 Assert.True(at >= 0, "the saved row is not listed")
                 Assert.Equal("甲子丙寅丙寅庚寅", CStr(grid.Rows(at).Cells(3).Value))
                 grid.CurrentCell = grid.Rows(at).Cells(1)
                 SubMain.ChungzPaipan_Input_GZ.ToolStripMenuItem_Input.PerformClick()
                 Assert.Equal("甲子丙寅丙寅庚寅", SubMain.ChungzPaipan_inputForm.TextBox_SizhuInput.Text)
                 Assert.True(SubMain.ChungzPaipan_inputForm.Button_selLady.Checked)
             End Sub)
        OnUI(Sub()
                 SubMain.ChungzPaipan_inputForm.Button_InputPaipan.PerformClick()
                 grid = SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata
                 grid.CurrentCell = grid.Rows(GridHas(grid, 1, "存干支")).Cells(1)
                 SubMain.ChungzPaipan_Input_GZ.ToolStripMenuItem_Delete.PerformClick()
                 SubMain.ChungzPaipan_Input_GZ.Dispose()
                 SubMain.ChungzPaipan_inputForm.Button_InputPaipan.PerformClick()
                 Assert.Equal(-1, GridHas(SubMain.ChungzPaipan_Input_GZ.DataGridView_Savedata, 1, "存干支"))
                 SubMain.ChungzPaipan_Input_GZ.Dispose()
                 SubMain.ChungzPaipan_inputForm.Hide()
             End Sub)
    End Sub
End Class
End Namespace
