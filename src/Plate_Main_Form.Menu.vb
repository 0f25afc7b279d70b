' Handles mouse, menu, keyboard and combo-box events for the main chart form, as one part of the
' partial class Plate_Main_Form. Hovering over a void label pops up Label_showRemark with a
' description, and moving over a chart picture hides it again along with the info text boxes,
' which a click in the right region of the chart reopens. Menu items open or toggle secondary
' forms, keep the birthday-input and stem-branch input forms from being open together, and
' recreate forms that have been disposed. Choosing a luck period, or leaving one of the flowing
' year, month, day or hour combos, repaints the chart. While that runs, the combos'
' SelectedIndexChanged handlers are detached and then reattached, so text set during the repaint
' does not start nested updates; Global_ifChunGZPaipan chooses between birthday data
' (Global_BirPaipan_*) and stem-branch data (Global_ChunGZ_*).
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits Form


    Private Sub Label_Huankong_MouseMove(sender As Object, e As EventArgs) Handles Label_HuankongMonth.MouseMove, Label_HuankongYear.MouseMove,
            Label_HuankongLiunian.MouseMove, Label_HuankongYun.MouseMove, Label_HuankongTime.MouseMove, Label_HuankongDay.MouseMove
        ' One handler serves all six void labels; the sender's control name picks which DescribeXK
        ' text to show.
        Dim label_target As Label = CType(sender, Label)
        Dim XKlabelstr As String = label_target.Name
        Dim show_text As String = ""
        If XKlabelstr = "Label_HuankongYear" Then show_text = DescribeXK1
        If XKlabelstr = "Label_HuankongMonth" Then show_text = DescribeXK2
        If XKlabelstr = "Label_HuankongDay" Then show_text = DescribeXK3
        If XKlabelstr = "Label_HuankongTime" Then show_text = DescribeXK4
        If XKlabelstr = "Label_HuankongYun" Then show_text = DescribeXK5
        If XKlabelstr = "Label_HuankongLiunian" Then show_text = DescribeXK6
        ' If no name matched, or the chosen description is empty, the remark label stays as it was
        ' and is not shown.
        If show_text <> "" Then
            ' Places the popup against the right edge of the hovered label, aligned with its top.
            Label_showRemark.Left = label_target.Left + label_target.Width
            Label_showRemark.Top = label_target.Top
            ' The header line tells the user that moving the mouse closes the popup;
            ' PictureBox_Main_MouseMove carries that out by hiding Label_showRemark.
            Label_showRemark.Text = vbNewLine & "<鼠标移动关闭>" & vbNewLine & vbNewLine & show_text
            Label_showRemark.Visible = True
            Label_showRemark.BringToFront() '前置，否则2017.9.12会被遮挡
        End If
    End Sub

    Private Sub Panel_Flow_MouseMove(sender As Object, e As EventArgs) Handles Panel_Flow.MouseMove
        ' Only updates the status bar on the main window.
        Main_Window.Label_Status.Text = "流年月日时盘：干支采用公历日期（非真太阳时）"
    End Sub

    Dim lastMousePosition As Point
    Private Sub PictureBox_Main_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_SelectedDayun.MouseMove,
            PictureBox_SelectedLiunian.MouseMove, PictureBox_Main.MouseMove
        '鼠标未移动（Mono在单击后同一位置发出的移动）时不隐藏刚显示的文本框
        If MousePosition = lastMousePosition Then Exit Sub
        ' The position is stored so the next move event can tell whether the mouse actually moved.
        lastMousePosition = MousePosition
        Main_Window.Label_Status.Text = "专业盘界面：可通过右上侧按钮打开命宫胎元盘和流月日时盘"
        ' Resets both info boxes to the stored TextInfo and TextWXXQ text, which discards anything
        ' typed into them while they were open.
        TextBox_Info.Text = TextInfo
        TextBox_Info.Hide()
        TextBox_wangshuai.Hide()
        TextBox_wangshuai.Text = TextWXXQ
        Label_showRemark.Visible = False
    End Sub

    Private Sub PictureBox_Main_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox_Main.MouseClick
        ' GDI_data is called before the hit test below, which reads Frame_Col and Frame_Row.
        Call GDI_data()
        ' A click between Frame_Col(19) and Frame_Col(13) opens the info box for rows 2 to 7 or
        ' the strength box for rows 7 to 11; a click elsewhere only returns focus to the form. The
        ' comparisons are strict, so a click exactly on row 7 matches neither box.
        If (e.X > Frame_Col(19) And e.X < Frame_Col(13)) And (e.Y > Frame_Row(2) And e.Y < Frame_Row(7)) Then
            TextBox_Info.Show()
            TextBox_Info.Select()
        ElseIf (e.X > Frame_Col(19) And e.X < Frame_Col(13)) And (e.Y > Frame_Row(7) And e.Y < Frame_Row(11)) Then
            TextBox_wangshuai.Show()
            TextBox_wangshuai.Select()
        Else
            Me.Focus()
        End If
    End Sub

    Private Sub Plate_Main_Form_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        ' Centers the panel horizontally, for example form width 1000 and panel width 800 give
        ' Left = 100.
        Panel_Main.Left = (Width - Panel_Main.Width) / 2
    End Sub

    Sub MainPlate_Scale_Manual(ScrollbarInput As Double)
        ' Collapses the floating panels and the Zhangsheng drop table before rescaling; the button
        ' arrow and Global_Zhangsheng_DropTable are reset together so they stay in step.
        Panel_Flow.Hide()
        Panel_taiyuan.Hide()
        Label_InfoShade.Hide()
        PictureBox_ZhangshengVisible.Hide()
        Button_ZhangshengVisible.Text = "▼"
        Global_Zhangsheng_DropTable = False
        Unit_MainPlate = ScrollbarInput
        ' Example: a scrollbar value of 1.5 with DpiScale 1.25 gives UT = 1.875, which then
        ' multiplies PanelW and PanelH.
        UT = Unit_MainPlate * DpiScale
        Form_Resize_Manual()
    End Sub

    Private Sub Form_Resize_Manual()
        ' WM_SETREDRAW 0 stops the window from repainting while controls are moved and resized;
        ' the matching call with 1 at the end turns repainting back on, and the window would stay
        ' frozen without it.
        SendMessage(Handle, WM_SETREDRAW, 0, "")
        setControls(UT, UT, Panel_Main)
        Panel_Main.Width = PanelW * UT
        Panel_Main.Height = PanelH * UT
        Call DrawPicture_MainPlate()
        ' The panel is centered only when it is narrower than the form; otherwise it is pinned to
        ' the left edge.
        If Panel_Main.Width < Width Then Panel_Main.Left = Width / 2 - Panel_Main.Width / 2 Else Panel_Main.Left = 0
        SendMessage(Handle, WM_SETREDRAW, 1, "")
    End Sub

    Private Sub ToolStripMenuItem_Birthday_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Birthday.Click
        ' Centers the birthday form horizontally on the main form; its vertical position is taken
        ' from the main form's height alone.
        PersonInfo_Frm.Top = (Plate_Main_Frm.Height - PersonInfo_Frm.Height) / 2
        PersonInfo_Frm.Left = Plate_Main_Frm.Left + (Plate_Main_Frm.Width - PersonInfo_Frm.Width) / 2
        ' The birthday form and the stem-branch input form are kept mutually exclusive; each menu
        ' handler refuses to open one while the other is visible.
        If ChungzPaipan_inputForm.Visible = False Then
            PersonInfo_Frm.Show()
        Else
            MessageBox.Show("请先关闭干支排盘窗口。")
        End If
    End Sub

    Private Sub ToolStripMenuItem_GanZhi_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_GanZhi.Click
        If PersonInfo_Frm.Visible = False Then
            ' A closed form is disposed and cannot be shown again, so a new instance is created
            ' first.
            If ChungzPaipan_inputForm.IsDisposed = True Then ChungzPaipan_inputForm = New Form_Paipan_GZ
            ChungzPaipan_inputForm.Show()
        Else
            MessageBox.Show("请先关闭生日排盘窗口。")
        End If
    End Sub

    Private Sub ToolStripMenuItem_Stars_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Stars.Click
        Form_StarsList.Show()
    End Sub

    Private Sub ToolStripMenuItem_FlowYear_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_FlowYear.Click
        If Not Global_ifChunGZPaipan Then
            Form_FlowYears.Show()
        Else
            MessageBox.Show("纯干支排盘状态下无法排出流年盘。")
        End If
    End Sub

    Private Sub ToolStripMenuItem_Save_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Save.Click
        If ChungzPaipan_inputForm.Visible = False Then
            ' Saving also brings up the birthday form, then copies the current birthday chart
            ' globals into the save dialog's labels before showing it.
            PersonInfo_Frm.Show()
            Save_PersonalData_form.Label_Name.Text = Global_BirPaipan_Name
            Save_PersonalData_form.Label_Sex.Text = Global_BirPaipan_Sex
            Save_PersonalData_form.Label_Division.Text = Global_Province_BirPaipan & Global_City_BirPaipan & Global_Country_BirPaipan
            ' Format gives, for example, "2001/03/05 7:30", with a single-digit hour.
            Save_PersonalData_form.Label_Birthday.Text = Format(Global_BirPaipan_GLBirthday, "yyyy/MM/dd H:mm")
            Save_PersonalData_form.Label_GZ.Text = Global_BirPaipan_AllsizhuGZ
            Save_PersonalData_form.Show()
        Else
            MessageBox.Show("请先关闭干支排盘窗口。")
        End If
    End Sub

    Private Sub ToolStripMenuItem_Birthday_Inputquickly_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Birthday_Inputquickly.Click
        Form_Birthday_Quickly.Show()
    End Sub

    Private Sub ToolStripMenuItem_Geju_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Geju.Click
        Form_Geju.Show()
    End Sub

    Private Sub ToolStripMenuItem_Copyright_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Copyright.Click
        MessageBox.Show("　　本软件的名称和所有权等受《中华人民共和国著作权法》、《中华人民共和国商标法》、《中华人民共和国专利法》及适用之国际公约中有关著作权、商标权、专利权及,或其它财产所有权法律的保护，为权利人 @zalbevik 专属所有。" & vbLf & "　　本软件只能用于个人学习，不得用于商业目的。" & vbLf & "　　使用者如需修改该软件，需取得权利人的同意。" & vbLf & "　　未经权利人书面特别授权，任何人不得抄袭该软件，或变更该软件名称、版权信息等，否则以侵权论，依法追究法律责任。" & vbLf & "　　Copyright@ 2017-2018 zalbevik All Rights Reserved")
    End Sub

    Private Sub ToolStripMenuItem_Setting_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Setting.Click
        Form_Setting.Show()
    End Sub

    Private Sub ToolStripMenuItem_Xiaoyun_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Xiaoyun.Click
        ' Reuses the existing window unless it has been disposed by closing.
        If Form_Xiaoyun.IsDisposed = True Then Form_Xiaoyun = New Plate_FormXiaoyun
        Form_Xiaoyun.Show()
    End Sub

    Private Sub ToolStripMenuItem_Jianduan_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Jianduan.Click
        Form_Panduan.Show()
    End Sub

    Private Sub ToolStripMenuItem_RYSLFY_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_RYSLFY.Click
        ' The menu caption doubles as the toggle state: the "show" caption means the float window
        ' is hidden now.
        If ToolStripMenuItem_RYSLFY.Text = "显示人元司令分野" Then
            If Form_Renyuansiling_FloatWin.IsDisposed = True Then Form_Renyuansiling_FloatWin = New Frm_Renyuansiling_FloatWin
            Form_Renyuansiling_FloatWin.Show()
            Setting_ShowRenyuanSilingfenye = True
            ' The choice is written to the app settings as the text "True" or "False", so it is
            ' kept between runs.
            AddUpdateAppSettings("Setting_ShowRenyuanSilingfenye", Setting_ShowRenyuanSilingfenye.ToString)
            ToolStripMenuItem_RYSLFY.Text = "隐藏人元司令分野"
        Else
            ' The float window is only hidden, not disposed, so the next show can reuse it.
            Form_Renyuansiling_FloatWin.Hide()
            Setting_ShowRenyuanSilingfenye = False
            AddUpdateAppSettings("Setting_ShowRenyuanSilingfenye", Setting_ShowRenyuanSilingfenye.ToString)
            ToolStripMenuItem_RYSLFY.Text = "显示人元司令分野"
        End If
    End Sub

    Private Sub PictureBox_SelectedDayun_Click(sender As Object, e As EventArgs) Handles PictureBox_SelectedDayun.Click
        ' Clicking a selected-period picture moves focus to the combo box that controls that
        ' period.
        ComboBox_Yun.Focus()
    End Sub

    Private Sub PictureBox_SelectedLiunian_Click(sender As Object, e As EventArgs) Handles PictureBox_SelectedLiunian.Click
        ComboBox_Liunian.Focus()
    End Sub

    Private Sub PictureBox_SelectedLiuyue_Click(sender As Object, e As EventArgs) Handles PictureBox_SelectedLiuyue.Click
        ComboBox_Liuyue.Focus()
    End Sub

    Private Sub PictureBox_SelectedLiuri_Click(sender As Object, e As EventArgs) Handles PictureBox_SelectedLiuri.Click
        ComboBox_Liuri.Focus()
    End Sub

    Private Sub PictureBox_SelectedLiushi_Click(sender As Object, e As EventArgs) Handles PictureBox_SelectedLiushi.Click
        ComboBox_Liushi.Focus()
    End Sub

    Private Sub Plate_Main_Form_KeyDown(Sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The hidden buttons respond only when the USERNAME environment variable equals the
        ' literal shown, and then only to Shift+Ctrl+Alt+S (show) or Shift+Ctrl+Alt+H (hide).
        If Environment.GetEnvironmentVariable("USERNAME") = "devuser" Then
            If (e.Shift And e.Control And e.Alt And (e.KeyCode = Keys.S)) Then
                Button_xfdzSave.Show()
                Button_Word.Show()
                Button_Zeri.Show()
            ElseIf (e.Shift And e.Control And e.Alt And (e.KeyCode = Keys.H)) Then
                Button_xfdzSave.Hide()
                Button_Word.Hide()
                Button_Zeri.Hide()
            End If
            If e.Shift And e.Control And e.Alt And (e.KeyCode = Keys.H) Then
                Button_xfdzSave.Hide()
                Button_Word.Hide()
                Button_Zeri.Hide()
            End If
        End If
    End Sub

    Private Sub Button_xfdzSave_Click(sender As Object, e As EventArgs) Handles Button_xfdzSave.Click
        ' A new window is made on every click; it is shown first and then given the main window as
        ' owner.
        Dim xf = New Form_XFsave
        xf.Show()
        xf.Owner = Main_Window
    End Sub

    Private Sub Button_Word_Click(sender As Object, e As EventArgs) Handles Button_Word.Click
        Dim xiangping = New word_Xiangpi()
        xiangping.Show()
        xiangping.Owner = Main_Window
    End Sub

    Private Sub Button_Zeri_Click(sender As Object, e As EventArgs) Handles Button_Zeri.Click
        ' Unlike the two buttons above, this reuses a single instance and recreates it only after
        ' disposal.
        If Frm_Zeri.IsDisposed = True Then Frm_Zeri = New Form_Zeri
        Frm_Zeri.Show()
        Frm_Zeri.Owner = Main_Window
    End Sub

    Private Sub RadioButton_selDY_Click(sender As Object, e As EventArgs) Handles RadioButton_selDY0.Click,
            RadioButton_selDY1.Click, RadioButton_selDY2.Click, RadioButton_selDY3.Click, RadioButton_selDY4.Click,
            RadioButton_selDY5.Click, RadioButton_selDY6.Click, RadioButton_selDY7.Click, RadioButton_selDY8.Click,
            RadioButton_selDY9.Click
        ' The ordinal comes from the control name: "RadioButton_selDY3" loses its prefix to leave
        ' "3", which converts implicitly to 3 and indexes the ten-entry luck-period arrays.
        Dim YunOrdinal As Integer = Replace(CType(sender, RadioButton).Name, "RadioButton_selDY", "")
        If Not Global_ifChunGZPaipan Then
            ' Only the first two characters, the stem and the branch, are copied into the combo;
            ' setting its text then drives the repaint through the combo handlers.
            ComboBox_Yun.Text = Global_BirPaipan_DayunGZ(YunOrdinal).Substring(0, 1) + Global_BirPaipan_DayunGZ(YunOrdinal).Substring(1, 1)
        Else
            ComboBox_Yun.Text = Global_ChunGZ_DayunGZ(YunOrdinal).Substring(0, 1) + Global_ChunGZ_DayunGZ(YunOrdinal).Substring(1, 1)
        End If
    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' Any failure to open the help page, such as having no browser, is swallowed so the
            ' form keeps running.
            Process.Start("https://www.bazi-help.example/software/v3/help/mainplate.html")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Paint_SelectedXiaoyun()
        Yun_paipan_Change("XiaoYun")
    End Sub

    Private Sub Paint_SelectedDayun()
        If Not Global_ifChunGZPaipan Then
            ' In birthday mode all drawing is delegated to Yun_paipan_Change; the rest of this
            ' method serves stem-branch mode.
            Yun_paipan_Change("DaYun")
            Exit Sub
        End If
        ' The combo text is expected to hold at least two characters, stem then branch; shorter
        ' text makes Substring throw.
        Dim DYTG = ComboBox_Yun.Text.Substring(0, 1)
        Dim DYDZ = ComboBox_Yun.Text.Substring(1, 1)
        Paint_Public_Function(DYTG, DYDZ, PictureBox_SelectedDayun, "大运")
        Paint_Hechong()
        ' Finds which of the ten luck periods matches the selected pair and checks its radio
        ' button; if none matches, the radio buttons keep their previous state.
        For i = 0 To 9
            If Global_ChunGZ_DayunGZ(i) = DYTG + DYDZ Then
                For Each cc As Control In Panel_Main.Controls
                    If cc.Name = "RadioButton_selDY" + i.ToString Then
                        CType(cc, RadioButton).Checked = True
                    End If
                Next
                Exit For
            End If
        Next
        If Form_StarsList IsNot Nothing Then
            Call yearGanzhi(ComboBox_Liunian.Text)
            Dim Liunian As Integer = ComboBox_Liunian.Text
            Dim Liuyue As Integer = ComboBox_Liuyue.Text
            Dim Liuri As Integer = ComboBox_Liuri.Text
            Dim Liushi As Integer = ComboBox_Liushi.Text
            ' The date string is built at the last second of the chosen hour, for example 2020, 3,
            ' 5, 14 becomes "2020/3/5  14:59:59", and the first two characters of SizhuGanzhi's
            ' result serve as the flowing year's stem and branch.
            Dim Temp_Liunian_Sizhu As String = SizhuGanzhi(CDate(Liunian & "/" & Liuyue & "/" & Liuri & "  " & Liushi & ":59:59"))
            If Not Global_ifChunGZPaipan Then
                Call Form_StarsList.Stars_Paipan(
                Global_BirPaipan_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1),
                Temp_Liunian_Sizhu.Substring(0, 1), Temp_Liunian_Sizhu.Substring(1, 1))
            Else
                ' Passes the stem-branch chart, the selected period's stem and branch, and the
                ' flowing year's stem and branch to the stars list.
                Call Form_StarsList.Stars_Paipan(
                Global_ChunGZ_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1),
                Temp_Liunian_Sizhu.Substring(0, 1), Temp_Liunian_Sizhu.Substring(1, 1))
                ' The combination table is updated only while its window has not been disposed.
                If Not Frm_GanZhiHechong.IsDisposed Then Frm_GanZhiHechong.SizhuGanzhiHechong(Global_ChunGZ_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1),
                    ComboBox_Yun.Text.Substring(1, 1), Temp_Liunian_Sizhu.Substring(0, 1), Temp_Liunian_Sizhu.Substring(1, 1))
            End If
        End If
        Remark_run()
        Remark_Huankong()
        ' Clears the selected-period label after the repaint.
        Label_selDayun.Text = ""
    End Sub

    Private Sub ComboBox_Yun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Yun.SelectedIndexChanged
        ' This flag stays set until a combo loses focus, where ComboBox_Input_mouseLeave clears
        ' it.
        DXyunSelectChangeStatus = True
        ' A wheel-triggered change consumes the nowMouseWheel flag and goes on to repaint, while a
        ' change made while KeyTypeNumber is set skips all the work below.
        If nowMouseWheel Then
            nowMouseWheel = False
        ElseIf KeyTypeNumber Then
            GoTo jump
        End If
        ' All five selection handlers are detached so text set during the repaint cannot re-enter
        ' this method or ComboBox_GL_SelectedIndexChanged; they are reattached once the repaint is
        ' done.
        RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        Dim str = ComboBox_Yun.Text
        If Not Global_ifChunGZPaipan Then
            ' In birthday mode, text containing "小" selects the minor-luck drawing; anything else
            ' is treated as a major luck period.
            If InStr(str, "小") > 0 Then
                Paint_SelectedXiaoyun()
            Else
                Paint_SelectedDayun()
            End If
        Else
            Paint_SelectedDayun()
        End If
        AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
