' Holds the program's options as public module fields and keeps them in a per-user config file as
' appSettings string pairs. ReadSettingForAPPstart must run first, because it opens the file into
' configFile, which ReadSetting, AddUpdateAppSettings and RemoveSetting all use. It loads each
' field from its key. On any failure it shows a message and calls Reset_Setting, which writes the
' defaults back through AddUpdateAppSettings and saves the file once per key. Values are stored as
' text and are turned back into Boolean, Integer or Double by implicit conversion on assignment.
' Combox_Canwrite applies one flag to date combo boxes on two forms.
Imports System.Configuration
Imports telneria.SubMain

Namespace telneria
Module Module_Setting

#Region "系统选项配置部分程序"

    ''' <summary>
    ''' This stays Nothing until ReadSettingForAPPstart opens it, so the read, write and remove
    ''' routines below would throw if called before then.
    ''' </summary>
    Dim configFile As Configuration
    Public Setting_ZeriYesNo As Boolean = False                    '是否划分“后零前一”时辰
    Public Setting_PaipanFromSave As Boolean = False              '从数据库提取排盘信息
    Public Setting_GCcollect As Boolean = True                     '是否执行垃圾收集操作
    Public Setting_ShowRYSLFY As Boolean = True                    '默认是否显示人员司令部分，初始为显示
    Public Setting_SelDATE As Boolean = True                       '使用DateTimePiker选择日期
    Public Setting_SaveWindowLayout As Boolean = True              '保存窗口布局
    Public Setting_Province As String = "广东省"                   '命盘人地理信息:省
    Public Setting_City As String = "深圳市"                       '命盘人地理信息:市
    Public Setting_Country As String = "南山区"                    '命盘人地理信息:县(区)
    Public Setting_Sex As String = "男"                            '命盘人性别
    Public Setting_TrueTime As Boolean = True                   '是否按真太阳时排盘
    ''' <summary>
    ''' It is saved with Double.ToString and read back by implicit conversion, and both follow the
    ''' current culture; under a culture with a dot separator, 113.92 round-trips as the text
    ''' "113.92".
    ''' </summary>
    Public Setting_CountryLongitude As Double = 113.92                         '命盘人所在地经度
    Public Setting_Xiaoyun As Integer = 2                          '起运方法
    '人员分页显示的三种方式，0-对象变量，1-控件数组，2-ListView
    Public Setting_RenYuanfenyeMode As Integer = 1
    Public Setting_ShowRenyuanSilingfenye As Boolean = True        '默认是否显示人员司令部分，初始为显示
    Public Setting_ShowGejuDetail As Boolean = True              '格局旁批显示方式,TRUE-详细显示，FALSE-省略显示
    Public Setting_DpiScaleRate As Integer = 100                   '当前系统的字体放大比率:100-小字体,125-中字体,150-大字体
    Public Setting_comboboxCanWrite As Boolean = True            '年月下拉列表框能否书写
    Public Setting_GejuPanCanRefresh As Boolean = True            '格局盘是否随时刷新格局盘信息

    Sub ReadSettingForAPPstart()
        ' The file sits under the current user's application data folder and is opened by its own
        ' name, so the Xfbz.exe copy beside it need not exist. A missing file opens empty, and the
        ' reset below then writes it anew.
        Dim configMap As New ExeConfigurationFileMap With {.ExeConfigFilename = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Xfbz.exe.config"}
        configFile = ConfigurationManager.OpenMappedExeConfiguration(configMap, ConfigurationUserLevel.None)
        Try
            ' Each string converts on assignment, for example "False" to False or "2" to 2. A key
            ' with no element, or text that does not convert, raises an exception that the handler
            ' below catches.
            Setting_ZeriYesNo = ReadSetting("Setting_ZeriYesNo")
            Setting_GCcollect = ReadSetting("Setting_GCcollect")
            Setting_PaipanFromSave = ReadSetting("Setting_PaipanFromSave")
            ' .ToString is called on the String result, so a Nothing from ReadSetting throws here
            ' and also reaches the handler.
            Setting_Province = ReadSetting("Setting_Province").ToString
            Setting_City = ReadSetting("Setting_City").ToString
            Setting_Country = ReadSetting("Setting_Country").ToString
            Setting_Sex = ReadSetting("Setting_Sex").ToString
            Setting_TrueTime = ReadSetting("Setting_TrueTime")
            Setting_Xiaoyun = ReadSetting("Setting_Xiaoyun")
            Setting_RenYuanfenyeMode = ReadSetting("Setting_RenYuanfenyeMode")
            Setting_ShowRenyuanSilingfenye = ReadSetting("Setting_ShowRenyuanSilingfenye")
            Setting_ShowGejuDetail = ReadSetting("Setting_ShowGejuDetail")
            Setting_DpiScaleRate = ReadSetting("Setting_DpiScaleRate")
            Setting_comboboxCanWrite = ReadSetting("Setting_comboboxCanWrite")
            Setting_GejuPanCanRefresh = ReadSetting("Setting_GejuPanCanRefresh")
            Setting_CountryLongitude = ReadSetting("Setting_CountryLongitude")

        Catch ex As Exception
            ' Any exception ends up here, even after some fields were already loaded;
            ' Reset_Setting then overwrites all of them with defaults and rewrites the file.
            MessageBox.Show("读取程序配置信息失败，将要重构配置文件。重构完成后，各项配置数据均恢复默认值。")
            Reset_Setting()
        End Try
    End Sub

    ''' <summary>
    ''' Restores each setting read at start-up to its default, both in the field and in the file;
    ''' because every AddUpdateAppSettings call saves, one reset saves the file 17 times.
    ''' </summary>
    Sub Reset_Setting()

        Setting_ZeriYesNo = False
        AddUpdateAppSettings("Setting_ZeriYesNo", Setting_ZeriYesNo.ToString)

        Setting_ZeriYesNo = False
        AddUpdateAppSettings("Setting_ZeriYesNo", Setting_ZeriYesNo.ToString)

        ' A reset turns garbage collection off even though the field's initializer turns it on;
        ' Setting_ShowGejuDetail and Setting_GejuPanCanRefresh below behave the same way, so after
        ' a reset these three read False.
        Setting_GCcollect = False
        AddUpdateAppSettings("Setting_GCcollect", Setting_GCcollect.ToString)

        Setting_PaipanFromSave = False
        AddUpdateAppSettings("Setting_PaipanFromSave", Setting_PaipanFromSave.ToString)

        Setting_Province = "广东省"
        AddUpdateAppSettings("Setting_Province", Setting_Province)

        Setting_City = "深圳市"
        AddUpdateAppSettings("Setting_City", Setting_City)

        Setting_Country = "南山区"
        AddUpdateAppSettings("Setting_Country", Setting_Country)

        Setting_Sex = "男"
        AddUpdateAppSettings("Setting_Sex", Setting_Sex)

        Setting_TrueTime = True
        AddUpdateAppSettings("Setting_TrueTime", Setting_TrueTime.ToString)

        Setting_Xiaoyun = 2
        AddUpdateAppSettings("Setting_Xiaoyun", Setting_Xiaoyun.ToString)

        Setting_RenYuanfenyeMode = 1
        AddUpdateAppSettings("Setting_RenYuanfenyeMode", Setting_RenYuanfenyeMode.ToString)

        Setting_ShowRenyuanSilingfenye = True
        AddUpdateAppSettings("Setting_ShowRenyuanSilingfenye", Setting_ShowRenyuanSilingfenye.ToString)

        Setting_ShowGejuDetail = False
        AddUpdateAppSettings("Setting_ShowGejuDetail", Setting_ShowGejuDetail.ToString)

        Setting_DpiScaleRate = 100
        AddUpdateAppSettings("Setting_DpiScaleRate", Setting_DpiScaleRate.ToString)

        Setting_comboboxCanWrite = True
        AddUpdateAppSettings("Setting_comboboxCanWrite", Setting_comboboxCanWrite.ToString)

        Setting_GejuPanCanRefresh = False
        AddUpdateAppSettings("Setting_GejuPanCanRefresh", Setting_GejuPanCanRefresh.ToString)

        Setting_CountryLongitude = 113.92
        AddUpdateAppSettings("Setting_CountryLongitude", Setting_CountryLongitude.ToString)
    End Sub

    Sub AppSettings_Operate()

    End Sub

#End Region

#Region "程序有关设置信息的增删改查"

    ''' <summary>
    ''' Returns the stored text for key. If the element exists but has no value, this runs a full
    ''' Reset_Setting and still returns Nothing. If the element is missing, Settings(key) is
    ''' Nothing, so .Value throws a NullReferenceException; the ConfigurationErrorsException handler
    ''' does not catch it, and it goes to the caller.
    ''' </summary>
    Public Function ReadSetting(ByVal key As String) As String
        Dim result As String
        Try
            result = configFile.AppSettings.Settings(key).Value
            If IsNothing(result) Then
                Reset_Setting()
            End If
            Return result
        Catch ex As ConfigurationErrorsException
            ' A configuration error yields Nothing instead of an exception.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds the key when it is absent or overwrites its value, then saves only the modified
    ''' sections and refreshes the appSettings section in ConfigurationManager.
    ''' </summary>
    Public Sub AddUpdateAppSettings(ByVal key As String, ByVal value As String)
        Dim settings As KeyValueConfigurationCollection
        ' A ConfigurationErrorsException, such as a failed save, is ignored, so the caller's field
        ' can hold a value that the file does not.
        Try
            settings = configFile.AppSettings.Settings
            If IsNothing(settings(key)) Then
                settings.Add(key, value)
            Else
                settings(key).Value = value
            End If
            configFile.Save(ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection(configFile.AppSettings.SectionInformation.Name)
        Catch ex As ConfigurationErrorsException
        End Try
    End Sub

    ''' <summary>
    ''' Removes the key and saves. When the key is absent it shows a message, then still saves and
    ''' refreshes.
    ''' </summary>
    Public Sub RemoveSetting(ByVal key As String)
        Dim settings As KeyValueConfigurationCollection
        Try
            settings = configFile.AppSettings.Settings
            If IsNothing(settings(key)) Then
                MessageBox.Show("没有发现要删除的设置" & key)
            Else
                settings.Remove(key)
            End If
            configFile.Save(ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection(configFile.AppSettings.SectionInformation.Name)
        Catch ex As ConfigurationErrorsException
            MessageBox.Show("删除设置" & key & "失败")
        End Try
    End Sub

    ''' <summary>
    ''' DropDown lets the user type into these boxes, while DropDownList limits them to items in
    ''' their lists. The ten boxes on PersonInfo_Frm and the four on Plate_Main_Frm follow
    ''' Setting_comboboxCanWrite only when this runs, so call it again after changing the flag.
    ''' </summary>
    Sub Combox_Canwrite()
        If Setting_comboboxCanWrite Then
            PersonInfo_Frm.ComboBox_GLYear.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_GLMonth.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_GLDay.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_GLHour.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_GLMinute.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_NLYear.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_NLMonth.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_NLDay.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_NLHour.DropDownStyle = ComboBoxStyle.DropDown
            PersonInfo_Frm.ComboBox_NLMinute.DropDownStyle = ComboBoxStyle.DropDown
            Plate_Main_Frm.ComboBox_Liunian.DropDownStyle = ComboBoxStyle.DropDown
            Plate_Main_Frm.ComboBox_Liuyue.DropDownStyle = ComboBoxStyle.DropDown
            Plate_Main_Frm.ComboBox_Liuri.DropDownStyle = ComboBoxStyle.DropDown
            Plate_Main_Frm.ComboBox_Liushi.DropDownStyle = ComboBoxStyle.DropDown
        Else
            PersonInfo_Frm.ComboBox_GLYear.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_GLMonth.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_GLDay.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_GLHour.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_GLMinute.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_NLYear.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_NLMonth.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_NLDay.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_NLHour.DropDownStyle = ComboBoxStyle.DropDownList
            PersonInfo_Frm.ComboBox_NLMinute.DropDownStyle = ComboBoxStyle.DropDownList
            Plate_Main_Frm.ComboBox_Liunian.DropDownStyle = ComboBoxStyle.DropDownList
            Plate_Main_Frm.ComboBox_Liuyue.DropDownStyle = ComboBoxStyle.DropDownList
            Plate_Main_Frm.ComboBox_Liuri.DropDownStyle = ComboBoxStyle.DropDownList
            Plate_Main_Frm.ComboBox_Liushi.DropDownStyle = ComboBoxStyle.DropDownList
        End If
    End Sub

#End Region

End Module

End Namespace
