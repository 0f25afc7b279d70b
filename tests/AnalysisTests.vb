Imports System.IO
Imports System.Reflection

Namespace telneria.Tests
''' <summary>
''' The analysis windows reached from the main plate's menu and the main
''' window, and the settings window, on the running program.
''' </summary>
Public Class AnalysisTests
    ''' <summary>Casts a pillars chart through the pillars input form, as its confirm key does.</summary>
    Private Shared Sub CastPillars(sizhu As String)
        SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("测试", "男", sizhu)
        SubMain.ChungzPaipan_inputForm.ChunGZPaipan_ConfirmKeyDwon()
        SubMain.ChungzPaipan_inputForm.Hide()
    End Sub

    ''' <summary>Raises a protected On* event method of a control (mouse clicks the program handles).</summary>
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Function PatternLabels(panel As Panel) As List(Of Label)
        Return panel.Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of Label)()).ToList()
    End Function

    ''' <summary>The labels of the checked patterns: 入格 list when fits is True, else 疑似入格.</summary>
    Private Shared Function Patterns(fits As Boolean) As String
        Return String.Join("|", PatternLabels(If(fits, SubMain.Form_Geju.Panel_Ruge, SubMain.Form_Geju.Panel_yisiRuge)).Select(Function(l) l.Text))
    End Function

    ''' <summary>
    ''' Patterns and their detail, and the rule 日禄归时 / 青云得路: an hour branch at the day stem's 临官 with no
    ''' officer anywhere fits both; an officer on a stem leaves only a suspected 日禄归时格.
    ''' </summary>
    <Fact>
    Public Sub Patterns_HourLuWithAndWithoutOfficer_AndDetail()
        OnUI(Sub()
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Geju.PerformClick()
                 Assert.True(SubMain.Form_Geju.Visible)
                 CastPillars("丁未癸卯甲子丙寅")
                 SubMain.Form_Geju.Button_SearchGeju.PerformClick()
                 Assert.Contains("疑似入：青云得路格" & vbCrLf & "西风独醉判断：入格", Patterns(True))
                 Assert.Contains("疑似入：日禄归时格" & vbCrLf & "西风独醉判断：入格", Patterns(True))

                 CastPillars("丙午辛卯甲子丙寅")
                 SubMain.Form_Geju.Button_SearchGeju.PerformClick()
                 Assert.DoesNotContain("青云得路", Patterns(True) & Patterns(False))
                 Assert.DoesNotContain("日禄归时格", Patterns(True))
                 Assert.Contains("疑似入：日禄归时格" & vbCrLf & "西风独醉判断：不入格，原因是：天干上有正官 ", Patterns(False))

                 ' 专旺: 丙日午月，寅午戌全 = 炎上格; a 壬 (七杀) on a stem breaks it.
                 CastPillars("丙寅甲午丙戌甲午")
                 SubMain.Form_Geju.Button_SearchGeju.PerformClick()
                 Assert.Contains("疑似入：炎上格" & vbCrLf & "西风独醉判断：入格", Patterns(True))
                 CastPillars("壬寅丙午丙戌甲午")
                 SubMain.Form_Geju.Button_SearchGeju.PerformClick()
                 Assert.Contains("疑似入：炎上格" & vbCrLf & "西风独醉判断：不入格，原因是：天干上有七杀 ", Patterns(False))

                 ' A click on a pattern opens its detail.
                 Dim label As Label = PatternLabels(SubMain.Form_Geju.Panel_yisiRuge).First(Function(l) l.Text.StartsWith("疑似入：炎上格"))
                 Raise(label, "OnClick", EventArgs.Empty)
                 Assert.True(SubMain.Form_Geju_Detail.Visible)
                 Assert.Equal("炎上格", SubMain.Form_Geju_Detail.Label_GejuName.Text)
                 Assert.Contains("丙丁日主", SubMain.Form_Geju_Detail.RichTextBox_Lorlavia.Text)
                 Assert.Equal("√", SubMain.Form_Geju_Detail.Label_Dagui.Text)
                 SubMain.Form_Geju_Detail.Hide()

                 ' A 从杀 chart names its pattern and keeps its reasons to itself; 夹禄, 羊击猪蛇, 阴借阳生,
                 ' 从财 and 伤官生财 each by its own rule.
                 For Each chartAndPattern In {({"己巳癸酉乙丑丁亥", "疑似入：岁德扶财格" & vbCrLf & "西风独醉判断：入格"}),
                         ({"己巳癸酉乙丑丁亥", "疑似入：偏官变格·弃命从杀" & vbCrLf & "西风独醉判断：不入格"}),
                         ({"乙未癸未辛未丙申", "疑似入：夹禄格·夹禄窠" & vbCrLf & "西风独醉判断：入格"}),
                         ({"乙卯己卯辛未庚寅", "疑似入：羊击猪蛇格" & vbCrLf & "西风独醉判断：不入格，原因是：地支未要多于一个 "}),
                         ({"己亥丙寅乙丑丙子", "疑似入：阴借阳生格" & vbCrLf & "西风独醉判断：不入格，原因是：阳干长生处坐空 "}),
                         ({"庚申庚辰己亥甲子", "疑似入：财星变格·弃命从财" & vbCrLf & "西风独醉判断：不入格，原因是：伤官见官 "}),
                         ({"甲戌壬申己酉甲戌", "疑似入：食伤变格·伤官生财" & vbCrLf & "西风独醉判断：入格"})}
                     CastPillars(chartAndPattern(0))
                     SubMain.Form_Geju.Button_SearchGeju.PerformClick()
                     Assert.Contains(chartAndPattern(1), Patterns(True) & "|" & Patterns(False))
                 Next
                 SubMain.Form_Geju.Hide()
             End Sub)
    End Sub

    ''' <summary>
    ''' The float window's button opens the 人元司令 window; 修改 fills the custom table
    ''' from FenyeMode_DIY, 保存 writes the edited table and switches to the custom mode; the menu
    ''' item hides and shows the float window.
    ''' </summary>
    <Fact>
    Public Sub RenyuanSiling_CustomTableEditedSavedAndUsed()
        OnUI(Sub()
                 SubMain.Form_Renyuansiling_FloatWin.Show()
                 SubMain.Form_Renyuansiling_FloatWin.Button_RYSLsetting.PerformClick()
                 Dim frm As Frm_RenyuanSiling = SubMain.Form_RenyuanSiling
                 Assert.True(frm.Visible)
                 frm.Button_Modify.PerformClick()
                 Assert.True(frm.Panel_ModifyFenye.Visible)
                 Assert.Equal("2", frm.ComboBox_Fenyeshu_1.Text)
                 Assert.Equal("壬水", frm.ComboBox_Fenye1_WX1.Text)
                 Assert.False(frm.ComboBox_Fenye1_WX3.Visible)
                 Assert.True(frm.ComboBox_Fenye2_WX3.Visible)
                 frm.ComboBox_Fenye1_TS1.Text = "8"
                 frm.Button_Save.PerformClick()
                 Assert.Equal(3, Setting_RenYuanfenyeMode)
                 Assert.Equal(8, RenyuanFenye_YuefenFenyeTS(1, 1))
                 Assert.Contains("建子，壬水用事8日，癸水用事23日，", frm.RichTextBox_RYSLFY.Text)
                 frm.Button_Modify.PerformClick()
                 frm.ComboBox_Fenye1_TS1.Text = "7"
                 frm.Button_Save.PerformClick()
                 ' An emptied day box saves nothing.
                 frm.Button_Modify.PerformClick()
                 frm.ComboBox_Fenye1_TS1.Text = ""
                 Dim before As Integer = Messages.Count
                 frm.Button_Save.PerformClick()
                 Assert.Equal({"请完整填写所有数据！"}, Messages.Skip(before).Where(Function(m) Not m.StartsWith("此操作会覆盖")))
                 ' 渊海子平 gives 午 a third part; the custom table, with two, keeps none of it.
                 frm.ComboBox_SelectRenyuan.SelectedIndex = 1
                 frm.ComboBox_SelectRenyuan.SelectedIndex = 2
                 Assert.Equal(0, RenyuanFenye_YuefenFenyeTS(7, 3))
                 frm.ComboBox_SelectRenyuan.SelectedIndex = 0
                 Assert.Equal(1, Setting_RenYuanfenyeMode)
                 frm.Close()

                 Dim item As ToolStripMenuItem = SubMain.Plate_Main_Frm.ToolStripMenuItem_RYSLFY
                 item.PerformClick()
                 Dim shownFirst As Boolean = SubMain.Form_Renyuansiling_FloatWin.Visible
                 item.PerformClick()
                 Assert.NotEqual(shownFirst, SubMain.Form_Renyuansiling_FloatWin.Visible)
                 Assert.Equal(SubMain.Form_Renyuansiling_FloatWin.Visible, Setting_ShowRenyuanSilingfenye)
                 If Not SubMain.Form_Renyuansiling_FloatWin.Visible Then item.PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' The main window's buttons open the 干支合冲 and business windows. A closed
    ''' 干支合冲 window stops no cast; the reopened one lists the pillars' stem combinations and
    ''' branch relations, none left from the chart before, and those the chosen luck and flow year
    ''' bring in.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_OpensHechongAndBusiness()
        Dim shown As Func(Of Panel, String) = Function(p) String.Join(" ", p.Controls.OfType(Of Label)().Skip(1).Select(Function(l) l.Text))
        OnUI(Sub()
                 SubMain.Main_Window.Button_Hechong.PerformClick()
                 SubMain.Frm_GanZhiHechong.Close()
                 CastPillars("甲子丙寅己巳甲子")
                 Assert.False(Global_ifChunGZinputError)
                 SubMain.Main_Window.Button_Hechong.PerformClick()
                 Assert.True(SubMain.Frm_GanZhiHechong.Visible)
                 CastPillars("癸亥乙卯甲寅戊辰")
                 Dim plate = SubMain.Plate_Main_Frm
                 plate.RadioButton_selDY1.PerformClick()
                 Assert.StartsWith("丑辰破", shown(SubMain.Frm_GanZhiHechong.Panel4))
                 Raise(plate.ComboBox_Liunian, "OnClick", EventArgs.Empty)
                 plate.ComboBox_Liunian.SelectedItem = "2028"
                 plate.ComboBox_Liuyue.SelectedItem = "6"
                 With SubMain.Frm_GanZhiHechong
                     Assert.Equal("戊癸无情合火", shown(.Panel_SZTG))
                     Assert.Equal("亥卯半合 寅亥合 寅亥破 寅卯半会 卯辰害 卯辰半会 寅卯辰三会", shown(.Panel3))
                     Assert.Equal("戊癸无情合火 戊癸无情合火", shown(.Panel2))
                     Assert.Equal("丑辰破 申亥害 寅申冲 寅申刑", shown(.Panel4))
                     .Hide()
                 End With
                 SubMain.Main_Window.Button_Business.PerformClick()
                 Assert.True(SubMain.Business_Frm.Visible)
                 SubMain.Business_Frm.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' Options are written to Xfbz.exe.config and read back at the next start; backup,
    ''' restore and reset copy SaveData.mdb.
    ''' </summary>
    <Fact>
    Public Sub Settings_SavedAndReadAtStart_DataBackupRestoreReset()
        OnUI(Sub()
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Setting.PerformClick()
                 Dim frm As Frm_Setting = SubMain.Form_Setting
                 Assert.True(frm.Visible)
                 Raise(frm.Button_selLady, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                 Raise(frm.Button_SelBeijingtime, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                 frm.setting_ComboBox_Provinces.SelectedItem = "北京市"
                 Assert.Equal("东城区", frm.setting_ComboBox_Countrys.Text)
                 Setting_Sex = "男" : Setting_TrueTime = True : Setting_Province = "" : Setting_Country = "" : Setting_CountryLongitude = 0
                 '用户文件夹里只缺 Xfbz.exe 时照常读出设置
                 File.Delete(Path.Combine(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "Xfbz.exe"))
                 ReadSettingForAPPstart()
                 Assert.Equal("女", Setting_Sex)
                 Assert.False(Setting_TrueTime)
                 Assert.Equal("北京市", Setting_Province)
                 Assert.Equal("东城区", Setting_Country)
                 Assert.Equal(116.42, Setting_CountryLongitude)
                 frm.setting_ComboBox_Provinces.SelectedItem = "广东省"
                 frm.setting_ComboBox_Citys.SelectedItem = "深圳市"
                 frm.setting_ComboBox_Countrys.SelectedItem = "南山区"
                 Assert.Equal(113.92, Setting_CountryLongitude)
                 Raise(frm.Button_selMan, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                 Raise(frm.Button_SelTruesolartime, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))

                 Dim live As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData, "SaveData.mdb")
                 Dim backup As String = Path.Combine(Path.GetTempPath(), "i6-backup.mdb")
                 File.Delete(backup)
                 frm.SaveFileDialog_MDB.FileName = backup
                 Raise(frm.SaveFileDialog_MDB, "OnFileOk", New ComponentModel.CancelEventArgs())
                 Assert.Equal(File.ReadAllBytes(live), File.ReadAllBytes(backup))
                 Dim noTables As String = Path.Combine(Path.GetTempPath(), "i6-notables.mdb")
                 File.WriteAllBytes(noTables, {})
                 frm.OpenFileDialog_Restore.FileName = noTables
                 Raise(frm.OpenFileDialog_Restore, "OnFileOk", New ComponentModel.CancelEventArgs())
                 Assert.Equal(File.ReadAllBytes(backup), File.ReadAllBytes(live))
                 frm.OpenFileDialog_Restore.FileName = backup
                 Raise(frm.OpenFileDialog_Restore, "OnFileOk", New ComponentModel.CancelEventArgs())
                 frm.Button_Reset.PerformClick()
                 Assert.Equal(File.ReadAllBytes(Path.Combine(Application.StartupPath, "Appdata", "SaveData.mdb")), File.ReadAllBytes(live))
                 frm.Close()
             End Sub)
        SyncLock TestProgram.Messages
            Assert.Contains("数据文件备份完成！", TestProgram.Messages)
            Assert.Contains("导入数据文件成功！", TestProgram.Messages)
            Assert.Contains(TestProgram.Messages, Function(m) m.StartsWith("文件结构错误"))
            Assert.Contains("数据文件重置完成。", TestProgram.Messages)
        End SyncLock
    End Sub
    ''' <summary>
    ''' The stars window and its lookups: year 甲 finds 天乙贵人 on the 丑 day branch and 驿马/禄神 on the
    ''' 寅 branches, day 己 finds 天乙贵人 on the 子 year branch, and no star lands where its branch is
    ''' absent; a click on a star shows its detail.
    ''' </summary>
    <Fact>
    Public Sub Stars_LookupsPerPillar_AndDetailOnClick()
        OnUI(Sub()
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Stars.PerformClick()
                 Dim f As StarsWindow = SubMain.Form_StarsList
                 Assert.True(f.Visible)
                 f.Stars_Paipan("甲子丙寅己丑丙寅", "丁", "卯", "庚", "午")
                 Assert.Contains("天乙贵人", f.YgzD.Text)
                 Assert.DoesNotContain("驿马", f.YgzD.Text)
                 Assert.Contains("驿马", f.YgzT.Text)
                 Assert.Contains("禄神", f.YgzM.Text)
                 Assert.DoesNotContain("天乙贵人", f.YgzT.Text)
                 Assert.Contains("天乙贵人", f.DgzY.Text)
                 ' 太极贵人 goes by the year and day stems: 丙 needs 酉 or 亥, which 子 and 午 are not.
                 f.Stars_Paipan("丙子甲午丙午甲午", "丁", "卯", "庚", "午")
                 Assert.DoesNotContain("太极贵人", f.TeShu.Text)
                 f.Stars_Paipan("甲子丙寅己丑丙寅", "丁", "卯", "庚", "午")
                 f.YgzD.SelectionStart = f.YgzD.Text.IndexOf("天乙贵人") + 1
                 Raise(f.YgzD, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                 Assert.True(SubMain.Form_StarsDetail.Visible)
                 Assert.StartsWith("天乙贵人", SubMain.Form_StarsDetail.Text)
                 Assert.Contains("甲戊庚见丑未", SubMain.Form_StarsDetail.RichTextBox_Stars.Text)
                 SubMain.Form_StarsDetail.Close()
                 f.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' 简断 and its keys: day 己巳, hour 甲子, month 寅 give 六己日甲子时断 (with the 己巳 detail),
    ''' 寅月戊己日断, 己巳日断 and 日干土生寅月断.
    ''' </summary>
    <Fact>
    Public Sub Jianduan_KeysFromTheChart()
        OnUI(Sub()
                 CastPillars("甲子丙寅己巳甲子")
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Jianduan.PerformClick()
                 With SubMain.Form_Panduan
                     Assert.True(.Visible)
                     .Button_Panduan.PerformClick()
                     Assert.Equal("六己日甲子时断", .Label_ShizhuTitle.Text)
                     Assert.Contains("己巳日甲子时详论：" & vbLf & "己巳", .RichTextBox_Shizhucontent.Text)
                     Assert.Equal("寅月戊己日断", .Label_YuezhiTitle.Text)
                     Assert.Equal("己巳日断", .Label_RizhuTitle.Text)
                     Assert.Equal("日干土生寅月断", .Label_RGWXtitle.Text)
                     Assert.NotEqual("", .RichTextBox_RizhuContent.Text.Split({vbCrLf}, StringSplitOptions.None)(0))
                     Assert.DoesNotContain(vbVerticalTab, .RichTextBox_Shizhucontent.Text)
                     ' A selected eight-character chart is cast as it stands.
                     .RichTextBox_Shizhucontent.Text = "乙丑 戊寅 庚午 丙子"
                     .RichTextBox_Shizhucontent.SelectAll()
                     .Button_Paipan.Visible = True
                     .Button_Paipan.PerformClick()
                     Assert.Equal("乙丑戊寅庚午丙子", Global_ChunGZ_AllsizhuGZ)
                     .Close()
                 End With
             End Sub)
    End Sub

    ''' <summary>
    ''' On a birthday chart (1990-05-17 13:30, 男): the flow-years and 小运 plates
    ''' open from the menu with their pictures, and the float window names the 人元司令 of the day
    ''' (巳月 day 11 in the 三命通会 table: 庚金).
    ''' </summary>
    <Fact>
    Public Sub BirthdayChart_FlowYearsXiaoyunAndRenyuan()
        OnUI(Sub()
                 Dim birth As New Date(1990, 5, 17, 13, 30, 0)
                 Birthday_PaiPan_All("测试", "男", birth, birth, False, "", {"广东省", "深圳市", "南山区", "113.92"}, False)
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_FlowYear.PerformClick()
                 Assert.True(SubMain.Form_FlowYears.Visible)
                 Assert.NotNull(SubMain.Form_FlowYears.PictureBox_FlowYear.Image)
                 SubMain.Form_FlowYears.Close()
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Xiaoyun.PerformClick()
                 Assert.True(SubMain.Form_Xiaoyun.Visible)
                 Assert.Contains("小运", SubMain.Form_Xiaoyun.Text)
                 SubMain.Form_Xiaoyun.Close()
                 Assert.Contains("命主出生日期庚金用事", SubMain.Form_Renyuansiling_FloatWin.Label_RYSLshow.Text)
                 Assert.Contains("来自《三命通会》", SubMain.Form_Renyuansiling_FloatWin.Label_RYSLshow.Text)
                 ' Four hours after 立春 (2024-02-04 16:27) the day lies in 寅月, not in the last part of 丑月.
                 Dim afterJie As New Date(2024, 2, 4, 20, 0, 0)
                 Birthday_PaiPan_All("测试", "男", afterJie, afterJie, False, "", {"广东省", "深圳市", "南山区", "113.92"}, False)
                 Assert.Contains("命主出生日期艮土用事", SubMain.Form_Renyuansiling_FloatWin.Label_RYSLshow.Text)
             End Sub)
    End Sub
End Class
End Namespace