jump:
    End Sub

    Private Sub ComboBox_Input_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox_Liunian.KeyPress,
            ComboBox_Liushi.KeyPress, ComboBox_Liuri.KeyPress, ComboBox_Liuyue.KeyPress
        '流年月日时控件键盘按下事件
        RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        ' Rejected keys skip straight to the reattach step, so the handlers are restored on both
        ' paths.
        If Char.IsDigit(e.KeyChar) Or (e.KeyChar = ChrW(Keys.Back)) Then '只能输入数字和backspace键  
            e.Handled = False
        Else
            e.Handled = True
            GoTo jump
        End If
        ' The Leave handler reads this flag and skips its recalculation when it is True.
        If e.KeyChar = Chr(Keys.Enter) Then ComboxEenterKeyStaus = True Else ComboxEenterKeyStaus = False
        Dim CBX As ComboBox = CType(sender, ComboBox)
        ' Navigation and Enter characters are excluded from ComboBox_Format_Kepress, which gets
        ' only the other keys.
        If Not (e.KeyChar = Chr(Keys.Left) Or e.KeyChar = Chr(Keys.Up) Or e.KeyChar = Chr(Keys.Right) Or e.KeyChar = Chr(Keys.Down) Or e.KeyChar = Chr(Keys.Enter)) Then
            ComboBox_Format_Kepress(CBX, e)
        End If
