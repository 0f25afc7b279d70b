Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

Namespace telneria.Tests
''' <summary>
''' The devuser buttons of the main plate (Ctrl+Shift+Alt+S) - date selection, its
''' detail table with ZeriTempData.mdb and the 择日书, the 详批 document, the customer record. The
''' D:\2工作\... folders lie below the working folder (the test output), as the build lays them.
''' </summary>
Public Class ZeriTests
    ''' <summary>
    ''' Root folder of the Word documents, the customer sheet and the SaveData.mdb backup; every
    ''' file check below builds its path from it.
    ''' </summary>
    Private Const Root As String = "D:/2工作/自媒体/1 八字命理/"

    ''' <summary>USERNAME=devuser and Ctrl+Shift+Alt+S on the main plate.</summary>
    Private Shared Sub ShowDevuserButtons()
        ' Sets the user name and raises Ctrl+Shift+Alt+S through the protected OnKeyDown by
        ' reflection, so no real keyboard input is needed. The Zeri button must be visible
        ' afterwards.
        Environment.SetEnvironmentVariable("USERNAME", "devuser")
        GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            SubMain.Plate_Main_Frm, {New KeyEventArgs(Keys.S Or Keys.Control Or Keys.Shift Or Keys.Alt)})
        Assert.True(SubMain.Plate_Main_Frm.Button_Zeri.Visible)
    End Sub

    Private Shared Function Opened(Of T As Form)() As T
        ' Takes the most recently opened form of type T. Last throws InvalidOperationException if
        ' no such form is open.
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Casts a chart born in 深圳 through the birthday form, as the program does.</summary>
    Private Shared Sub Cast(birthday As Date, Optional name As String = "择日测试", Optional sex As String = "男")
        ' The place array and flags are the same as in the saved-data birthday test, so each cast
        ' is born in 深圳 under the same options.
        SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto(name, sex, birthday, 0, 0, 0, 0, 0, {"广东省", "深圳市", "南山区", ""}, True, False, True, False)
        SubMain.PersonInfo_Frm.Paipan_ConfirmKeyDwon()
    End Sub

    ''' <summary>Opens Form_Zeri and empties its list with its own 清空 button (answered OK).</summary>
    Private Shared Sub OpenZeriEmpty()
        ShowDevuserButtons()
        SubMain.Plate_Main_Frm.Button_Zeri.PerformClick()
        ' The clear button asks for confirmation, which is answered with AnswerToMessages (OK by
        ' default). The count Global_Zeri_controlSX must then be 0 before a test adds dates.
        SubMain.Frm_Zeri.Button_Clear.PerformClick()
        Assert.Equal(0, Global_Zeri_controlSX)
    End Sub

    Private Shared Function DetailBox(index As Integer, name As String) As TextBox
        ' Detail controls are found by name plus index: Panel_Detail1 holds
        ' TextBox_SelTime_Detail1 for index 1. A missing panel makes Controls return Nothing, and
        ' the next lookup throws.
        Return CType(SubMain.Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls("Panel_Detail" & index).Controls(name & index), TextBox)
    End Function

    ''' <summary>Runs a document writer, which moves and widens the main window, and puts the window back.</summary>
    Private Shared Sub KeepingMainWindow(write As Action)
        ' The main window's bounds are saved and restored so later tests see it where it was. The
        ' restore is skipped if write throws.
        Dim bounds As Rectangle = SubMain.Main_Window.Bounds
        write()
        SubMain.Main_Window.Bounds = bounds
    End Sub

    <Fact>
    Public Sub DateSelection_PicksWarnsAndRecasts()
        OnUI(Sub()
                 OpenZeriEmpty()
                 Cast(#2024-03-05 10:30#)
                 ' The first date is picked without a warning. Its chart is kept to compare with
                 ' the button text and with the recast at the end.
                 Dim chart As String = Global_BirPaipan_AllsizhuGZ
                 SubMain.Frm_Zeri.Button_Selected.PerformClick()
                 ' 戊辰 day: 戌 and 亥 are empty, so this hour warns; Cancel keeps it out, OK takes it.
                 Cast(#2024-03-05 21:50#)
                 ' Messages is cleared under the lock, so the warning looked for next can only
                 ' come from this click.
                 SyncLock Messages
                     Messages.Clear()
                 End SyncLock
                 ' Answering Cancel must leave the count at 1. The answer goes back to OK straight
                 ' away, so the second click takes the hour and the count becomes 2.
                 AnswerToMessages = DialogResult.Cancel
                 SubMain.Frm_Zeri.Button_Selected.PerformClick()
                 AnswerToMessages = DialogResult.OK
                 Assert.Equal(1, Global_Zeri_controlSX)
                 Assert.Contains(Messages, Function(m) m.StartsWith("当前日期 时空"))
                 SubMain.Frm_Zeri.Button_Selected.PerformClick()
                 Assert.Equal(2, Global_Zeri_controlSX)
                 ' Picked dates appear as buttons named ButtonSelected plus an index, 0 being the
                 ' first. Its text ends with "| " and that chart, and clicking it must recast
                 ' 10:30 with the same pillars.
                 Dim first As Button = CType(SubMain.Frm_Zeri.Panel_Selected.Controls("ButtonSelected0"), Button)
                 Assert.EndsWith("| " & chart, first.Text)
                 first.PerformClick()
                 Assert.Equal(#2024-03-05 10:30#, Global_BirPaipan_GLBirthday)
                 Assert.Equal(chart, Global_BirPaipan_AllsizhuGZ)
             End Sub)
    End Sub

    <Fact>
    Public Sub DateSelectionDetail_SavesLoadsAndWritesDocument()
        ' Now.Ticks makes the number new on each run, so the first write does not meet an older
        ' file. The second write in this test must then meet the first one.
        Dim wechat As String = "zr" & Now.Ticks
        ' The array is filled inside the UI step and read after it, so the document checks use the
        ' charts actually cast.
        Dim charts(1) As String
        OnUI(Sub()
                 OpenZeriEmpty()
                 Cast(#2024-03-15 10:30#)
                 charts(0) = Global_BirPaipan_AllsizhuGZ
                 SubMain.Frm_Zeri.Button_Selected.PerformClick()
                 Cast(#2024-03-16 14:30#)
                 charts(1) = Global_BirPaipan_AllsizhuGZ
                 SubMain.Frm_Zeri.Button_Selected.PerformClick()
                 ' Two dates are picked, only row 0's pattern box is typed, and the table is
                 ' saved. The list is then cleared, and Input must bring back both dates and the
                 ' typed text.
                 SubMain.Frm_Zeri.Button_Detail.PerformClick()
                 DetailBox(0, "TextBox_Geju_Detail").Text = "伤官配印"
                 SubMain.Frm_ZeriDetail.Button_Save.PerformClick()
                 SubMain.Frm_Zeri.Button_Clear.PerformClick()
                 SubMain.Frm_ZeriDetail.Button_Input.PerformClick()
                 Assert.Equal(2, Global_Zeri_controlSX)
                 Assert.Equal("伤官配印", DetailBox(0, "TextBox_Geju_Detail").Text)
                 Assert.Contains(charts(1), DetailBox(1, "TextBox_SelTime_Detail").Text)
                 SubMain.Frm_ZeriDetail.TextBox_Wechat.Text = wechat
                 KeepingMainWindow(Sub() SubMain.Frm_ZeriDetail.Button_WriteWord.PerformClick())
                 Messages.Clear()
                 ' Show is called before the second write, so the visibility check after it
                 ' concerns the refused write alone. The same holds for both windows.
                 SubMain.Frm_ZeriDetail.Show()
                 KeepingMainWindow(Sub() SubMain.Frm_ZeriDetail.Button_WriteWord.PerformClick())
                 Assert.Contains("存在相同命书文件，请修改文件名", Messages)
                 Assert.True(SubMain.Frm_ZeriDetail.Visible AndAlso SubMain.Frm_Zeri.Visible, "the windows stay hidden after the refused write")
             End Sub)
        ' The file name joins the number, a fixed part, Now as yyyyMMdd and a suffix. The write
        ' and this read must therefore fall on the same day.
        Dim doc As String = File.ReadAllText(Root & "3 客户资料/择日书/" & wechat & "-择吉-BRIMETO-" & Now.ToString("yyyyMMdd") & "-A.doc")
        Assert.Contains("编号：" & wechat & "-择吉-BRIMETO-", doc)
        Assert.Contains("四柱八字：" & charts(0), doc)
        Assert.Contains("四柱八字：" & charts(1), doc)
        Assert.Contains("格局：伤官配印", doc)
        ' With two dates, the slots numbered 2 are filled, while the slot numbered 3 is left in
        ' the document as written.
        Assert.DoesNotContain("｛主盘图片2｝", doc)
        Assert.Contains("｛所择吉时3｝", doc)
    End Sub

    <Fact>
    Public Sub ReadingDocument_PlaceholdersFilled()
        Dim number As String = "xp" & Now.Ticks
        OnUI(Sub()
                 ShowDevuserButtons()
                 Cast(#1990-06-15 08:20#, "详批测试", "女")
                 SubMain.Plate_Main_Frm.Button_Word.PerformClick()
                 Dim xp As word_Xiangpi = Opened(Of word_Xiangpi)()
                 xp.TextBox_WechatNumber.Text = number
                 KeepingMainWindow(Sub() xp.Button_Write.PerformClick())
                 Messages.Clear()
                 xp.Show()
                 KeepingMainWindow(Sub() xp.Button_Write.PerformClick())
                 Assert.Contains("存在相同命书文件，请修改文件名", Messages)
                 Assert.True(xp.Visible, "the window stays hidden after the refused write")
             End Sub)
        ' The document is read as text after the UI step. The Global_ values are still those of
        ' the chart cast in that step, since nothing casts after it.
        Dim doc As String = File.ReadAllText(Root & "3 客户资料/命书/" & number & "-BRIMETO-" & Now.ToString("yyyyMMdd") & "A-A.doc")
        Assert.Contains("编号：" & number & "-BRIMETO-", doc)
        Assert.Contains("姓名：详批测试　性别：女　出生地：广东省 深圳市 南山区", doc)
        Assert.Contains("命主" & Global_BirPaipan_DayTG, doc)
        Assert.Contains("逢" & Global_BirPaipan_DayunGZ(0) & "：", doc)
        ' Each 小运 is one year from the birth year on: the second one names 1991.
        Assert.Contains("第2小运：" & Global_BirPaipan_XiaoyunGZ(1) & "，", doc)
        Assert.Contains("；1991辛未年", doc)
        ' Each of these brace placeholders must have been replaced in the written document.
        For Each placeholder In {"｛生日和起运｝", "｛人元司令分野｝", "｛第九运概述｝", "｛批命之年月日时｝", "｛神煞盘图片｝"}
            Assert.DoesNotContain(placeholder, doc)
        Next
    End Sub

    <Fact>
    Public Sub CustomerRecord_RowInSheetAndBackup()
        Dim wechat As String = "xf" & Now.Ticks
        Dim backup As String = Root & "1 软件/1 V3.0版/EXE/SaveData.mdb"
        ' The backup is deleted first, so finding it afterwards shows that this save wrote it.
        File.Delete(backup)
        ' Cleared before the step, so the success and failure checks below see only messages from
        ' this save.
        SyncLock Messages
            Messages.Clear()
        End SyncLock
        OnUI(Sub()
                 ShowDevuserButtons()
                 Cast(#1985-11-02 16:10#, "客户测试", "男")
                 SubMain.Plate_Main_Frm.Button_xfdzSave.PerformClick()
                 Dim xf As Form_XFsave = Opened(Of Form_XFsave)()
                 xf.TextBox_zixunCISHU.Text = "2"
                 xf.TextBox_Wechat.Text = wechat
                 xf.TextBox_Money.Text = "88元"
                 xf.Button_Save.PerformClick()
                 ' A successful save hides the form.
                 Assert.False(xf.Visible)
             End Sub)
        Assert.Contains("保存客户信息成功！", Messages)
        Assert.DoesNotContain("文件备份失败", Messages)
        ' The sheet [2019$] is opened through SqliteConnection on the .xls path and queried by the
        ' run's unique wechat value. The money typed as "88元" must be read back as "88".
        Using conn As New SqliteConnection("Data Source=" & Root & "3 客户资料/Customer/CustomerInfo.xls")
            conn.Open()
            Using cmd As New SqliteCommand("SELECT 客户姓名, 八字, 咨询次数, 打赏 FROM [2019$] WHERE 微信 = @w", conn)
                cmd.Parameters.AddWithValue("@w", wechat)
                Using r = cmd.ExecuteReader()
                    Assert.True(r.Read(), "no row in [2019$]")
                    Assert.Equal("客户测试", r(0).ToString())
                    Assert.Equal(Global_BirPaipan_AllsizhuGZ, r(1).ToString())
                    Assert.Equal("2", r(2).ToString())
                    Assert.Equal("88", r(3).ToString())
                End Using
            End Using
        End Using
        Assert.True(File.Exists(backup), "no SaveData.mdb backup")
    End Sub
End Class
End Namespace
