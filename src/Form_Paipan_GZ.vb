' Collects a four-pillar stem-branch chart either from dropdowns or from free text, hands the
' resulting eight-character string with a name and sex to ChunGZ_BirPaipan_All, and opens the save
' or text-input forms. The Button_Save caption doubles as state: "保存排盘！" means no current chart,
' and "保存排盘" is set only after a charting run completes. The select and input modes are exclusive,
' with Sel_GZ and Key_GZ toggling which controls are enabled. The form is hidden rather than
' closed so that SubMain keeps reusing the same instance.
Namespace telneria
Public Class Form_Paipan_GZ

    ''' <summary>
    ''' Only a user close is intercepted. It is cancelled and the form hidden, so the instance stays
    ''' usable for the next Show; other close reasons such as shutdown pass through.
    ''' </summary>
    Private Sub Form_InputGZ_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        If ChungzPaipan_Input_GZ.Visible Then
            ChungzPaipan_Input_GZ.Dispose()
        End If
        SubMain.SaveGZ_form.Hide()
        Me.Hide()
        SubMain.Main_Window.Focus()
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        If ChungzPaipan_Input_GZ.Visible Then
            ChungzPaipan_Input_GZ.Dispose()
        End If
        SubMain.SaveGZ_form.Hide()
        Me.Hide()
        SubMain.Main_Window.Focus()
    End Sub

    Private Sub Form_InputGZ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.RadioButton_Select.Checked = True
        Me.Button_selMan.Checked = True
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        SubMain.Main_Window.Label_Status.Text = "干支排盘输入主界面。"
    End Sub
    Private Sub Form_InputGZ_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Any attempt to minimise or maximise is undone by forcing Normal after the message.
        If Me.WindowState = FormWindowState.Minimized Then
            MessageBox.Show("当前窗口不允许最小化")
            Me.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            MessageBox.Show("当前窗口不允许最大化")
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub Button_Confirm_Click(sender As Object, e As EventArgs) Handles Button_Confirm.Click
        ' Any error in the charting run ends the handler and is reported in a message.
        On Error GoTo L0
        ' An error raised anywhere in the charting run, including inside the helpers, jumps to L0.
        ' The success message then depends on Global_ifChunGZinputError being False after the run.
        ChunGZPaipan_ConfirmKeyDwon()
        If Global_ifChunGZinputError = False Then
            MessageBox.Show("干支排盘已经完成！")
        End If
        Exit Sub
