Namespace telneria.Tests
''' <summary>
''' Through the running program: birthday chart, quick input, place search, true
''' solar time, pillars chart, history and back; then the lunar leap-month conversion and the
''' 大运/小运 rules they rest on (direction, the 小运 method of the settings, the yearly 立春 list).
''' </summary>
Public Class BirthdayTests
    ''' <summary>
    ''' Division array in the order province, city, county, longitude text. The longitude is left
    ''' empty so that the program takes it from the county; the first test checks that value as
    ''' 113.92.
    ''' </summary>
    Private Shared Function Shenzhen() As String()
        Return {"广东省", "深圳市", "南山区", ""}
    End Function

    '按生日窗口自身的方法填写，再点“确认日期并排盘”
    Private Shared Sub Cast(name As String, sex As String, gl As Date, division() As String, trueSolar As Boolean, byLongitude As Boolean)
        ' The five zeros fill the lunar year, month, day, hour and minute slots. The leap-month
        ' test fills those slots instead (2023, 2, 10, 14, 30) and sets the last flag to mark the
        ' month as leap.
        SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto(name, sex, gl, 0, 0, 0, 0, 0, division, trueSolar, byLongitude, True, False)
        SubMain.PersonInfo_Frm.Show()
        ' Confirm casts the chart and sets the Global_BirPaipan_* values that the assertions read
        ' afterwards.
        SubMain.PersonInfo_Frm.Button_Confirm.PerformClick()
    End Sub

    <Fact>
    Public Sub BirthdayChart_FromMainWindowButton()
        OnUI(Sub()
                 SubMain.Main_Window.Button_Birthday.PerformClick()
                 Assert.True(SubMain.PersonInfo_Frm.Visible)
                 Cast("张三", "男", #5/15/1990 8:30:00 AM#, Shenzhen(), False, False)
                 ' The cast uses Beijing time with no true-solar shift, so the hour pillar comes
                 ' from 8:30 as typed, which falls in the 辰 hour.
                 Assert.Equal("庚午辛巳庚辰庚辰", Global_BirPaipan_AllsizhuGZ)
                 ' The longitude comes from the county lookup even though the array's fourth field
                 ' was empty.
                 Assert.Equal(113.92, Global_BirPaipan_Jingdu)
                 Assert.Equal("排盘完成！", SubMain.Main_Window.Label_Status.Text)
                 Assert.Contains("公历生日：1990/05/15 8:30", SubMain.Plate_Main_Frm.TextBox_Info.Text)
                 '择日模式下改日期即排盘
                 Setting_ZeriYesNo = True
                 ' Index 15 is the sixteenth entry of the day list, so the date moves one day
                 ' later than the cast above.
                 SubMain.PersonInfo_Frm.ComboBox_GLDay.SelectedIndex = 15
                 ' The setting is switched back at once so later tests cast outside this mode. The
                 ' cast made during the change is already stored.
                 Setting_ZeriYesNo = False
                 Assert.Equal(#5/16/1990 8:30:00 AM#, Global_BirPaipan_GLBirthday)
                 '已存数据窗口关闭即释放，再点时重建
                 SubMain.PersonInfo_Frm.Button_InputData.PerformClick()
                 SubMain.Input_PersonlaInformation_form.Close()
                 SubMain.PersonInfo_Frm.Button_InputData.PerformClick()
                 Assert.True(SubMain.Input_PersonlaInformation_form.Visible)
                 SubMain.Input_PersonlaInformation_form.Close()
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub QuickInput_FillsTheDateOnly()
        OnUI(Sub()
                 ' Casting first sets the name and place, so the checks below can show that quick
                 ' input changes the date fields only.
                 Cast("赵六", "女", #1/2/2000 3:04:00 AM#, Shenzhen(), False, False)
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_Birthday_Inputquickly.PerformClick()
                 ' 闰4 is the leap fourth month of that lunar year, so the Gregorian fields land a
                 ' month after the plain fourth month.
                 SubMain.Form_Birthday_Quickly.TextBox_EX_NL.Text = "2020/闰4/1 9:15"
                 SubMain.Form_Birthday_Quickly.Button_NL.PerformClick()
                 With SubMain.PersonInfo_Frm
                     Assert.Equal("闰4", .ComboBox_NLMonth.Text)
                     Assert.Equal({"2020", "5", "23", "9", "15"}, {.ComboBox_GLYear.Text, .ComboBox_GLMonth.Text, .ComboBox_GLDay.Text, .ComboBox_GLHour.Text, .ComboBox_GLMinute.Text})
                     Assert.Equal("赵六", .TextBox_Name.Text)
                     Assert.Equal("南山区", .ComboBox_County.Text)
                 End With
                 SubMain.Form_Birthday_Quickly.TextBox_EX_GL.Text = "1985/10/1 10:20"
                 SubMain.Form_Birthday_Quickly.Button_GL.PerformClick()
                 SubMain.PersonInfo_Frm.Button_Confirm.PerformClick()
                 Assert.Equal(#10/1/1985 10:20:00 AM#, Global_BirPaipan_GLBirthday)
                 ' Typed text is read on Enter: 午后 keeps its hour, and 后一个月 marks the leap month.
                 Dim enter As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                 SubMain.Form_Birthday_Quickly.TextBox_GL.Text = "1990年5月17日午后2点"
                 ' OnKeyPress is protected, so it is invoked through reflection with a carriage
                 ' return, as an Enter key would send.
                 enter.Invoke(SubMain.Form_Birthday_Quickly.TextBox_GL, {New KeyPressEventArgs(vbCr)})
                 ' 午后2点 becomes hour 14, and the minute is written unpadded as 0.
                 Assert.Equal("1990/5/17 14:0", SubMain.Form_Birthday_Quickly.TextBox_EX_GL.Text)
                 SubMain.Form_Birthday_Quickly.TextBox_NL.Text = "1990年五月初三后一个月8点"
                 enter.Invoke(SubMain.Form_Birthday_Quickly.TextBox_NL, {New KeyPressEventArgs(vbCr)})
                 ' The leap flag shows as 闰 appended to the end of the converted lunar text.
                 Assert.EndsWith("闰", SubMain.Form_Birthday_Quickly.TextBox_EX_NL.Text)
                 SubMain.Form_Birthday_Quickly.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub PlaceSearch_FillsThePlaceAndItsLongitude()
        OnUI(Sub()
                 ' The place is blank and the longitude text is 1, so every field checked below
                 ' can only come from the search result.
                 SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("Quickly输入Au12bbCD_Division", "", Now, 0, 0, 0, 0, 0, {"", "", "", "1"}, False, False, False, False)
                 SubMain.PersonInfo_Frm.Show()
                 SubMain.PersonInfo_Frm.Button_Division.PerformClick()
                 SubMain.Form_Division_Quickly.TextBox_Division.Text = "南山"
                 SubMain.Form_Division_Quickly.Button_Search.PerformClick()
                 ' The panel holds one button per match, labelled province, city and county
                 ' separated by spaces. First throws if the search found no such button.
                 SubMain.Form_Division_Quickly.Panel_Division.Controls.Cast(Of Button).First(Function(b) b.Text = "广东省 深圳市 南山区").PerformClick()
                 Assert.Equal({"广东省", "深圳市", "南山区", "113.92"}, {SubMain.PersonInfo_Frm.ComboBox_Province.Text,
                     SubMain.PersonInfo_Frm.ComboBox_City.Text, SubMain.PersonInfo_Frm.ComboBox_County.Text, SubMain.PersonInfo_Frm.TextBox_Longitude.Text})
                 SubMain.Form_Division_Quickly.Hide()
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub TrueSolarTime_ShiftsByLongitudeAndEquationOfTime()
        OnUI(Sub()
                 Dim gl As Date = #5/15/1990 8:30:00 AM#
                 ' Column 1 holds the month/day key and column 2 the offset that is added as
                 ' seconds. Single throws unless exactly one row matches.
                 Dim diff As Integer = (From r In mdbDataSet_AppRun.Tables("TrueSolarTime_Diff").Rows.Cast(Of DataRow)() Where r(1).ToString = "5/15" Select CInt(r(2))).Single()
                 '输入经度105度：早于北京时间60分钟，再加时差
                 Cast("李四", "女", gl, {"", "", "", "105"}, True, True)
                 Assert.Equal(gl.AddSeconds(-3600 + diff), Global_BirPaipan_STBirthday)
                 Assert.Contains("真太阳时：" & Format(Global_BirPaipan_STBirthday, "yyyy/MM/dd H:mm"), SubMain.Plate_Main_Frm.TextBox_Info.Text)
                 '按出生地：经度查自Countrys，结果取到分钟
                 Cast("李四", "女", gl, Shenzhen(), True, False)
                 ' Each degree from 120 is worth 240 seconds. For 113.92 that is -6.08 × 240 =
                 ' -1459.2, which rounds to -1459 seconds before the table offset is added.
                 Dim st As Date = gl.AddSeconds(Math.Round((113.92 - 120) * 240) + diff)
                 Assert.Equal(st.AddSeconds(-st.Second), Global_BirPaipan_STBirthday)
                 '北京时间排盘不作调整
                 Cast("李四", "女", gl, Shenzhen(), False, False)
                 ' Without true solar time the stored time equals the typed time, and the info
                 ' text carries no true-solar line.
                 Assert.Equal(gl, Global_BirPaipan_STBirthday)
                 Assert.DoesNotContain("真太阳时", SubMain.Plate_Main_Frm.TextBox_Info.Text)
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub PillarsChart_CastsLuckFromThePillars()
        OnUI(Sub()
                 SubMain.PersonInfo_Frm.Hide()
                 SubMain.Plate_Main_Frm.ToolStripMenuItem_GanZhi.PerformClick()
                 SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("王五", "男", "甲子丙寅戊辰庚申")
                 SubMain.ChungzPaipan_inputForm.Button_Confirm.PerformClick()
                 Assert.True(Global_ifChunGZPaipan)
                 ' A 甲 year is yang, and a yang male runs forward from the month pillar 丙寅, so the
                 ' first luck is 丁卯.
                 Assert.Equal("丁卯", Global_ChunGZ_DayunGZ(0))
                 ' 小运 starts from the hour pillar 庚申 and steps one forward for a yang male, giving
                 ' 辛酉.
                 Assert.Equal("辛酉", Global_ChunGZ_XiaoyunGZ(0))
                 Assert.True(History_ChunSizhuPaipan(9))
                 ' A branch typed as a look-alike character (成 for 戌) is read as that branch.
                 SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("王五", "男", "甲成丙寅己巳庚午")
                 SubMain.ChungzPaipan_inputForm.Button_Confirm.PerformClick()
                 ' The look-alike 成 is stored as 戌 in the cast pillars.
                 Assert.Equal("甲戌丙寅己巳庚午", Global_ChunGZ_AllsizhuGZ)
                 SubMain.ChungzPaipan_inputForm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub HistoryAndBack_RecastEarlierCharts()
        OnUI(Sub()
                 Cast("甲", "男", #1/1/1980 12:00:00 PM#, {"", "", "", "100"}, False, True)
                 Cast("乙", "女", #6/6/1995 6:06:00 AM#, Shenzhen(), False, False)
                 ' Two casts in a row leave an earlier chart to return to, so Back becomes
                 ' enabled.
                 Assert.True(SubMain.Main_Window.Button_Back.Enabled)
                 SubMain.Main_Window.Button_Back.PerformClick()
                 Assert.Equal("甲", Global_BirPaipan_Name)
                 Assert.Equal(#1/1/1980 12:00:00 PM#, Global_BirPaipan_GLBirthday)
                 Assert.True(Global_BirPaipan_IFshuruJingdu)
                 ' The first chart was cast by typed longitude, so going back restores both the
                 ' flag and the value 100.
                 Assert.Equal(100, Global_BirPaipan_Jingdu)
                 SubMain.Main_Window.Button_History.PerformClick()
                 ' Label9 is the label the menu numbers 1, the most recent cast.
                 Dim newest As Control = SubMain.Form_HistoryMenu.Panel_HistoryMenu.Controls("Label9")
                 Assert.StartsWith("1：乙 女 1995年6月6日", newest.Text)
                 GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(newest, {EventArgs.Empty})
                 Assert.Equal("乙", Global_BirPaipan_Name)
                 SubMain.Form_HistoryMenu.Hide()
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub

    ''' <summary>
    ''' Solar terms before 1860: 立春 1850 falls near 10:43 Beijing time, and a date in 1800 needs
    ''' 大雪 of 1799.
    ''' </summary>
    <Fact>
    Public Sub SolarTerms_SetThePillarsBefore1860()
        OnUI(Sub()
                 ' 11:10 lies after that year's 立春 near 10:43, so the year pillar is already 庚戌.
                 Assert.Equal("庚戌", SizhuGanzhi(#2/4/1850 11:10:00 AM#).Substring(0, 2))
                 Assert.Equal("庚申戊寅己丑己巳", SizhuGanzhi(#3/1/1800 10:00:00 AM#))
             End Sub)
    End Sub

    <Fact>
    Public Sub LunarLeapMonth_ConvertsBothWays()
        Assert.Equal(#4/23/2020#, date_NLtoGL(2020, 4, 1))
        ' The optional flag picks the leap month, which starts one month after the plain fourth
        ' month.
        Assert.Equal(#5/23/2020#, date_NLtoGL(2020, 4, 1, True))
        ' The fifth month begins once the leap month's 29 days have passed from its first day.
        Assert.Equal(#6/21/2020#, date_NLtoGL(2020, 5, 1))
        Assert.Equal(30, NLErYue_days(2020, 4))
        ' For 2020 the plain fourth month has 30 days and the leap one 29.
        Assert.Equal(29, NLErYue_days(2020, 4, True))
        Assert.Equal("农历庚子(鼠)年闰四月初一", date_GLtoNL(#5/23/2020#))
        Assert.Equal("农历庚子(鼠)年五月初一", date_GLtoNL(#6/21/2020#))
        OnUI(Sub()
                 '农历闰月生日排盘得出公历
                 SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("丙", "男", Now, 2023, 2, 10, 14, 30, Shenzhen(), False, False, False, True)
                 SubMain.PersonInfo_Frm.Show()
                 SubMain.PersonInfo_Frm.Button_Confirm.PerformClick()
                 Assert.Equal(#3/31/2023 2:30:00 PM#, Global_BirPaipan_GLBirthday)
                 Assert.Contains("闰二月初十", Global_BirPaipan_NLBir_String)
                 '春节前的公历日期属上一农历年
                 SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("Quickly输入Au12bbCD_Birthday", "", #2/11/2021 10:00:00 AM#, 0, 0, 0, 0, 0, Shenzhen(), False, False, True, False)
                 Assert.Equal({"2020", "12", "30"}, {SubMain.PersonInfo_Frm.ComboBox_NLYear.Text, SubMain.PersonInfo_Frm.ComboBox_NLMonth.Text, SubMain.PersonInfo_Frm.ComboBox_NLDay.Text})
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub

    <Fact>
    Public Sub DayunXiaoyun_ForwardForYangMaleAndYinFemale()
        ' A yang male runs forward from the month pillar; 阴女 runs the same way, while 阴男 and 阳女
        ' run backward.
        Assert.Equal({"丁卯", "戊辰", "己巳", "庚午", "辛未", "壬申", "癸酉", "甲戌", "乙亥", "丙子"}, Calculate_Dayun("丙", "寅", "阳男"))
        Assert.Equal("丁卯", Calculate_Dayun("丙", "寅", "阴女")(0))
        Assert.Equal("乙丑", Calculate_Dayun("丙", "寅", "阴男")(0))
        Assert.Equal("乙丑", Calculate_Dayun("丙", "寅", "阳女")(0))
        ' Forward from 癸亥 wraps the sixty-pair cycle back to 甲子.
        Assert.Equal("甲子", Calculate_Dayun("癸", "亥", "阳男")(0))
        Dim xiaoyun() As String = Ganzhi_Xiaoyun("甲子", "阴男")
        Assert.Equal(100, xiaoyun.Length)
        ' 阴男 steps backward from the hour pillar, so index 0 is 癸亥. Index 99 is 100 steps back,
        ' which is 100 mod 60 = 40 behind 甲子: position 20, 甲申.
        Assert.Equal("癸亥", xiaoyun(0))
        Assert.Equal("甲申", xiaoyun(99))
        ' 阴女 runs forward: 100 mod 60 = 40 steps ahead of 甲子 gives 甲辰.
        Assert.Equal("甲辰", Ganzhi_Xiaoyun("甲子", "阴女")(99))
        OnUI(Sub()
                 '庚年女命：逆排
                 Cast("丁", "女", #5/15/1990 8:30:00 AM#, Shenzhen(), False, False)
                 ' A 庚 year is yang, so a female runs backward from the month 辛巳 to 庚辰. 小运
                 ' likewise steps back from the hour 庚辰 to 己卯.
                 Assert.Equal("庚辰", Global_BirPaipan_DayunGZ(0))
                 Assert.Equal("己卯", Global_BirPaipan_XiaoyunGZ(0))
                 '设置为珞琭子法：男以丙寅顺行，女以壬申逆行
                 Setting_Xiaoyun = 1
                 Cast("丁", "男", #5/17/1990 8:30:00 AM#, Shenzhen(), False, False)
                 Dim nan() As String = Global_BirPaipan_XiaoyunGZ.Take(3).ToArray()
                 Cast("丁", "女", #5/17/1990 8:30:00 AM#, Shenzhen(), False, False)
                 ' Method 2 is restored before the assertions, so a failing assertion cannot leave
                 ' the 珞琭子 method set for later tests.
                 Setting_Xiaoyun = 2
                 Assert.Equal({"丙寅", "丁卯", "戊辰"}, nan)
                 Assert.Equal({"壬申", "辛未", "庚午"}, Global_BirPaipan_XiaoyunGZ.Take(3))
                 '小寒与立春之间出生，逐年立春从上一年的立春排起
                 Cast("丁", "女", #1/20/1990 8:30:00 AM#, Shenzhen(), False, False)
                 Assert.Equal(1989, Gloabal_BirPaipan_EveryYearLichunTime(0).Year)
                 SubMain.PersonInfo_Frm.Hide()
             End Sub)
    End Sub
End Class
End Namespace
