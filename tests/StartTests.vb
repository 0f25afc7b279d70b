Namespace telneria.Tests
''' <summary>
''' Sub main runs the splash steps, creates the forms, casts the first chart and opens the
''' main window with the two plates on its tabs.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_OpensMainWindowWithThePlates()
        TestProgram.Start()
        OnUI(Sub()
                 Assert.True(SubMain.Form_StartApp.IsDisposed)
                 Assert.Same(SubMain.Main_Window.TabControl.TabPages(0), SubMain.Plate_Main_Frm.Parent)
                 Assert.Same(SubMain.Main_Window.TabControl.TabPages(1), SubMain.Plate_Simple_Frm.Parent)
                 Assert.Equal("软件更新服务器无法连接", SubMain.Plate_Main_Frm.ToolStripMenuItem_Update.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' The update check asks the address of the tests' App.config, where this test serves a
    ''' version text: the same version keeps the item and its click says so, another version turns
    ''' it red, and with no server it is disabled.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheck_SameVersionNewVersionNoServer()
        Dim served As String = "3.0.1"
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://localhost:8765/")
        listener.Start()
        Dim server As New Threading.Thread(Sub()
                                               Try
                                                   Do
                                                       Dim context = listener.GetContext()
                                                       Dim body() As Byte = Text.Encoding.ASCII.GetBytes(served)
                                                       context.Response.OutputStream.Write(body, 0, body.Length)
                                                       context.Response.Close()
                                                   Loop
                                               Catch ex As Exception
                                               End Try
                                           End Sub) With {.IsBackground = True}
        server.Start()
        Dim getUpdate As Reflection.MethodInfo = GetType(SubMain).GetMethod("GetUpdate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        OnUI(Sub()
                 Dim item As ToolStripMenuItem = SubMain.Plate_Main_Frm.ToolStripMenuItem_Update
                 item.Enabled = True
                 getUpdate.Invoke(Nothing, Nothing)
                 Messages.Clear()
                 item.PerformClick()
                 Assert.Contains("软件已经为最新版本,当前版本号为3.0.1", Messages)
                 served = "3.0.2"
                 getUpdate.Invoke(Nothing, Nothing)
                 Assert.Equal("发现新版本！（点击查看更新）", item.Text)
                 Assert.Equal(Color.Red, item.ForeColor)
                 listener.Stop()
                 getUpdate.Invoke(Nothing, Nothing)
                 Assert.Equal("软件更新服务器无法连接", item.Text)
                 Assert.False(item.Enabled)
             End Sub)
    End Sub
End Class
End Namespace