L0:
        MessageBox.Show("排盘出错：" & Err.Description)
    End Sub
    Public Sub ChunGZPaipan_ConfirmKeyDwon()
        Dim AType_ChungZ_Name As String = Me.TextBox_Name.Text
        Dim Atype_ChungZ_Sex As String
        ' The sex value passed on is "男" when the man button is checked and "女" in every other
        ' case.
        If Me.Button_selMan.Checked = True Then
            Atype_ChungZ_Sex = "男"
        Else
            Atype_ChungZ_Sex = "女"
        End If
        Dim Atype_ChungzPaipanGZ As String = ""
        ' Select mode builds the string from the dropdowns; input mode passes the raw textbox
        ' text, not the cleaned preview shown in Label_Keypress.
        If Me.RadioButton_Select.Checked Then
            Atype_ChungzPaipanGZ = Paipan_SelGZ()
        Else
            Atype_ChungzPaipanGZ = Paipan_KeyTypeGZ(Me.TextBox_SizhuInput.Text.ToString)
        End If

        Call ChunGZ_BirPaipan_All(AType_ChungZ_Name, Atype_ChungZ_Sex, Atype_ChungzPaipanGZ)
        ' History is written only when if_History_Paipan is False.
        If if_History_Paipan = False Then
            writeToHistory()
        End If
        ' Clearing the trailing "！" marks that a chart now exists, which unlocks
        ' Button_Save_Click.
        Me.Button_Save.Text = "保存排盘"
    End Sub
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        If Me.Button_Save.Text = "保存排盘！" Then
            MessageBox.Show("请先排盘，然后再保存数据！")
            Exit Sub
        End If
        ' The save form is recreated if it was disposed, then filled from the Global_ChunGZ_
        ' values, so it shows whatever the last charting run left there.
        If SubMain.SaveGZ_form.IsDisposed Then
            SubMain.SaveGZ_form = New Form_SaveGZ
        End If
        SubMain.SaveGZ_form.Label_Name.Text = Global_ChunGZ_Name
        SubMain.SaveGZ_form.Label_Sex.Text = Global_ChunGZ_Sex
        SubMain.SaveGZ_form.Label_Division.Text = ""
        SubMain.SaveGZ_form.Label_GZ.Text = Global_ChunGZ_AllsizhuGZ
        SubMain.SaveGZ_form.Show()
    End Sub

    Private Sub Button_InputPaipan_Click(sender As Object, e As EventArgs) Handles Button_InputPaipan.Click
        If ChungzPaipan_Input_GZ.IsDisposed Then
            ChungzPaipan_Input_GZ = New Frm_Input_GZ
        End If
        ' Owner is assigned after Show, tying the input window to the main window rather than this
        ' form.
        ChungzPaipan_Input_GZ.Show()
        ChungzPaipan_Input_GZ.Owner = SubMain.Main_Window
    End Sub
    Private Function Paipan_SelGZ() As String
        On Error GoTo L0
        ' Only the year and day stems and branches are checked for empty. An empty month or hour
        ' entry makes Substring throw, which lands on L0 and shows the generic error.
        If ComboBox_YearG.Text = "" Then
            MessageBox.Show("年干不能为空！")
            GoTo L1
        End If
        If ComboBox_YearZ.Text = "" Then
            MessageBox.Show("年支不能为空！")
            GoTo L1
        End If
        If ComboBox_DayG.Text = "" Then
            MessageBox.Show("日干不能为空！")
            GoTo L1
        End If
        If ComboBox_DayZ.Text = "" Then
            MessageBox.Show("日支不能为空！")
            GoTo L1
        End If
        Dim aYearG As String = ComboBox_YearG.Text
        Dim aYearZ As String = ComboBox_YearZ.Text
        ' Month and hour entries are two-character items such as a stem followed by a branch,
        ' split by position.
        Dim aMonthG As String = ComboBox_MonthGZ.Text.Substring(0, 1)
        Dim aMonthZ As String = ComboBox_MonthGZ.Text.Substring(1, 1)
        Dim aDayG As String = ComboBox_DayG.Text
        Dim aDayZ As String = ComboBox_DayZ.Text
        Dim aTimeG As String = ComboBox_TimeGZ.Text.Substring(0, 1)
        Dim aTimeZ As String = ComboBox_TimeGZ.Text.Substring(1, 1)

        ' On success this returns an eight-character string in year, month, day, hour order before
        ' reaching the labels. Every failure path falls through to L1 and returns an empty string.
        Return aYearG & aYearZ & aMonthG & aMonthZ & aDayG & aDayZ & aTimeG & aTimeZ
L0:
        MessageBox.Show("您输入的干支错误，请重新确认。")
