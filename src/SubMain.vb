' Starts the application. A splash window reports progress while data files are prepared, settings
' are read, the DPI scale is worked out and every shared form is created. The module's public
' fields hold the single instance of each form, and other code reaches them through SubMain. Most
' secondary forms are owned by Main_Window; each is shown once at zero opacity and then hidden, so
' its load code runs before first use. An initial chart and an update check run before the splash
' is disposed and Main_Window's message loop starts.
Imports System.Data.OleDb
Imports System.Net
Imports System.Text
Imports System.IO
Namespace telneria
Module SubMain
    ''' <summary>
    ''' Compared as an exact string with the text the update server returns in GetUpdate.
    ''' </summary>
    Public Global_Version As String = "3.0.1"
    ''' <summary>
    ''' Holds the server's version text; GetUpdate sets it equal to Global_Version on any failure,
    ''' and Update_Form shows it in its title.
    ''' </summary>
    Public Global_newVersion As String

    ''' <summary>
    ''' The Unicode left and right curly double quotation marks.
    ''' </summary>
    Public vbLQ As Char = ChrW(&H201C)
    Public vbRQ As Char = ChrW(&H201D)

    Public ComputerDPI As Integer                     ' 用于存取DPI的值

    Public DpiScale As Double = 1.0  'Dpi缩放比例
    ''' <summary>
    ''' Read once when the module is first used; ScreenWidth drives the narrow-screen scale fallback
    ''' in main.
    ''' </summary>
    Public ScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height     ''读取桌面的高，确定是否启用DPI缩放
    Public ScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width      ''读取桌面的宽


    ''' <summary>
    ''' Each form below is one shared instance, created in main or by New at field initialisation,
    ''' and reused for the whole run.
    ''' </summary>
    Public Main_Window As MainWindow_Form

    Public Form_StarsList As StarsWindow
    Public Form_StarsDetail As StarsDetail
    Public PersonInfo_Frm As Personal_Information_Input_Mainform
    Public Input_PersonlaInformation_form As Input_PersonlaInformation
    Public Save_PersonalData_form As Save_PersonalData
    Public SaveGZ_form As Form_SaveGZ
    Public Plate_Main_Frm As Plate_Main_Form
    Public Form_FlowYears As Plate_FlowYears
    Public ChungzPaipan_inputForm As Form_Paipan_GZ
    Public ChungzPaipan_Input_GZ As Frm_Input_GZ
    Public Form_Birthday_Quickly As Input_Birthday_Quickly
    Public Form_Division_Quickly As Division_Quickly
    Public Frm_Zeri As New Form_Zeri
    Public Frm_ZeriDetail As New Form_ZeriDetail


    Public Form_Geju As Geju
    Public Form_Geju_Detail As Geju_Detail
    Public Form_Panduan As Frm_Panduan
    Public Form_Setting As Frm_Setting
    Public Form_Xiaoyun As Plate_FormXiaoyun
    Public Form_RenyuanSiling As Frm_RenyuanSiling
    Public Form_Renyuansiling_FloatWin As Frm_Renyuansiling_FloatWin
    Public Form_HistoryMenu As Frm_HistoryMenu
    Public Plate_Simple_Frm As Plate_Simple_Form
    Public Form_StartApp As StartApp
    Public Form_Introduce As Introduce_Form
    Public Business_Frm As Business_Form
    Public Frm_GanZhiHechong As New Form_GanZhiHechong


    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()>
    Sub main()
        Global_ifChunGZPaipan = False

        '创建启动界面，显示加载信息
        Form_StartApp = New StartApp
        Form_StartApp.Label_Start.Hide()
        Form_StartApp.Show()
        Form_StartApp.Label_Start.Text = ""
        Form_StartApp.Label_Start.Show()
        Form_StartApp.Label_Start.Text = "正在检测排盘系统运行环境"
        ' The message loop only starts at Application.Run at the end, so DoEvents after each
        ' status change lets the splash repaint.
        Application.DoEvents()
        Call input_AccessDatabase()               '检查系统中是否存在数据库引擎文件，如果不存在，在windows/system32下复制一份
        Application.DoEvents()
        Form_StartApp.Label_Start.Text = "正在复制数据库文件到临时文件夹"
        Application.DoEvents()
        CopyDBfile()                              '将数据库文件复制到用户临时文件夹下
        Form_StartApp.Label_Start.Text = "正在读取程序配置文件"
        Application.DoEvents()
        ' Settings must be read before the DPI scale below, which uses Setting_DpiScaleRate.
        ReadSettingForAPPstart()                  '读取设置文件
        Try
            ' A missing value comes back as Nothing and converts to 0, which the next check turns
            ' into 96.
            ComputerDPI = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop\WindowMetrics", "AppliedDPI", Nothing)
        Catch ex As Exception
            ComputerDPI = 96
        End Try
        If ComputerDPI <= 0 Then ComputerDPI = 96
        ' The scale is system DPI relative to 96, times the user's percentage: an AppliedDPI of
        ' 144 with a rate of 100 gives 1.5.
        DpiScale = (ComputerDPI / 96) * (Setting_DpiScaleRate / 100)
        ' Screens narrower than 1100 pixels ignore DPI and scale by width instead: 1024 pixels at
        ' a rate of 100 gives 1.024 times 0.908, about 0.93.
        If ScreenWidth < 1100 Then DpiScale = (ScreenWidth / 1000) * 0.908 * (Setting_DpiScaleRate / 100)
        Form_StartApp.TopMost = True
        Form_StartApp.Label_Start.Text = "正在创建窗体……"
        Application.DoEvents()

        Plate_Main_Frm = New Plate_Main_Form
        Plate_Simple_Frm = New Plate_Simple_Form
        Form_Introduce = New Introduce_Form
        Business_Frm = New Business_Form
        Main_Window = New MainWindow_Form
        Form_Xiaoyun = New Plate_FormXiaoyun
        PersonInfo_Frm = New Personal_Information_Input_Mainform
        Input_PersonlaInformation_form = New Input_PersonlaInformation
        Save_PersonalData_form = New Save_PersonalData
        Form_Birthday_Quickly = New Input_Birthday_Quickly
        Form_Division_Quickly = New Division_Quickly
        ChungzPaipan_inputForm = New Form_Paipan_GZ
        ChungzPaipan_Input_GZ = New Frm_Input_GZ
        SaveGZ_form = New Form_SaveGZ
        Form_StarsList = New StarsWindow
        Form_StarsDetail = New StarsDetail
        Form_FlowYears = New Plate_FlowYears
        Form_Geju = New Geju
        Form_Geju_Detail = New Geju_Detail
        Form_Setting = New Frm_Setting
        Form_Panduan = New Frm_Panduan
        Form_RenyuanSiling = New Frm_RenyuanSiling
        Form_Renyuansiling_FloatWin = New Frm_Renyuansiling_FloatWin
        Form_HistoryMenu = New Frm_HistoryMenu
        Frm_GanZhiHechong = New Form_GanZhiHechong

        Form_StartApp.Label_Start.Text = "正在初始化窗体……"
        Application.DoEvents()
        ' Owned forms stay above Main_Window and are minimised and closed together with it.
        Form_StarsList.Owner = Main_Window
        Form_StarsDetail.Owner = Main_Window
        PersonInfo_Frm.Owner = Main_Window
        Input_PersonlaInformation_form.Owner = Main_Window
        Save_PersonalData_form.Owner = Main_Window
        SaveGZ_form.Owner = Main_Window
        Form_FlowYears.Owner = Main_Window
        ChungzPaipan_inputForm.Owner = Main_Window
        Form_Birthday_Quickly.Owner = Main_Window
        Form_Division_Quickly.Owner = Main_Window
        Form_Geju.Owner = Main_Window
        Form_Geju_Detail.Owner = Main_Window
        Form_Panduan.Owner = Main_Window
        Form_Setting.Owner = Main_Window
        Form_Xiaoyun.Owner = Main_Window
        Form_RenyuanSiling.Owner = Main_Window
        Form_Renyuansiling_FloatWin.Owner = Main_Window
        Form_HistoryMenu.Owner = Main_Window
        Plate_Main_Frm.Owner = Main_Window
        Plate_Simple_Frm.Owner = Main_Window
        Form_Introduce.Owner = Main_Window
        Business_Frm.Owner = Main_Window

        ' Zero opacity lets the Show calls below create each form and run its Load code without it
        ' appearing. The forms are then hidden and made opaque again.
        Form_FlowYears.Opacity = 0
        Form_Xiaoyun.Opacity = 0
        Form_StarsList.Opacity = 0
        Form_StarsDetail.Opacity = 0
        PersonInfo_Frm.Opacity = 0
        Save_PersonalData_form.Opacity = 0
        ChungzPaipan_inputForm.Opacity = 0
        SaveGZ_form.Opacity = 0
        Form_Birthday_Quickly.Opacity = 0
        Form_Division_Quickly.Opacity = 0
        Form_Geju.Opacity = 0
        Form_Geju_Detail.Opacity = 0
        Form_Panduan.Opacity = 0
        Form_Renyuansiling_FloatWin.Opacity = 0

        Form_StartApp.Label_Start.Text = "正在初始化窗体（流年盘）"
        Application.DoEvents()
        Form_FlowYears.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（小运盘）"
        Application.DoEvents()
        Form_Xiaoyun.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（神煞盘）"
        Application.DoEvents()
        Form_StarsList.Show()
        Form_StarsDetail.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（生日盘）"
        Application.DoEvents()
        PersonInfo_Frm.Show()
        Save_PersonalData_form.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（干支盘）"
        Application.DoEvents()
        ChungzPaipan_inputForm.Show()
        SaveGZ_form.Show()


        Form_StartApp.Label_Start.Text = "正在初始化窗体（快速盘）"
        Application.DoEvents()
        Form_Birthday_Quickly.Show()
        Form_Division_Quickly.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（格局盘）"
        Application.DoEvents()
        Form_Geju.Show()
        Form_Geju_Detail.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（简断盘）"
        Application.DoEvents()
        Form_Panduan.Show()

        Form_StartApp.Label_Start.Text = "正在初始化窗体（人元司令窗口）"
        Application.DoEvents()
        Form_Renyuansiling_FloatWin.Show()
        Application.DoEvents()

        Form_FlowYears.Hide()
        Form_Xiaoyun.Hide()
        Form_StarsList.Hide()
        Form_StarsDetail.Hide()
        PersonInfo_Frm.Hide()
        Save_PersonalData_form.Hide()
        ChungzPaipan_inputForm.Hide()
        SaveGZ_form.Hide()
        Form_Birthday_Quickly.Hide()
        Form_Division_Quickly.Hide()
        Form_Geju.Hide()
        Form_Geju_Detail.Hide()
        Form_Panduan.Hide()
        Form_Renyuansiling_FloatWin.Hide()

        Form_FlowYears.Opacity = 1
        Form_Xiaoyun.Opacity = 1
        Form_StarsList.Opacity = 1
        Form_StarsDetail.Opacity = 1
        PersonInfo_Frm.Opacity = 1
        Save_PersonalData_form.Opacity = 1
        ChungzPaipan_inputForm.Opacity = 1
        SaveGZ_form.Opacity = 1
        Form_Birthday_Quickly.Opacity = 1
        Form_Division_Quickly.Opacity = 1
        Form_Geju.Opacity = 1
        Form_Geju_Detail.Opacity = 1
        Form_Panduan.Opacity = 1
        Form_Renyuansiling_FloatWin.Opacity = 1

        Form_StartApp.Label_Start.Text = "正在初始化窗体（主界面）>>>"
        Application.DoEvents()
        Main_Window.Opacity = 0
        ' Setting_ShowRYSLFY is forced False only while Main_Window is shown invisibly here, and
        ' is restored right after.
        Dim ShowRYSLFYTemp As Boolean = Setting_ShowRYSLFY
        Setting_ShowRYSLFY = False
        Main_Window.Show()
        Setting_ShowRYSLFY = ShowRYSLFYTemp
        Main_Window.Hide()
        Main_Window.Opacity = 1
        Call Combox_Canwrite()                              ' 将输入法设置为英文
        ' The splash text and the initial chart both follow Setting_PaipanFromSave: the last saved
        ' data when True, the current time otherwise.
        If Setting_PaipanFromSave = True Then
            Form_StartApp.Label_Start.Text = "正在使用使用最后一次保存数据，进行初始化排盘……"
        Else
            Form_StartApp.Label_Start.Text = "正在使用使用当前时间，进行初始化排盘……"
        End If

        If Setting_PaipanFromSave = True Then
            Call InputSavedLastestDate()
        Else
            Call InputCurrentTime()
        End If

        ' Runs after the forms exist because it writes to Plate_Main_Frm's update menu item.
        GetUpdate() '检查是否需要更新软件

        Form_StartApp.Label_Start.Text = "正在打开主窗体"
        Application.DoEvents()
        If Setting_ShowRenyuanSilingfenye = True Then Form_Renyuansiling_FloatWin.Show()
        Form_StartApp.Label_Start.Text = "程序已经打开。"

        Application.DoEvents()
        ' The splash is disposed before the message loop starts; Application.Run returns when
        ' Main_Window closes, which ends main.
        Form_StartApp.Dispose()
        GC.Collect()

        Application.Run(Main_Window)

    End Sub

    ''' <summary>
    ''' Copies the bundled database and config file into the user's application data folder, each
    ''' only when the target does not yet exist, so saved user data is not overwritten. Any failure
    ''' shows a message and leaves the method, which skips the later copies.
    ''' </summary>
    Private Sub CopyDBfile()            '将数据库文件复制到用户临时文件夹下
        Dim OriginaiFile As String = System.Windows.Forms.Application.StartupPath & "\Appdata\SaveData.mdb"
        Dim NewPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\"
        Dim NewFile As String = NewPath & "SaveData.mdb"

        If Not (Directory.Exists(NewPath)) Then
            Try
                Directory.CreateDirectory(NewPath)
            Catch ex As Exception
                MessageBox.Show("临时文件夹创建失败，请重新安装程序；或关注微信公众号 示例作者（demo_account）反馈bug ")
                Exit Sub
            End Try
        End If

        If Not (File.Exists(NewFile)) Then
            Try
                File.Copy(OriginaiFile, NewFile, True)
            Catch ex As Exception
                MessageBox.Show("临时文件创建失败，请重新安装程序；或关注微信公众号 示例作者（demo_account）反馈bug ")
                Exit Sub
            End Try
        End If

        Dim OriginaiCofigFile As String = System.Windows.Forms.Application.StartupPath & "\Config\Xfbz.exe.config"
        Dim NewCofigFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Xfbz.exe.config"
        Dim NewExeFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Xfbz.exe"

        If Not (File.Exists(NewCofigFile)) Then
            Try
                File.Copy(OriginaiCofigFile, NewCofigFile, True)
                ' The same config source is copied under both the .config name and the .exe name.
                File.Copy(OriginaiCofigFile, NewExeFile, True)
            Catch ex As Exception
                MessageBox.Show("配置文件创建失败，请重新安装程序；或关注微信公众号 示例作者（demo_account）反馈bug ")
                Exit Sub
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Fetches the latest version text from the UpdateUrl app setting and turns the update menu
    ''' item red when that text differs from Global_Version. Any exception, such as a missing
    ''' setting or a network error, disables the item instead.
    ''' </summary>
    Private Sub GetUpdate()
        Try
            Dim updateUrl As String

            updateUrl = System.Configuration.ConfigurationManager.AppSettings("UpdateUrl")
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(New System.Uri(updateUrl))
            request.Method = "GET"
            Using response As Net.HttpWebResponse = request.GetResponse()
                request.KeepAlive = False
                ' The whole body, decoded with Encoding.Default, becomes the version string.
                ' Because the comparison is exact, any extra character, such as a trailing
                ' newline, counts as a different version.
                Using reader As New StreamReader(response.GetResponseStream, Encoding.Default)
                    Global_newVersion = reader.ReadToEnd
                End Using
            End Using
            If Global_newVersion = Global_Version Then
                Exit Sub
            Else
                Plate_Main_Frm.ToolStripMenuItem_Update.Text = "发现新版本！（点击查看更新）"
                Plate_Main_Frm.ToolStripMenuItem_Update.ForeColor = Color.Red
            End If

        Catch ex As Exception
            ' Making both versions equal stops any later comparison of them from reporting an
            ' update.
            Global_newVersion = Global_Version
            Plate_Main_Frm.ToolStripMenuItem_Update.Text = "软件更新服务器无法连接"
            Plate_Main_Frm.ToolStripMenuItem_Update.Enabled = False
        End Try

    End Sub

End Module
End Namespace
