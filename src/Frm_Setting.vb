' Lets the user change the program's stored preferences, keep the birthplace division pickers in
' step with each other, and back up, restore or reset the saved-data database. Each option handler
' follows the same path: it sets the shared global Setting_* variable, writes it through
' AddUpdateAppSettings, and some also act at once on other forms. On load the global values are
' copied into the controls while the click and selection handlers are detached, and then
' reattached. The province, city and county combo boxes cascade in that order, because each lookup
' reads the values chosen by the step before it.
Imports System.ComponentModel
Imports System.Data.OleDb

Namespace telneria
Public Class Frm_Setting

    ''' <summary>
    ''' Only a close started by the user is turned into a hide, so the same form instance and its
    ''' control state are reused on the next open; closes for any other reason, such as the
    ''' application exiting, go ahead normally.
    ''' </summary>
    Private Sub Frm_Setting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        ' Cancelling keeps the form from being disposed.
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub

    ''' <summary>
    ''' The status text is set only while the pointer is over the form's own surface, not over its
    ''' child controls.
    ''' </summary>
    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "程序功能设置窗口。"
    End Sub

    ''' <summary>
    ''' Copies every stored setting into its radio button or text box, then fills the division combo
    ''' boxes. Setting Checked from code does not raise MouseClick, but setting a combo box's Text
    ''' can raise SelectedIndexChanged, so the handlers are detached for the whole method.
    ''' </summary>
    Private Sub Frm_Setting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Detaching first keeps the settings from being written back, or cascading through the
        ' division pickers, while the controls are only being initialised.
        Remove_settingButton_Weituo()
        '初始化设置窗口的radiobutton的状态
        If Setting_ZeriYesNo = False Then '初始化普通排盘，外部调整js后，需要重新打开窗口以显示。
            RadioButton_NoZeri.Checked = True
        Else
            RadioButton_Zeri.Checked = True
        End If

        If Setting_GCcollect = False Then
            RadioButton_BigMemory.Checked = True
        Else
            RadioButton_SmallMemory.Checked = True
        End If

        If Setting_PaipanFromSave = False Then
            RadioButton_CurrentTime.Checked = True
        Else
            RadioButton_LastSave.Checked = True
            Panel_Division.Enabled = False '如果是启动以最后存储八字排盘，则按钮失效。
        End If
        ' Runs after the start-mode branch, so the pickers are filled even when their panel has
        ' just been disabled.
        Fill_Division()

        If Setting_Sex = "男" Then
            Button_selMan.Checked = True
        Else
            Button_selLady.Checked = True
        End If

        If Setting_TrueTime = True Then
            Button_SelTruesolartime.Checked = True
        Else
            Button_SelBeijingtime.Checked = True
        End If

        ' Only codes 1 and 2 are known here; any other stored value leaves both buttons unchecked.
        If Setting_Xiaoyun = 1 Then
            Button_LuoluziXiaoyun.Checked = True
        ElseIf Setting_Xiaoyun = 2 Then
            Button_RizhuXiaoyun.Checked = True
        End If

        If Setting_ShowRenyuanSilingfenye = True Then
            RadioButton_ShowRYSL.Checked = True
        Else
            RadioButton_HideRYSL.Checked = True
        End If

        ' The scale is only shown here; it is stored from the button or the Enter key.
        TextBox_ScaleRate.Text = Setting_DpiScaleRate.ToString()

        If Setting_comboboxCanWrite = True Then
            RadioButton_ComboxCanwrite.Checked = True
        Else
            RadioButton_comboxDropList.Checked = True
        End If

        If Setting_GejuPanCanRefresh = True Then
            RadioButton_GejuRefresh.Checked = True
        Else
            RadioButton_GejuNotRefresh.Checked = True
        End If
        ' Reattaches the handlers that were detached at the start, so later clicks by the user
        ' persist again.
        Add_settingButton_Weituo()
        GC.Collect()
    End Sub
    '普通（非择日）排盘模式
    Private Sub RadioButton_NoZeri_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_NoZeri.MouseClick
        ' Each option handler below uses the same steps: set the global flag that the rest of the
        ' program reads, store it under the same key name, then show a confirmation.
        Setting_ZeriYesNo = False
        AddUpdateAppSettings("Setting_ZeriYesNo", "False")
        MessageBox.Show("生日输入模式已经更改为 普通（非择日）模式", "设置修改提示")
    End Sub
    '择日排盘模式
    Private Sub RadioButton_Zeri_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_Zeri.MouseClick
        Setting_ZeriYesNo = True
        AddUpdateAppSettings("Setting_ZeriYesNo", "True")
        MessageBox.Show("生日输入模式已经更改为 择日模式", "设置修改提示")
    End Sub

    Private Sub RadioButton_SmallMemory_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_SmallMemory.MouseClick
        Setting_GCcollect = True
        AddUpdateAppSettings("Setting_GCcollect", "True")
        MessageBox.Show("修改为实时整理内存模式，程序运行时占用内存较小，运行速度稍慢", "设置修改提示")
    End Sub

    Private Sub RadioButton_BigMemory_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_BigMemory.MouseClick
        Setting_GCcollect = False
        AddUpdateAppSettings("Setting_GCcollect", "False")
        MessageBox.Show("修改为快速模式，程序运行占用内存较高，但速度较快", "设置修改提示")
    End Sub

    Private Sub RadioButton_CurrentTime_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_CurrentTime.MouseClick
        Setting_PaipanFromSave = False
        AddUpdateAppSettings("Setting_PaipanFromSave", "False")
        ' The division panel is enabled only when startup uses the current time, so Load and this
        ' handler must agree on this rule.
        Panel_Division.Enabled = True '启用修改省、市、郡等区划按钮，以便启动程序后初始用当前时间排盘时进行手工修改。
        MessageBox.Show("程序启动时，用当前时间进行初始排盘。请在本界面修改性别、出生地等初始排盘信息。", "设置修改提示")
    End Sub

    Private Sub RadioButton_LastSave_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_LastSave.MouseClick
        Setting_PaipanFromSave = True
        AddUpdateAppSettings("Setting_PaipanFromSave", "True")
        ' Startup from the last saved chart does not use the division chosen here, so the pickers
        ' are locked.
        Panel_Division.Enabled = False
        MessageBox.Show("程序启动时，以已经存储的最后一个命造排盘（用生日排盘者）。", "设置修改提示")
    End Sub

    Private Sub Button_selMan_MouseClick(sender As Object, e As EventArgs) Handles Button_selMan.MouseClick
        ' The stored text must match the literal that Load compares against, or Load will fall
        ' back to the other button.
        Setting_Sex = "男"
        AddUpdateAppSettings("Setting_Sex", Setting_Sex)
    End Sub

    Private Sub Button_selLady_MouseClick(sender As Object, e As EventArgs) Handles Button_selLady.MouseClick
        Setting_Sex = "女"
        AddUpdateAppSettings("Setting_Sex", Setting_Sex)
    End Sub

    Private Sub Button_SelTruesolartime_MouseClick(sender As Object, e As EventArgs) Handles Button_SelTruesolartime.MouseClick
        Setting_TrueTime = True
        AddUpdateAppSettings("Setting_TrueTime", Setting_TrueTime.ToString)
    End Sub

    Private Sub Button_SelBeijingtime_MouseClick(sender As Object, e As EventArgs) Handles Button_SelBeijingtime.MouseClick
        Setting_TrueTime = False
        AddUpdateAppSettings("Setting_TrueTime", Setting_TrueTime.ToString)
    End Sub

    Private Sub Button_LuoluziXiaoyun_MouseClick(sender As Object, e As EventArgs) Handles Button_LuoluziXiaoyun.MouseClick
        ' The numeric codes 1 and 2 are the values that Load checks when it picks a button.
        Setting_Xiaoyun = 1
        AddUpdateAppSettings("Setting_Xiaoyun", Setting_Xiaoyun.ToString)
        MessageBox.Show("小运排盘已经修改为珞琭子法", "设置修改提示")
    End Sub

    Private Sub Button_RizhuXiaoyun_MouseClick(sender As Object, e As EventArgs) Handles Button_RizhuXiaoyun.MouseClick
        Setting_Xiaoyun = 2
        AddUpdateAppSettings("Setting_Xiaoyun", Setting_Xiaoyun.ToString)
        MessageBox.Show("小运排盘已经修改为醉醒子法", "设置修改提示")
    End Sub

    Private Sub RadioButton_ShowRYSL_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_ShowRYSL.MouseClick
        Setting_ShowRenyuanSilingfenye = True
        AddUpdateAppSettings("Setting_ShowRenyuanSilingfenye", Setting_ShowRenyuanSilingfenye.ToString)
        ' Besides storing the preference, the floating window is shown at once instead of waiting
        ' for the next start.
        Form_Renyuansiling_FloatWin.Show()
        MessageBox.Show("程序打开后显示人元司令（可通过窗口随时关闭）", "设置修改提示")
    End Sub

    Private Sub RadioButton_HideRYSL_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_HideRYSL.MouseClick
        Setting_ShowRenyuanSilingfenye = False
        AddUpdateAppSettings("Setting_ShowRenyuanSilingfenye", Setting_ShowRenyuanSilingfenye.ToString)
        Form_Renyuansiling_FloatWin.Hide()
        MessageBox.Show("程序打开后将不显示人元司令（可通过右键菜单或按键随时打开）", "设置修改提示")
    End Sub
    Private Sub RadioButton_comboxDropList_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_comboxDropList.MouseClick
        Setting_comboboxCanWrite = False
        AddUpdateAppSettings("Setting_comboboxCanWrite", Setting_comboboxCanWrite.ToString)
        ' Called after the flag changes, so the combo box behaviour is applied right away and not
        ' only on the next start.
        Combox_Canwrite()
        MessageBox.Show("年月日时等下拉菜单只能手选", "设置修改提示")
    End Sub
    Private Sub RadioButton_ComboxCanwrite_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_ComboxCanwrite.MouseClick
        Setting_comboboxCanWrite = True
        AddUpdateAppSettings("Setting_comboboxCanWrite", Setting_comboboxCanWrite.ToString)
        Combox_Canwrite()
        MessageBox.Show("年月日时等下拉菜单支持手动输入", "设置修改提示")
    End Sub

    Private Sub RadioButton_GejuRefresh_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_GejuRefresh.MouseClick
        Setting_GejuPanCanRefresh = True
        AddUpdateAppSettings("Setting_GejuPanCanRefresh", Setting_GejuPanCanRefresh.ToString)
        ' Both panels are redrawn at once for either choice, so the change shows without a new
        ' chart.
        Form_Geju.Refresh_GejuPan()
        Form_Panduan.Refresh_RiqiXinxiPanduan()
        MessageBox.Show("格局盘、日期信息提示盘将实时更新", "设置修改提示")
    End Sub

    Private Sub RadioButton_GejuNotRefresh_MouseClick(sender As Object, e As EventArgs) Handles RadioButton_GejuNotRefresh.MouseClick
        Setting_GejuPanCanRefresh = False
        AddUpdateAppSettings("Setting_GejuPanCanRefresh", Setting_GejuPanCanRefresh.ToString)
        Form_Geju.Refresh_GejuPan()
        Form_Panduan.Refresh_RiqiXinxiPanduan()
        MessageBox.Show("格局盘、日期信息提示盘不会实时更新，需要手动排盘", "设置修改提示")
    End Sub

    ''' <summary>
    ''' The same check and store are repeated in the Enter-key path of TextBox_ScaleRate_KeyPress;
    ''' keep the two in step when you edit either one.
    ''' </summary>
    Private Sub Button_DpiScale_Click(sender As Object, e As EventArgs) Handles Button_DpiScale.Click
        ' Val reads the leading digits, so an empty box gives 0 and is rejected; for example "150"
        ' is rejected and "100" is accepted.
        If (Val(TextBox_ScaleRate.Text) > 130 Or Val(TextBox_ScaleRate.Text) < 80) Then
            MessageBox.Show("输入比例范围为80到130", "设置修改提示！")
            Return
        End If
        ' The text is converted implicitly to the type of the global; the message says the new
        ' scale takes effect only after a restart.
        Setting_DpiScaleRate = TextBox_ScaleRate.Text
        AddUpdateAppSettings("Setting_DpiScaleRate", Setting_DpiScaleRate.ToString())
        MessageBox.Show("程序界面缩放比例已经设置为" + CStr(Setting_DpiScaleRate) + "%，重新启动程序时生效。", "设置修改提示！")
    End Sub

    ''' <summary>
    ''' Lets through only digits and backspace (Chr(8)); every other key is suppressed, Enter
    ''' included, but Enter is then used as the signal to commit the value.
    ''' </summary>
    Private Sub TextBox_ScaleRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_ScaleRate.KeyPress
        If (Char.IsDigit(e.KeyChar) Or e.KeyChar = Chr(8)) Then
            e.Handled = False
        Else
            e.Handled = True
        End If

        ' Enter was already marked handled above, so no character is inserted; it only triggers
        ' the range check and store.
        If (CStr(e.KeyChar) = vbCr) Then
            If (Val(TextBox_ScaleRate.Text) > 130 Or Val(TextBox_ScaleRate.Text) < 80) Then
                MessageBox.Show("输入比例范围为80到130", "设置修改提示！")
                Return
            End If
            Setting_DpiScaleRate = TextBox_ScaleRate.Text
            AddUpdateAppSettings("Setting_DpiScaleRate", Setting_DpiScaleRate.ToString())
            MessageBox.Show("程序界面缩放比例已经设置为" + CStr(Setting_DpiScaleRate) + "%，重新启动程序时生效。", "设置修改提示！")
        End If

    End Sub

    ''' <summary>
    ''' Builds the city list for the stored province and the county list for the stored city from
    ''' the two division tables, then shows the stored names. Column 0 of each table is skipped,
    ''' since the loops start at column 1.
    ''' </summary>
    Private Sub Fill_Division()
        Dim i As Integer, m As Integer, n As Integer, j As Integer, k As Integer '临时变量
        '省级下拉
        setting_ComboBox_Provinces.Text = Setting_Province
        ''市级下拉
        n = mdbDataSet_AppRun.Tables("Citys").Columns.Count - 1 '计算Citys表的列数、行数
        ' n and m are the last column index and last row index, not counts.
        m = mdbDataSet_AppRun.Tables("Citys").Rows.Count - 1
        i = 0
        Dim s_tmp(21) As String
        ' In Citys, each column past the first is named after a province, and its cells list that
        ' province's cities down from row 0.
        For j = 1 To n
            If mdbDataSet_AppRun.Tables("Citys").Columns(j).ColumnName = Setting_Province Then
                For k = 0 To m
                    Dim t As String = mdbDataSet_AppRun.Tables("Citys").Rows(k)(j).ToString '记录数据库查询/改写结果，避免出现nullreferenceexception
                    ' A null cell turns into an empty string through ToString, and comparing with
                    ' Nothing treats that as a match, so the first blank cell ends the column.
                    If t = Nothing Then Exit For
                    s_tmp(k) = t
                Next
            End If
        Next
        ' After the scan, k is the index where the copy stopped, which equals the number of cities
        ' copied. For example, cities in rows 0 to 4 and a blank in row 5 give k = 5 and an array
        ' of 5 items. If no column matches, k stays 0 and the list is empty.
        Dim s_tmp1 As String() = New String(k - 1) {}
        For i = 0 To k - 1
            s_tmp1(i) = s_tmp(i)
        Next
        setting_ComboBox_Citys.Items.Clear()
        setting_ComboBox_Citys.Items.AddRange(s_tmp1)
        ' Shows the stored city even if it is not among the loaded items.
        setting_ComboBox_Citys.Text = Setting_City
        ''区县下拉
        n = mdbDataSet_AppRun.Tables("Countrys").Columns.Count - 1
        m = mdbDataSet_AppRun.Tables("Countrys").Rows.Count - 1
        i = 0
        j = 0
        Dim s_tmp2(183) As String
        For j = 1 To n
            ' In Countrys, a column named after the province plus a fixed suffix holds the city
            ' for each row, and the next column holds that row's county; rows for one city need
            ' not be next to each other, so every row is checked.
            If mdbDataSet_AppRun.Tables("Countrys").Columns(j).ColumnName = Setting_Province & "下辖市级单位" Then
                For k = 0 To m
                    Dim c As String = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j).ToString '记录数据库查询/改写结果，避免出现nullreferenceexception
                    If c = Nothing Then Exit For
                    ' i counts the matches, so the county array below is trimmed to exactly i
                    ' items.
                    If c = Setting_City Then
                        s_tmp2(i) = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j + 1).ToString
                        i += 1
                    End If
                Next
            End If
        Next
        Dim s_tmp3 As String() = New String(i - 1) {}
        For ii As Integer = 0 To i - 1
            s_tmp3(ii) = s_tmp2(ii)
        Next
        setting_ComboBox_Countrys.Items.Clear()
        setting_ComboBox_Countrys.Items.AddRange(s_tmp3)
        setting_ComboBox_Countrys.Text = Setting_Country
    End Sub

    ''' <summary>
    ''' Stores the four division values together, so the stored province, city, county and longitude
    ''' always come from the same selection.
    ''' </summary>
    Private Sub Write_DivisionTosetting()
        AddUpdateAppSettings("Setting_Province", Setting_Province)
        AddUpdateAppSettings("Setting_City", Setting_City)
        AddUpdateAppSettings("Setting_Country", Setting_Country)
        AddUpdateAppSettings("Setting_CountryLongitude", Setting_CountryLongitude.ToString)
    End Sub
    ''' <summary>
    ''' Reloads the city list for the province now in the combo box and selects its first city. That
    ''' selection is what Setting_Citys_Selected_Changes reads next.
    ''' </summary>
    Private Sub Setting_Provinces_Selected_Changes()

        Dim i As Integer, m As Integer, n As Integer, j As Integer, k As Integer '临时变量
        ' Any runtime error, including reading s_tmp1(0) when the province has no cities, jumps to
        ' the database message instead of raising an exception.
        On Error GoTo err_
        Setting_Province = setting_ComboBox_Provinces.Text.ToString()
        ''市级下拉
        n = mdbDataSet_AppRun.Tables("Citys").Columns.Count - 1 '计算Citys表的列数、行数
        m = mdbDataSet_AppRun.Tables("Citys").Rows.Count - 1
        i = 0
        Dim s_tmp(21) As String
        For j = 1 To n
            If mdbDataSet_AppRun.Tables("Citys").Columns(j).ColumnName = Setting_Province Then
                For k = 0 To m
                    Dim t As String = mdbDataSet_AppRun.Tables("Citys").Rows(k)(j).ToString '记录数据库查询/改写结果，避免出现nullreferenceexception
                    If t = Nothing Then Exit For
                    s_tmp(k) = t
                Next
            End If
        Next
        Dim s_tmp1 As String() = New String(k - 1) {}
        For i = 0 To k - 1
            s_tmp1(i) = s_tmp(i)
        Next
        setting_ComboBox_Citys.Items.Clear()
        setting_ComboBox_Citys.Items.AddRange(s_tmp1)
        ' Unlike Fill_Division, this picks the first city instead of the stored one, because the
        ' old city may not belong to the new province.
        setting_ComboBox_Citys.Text = s_tmp1(0)
        Exit Sub
err_:   MessageBox.Show("未正确读入数据库数据，请重新启动软件。")
    End Sub

    ''' <summary>
    ''' Stores the city from the combo box, then rebuilds the county list from the rows of the
    ''' current province's column that match it, and selects the first county.
    ''' </summary>
    Private Sub Setting_Citys_Selected_Changes()

        Dim i As Integer, m As Integer, n As Integer, j As Integer, k As Integer '临时变量
        On Error GoTo err_
        Setting_City = setting_ComboBox_Citys.Text.ToString()
        ''区县下拉
        n = mdbDataSet_AppRun.Tables("Countrys").Columns.Count - 1
        m = mdbDataSet_AppRun.Tables("Countrys").Rows.Count - 1
        i = 0
        j = 0
        Dim s_tmp(183) As String
        For j = 1 To n
            If mdbDataSet_AppRun.Tables("Countrys").Columns(j).ColumnName = Setting_Province & "下辖市级单位" Then
                For k = 0 To m
                    Dim c As String = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j).ToString '记录数据库查询/改写结果，避免出现nullreferenceexception
                    If c = Nothing Then Exit For
                    If c = Setting_City Then
                        s_tmp(i) = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j + 1).ToString
                        i += 1
                    End If
                Next
            End If
        Next
        Dim s_tmp1 As String() = New String(i - 1) {}
        For ii As Integer = 0 To i - 1
            s_tmp1(ii) = s_tmp(ii)
        Next
        setting_ComboBox_Countrys.Items.Clear()
        setting_ComboBox_Countrys.Items.AddRange(s_tmp1)
        ' An empty county list makes this index fail, which lands on the error message below.
        setting_ComboBox_Countrys.Text = s_tmp1(0)
        Exit Sub
err_:   MessageBox.Show("未正确读入数据库数据，请重新启动软件。")
    End Sub

    ''' <summary>
    ''' Stores the county from the combo box and looks up its longitude, which sits two columns
    ''' right of the city column.
    ''' </summary>
    Private Sub Setting_Countrys_Selected_Changes()

        Dim i As Integer, m As Integer, n As Integer, j As Integer, k As Integer '临时变量
        Dim check_country As String, check_city As String
        On Error GoTo err_
        '区县下拉
        Setting_Country = setting_ComboBox_Countrys.Text.ToString()
        n = mdbDataSet_AppRun.Tables("Countrys").Columns.Count - 1
        m = mdbDataSet_AppRun.Tables("Countrys").Rows.Count - 1
        ' Exit For leaves only the inner row loop, and no other column has the same name, so the
        ' first matching row wins.
        For j = 1 To n
            If mdbDataSet_AppRun.Tables("Countrys").Columns(j).ColumnName = Setting_Province & "下辖市级单位" Then
                For k = 0 To m
                    check_city = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j).ToString
                    check_country = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j + 1).ToString
                    If (check_city = Setting_City) And (check_country = Setting_Country) Then
                        ' If no row matches, the longitude keeps its earlier value and is then
                        ' stored unchanged.
                        Setting_CountryLongitude = mdbDataSet_AppRun.Tables("Countrys").Rows(k)(j + 2)
                        Exit For
                    End If
                Next
            End If
        Next
        Exit Sub
err_:   MessageBox.Show("未正确读入数据库数据，请重新启动软件。")
    End Sub

    ''' <summary>
    ''' Runs the whole cascade: province, then cities, then counties, then longitude. Each step
    ''' reads the global set by the step before, so this order cannot change.
    ''' </summary>
    Private Sub ComboBox_Provinces_SelectedIndexChanged(sender As Object, e As EventArgs) Handles setting_ComboBox_Provinces.SelectedIndexChanged
        ' Setting the combo boxes' Text during the cascade could raise their SelectedIndexChanged
        ' again; detaching stops these handlers from re-entering one another.
        Setting_Remove_Division_Weituo()
        Setting_Provinces_Selected_Changes()
        Setting_Citys_Selected_Changes()
        Setting_Countrys_Selected_Changes()
        Setting_Add_Division_Weituo()
        ' Stored only after the cascade finishes, so a half-updated division is never written.
        Write_DivisionTosetting()
    End Sub

    Private Sub ComboBox_Citys_SelectedIndexChanged(sender As Object, e As EventArgs) Handles setting_ComboBox_Citys.SelectedIndexChanged
        Setting_Remove_Division_Weituo()
        Setting_Citys_Selected_Changes()
        Setting_Countrys_Selected_Changes()
        Setting_Add_Division_Weituo()
        Write_DivisionTosetting()
    End Sub

    Private Sub ComboBox_Countrys_SelectedIndexChanged(sender As Object, e As EventArgs) Handles setting_ComboBox_Countrys.SelectedIndexChanged
        Setting_Remove_Division_Weituo()
        Setting_Countrys_Selected_Changes()
        Setting_Add_Division_Weituo()
        Write_DivisionTosetting()
    End Sub

    ''' <summary>
    ''' Detaches only the three division handlers; Setting_Add_Division_Weituo must be called with
    ''' them in pairs, or the pickers stop responding or fire twice.
    ''' </summary>
    Private Sub Setting_Remove_Division_Weituo()
        RemoveHandler setting_ComboBox_Provinces.SelectedIndexChanged, AddressOf ComboBox_Provinces_SelectedIndexChanged
        RemoveHandler setting_ComboBox_Citys.SelectedIndexChanged, AddressOf ComboBox_Citys_SelectedIndexChanged
        RemoveHandler setting_ComboBox_Countrys.SelectedIndexChanged, AddressOf ComboBox_Countrys_SelectedIndexChanged
    End Sub
    Private Sub Setting_Add_Division_Weituo()
        AddHandler setting_ComboBox_Provinces.SelectedIndexChanged, AddressOf ComboBox_Provinces_SelectedIndexChanged
        AddHandler setting_ComboBox_Citys.SelectedIndexChanged, AddressOf ComboBox_Citys_SelectedIndexChanged
        AddHandler setting_ComboBox_Countrys.SelectedIndexChanged, AddressOf ComboBox_Countrys_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Must mirror Add_settingButton_Weituo one to one, so each Load leaves exactly one
    ''' subscription of each handler.
    ''' </summary>
    Private Sub Remove_settingButton_Weituo() '首先移除已有的改正委托
        RemoveHandler RadioButton_NoZeri.MouseClick, AddressOf RadioButton_NoZeri_MouseClick
        RemoveHandler RadioButton_Zeri.MouseClick, AddressOf RadioButton_Zeri_MouseClick
        RemoveHandler RadioButton_LastSave.MouseClick, AddressOf RadioButton_LastSave_MouseClick
        RemoveHandler RadioButton_CurrentTime.MouseClick, AddressOf RadioButton_CurrentTime_MouseClick
        RemoveHandler Button_SelBeijingtime.MouseClick, AddressOf Button_SelBeijingtime_MouseClick
        RemoveHandler Button_SelTruesolartime.MouseClick, AddressOf Button_SelTruesolartime_MouseClick
        RemoveHandler Button_selMan.MouseClick, AddressOf Button_selMan_MouseClick
        RemoveHandler Button_selLady.MouseClick, AddressOf Button_selLady_MouseClick
        RemoveHandler setting_ComboBox_Provinces.SelectedIndexChanged, AddressOf ComboBox_Provinces_SelectedIndexChanged
        RemoveHandler setting_ComboBox_Citys.SelectedIndexChanged, AddressOf ComboBox_Citys_SelectedIndexChanged
        RemoveHandler setting_ComboBox_Countrys.SelectedIndexChanged, AddressOf ComboBox_Countrys_SelectedIndexChanged
        RemoveHandler RadioButton_SmallMemory.MouseClick, AddressOf RadioButton_SmallMemory_MouseClick
        RemoveHandler RadioButton_BigMemory.MouseClick, AddressOf RadioButton_BigMemory_MouseClick
        RemoveHandler RadioButton_ShowRYSL.MouseClick, AddressOf RadioButton_ShowRYSL_MouseClick
        RemoveHandler RadioButton_HideRYSL.MouseClick, AddressOf RadioButton_HideRYSL_MouseClick
        RemoveHandler Button_LuoluziXiaoyun.MouseClick, AddressOf Button_LuoluziXiaoyun_MouseClick
        RemoveHandler Button_RizhuXiaoyun.MouseClick, AddressOf Button_RizhuXiaoyun_MouseClick
    End Sub
    ''' <summary>
    ''' The combo-box edit mode, the refresh and the scale controls are not in this list; their
    ''' Handles clauses keep them attached the whole time, including during Load.
    ''' </summary>
    Private Sub Add_settingButton_Weituo() '添加排盘事件委托
        AddHandler RadioButton_NoZeri.MouseClick, AddressOf RadioButton_NoZeri_MouseClick
        AddHandler RadioButton_Zeri.MouseClick, AddressOf RadioButton_Zeri_MouseClick
        AddHandler RadioButton_LastSave.MouseClick, AddressOf RadioButton_LastSave_MouseClick
        AddHandler RadioButton_CurrentTime.MouseClick, AddressOf RadioButton_CurrentTime_MouseClick
        AddHandler Button_SelBeijingtime.MouseClick, AddressOf Button_SelBeijingtime_MouseClick
        AddHandler Button_SelTruesolartime.MouseClick, AddressOf Button_SelTruesolartime_MouseClick
        AddHandler Button_selMan.MouseClick, AddressOf Button_selMan_MouseClick
        AddHandler Button_selLady.MouseClick, AddressOf Button_selLady_MouseClick
        AddHandler setting_ComboBox_Provinces.SelectedIndexChanged, AddressOf ComboBox_Provinces_SelectedIndexChanged
        AddHandler setting_ComboBox_Citys.SelectedIndexChanged, AddressOf ComboBox_Citys_SelectedIndexChanged
        AddHandler setting_ComboBox_Countrys.SelectedIndexChanged, AddressOf ComboBox_Countrys_SelectedIndexChanged
        AddHandler RadioButton_SmallMemory.MouseClick, AddressOf RadioButton_SmallMemory_MouseClick
        AddHandler RadioButton_BigMemory.MouseClick, AddressOf RadioButton_BigMemory_MouseClick
        AddHandler RadioButton_ShowRYSL.MouseClick, AddressOf RadioButton_ShowRYSL_MouseClick
        AddHandler RadioButton_HideRYSL.MouseClick, AddressOf RadioButton_HideRYSL_MouseClick
        AddHandler Button_LuoluziXiaoyun.MouseClick, AddressOf Button_LuoluziXiaoyun_MouseClick
        AddHandler Button_RizhuXiaoyun.MouseClick, AddressOf Button_RizhuXiaoyun_MouseClick
    End Sub

    ''' <summary>
    ''' Only opens the dialog; the copy happens in SaveFileDialog_MDB_FileOk when the user confirms
    ''' a path.
    ''' </summary>
    Private Sub Button_Backup_Click(sender As Object, e As EventArgs) Handles Button_Backup.Click
        SaveFileDialog_MDB.Filter = "数据库文件 (*.mdb)|*.mdb" '设置导出文件类型
        SaveFileDialog_MDB.RestoreDirectory = True
        SaveFileDialog_MDB.ShowDialog() '显示文件选择框
    End Sub

    ''' <summary>
    ''' Copies the live database in the user's application-data folder to the chosen path,
    ''' overwriting any file there. On failure the folder path is shown, so the user can copy the
    ''' file by hand.
    ''' </summary>
    Private Sub SaveFileDialog_MDB_FileOk(sender As Object, e As CancelEventArgs) Handles SaveFileDialog_MDB.FileOk
        Dim savepath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\"
        Dim dataPath As String = savepath + "\SaveData.mdb"
        Dim backupPath As String = SaveFileDialog_MDB.FileName
        Try
            System.IO.File.Copy(dataPath, backupPath, True)
        Catch ex As System.Exception
            MessageBox.Show("数据文件备份失败，请直接从文件夹" + savepath + "复制")
            Return
        End Try
        MessageBox.Show("数据文件备份完成！")
    End Sub

    Private Sub Button_Restore_Click(sender As Object, e As EventArgs) Handles Button_Restore.Click
        If MessageBox.Show("此操作会覆盖程序正在使用的数据文件(包括保存的排盘数据，以及自定义人元司令分野数据)，请确保原来数据文件已经备份！" &
                   vbCrLf & vbCrLf & "确实要导入？", "提醒！",
                   MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) _
                   = Windows.Forms.DialogResult.OK Then
            OpenFileDialog_Restore.Filter = "数据库文件 (*.mdb)|*.mdb" '设置导出文件类型
            OpenFileDialog_Restore.RestoreDirectory = True
            OpenFileDialog_Restore.ShowDialog() '显示文件选择框
        End If
    End Sub

    ''' <summary>
    ''' Restores in two stages. First the chosen file is opened as an Access database and read from
    ''' each of the three tables the program needs, so an unreadable or wrongly built file is
    ''' rejected before anything is touched. Then the current file is kept under a timestamped name,
    ''' and only after that is it overwritten.
    ''' </summary>
    Private Sub OpenFileDialog_Restore_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialog_Restore.FileOk
        Dim savepath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\"
        Dim dataPath As String = savepath + "SaveData.mdb"
        Dim backupPath As String = OpenFileDialog_Restore.FileName
        Try '检测数据库文件结构，不合法报错。
            Dim olecnt As OleDbConnection = New OleDbConnection
            Dim olecmd As OleDbCommand = New OleDbCommand
            olecnt.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + backupPath + ";" + "Persist Security Info=False;Jet OLEDB:Database Password=<DB_PASSWORD>"
            olecnt.Open
            olecmd.Connection = olecnt
            olecmd.CommandText = "Select * From BaziSavedata"
            ' Each reader is closed straight away; only whether the query succeeds matters, and
            ' any exception from Open or a query means the file is rejected.
            olecmd.ExecuteReader().Close()
            olecmd.CommandText = "Select * From BaziSaveGZ"
            olecmd.ExecuteReader().Close()
            olecmd.CommandText = "Select * From FenyeMode_DIY"
            olecmd.ExecuteReader().Close()
            olecnt.Close
            olecnt.ConnectionString = Nothing
            olecmd.CommandText = Nothing
            olecmd.Dispose
            olecnt = Nothing
        Catch ex As Exception
            MessageBox.Show("文件结构错误（必须是《西风八字》V3.0以上版本的备份数据，V3.0以下版本的数据文件暂不支持导入）！")
            Exit Sub
        End Try
        Try
            ' The name joins the parts of the current time without zero padding, so month 1 and
            ' day 12 give the same digits as month 11 and day 2; this depends on the time of the
            ' restore.
            Dim name_back As String = savepath + "resetBackup" & Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString & ".mdb"
            System.IO.File.Copy(dataPath, name_back, True)
            ' The live file is replaced only after the safety copy succeeds; if that first copy
            ' throws, the second never runs.
            System.IO.File.Copy(backupPath, dataPath, True)
        Catch ex As System.Exception
            MessageBox.Show("导入数据文件失败！")
            Exit Sub
        End Try
        MessageBox.Show("导入数据文件成功！")
    End Sub

    ''' <summary>
    ''' Replaces the user's database with the template that ships in the program's Appdata folder,
    ''' after keeping a timestamped copy of the current file, named the same way as in the restore.
    ''' </summary>
    Private Sub Button_Reset_Click(sender As Object, e As EventArgs) Handles Button_Reset.Click
        Dim dataPath As String
        If MessageBox.Show("此操作会清空原来保存的所有排盘数据，以及自定义人元司令分野数据，请务必谨慎！" &
                   vbCrLf & vbCrLf & "确实要重置？", "提醒！",
                   MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) _
                   = Windows.Forms.DialogResult.OK Then
            Dim startupPath As String = Application.StartupPath
            startupPath = startupPath + "\Appdata\SaveData.mdb"
            Dim savepath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\"
            dataPath = savepath + "SaveData.mdb"
            Try
                Dim name_back As String = savepath + "resetBackup" & Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString & ".mdb"
                System.IO.File.Copy(dataPath, name_back, True)
                ' Happens only after the backup copy succeeds, so a failed backup leaves the data
                ' unchanged.
                System.IO.File.Copy(startupPath, dataPath, True)
            Catch ex As System.Exception
                MessageBox.Show("重置数据文件失败。")
                Exit Sub
            End Try
            MessageBox.Show("数据文件重置完成。")
        End If
    End Sub

    ''' <summary>
    ''' Opens the help page through the shell, which uses the default browser; any failure, such as
    ''' no browser being registered, is ignored without a message.
    ''' </summary>
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            '如果系统有默认游览器，则用默认浏览器打开；如果没有的话返回Exception.

            System.Diagnostics.Process.Start("https://www.help-site.example/software/xfbz/v3/help/setting.html")
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