L1:
        Return ""
    End Function

    Private Sub TextBox_SizhuInput_Keyup(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_SizhuInput.KeyUp, TextBox_SizhuInput.MouseUp
        Dim ShureStr As String = Me.TextBox_SizhuInput.Text
        ' Female keywords are tested first, so text containing both a female and a male keyword
        ' selects female. Text with neither leaves the current choice.
        If InStr(ShureStr, "女") > 0 Or InStr(ShureStr, "坤") > 0 Then
            Button_selLady.Checked = True
        ElseIf InStr(ShureStr, "男") > 0 Or InStr(ShureStr, "乾") > 0 Then
            Button_selMan.Checked = True
        End If
        Dim cleanG As String = ShuruGZclean(ShureStr)
        ' The cleaned text is only a preview, and any edit resets the save caption to the no-chart
        ' state.
        Label_Keypress.Text = cleanG + "    ←格式化后的干支，部分错别字已修改"
        Me.Button_Save.Text = "保存排盘！"
    End Sub

    Private Sub RadioButton_Select_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Select.CheckedChanged
        Sel_GZ()
    End Sub
    ''' <summary>
    ''' Enables the dropdowns, disables the textbox and resets the save caption. It is also called
    ''' from every dropdown click, so clicking a dropdown switches the mode.
    ''' </summary>
    Private Sub Sel_GZ()
        Me.ComboBox_YearG.Enabled = True
        Me.ComboBox_YearZ.Enabled = True
        Me.ComboBox_MonthGZ.Enabled = True
        Me.ComboBox_DayG.Enabled = True
        Me.ComboBox_DayZ.Enabled = True
        Me.ComboBox_TimeGZ.Enabled = True
        Me.TextBox_SizhuInput.Enabled = False
        Me.Button_Save.Text = "保存排盘！"
    End Sub
    Private Sub RadioButton_Input_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Input.CheckedChanged
        Key_GZ()
    End Sub
    ''' <summary>
    ''' The mirror of Sel_GZ that also moves focus into the textbox. It leaves the save caption
    ''' unchanged.
    ''' </summary>
    Private Sub Key_GZ()
        Me.ComboBox_YearG.Enabled = False
        Me.ComboBox_YearZ.Enabled = False
        Me.ComboBox_MonthGZ.Enabled = False
        Me.ComboBox_DayG.Enabled = False
        Me.ComboBox_DayZ.Enabled = False
        Me.ComboBox_TimeGZ.Enabled = False
        Me.TextBox_SizhuInput.Enabled = True
        Me.TextBox_SizhuInput.Select()
    End Sub

    Private Sub ComboBox_YearG_Click(sender As Object, e As EventArgs) Handles ComboBox_YearG.Click
        Sel_GZ()
    End Sub

    Private Sub ComboBox_YearZ_Click(sender As Object, e As EventArgs) Handles ComboBox_YearZ.Click
        Sel_GZ()
    End Sub

    Private Sub ComboBox_MonthGZ_Click(sender As Object, e As EventArgs) Handles ComboBox_MonthGZ.Click
        Sel_GZ()
    End Sub

    Private Sub ComboBox_DayG_Click(sender As Object, e As EventArgs) Handles ComboBox_DayG.Click
        Sel_GZ()
    End Sub

    Private Sub ComboBox_DayZ_Click(sender As Object, e As EventArgs) Handles ComboBox_DayZ.Click
        Sel_GZ()
    End Sub

    Private Sub ComboBox_TimeGZ_Click(sender As Object, e As EventArgs) Handles ComboBox_TimeGZ.Click
        Sel_GZ()
    End Sub
    Private Sub TextBox_SizhuInput_Click(sender As Object, e As EventArgs) Handles TextBox_SizhuInput.Click
        Key_GZ()
    End Sub
    Private Sub ComboBox_YearG_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_YearG.SelectedIndexChanged
        ' The first twelve entries returned for the year stem become the month choices, so the
        ' list must hold at least twelve items. Index 0 is preselected, so a month value always
        ' exists after a year stem is picked.
        Dim tmpsheet As List(Of String) = Dunyuan_WuHU(Me.ComboBox_YearG.Text, "", 1)
        Dim tmpG() As String = {tmpsheet(0), tmpsheet(1), tmpsheet(2), tmpsheet(3), tmpsheet(4), tmpsheet(5), tmpsheet(6), tmpsheet(7), tmpsheet(8), tmpsheet(9), tmpsheet(10), tmpsheet(11)}
        Me.ComboBox_MonthGZ.Items.Clear()
        Me.ComboBox_MonthGZ.Items.AddRange(tmpG)
        Me.ComboBox_MonthGZ.SelectedIndex = 0

        Dim tmpArrayAy As String() = {"子", "寅", "辰", "午", "申", "戌"}
        Dim tmpArrayBn As String() = {"丑", "卯", "巳", "未", "酉", "亥"}
        Me.ComboBox_YearZ.Items.Clear()
        ' Branch choices follow stem parity: the stems 甲丙戊庚壬 get 子寅辰午申戌 and the others get 丑卯巳未酉亥.
        ' For example, 乙 offers only 丑, 卯 and so on.
        If InStr("甲丙戊庚壬", Me.ComboBox_YearG.Text) > 0 Then
            Me.ComboBox_YearZ.Items.AddRange(tmpArrayAy)
        Else
            Me.ComboBox_YearZ.Items.AddRange(tmpArrayBn)
        End If
    End Sub

    Private Sub ComboBox_DayG_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DayG.SelectedIndexChanged
        ' Same scheme as the year handler, with the day stem driving the twelve hour choices
        ' through Dunyuan_WuSHU.
        Dim tmpsheet As List(Of String) = Dunyuan_WuSHU(Me.ComboBox_DayG.Text, "", 1)
        Dim tmpG() As String = {tmpsheet(0), tmpsheet(1), tmpsheet(2), tmpsheet(3), tmpsheet(4), tmpsheet(5), tmpsheet(6), tmpsheet(7), tmpsheet(8), tmpsheet(9), tmpsheet(10), tmpsheet(11)}
        Me.ComboBox_TimeGZ.Items.Clear()
        Me.ComboBox_TimeGZ.Items.AddRange(tmpG)
        Me.ComboBox_TimeGZ.SelectedIndex = 0

        Dim tmpArrayAy As String() = {"子", "寅", "辰", "午", "申", "戌"}
        Dim tmpArrayBn As String() = {"丑", "卯", "巳", "未", "酉", "亥"}
        Me.ComboBox_DayZ.Items.Clear()
        ' Day branches use the same parity split as year branches.
        If InStr("甲丙戊庚壬", Me.ComboBox_DayG.Text) > 0 Then
            Me.ComboBox_DayZ.Items.AddRange(tmpArrayAy)
        Else
            Me.ComboBox_DayZ.Items.AddRange(tmpArrayBn)
        End If
    End Sub

    Private Sub TextBox_Name_Click(sender As Object, e As EventArgs) Handles TextBox_Name.Click
        Me.TextBox_Name.SelectionStart = 0
        Me.TextBox_Name.SelectionLength = Len(Me.TextBox_Name.Text)
    End Sub
    Public Sub Refresh_ChunGZ(Name As String, Sex As String, Allgz As String)
        ' Input mode is set first so the textbox is enabled before the stored chart string is
        ' placed in it. Setting Text in code raises no KeyUp, so the preview label is not
        ' refreshed here.
        Me.RadioButton_Input.Checked = True
        Me.TextBox_SizhuInput.Text = Allgz
        Me.TextBox_Name.Text = Name
        If Sex = "男" Then
            Me.Button_selMan.Checked = True
        Else
            Me.Button_selLady.Checked = True
        End If
        App_GCcollect()
    End Sub

    Private Sub Form_Paipan_GZ_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ' Clicks reach here only on bare form surface, so clicking near a disabled control group
        ' switches the mode. The rectangle runs from the year-stem combo's left edge to the hour
        ' combo's right edge and from the year-stem top to the year-branch bottom, so it depends
        ' on that layout.
        If e.X > ComboBox_YearG.Left And e.X < ComboBox_TimeGZ.Left + ComboBox_TimeGZ.Width And e.Y > ComboBox_YearG.Top And e.Y < ComboBox_YearZ.Top + ComboBox_YearZ.Height Then
            If Not Me.RadioButton_Select.Checked Then Me.RadioButton_Select.Checked = True
        End If
        If e.X > TextBox_SizhuInput.Left And e.X < TextBox_SizhuInput.Left + TextBox_SizhuInput.Width And e.Y > Me.TextBox_SizhuInput.Top And e.Y < TextBox_SizhuInput.Top + TextBox_SizhuInput.Height Then
            If Not Me.RadioButton_Input.Checked Then Me.RadioButton_Input.Checked = True
        End If
    End Sub

    Private Sub TextBox_SizhuInput_DoubleClick(sender As Object, e As EventArgs) Handles TextBox_SizhuInput.DoubleClick
        Me.TextBox_SizhuInput.SelectAll()
    End Sub
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' A failure to open the help page is ignored silently.
        Try
            System.Diagnostics.Process.Start("https://www.help-site.example/software/xfbz/v3/help/gzpaipan.html")
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
