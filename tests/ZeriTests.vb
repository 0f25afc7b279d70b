Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

Namespace telneria.Tests
''' <summary>
''' Jobs 24 to 27: the devuser buttons of the main plate (Ctrl+Shift+Alt+S) - date selection, its
''' detail table with ZeriTempData.mdb and the 择日书, the 详批 document, the customer record. The
''' D:\2工作\... folders lie below the working folder (the test output), as the build lays them.
''' </summary>
Public Class ZeriTests
    Private Const Root As String = "D:/2工作/自媒体/1 八字命理/"

    ''' <summary>USERNAME=devuser and Ctrl+Shift+Alt+S on the main plate.</summary>
    Private Shared Sub ShowDevuserButtons()
        Environment.SetEnvironmentVariable("USERNAME", "devuser")
        GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            SubMain.Plate_Main_Frm, {New KeyEventArgs(Keys.S Or Keys.Control Or Keys.Shift Or Keys.Alt)})
        Assert.True(SubMain.Plate_Main_Frm.Button_Zeri.Visible)
    End Sub

    Private Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    <Fact>
    Public Sub CustomerRecord_RowInSheetAndBackup()
        Dim wechat As String = "xf" & Now.Ticks
        Dim backup As String = Root & "1 软件/1 V3.0版/EXE/SaveData.mdb"
        File.Delete(backup)
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        OnUI(Sub()
                 ShowDevuserButtons()
                 SubMain.Plate_Main_Frm.Button_xfdzSave.PerformClick()
                 Dim xf As Form_XFsave = Opened(Of Form_XFsave)()
                 xf.TextBox_zixunCISHU.Text = "2"
                 xf.TextBox_Wechat.Text = wechat
                 xf.TextBox_Money.Text = "88元"
                 xf.Button_Save.PerformClick()
                 Assert.False(xf.Visible)
             End Sub)
        Assert.Contains("保存客户信息成功！", Messages)
        Assert.DoesNotContain("文件备份失败", Messages)
        Using conn As New SqliteConnection("Data Source=" & Root & "3 客户资料/Customer/CustomerInfo.xls")
            conn.Open()
            Using cmd As New SqliteCommand("SELECT 咨询次数, 打赏, 八字 FROM [2019$] WHERE 微信 = @w", conn)
                cmd.Parameters.AddWithValue("@w", wechat)
                Using r = cmd.ExecuteReader()
                    Assert.True(r.Read(), "no row in [2019$]")
                    Assert.Equal("2", r(0).ToString())
                    Assert.Equal("88", r(1).ToString())
                    Assert.Equal(Global_BirPaipan_AllsizhuGZ, r(2).ToString())
                End Using
            End Using
        End Using
        Assert.True(File.Exists(backup), "no SaveData.mdb backup")
    End Sub
End Class
End Namespace
