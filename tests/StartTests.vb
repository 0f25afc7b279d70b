Namespace telneria.Tests
''' <summary>
''' Job 1: Sub main runs the splash steps, creates the forms, casts the first chart and opens the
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
End Class
End Namespace
