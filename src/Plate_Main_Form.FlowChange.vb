' Links the flow-year, month, day and hour combo boxes of Plate_Main_Form to the chart.
' ComboBox_GL_SelectedIndexChanged checks the edited box, clamps the day and resizes the day list
' through Detect_GL_Month_days_ForPaipan, then calls LiuNYRS_paipan_Change. That method works out
' the four pillars for the last second of the chosen hour, selects the matching minor or major
' luck entry in ComboBox_Yun and the decade radio button, and repaints the five selected-period
' boxes. Called with "MainPlate", it first rebuilds ComboBox_Yun and resets the date boxes to the
' birth moment or to the present. Handlers are detached around code-driven changes, and
' KeyTypeNumber stays True while recalculating so those changes are ignored.
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

#Region "年月日时联动查询计算大运流年等相关内容"
    ''' <summary>
    ''' currentControlName is either "MainPlate", which means a full reset after a new chart, or the
    ''' name of the date box the user changed. KeyTypeNumber is True for the whole run so that
    ''' ComboBox_GL_SelectedIndexChanged skips the SelectedIndexChanged events raised by this
    ''' method's own edits.
    ''' </summary>
    Private Sub LiuNYRS_paipan_Change(currentControlName As String)
        KeyTypeNumber = True
        Dim GL_year, GL_month, GL_day, GL_hour As Integer
        Dim GL_DestTime As DateTime
        Dim SelectedGZfour As String
        Dim SelectedTYear As Integer
        Dim DaxiaoyunTemp As String
        If currentControlName = "MainPlate" Then
            ComboBox_Yun.Items.Clear()
            If Global_ifChunGZPaipan = False Then
                '出生时起运时间相同,是截止形成的大运
                If Global_BirPaipan_QiyunShijian = Global_BirPaipan_STBirthday Then
                    For z = 0 To 9
                        ComboBox_Yun.Items.Add(Global_BirPaipan_DayunGZ(z))
                    Next
                Else
                    '出生时起运时间不相同,是由起运前推的小运甚至相同
                    '起运时间起前推一秒所得干支
                    Dim yunNow = SizhuGanzhi(DateAdd("s", -1, Global_BirPaipan_QiyunShijian)).Substring(0, 2)
                    ' The lookup string holds sixty two-character stem-branch pairs, and pair k
                    ' starts at 1-based position 2k+1. So (InStr - 1) / 2 turns the match into a
                    ' 0-based cycle index.
                    Dim qStartLoc As Integer = InStr("甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥", Global_BirPaipan_YearTG & Global_BirPaipan_YearDZ)
                    qStartLoc = (qStartLoc - 1) / 2 '起运时的顺序时间位置
                    Dim qEndLoc As Integer = InStr("甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥", yunNow)
                    qEndLoc = (qEndLoc - 1) / 2 '自动计算后的时间位置
                    Dim CS_Num As Integer '差数
                    If qStartLoc < qEndLoc Then
                        CS_Num = qEndLoc - qStartLoc
                    ElseIf qStartLoc = qEndLoc Then
                        CS_Num = 0
                    Else
                        ' When the end pair has wrapped past the end of the cycle, the distance is
                        ' counted forward through 60. For example, a start index of 58 and an end
                        ' index of 2 give 60 - 58 + 2 = 4.
                        CS_Num = 60 - qStartLoc + qEndLoc
                    End If
                    Dim i As Integer
                    ' The loop is inclusive, so CS_Num + 1 minor-luck entries are listed ahead of
                    ' the ten major-luck entries.
                    For i = 0 To CS_Num Step 1
                        ComboBox_Yun.Items.Add(Global_BirPaipan_XiaoyunGZ(i) & "|" & "小")
                    Next
                    For z = 0 To 9
                        ComboBox_Yun.Items.Add(Global_BirPaipan_DayunGZ(z))
                    Next
                End If
            Else
                For z = 0 To 9
                    ComboBox_Yun.Items.Add(Global_ChunGZ_DayunGZ(z))
                Next
            End If
            ComboBox_Yun.SelectedIndex = 0
            ' The click handler is detached only while the first decade button is checked from
            ' code, so RadioButton_selDY_Click does not run for this selection.
            RemoveHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
            RadioButton_selDY0.Checked = True
            AddHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
            If Global_ifChunGZPaipan = False Then
                ComboBox_Liunian.Text = Global_BirPaipan_StYear.ToString
                ComboBox_Liuyue.Text = Global_BirPaipan_StMonth.ToString
                ' Day 15 exists in every month, so the day box holds a valid value while
                ' Detect_GL_Month_days_ForPaipan grows or trims its item list. The real day is
                ' written after the list is resized.
                ComboBox_Liuri.Text = 15.ToString
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                ComboBox_Liuri.Text = Global_BirPaipan_StDay.ToString
                ComboBox_Liushi.Text = Global_BirPaipan_StHour.ToString
            Else
                '起盘设为当年当月当日
                ComboBox_Liunian.Text = Now.Year.ToString
                ComboBox_Liuyue.Text = Now.Month.ToString
                ComboBox_Liuri.Text = 15.ToString
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                ComboBox_Liuri.Text = Now.Day.ToString
                ComboBox_Liushi.Text = Now.Hour.ToString
            End If
            If Global_ifChunGZPaipan = False Then
                Label_selLiunian.Text = "0岁"
                Label_selDayun.Text = Global_BirPaipan_StYear.ToString '初始化大运归属显示(不是选择后的实际归属)
            Else
                Label_selLiunian.Text = ""
                Label_selDayun.Text = ""
            End If
        End If
        GL_year = ComboBox_Liunian.Text
        GL_month = ComboBox_Liuyue.Text
        GL_day = ComboBox_Liuri.Text
        GL_hour = ComboBox_Liushi.Text
        ' The target time is the last second of the chosen hour, for example "2025/3/9  14:59:59".
        ' The string is converted to a DateTime implicitly, and SizhuGanzhi returns eight
        ' characters: year, month, day and hour pairs.
        GL_DestTime = GL_year & "/" & GL_month & "/" & GL_day & "  " & GL_hour & ":" & "59:59"
        SelectedGZfour = SizhuGanzhi(GL_DestTime)

        If currentControlName <> "MainPlate" Then
            Dim SelectedTG As String = ""
            DaxiaoyunTemp = ""
            If Global_ifChunGZPaipan = False Then
                ' Dates before the birth moment fall back to the first luck entry and the first
                ' decade button. The age label then shows the plain year difference.
                If GL_DestTime < Global_BirPaipan_STBirthday Then
                    RemoveHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
                    RadioButton_selDY0.Checked = True
                    AddHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
                    SelectedTYear = Global_BirPaipan_StYear
                    ComboBox_Yun.SelectedIndex = 0
                End If
                If GL_DestTime >= Global_BirPaipan_STBirthday And GL_DestTime < Global_BirPaipan_QiyunShijian Then
                    '比"出生"时间大,比"起运"时间小,为小运期间,找出小运情况
                    Dim qStartLoc As Integer = InStr("甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥", Global_BirPaipan_YearTG & Global_BirPaipan_YearDZ)
                    qStartLoc = (qStartLoc - 1) / 2 '起运时的顺序时间位置
                    Dim qEndLoc As Integer = InStr("甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥", SelectedGZfour.Substring(0, 2))
                    qEndLoc = (qEndLoc - 1) / 2 '自动计算后的时间位置
                    Dim CS_Num As Integer '差数
                    If qStartLoc < qEndLoc Then
                        CS_Num = qEndLoc - qStartLoc
                    ElseIf qStartLoc = qEndLoc Then
                        CS_Num = 0
                    Else
                        CS_Num = 60 - qStartLoc + qEndLoc
                    End If
                    ComboBox_Yun.SelectedItem = (Global_BirPaipan_XiaoyunGZ(CS_Num) & "|" & "小")
                    SelectedTYear = ComboBox_Liunian.Text
                    RemoveHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
                    RadioButton_selDY0.Checked = True
                    AddHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
                End If
                If GL_DestTime >= Global_BirPaipan_QiyunShijian And GL_DestTime < DateAdd("yyyy", 100, Global_BirPaipan_QiyunShijian) Then
                    '比"起运"时间大,比"期运大限"时间小,为大运期间,找出大运情况
                    Dim i As Integer
                    ' Each decade runs from the start-of-luck moment plus i*10 years up to, but
                    ' not including, plus (i+1)*10 years. For example, a luck start in May 2003
                    ' and a target in January 2025 give i = 2, and SelectedTYear becomes 2003 + 20
                    ' = 2023.
                    For i = 0 To 9 Step 1
                        If GL_DestTime >= DateAdd("yyyy", i * 10, Global_BirPaipan_QiyunShijian) And GL_DestTime < DateAdd("yyyy", (i + 1) * 10, Global_BirPaipan_QiyunShijian) Then
                            SelectedTG = Global_BirPaipan_DayunGZ(i).Substring(0, 1)
                            DaxiaoyunTemp = Global_BirPaipan_DayunGZ(i).Substring(1, 1)
                            SelectedTYear = Global_BirPaipan_QiyunShijian.Year + i * 10
                            Exit For
                        End If
                    Next
                    Remove_AllRadioWeituo()
                    For Each ctl As Control In Panel_Main.Controls
                        ' The radio button is found by its name, built from "RadioButton_selDY"
                        ' and the index i left by the Exit For. The outer range check keeps i
                        ' between 0 and 9.
                        If ctl.Name = "RadioButton_selDY" & i Then
                            CType(ctl, RadioButton).Checked = True
                        End If
                    Next
                    Add_AllRadioWeituo()
                    ComboBox_Yun.SelectedItem = (SelectedTG & DaxiaoyunTemp)
                End If
                ' Targets 100 years or more after the start of luck stay on the last decade. That
                ' means the final radio button and the last item in ComboBox_Yun.
                If GL_DestTime >= DateAdd("yyyy", 100, Global_BirPaipan_QiyunShijian) Then
                    '比"期运大限"时间大,直接设为第九大运
                    RemoveHandler RadioButton_selDY9.Click, AddressOf RadioButton_selDY_Click
                    RadioButton_selDY9.Checked = True
                    AddHandler RadioButton_selDY9.Click, AddressOf RadioButton_selDY_Click
                    SelectedTYear = Global_BirPaipan_QiyunShijian.Year + 90
                    ComboBox_Yun.SelectedIndex = ComboBox_Yun.Items.Count - 1
                End If
            End If

            If Global_ifChunGZPaipan = False Then
                ' The age is the plain difference between the chosen year and the birth year, for
                ' example 2030 - 2000 gives "30岁".
                Label_selLiunian.Text = (CInt(ComboBox_Liunian.Text) - Global_BirPaipan_StYear) & "岁"
                Label_selDayun.Text = SelectedTYear.ToString '初始化大运归属显示(不是选择后的实际归属)
            Else
                Label_selLiunian.Text = ""
                Label_selDayun.Text = ""
            End If

        End If
        Dim DaxiaoYun As String = ""
        Dim selectedDYGZ As String = ComboBox_Yun.Text
        ' A "小" in the selected text marks a minor-luck entry. The first two characters are the
        ' stem and branch in both kinds of entry.
        If InStr(selectedDYGZ, "小") > 0 Then
            DaxiaoYun = "小运"
        Else
            DaxiaoYun = "大运"
        End If
        Paint_Public_Function(selectedDYGZ.Substring(0, 1), selectedDYGZ.Substring(1, 1), PictureBox_SelectedDayun, DaxiaoYun)
        Paint_Public_Function(SelectedGZfour.Substring(0, 1), SelectedGZfour.Substring(1, 1), PictureBox_SelectedLiunian, "流年")
        Paint_Public_Function(SelectedGZfour.Substring(2, 1), SelectedGZfour.Substring(3, 1), PictureBox_SelectedLiuyue, "流月")
        Paint_Public_Function(SelectedGZfour.Substring(4, 1), SelectedGZfour.Substring(5, 1), PictureBox_SelectedLiuri, "流日")
        Paint_Public_Function(SelectedGZfour.Substring(6, 1), SelectedGZfour.Substring(7, 1), PictureBox_SelectedLiushi, "流时")
        Public_OtherPanRefresh()
        KeyTypeNumber = False
    End Sub

    Private Sub ComboBox_GL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Liunian.SelectedIndexChanged, ComboBox_Liuyue.SelectedIndexChanged, ComboBox_Liuri.SelectedIndexChanged, ComboBox_Liushi.SelectedIndexChanged
        ' When DXyunSelectChangeStatus is set, date edits do nothing. A pending mouse-wheel change
        ' clears nowMouseWheel and is always processed; otherwise an active KeyTypeNumber run
        ' suppresses the event.
        If DXyunSelectChangeStatus = True Then Exit Sub
        If nowMouseWheel = True Then
            nowMouseWheel = False
        ElseIf KeyTypeNumber = True Then
            Exit Sub
        End If
        ' All four date handlers and the ComboBox_Yun handler are detached while this handler
        ' edits boxes, so those edits do not re-enter. They must be reattached in the same set at
        ' the end.
        RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        '------------------------------------------各事件修改---------------------------------------
        Dim OverButton As ComboBox = sender
        Dim skipPaipan As Boolean = False
        If OverButton.Name = "ComboBox_Liunian" Then
            ' Years outside 1801 to 2150, or an empty year box, only skip the recalculation.
            ' OrElse keeps CInt from running on an empty string.
            If ComboBox_Liunian.Text = "" OrElse (CInt(ComboBox_Liunian.Text) < 1801 Or CInt(ComboBox_Liunian.Text) > 2150) Then
                skipPaipan = True
            Else
                ' If the current day exceeds the day count that GLErYue_days returns for the new
                ' year and month, the day is lowered to it. For example, 31 becomes 30 for a
                ' 30-day month.
                Dim daystemp As Integer = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                If daystemp < CInt(ComboBox_Liuri.Text) Then ComboBox_Liuri.Text = daystemp.ToString
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
            End If
        End If
        If OverButton.Name = "ComboBox_Liuyue" Then
            Dim daystemp As Integer = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
            If daystemp < CInt(ComboBox_Liuri.Text) Then ComboBox_Liuri.Text = daystemp.ToString
            Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
        End If
        If OverButton.Name = "ComboBox_Liuri" Then
            ' A day edit is not recalculated while the month box is empty.
            If ComboBox_Liuyue.Text = "" Then
                skipPaipan = True
            End If
        End If
        If OverButton.Name = "ComboBox_Liushi" Then
            If ComboBox_Liushi.Text = "" Then
                skipPaipan = True
            End If
        End If
        If Not skipPaipan Then LiuNYRS_paipan_Change(OverButton.Name)
        '------------------------------------------各事件修改------------------------------------
        AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
    End Sub
    '柳月改变，则柳日也要改变
    Private Sub Detect_GL_Month_days_ForPaipan(ByVal nian As Integer, ByVal yue As Integer)
        ' The month length is the number of days from the 1st of the month to the 1st of the next
        ' month; for example, February 2024 gives 29. The method assumes the day items are "1" to
        ' "n" in order.
        Dim GL_dest As DateTime = nian & "/" & yue & "/" & 1
        Dim GL_AddOneMonth As DateTime = DateAdd("m", 1, GL_dest)
        Dim GL_subtract As Integer = DateDiff("d", GL_dest, GL_AddOneMonth)
        Dim orilen As Integer = ComboBox_Liuri.Items.Count
        If GL_subtract = orilen Then Exit Sub
        If GL_subtract > orilen Then
            ' Missing days are appended in one AddRange. For example, 28 items and a 31-day month
            ' add "29", "30" and "31".
            Dim dat(GL_subtract - orilen - 1) As String
            For z = (orilen + 1) To GL_subtract
                dat(z - (orilen + 1)) = z.ToString
            Next
            ComboBox_Liuri.Items.AddRange(dat)
        End If
        If orilen > GL_subtract Then
            ' Removing at index GL_subtract repeatedly deletes the surplus tail days. For example,
            ' 31 items and a 29-day month drop "30" and then "31".
            Do While ComboBox_Liuri.Items.Count <> GL_subtract
                ComboBox_Liuri.Items.RemoveAt(GL_subtract)
            Loop
        End If
    End Sub
#End Region

    Private Sub ToolStripMenuItem_Update_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Update.Click
        ' An equal version string shows a message box and stops. Otherwise the update page is
        ' handed to the system's default handler, and any exception from Process.Start is
        ' discarded.
        If Global_newVersion = Global_Version Then MessageBox.Show("软件已经为最新版本,当前版本号为" & Global_Version, "版本检查！") : Exit Sub
        Try
            System.Diagnostics.Process.Start("https://www.software-vendor.example/software/xfbz/update.html")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub PaintHechongLines(GZ1 As String, GZ2 As String, TGorDZ As String, lineColor As Color)
        ' The drawing surface is sized to span from the form's left edge to the right edge of
        ' Panel_Flow, and from the top down to Label_HuankongYear.
        PictureBox_DrawingHechong.Width = Panel_Flow.Left + Panel_Flow.Width
        PictureBox_DrawingHechong.Height = Label_HuankongYear.Top
        PictureBox_DrawingHechong.Left = 0
        PictureBox_DrawingHechong.Top = 0
        If TGorDZ = "TG" Then

        Else

        End If
    End Sub
End Class
End Namespace