jump:
        AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
    End Sub

    Private Sub ComboBox_Input_mouseLeave(sender As Object, e As EventArgs) Handles ComboBox_Liunian.Leave,
            ComboBox_Yun.Leave, ComboBox_Liushi.Leave, ComboBox_Liuri.Leave, ComboBox_Liuyue.Leave
        Dim CBX As ComboBox = CType(sender, ComboBox)
        ' Recalculation on leaving a combo happens only while the Enter flag is False; both flags
        ' at the end are cleared either way.
        If ComboxEenterKeyStaus = False Then
            RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
            Try
            If (CBX.Name = "ComboBox_Liunian") Or (CBX.Name = "ComboBox_Liuyue") Then
                ' The value GLErYue_days returns for the chosen year and month caps the day: if it
                ' returns 29 and the day box holds 31, the day becomes 29 before the month's day
                ' list is rebuilt.
                Dim iError = GLErYue_days(CInt(ComboBox_Liunian.Text), CInt(ComboBox_Liuyue.Text))
                If iError < CInt(ComboBox_Liuri.Text) Then ComboBox_Liuri.Text = iError.ToString
                Detect_GL_Month_days_ForPaipan(CInt(ComboBox_Liunian.Text), CInt(ComboBox_Liuyue.Text))
            End If
            ' Repaints the flowing charts according to which combo was left; the Finally block
            ' reattaches the handlers even if a CInt conversion above throws on non-numeric text.
            Call LiuNYRS_paipan_Change(CBX.Name)
            Finally
            AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
            AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
            End Try
        End If
        ' Clearing both flags here means the next selection change starts from a clean state, with
        ' no pending keyboard typing and no luck-period change in progress.
        KeyTypeNumber = False
        DXyunSelectChangeStatus = False
    End Sub

End Class
End Namespace
