' Shows short Bazi readings for the current chart, taken from four lookup tables in the shared
' dataset mdbDataSet_AppRun and spread over four tabs. Refresh_RiqiXinxiPanduan is the entry point
' from outside: depending on a setting, it either fills every tab through OpenSZDescribedatabase
' or clears them and waits for the result button, which calls the same routine. When the user
' selects stem-branch text in the hour tab, a floating button appears that sends those pillars to
' the chart input form. A user close hides the form instead of disposing it, so the same instance
' is reused.
Namespace telneria
Public Class Frm_Panduan

    Private Sub Form_Panduan_Load(sender As Object, e As EventArgs) Handles MyBase.Load, MyBase.FormClosing

        '设置大小
        TabControl.Width = Width
        TabControl.Height = Height
        TabControl.Top = 0
        TabControl.Left = 0

        Button_Paipan.Visible = False

    End Sub

    '关闭窗体时
    Private Sub Form_Panduan_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only closes started by the user are intercepted; other close reasons go ahead normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

        ' Cancelling and hiding keeps this instance alive, so later refresh calls from the main
        ' window still have a form to write into.
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus() '使主窗口处于激活状态

        '清空内容
        Label_ShizhuTitle.Text = ""
        RichTextBox_Shizhucontent.Text = ""

    End Sub

    '当状态
    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove

        Main_Window.Label_Status.Text = "通过日时等信息简断八字（来源于《三命通会》）。"

    End Sub

    '刷新数据
    Public Sub Refresh_RiqiXinxiPanduan()

        ' When live refresh is off, the tabs are cleared and a prompt is shown; the readings are
        ' then built only when Button_Panduan is clicked.
        If Setting_GejuPanCanRefresh Then

            '根据排盘面的八字更新不同类型简断内容
            OpenSZDescribedatabase()
            '设置类型
            TabControl.SelectedIndex = 0
        Else

            RichTextBox_Shizhucontent.Text = "请点击 显示结果 查看《三命通会》中根据八字日柱、月令、时辰等的判断语句，如要在排盘时实时更新本盘面信息，请在 设置 中修改。"

            RichTextBox_YuzhiContent.Text = ""
            RichTextBox_RizhuContent.Text = ""
            RichTextBox_RGWXcontent.Text = ""

            Label_RGWXtitle.Text = ""
            Label_RizhuTitle.Text = ""
            Label_ShizhuTitle.Text = ""
            Label_YuezhiTitle.Text = ""

            TabControl.SelectedIndex = 0

        End If

        App_GCcollect()

    End Sub

    Private Sub OpenSZDescribedatabase()

        '根据八字更新显示内容
        Dim SizhuGZ As String = ""
        ' The eight-character string must hold, one character each and in this order, the year
        ' stem and branch, month stem and branch, day stem and branch, and hour stem and branch.
        If Global_ifChunGZPaipan Then
            SizhuGZ = Global_ChunGZ_AllsizhuGZ
        Else
            SizhuGZ = Global_BirPaipan_AllsizhuGZ
        End If
        Dim Nian_TG As String = SizhuGZ.Substring(0, 1)
        Dim Nian_DZ As String = SizhuGZ.Substring(1, 1)
        Dim Yue_TG As String = SizhuGZ.Substring(2, 1)
        Dim Yue_DZ As String = SizhuGZ.Substring(3, 1)

        Dim Ri_TG As String = SizhuGZ.Substring(4, 1)
        Dim Ri_DZ As String = SizhuGZ.Substring(5, 1)

        Dim Shi_TG As String = SizhuGZ.Substring(6, 1)
        Dim Shi_DZ As String = SizhuGZ.Substring(7, 1)
        ' Despite its name, RiTG holds the hour pillar (hour stem plus hour branch), while
        ' shizhu_rigan holds the day pillar.
        Dim RiTG As String = Shi_TG + Shi_DZ '获得当前排盘的时柱干支

        Dim shizhu_rigan As String = Ri_TG + Ri_DZ

        '数组，用于存1-12段话
        Dim tmpstr(13) As String
        Dim content As String = "" '文本
        Dim ItemName As String '文本

        '时日断
        ItemName = "六" + Ri_TG + "日" + RiTG + "时断"
        For i As Integer = 0 To mdbDataSet_AppRun.Tables("JianDauan_ShizhuRizhuDuan").Rows.Count - 1
            If mdbDataSet_AppRun.Tables("JianDauan_ShizhuRizhuDuan").Rows(i).Item(1).ToString = ItemName Then
                For j As Integer = 1 To 12 '获得12个文本
                    tmpstr(j) = mdbDataSet_AppRun.Tables("JianDauan_ShizhuRizhuDuan").Rows(i).Item(j).ToString
                Next
            End If
        Next

        '获得 时柱日支 对应的内容
        For j As Integer = 4 To 9 '从第4个开始遍历到第9个
            If tmpstr(j).Substring(0, 2) = shizhu_rigan Then
                content = tmpstr(j)
            End If
        Next
        Label_ShizhuTitle.Text = ItemName

        Dim ItemName2 As String = "六" + Ri_TG + "日" + RiTG + "时歌诀："
        Dim ItemName3 As String = "六" + Ri_TG + "日" + RiTG + "时总论："
        Dim ItemName4 As String = shizhu_rigan + "日" + RiTG + "时详论："

        ' Slot 2 is the verse and slot 3 the general discussion; the chosen detailed paragraph
        ' follows, and slots 10 to 12 hold the three poem forms.
        RichTextBox_Shizhucontent.Text = ItemName2 + vbLf + tmpstr(2) + vbCrLf + vbCrLf + ItemName3 + vbLf + tmpstr(3) + vbCrLf + vbCrLf + ItemName4 + vbLf + content + vbCrLf + vbCrLf + "《五言绝句·格局》：" & vbLf & tmpstr(10) + vbCrLf + vbCrLf + "《七言绝句》：" & vbLf & tmpstr(11) + vbCrLf + vbCrLf + "《西江月》：" & vbLf & tmpstr(12) + vbCrLf + vbCrLf + "" + ChrW(&HE810) + " (来源于《三命通会》)" '内容写入文本框

        '根据日干 获得不同的文本
        Dim TmpStr2 As String = ""
        ' Stems are paired by shared element. For example, a 丙 day in a 寅 month looks up "寅月丙丁日断".
        If Ri_TG = "甲" Or Ri_TG = "乙" Then
            TmpStr2 = "月甲乙日断"
        ElseIf Ri_TG = "丙" Or Ri_TG = "丁" Then
            TmpStr2 = "月丙丁日断"
        ElseIf Ri_TG = "戊" Or Ri_TG = "己" Then
            TmpStr2 = "月戊己日断"
        ElseIf Ri_TG = "庚" Or Ri_TG = "辛" Then
            TmpStr2 = "月庚辛日断"
        ElseIf Ri_TG = "壬" Or Ri_TG = "癸" Then
            TmpStr2 = "月壬癸日断"
        End If
        ItemName = Yue_DZ + TmpStr2
        For i As Integer = 0 To mdbDataSet_AppRun.Tables("JianDauan_YuezhiRiganDuan").Rows.Count - 1
            If mdbDataSet_AppRun.Tables("JianDauan_YuezhiRiganDuan").Rows(i).Item(1).ToString = ItemName Then
                content = mdbDataSet_AppRun.Tables("JianDauan_YuezhiRiganDuan").Rows(i).Item(2).ToString
            End If
        Next
        Label_YuezhiTitle.Text = ItemName
        RichTextBox_YuzhiContent.Text = content + vbCrLf + vbCrLf + "" + ChrW(&HE810) + ChrW(&HE810) + "(来源于《三命通会》)"

        '日柱简断
        ItemName = shizhu_rigan + "日断"
        For i As Integer = 0 To mdbDataSet_AppRun.Tables("JianDauan_RizhuDuan").Rows.Count - 1
            If mdbDataSet_AppRun.Tables("JianDauan_RizhuDuan").Rows(i).Item(1).ToString = ItemName Then
                For j As Integer = 1 To 5 '获得5个文本
                    tmpstr(j) = mdbDataSet_AppRun.Tables("JianDauan_RizhuDuan").Rows(i).Item(j).ToString
                Next
            End If
        Next
        Label_RizhuTitle.Text = ItemName
        RichTextBox_RizhuContent.Text = tmpstr(2) + vbCrLf + vbCrLf + tmpstr(3) + vbCrLf + vbCrLf + tmpstr(4) + vbCrLf + vbCrLf + tmpstr(5) + vbCrLf + vbCrLf + "" + ChrW(&HE810) + ChrW(&HE810) + "(来源于《三命通会》)"

        '日干五行简断
        Dim Tmp_str3 As String = "" '根据日干五行及月支获得不同的文本
        ' Each stem pair maps to its element. For example, a 庚 day in a 酉 month gives "日干金生酉月断".
        If Ri_TG = "甲" Or Ri_TG = "乙" Then
            Tmp_str3 = "日干木生" + Yue_DZ + "月断"
        ElseIf Ri_TG = "丙" Or Ri_TG = "丁" Then
            Tmp_str3 = "日干火生" + Yue_DZ + "月断"
        ElseIf Ri_TG = "戊" Or Ri_TG = "己" Then
            Tmp_str3 = "日干土生" + Yue_DZ + "月断"
        ElseIf Ri_TG = "庚" Or Ri_TG = "辛" Then
            Tmp_str3 = "日干金生" + Yue_DZ + "月断"
        ElseIf Ri_TG = "壬" Or Ri_TG = "癸" Then
            Tmp_str3 = "日干水生" + Yue_DZ + "月断"
        End If
        ItemName = Tmp_str3
        For i As Integer = 0 To mdbDataSet_AppRun.Tables("JianDauan_RiganWuxingYuezhi").Rows.Count - 1
            If mdbDataSet_AppRun.Tables("JianDauan_RiganWuxingYuezhi").Rows(i).Item(1).ToString = ItemName Then
                content = mdbDataSet_AppRun.Tables("JianDauan_RiganWuxingYuezhi").Rows(i).Item(2).ToString
            End If
        Next
        Label_RGWXtitle.Text = ItemName
        RichTextBox_RGWXcontent.Text = content + vbCrLf + vbCrLf + "" + ChrW(&HE810) + ChrW(&HE810) + "(来源于《三命通会》)"

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_Panduan.Click
        OpenSZDescribedatabase()
    End Sub

    '鼠标选定
    Private Sub RichTextBox_Shizhucontent_MouseUp(sender As Object, e As MouseEventArgs) Handles RichTextBox_Shizhucontent.MouseUp

        Dim selectedstr As String = RichTextBox_Shizhucontent.SelectedText '获得选定文本
        ' The selection must be 4 to 12 characters long, start with a heavenly stem and end with
        ' an earthly branch. Splitting on a character that occurs in the list returns more than
        ' one piece, and that is the membership test. For example, selecting "甲子乙丑" shows the
        ' button.
        If Not ((selectedstr.Length < 4) Or (selectedstr.Length > 12)) Then
            Dim ts1() As String = "甲乙丙丁戊己庚辛壬癸".Split(CChar(selectedstr.Substring(0, 1)))
            If (ts1.Length - 1) <> 0 Then
                Dim ts2() As String = "子丑寅卯辰巳午未申酉戌亥".Split(CChar(selectedstr.Substring(selectedstr.Length - 1, 1)))
                If (ts2.Length - 1) <> 0 Then
                    ' The button is placed just below the mouse pointer.
                    Button_Paipan.Left = e.X - 2
                    Button_Paipan.Top = e.Y + Button_Paipan.Height + 12
                    Button_Paipan.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub RichTextBox_Shizhucontent_Click(sender As Object, e As EventArgs) Handles RichTextBox_Shizhucontent.Click
        ' Any click in the text hides the button, so it only remains visible right after a
        ' qualifying selection.
        Button_Paipan.Visible = False
    End Sub

    Private Sub Button_Paipan_Click(sender As Object, e As EventArgs) Handles Button_Paipan.Click

        Button_Paipan.Visible = False
        Dim tmpstr As String = RichTextBox_Shizhucontent.SelectedText.ToString

        '遍历选定文本中是否有非法文字
        Dim zf As String = "甲乙丙丁戊己庚辛壬癸子丑寅卯辰巳午未申酉戌亥"
        Dim tmp As String
        For i As Integer = 0 To Len(tmpstr) - 1
            tmp = tmpstr.Substring(i, 1)
            If InStr(zf, tmp) = 0 Then
                tmpstr = Replace(tmpstr, tmp, "替")
            End If
        Next
        tmpstr = Replace(tmpstr, "替", "")
        ' Four characters mean year and month pillars, and eight mean all four pillars.
        If (tmpstr.Length <> 4) And (tmpstr.Length <> 8) Then
            MessageBox.Show("只能选定年月日时四柱干支，或年月干支，选择的文字中只能为四个（年月）或八个干支（年月日时）。")
            Exit Sub
        End If

        ' A four-character selection is completed with the day and hour pillars of the current
        ' chart, taken from the birth chart or the pure stem-branch chart according to the active
        ' mode.
        If tmpstr.Length = 4 AndAlso Global_ifChunGZPaipan = False Then
            tmpstr = tmpstr + Global_BirPaipan_DayTG + Global_BirPaipan_DayDZ + Global_BirPaipan_TimeTG + Global_BirPaipan_TimeDZ
        ElseIf tmpstr.Length = 4 Then
            tmpstr = tmpstr + Global_ChunGZ_DayTG + Global_ChunGZ_DayDZ + Global_ChunGZ_TimeTG + Global_ChunGZ_TimeDZ
        End If
        ' The source label and a fixed "男" are passed along with the eight characters, and the
        ' confirm routine then builds the chart.
        ChungzPaipan_inputForm.Refresh_ChunGZ("《三命通会》", "男", tmpstr)
        ChungzPaipan_inputForm.ChunGZPaipan_ConfirmKeyDwon()

        Main_Window.Focus() '使主窗口处于激活状态
        App_GCcollect()

    End Sub

    '右键菜单：帮助
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' Any failure to open the help page is swallowed, so the menu click never raises an error.
        Try
            Process.Start("https://help.example/software/v3/help/simpledestimate.html")
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
