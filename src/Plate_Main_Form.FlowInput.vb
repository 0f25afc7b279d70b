' Handles keyboard, mouse-wheel and click input on the four flow-date combo boxes (year, month,
' day, hour), then redraws the pillar pictures from the chosen date. KeyDown saves the current
' year, month, day, hour and day-list length into the shared old* fields. KeyUp reads those saved
' values to carry or borrow across day, month and year limits, wrapping between 1801 and 2150.
' KeyUp and MouseWheel both detach the SelectedIndexChanged handlers of the four boxes and
' ComboBox_Yun before changing any text, then attach them again. Yun_paipan_Change fills the four
' boxes from the selected luck period, repaints, and finishes through Public_OtherPanRefresh,
' which updates the open secondary forms.
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Runs after the key's own effect on the box, so the box text already holds the new value,
    ''' while oldYear, oldMonth, oldDay, oldHour and oldDayCount still hold the values
    ''' ComboBox_Input_KeyDown saved before the key.
    ''' </summary>
    Private Sub ComboBox_Input_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Liunian.KeyUp, ComboBox_Liuyue.KeyUp, ComboBox_Liuri.KeyUp, ComboBox_Liushi.KeyUp

        ' The Text assignments below would otherwise run the selection handlers once per change.
        ' The Finally block attaches them again, so they come back on every exit path, including
        ' exceptions.
        RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged

        Try
        Dim formatComboxBox As ComboBox = sender, value As String
        value = formatComboxBox.Text
        Dim inputFailed As Boolean = False

        ' The shared formatting routine gets the previous key code. oldKeyCode is updated only
        ' after this call, so the next KeyUp sees this key as the previous one.
        Module_Birthday_Share.ComboBox_Format_Keyup(formatComboxBox, e, oldKeyCode)

        oldKeyCode = e.KeyCode

        If e.KeyCode = Keys.Enter Then
            '许多地方要作用算法
            '1、录入非法的日期处理 （年/月，月/日，年/月，时先调入下拉框，脱离输入框再录入）
            '2、调入下拉框选择当月的天数。
            '3、当是闰月的时候要运行闰月算法，但是需要回车。
            '4、据此显示四柱一运
            '5、月令显示处的节气跟新
            '6、干支年份的换算信息
            Try
                ' In the Enter branch, year or month entry clamps the day and rebuilds the day
                ' list. Focus then moves year → month → day → hour → back to year.
                If formatComboxBox.Name = "ComboBox_Liunian" Then
                    Dim days As Integer = 0
                    ' If GLErYue_days returns 28 for the entered year and month and the day box
                    ' shows 31, the day becomes 28. The day is clamped before
                    ' Detect_GL_Month_days_ForPaipan rebuilds the list, so the day text never
                    ' exceeds the new count.
                    days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                    If days < CInt(ComboBox_Liuri.Text) Then
                        ComboBox_Liuri.Text = days.ToString
                    End If
                    Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

                    ' Focus moves on from the year box only while Panel_Flow is shown.
                    If Panel_Flow.Visible Then
                        ComboBox_Liuyue.Focus()
                    End If

                ElseIf formatComboxBox.Name = "ComboBox_Liuyue" Then
                    Dim days As Integer = 0
                    days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

                    If days < CInt(ComboBox_Liuri.Text) Then
                        ComboBox_Liuri.Text = days.ToString
                    End If
                    Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                    ComboBox_Liuri.Focus()

                ElseIf formatComboxBox.Name = "ComboBox_Liuri" Then
                    ComboBox_Liushi.Focus()
                    ComboBox_Liushi.Focus()

                ElseIf formatComboxBox.Name = "ComboBox_Liushi" Then
                    ComboBox_Liunian.Focus()
                End If
                formatComboxBox.DroppedDown = False

            Catch ex As Exception
                MessageBox.Show("输入错误，下拉框输入后记得回车确认哦！", "年月日时选择框输入提示（ESC键关闭）")
                inputFailed = True

            End Try

        ElseIf e.KeyCode = Keys.Down Then                                                                        '按↓键操作
            ' 上下移动键操作
            If formatComboxBox.Name = "ComboBox_Liunian" Then                                               '如果是流年下拉框
                ' Arrowing through years can land on a shorter month, for example 29 February
                ' moving to a non-leap year, so the day is clamped the same way as for Enter.
                Dim days As Integer = 0
                days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

                If days < CInt(ComboBox_Liuri.Text) Then
                    ComboBox_Liuri.Text = days.ToString
                End If
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

            ElseIf formatComboxBox.Name = "ComboBox_Liuyue" Then

                ' The month box is only corrected when it was at 12 before the key. It then wraps
                ' to January of the next year, and 2150 wraps round to 1801, so 2150-12 followed
                ' by Down gives 1801-1. Other months keep the text the key gave them.
                If oldMonth = 12 Then
                    If oldYear = 2150 Then
                        ComboBox_Liunian.Text = "1801"
                    Else
                        ComboBox_Liunian.Text = (oldYear + 1).ToString
                    End If
                    ComboBox_Liuyue.Text = "1"
                End If

                Dim days As Integer = 0
                days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

                If days < CInt(ComboBox_Liuri.Text) Then
                    ComboBox_Liuri.Text = days.ToString
                End If
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

            ElseIf formatComboxBox.Name = "ComboBox_Liuri" Then

                ' The day carries over only when the saved day equals the saved length of the day
                ' list, that is, the last day. For example, 31 with 31 items becomes day 1 of the
                ' next month. The list is rebuilt for the new month before the day is set to 1.
                If oldDay = oldDayCount Then
                    If oldMonth = 12 Then
                        ComboBox_Liuyue.Text = "1"
                        If oldYear = 2150 Then
                            ComboBox_Liunian.Text = "1801"
                        Else
                            ComboBox_Liunian.Text = (oldYear + 1).ToString
                        End If
                    Else
                        ComboBox_Liuyue.Text = (oldMonth + 1).ToString
                    End If
                    Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                    ComboBox_Liuri.Text = "1"

                End If

            ElseIf formatComboxBox.Name = "ComboBox_Liushi" Then
                ' Hour 23 rolls to 0 and carries one day forward. The day-to-month and
                ' month-to-year carries are the same as in the day box. A day that is not the last
                ' just gains one.
                If oldHour = 23 Then
                    If oldDay = oldDayCount Then
                        If oldMonth = 12 Then
                            ComboBox_Liuyue.Text = "1"
                            If oldYear = 2150 Then
                                ComboBox_Liunian.Text = "1801"
                            Else
                                ComboBox_Liunian.Text = (oldYear + 1).ToString
                            End If
                        Else
                            ComboBox_Liuyue.Text = (oldMonth + 1).ToString
                        End If
                        Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                        ComboBox_Liuri.Text = "1"
                    Else
                        ComboBox_Liuri.Text = (oldDay + 1).ToString
                    End If
                    ComboBox_Liushi.Text = "0"
                End If
            End If

        ElseIf e.KeyCode = Keys.Up Then                                                                           '按↑键操作
            ' 上下移动键操作

            If formatComboxBox.Name = "ComboBox_Liunian" Then
                Dim days As Integer = 0
                days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

                If days < CInt(ComboBox_Liuri.Text) Then
                    ComboBox_Liuri.Text = days.ToString
                End If
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

            ElseIf formatComboxBox.Name = "ComboBox_Liuyue" Then
                ' This mirrors the Down case. January borrows into December of the previous year,
                ' and 1801 wraps round to 2150.
                If oldMonth = 1 Then
                    If oldYear = 1801 Then
                        ComboBox_Liunian.Text = "2150"
                    Else
                        ComboBox_Liunian.Text = (oldYear - 1).ToString
                    End If
                    ComboBox_Liuyue.Text = "12"
                End If
                Dim days As Integer = 0
                days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

                If days < CInt(ComboBox_Liuri.Text) Then
                    ComboBox_Liuri.Text = days.ToString
                End If
                Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)

            ElseIf formatComboxBox.Name = "ComboBox_Liuri" Then

                ' Day 1 borrows from the previous month. After the list is rebuilt, the day is set
                ' to the new item count, so for example 1801-01-01 with Up becomes the last listed
                ' day of 2150-12.
                If oldDay = 1 Then
                    If oldMonth = 1 Then
                        ComboBox_Liuyue.Text = "12"
                        If oldYear = 1801 Then
                            ComboBox_Liunian.Text = "2150"
                        Else
                            ComboBox_Liunian.Text = (oldYear - 1).ToString
                        End If
                    Else
                        ComboBox_Liuyue.Text = (oldMonth - 1).ToString
                    End If
                    Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                    ComboBox_Liuri.Text = ComboBox_Liuri.Items.Count.ToString
                End If

            ElseIf formatComboxBox.Name = "ComboBox_Liushi" Then
                ' Hour 0 rolls back to 23 of the previous day. Only the first day of the month
                ' borrows a month, and only January borrows a year.
                If oldHour = 0 Then
                    If oldDay = 1 Then
                        If oldMonth = 1 Then
                            ComboBox_Liuyue.Text = "12"
                            If oldYear = 1801 Then
                                ComboBox_Liunian.Text = "2150"
                            Else
                                ComboBox_Liunian.Text = (oldYear - 1).ToString
                            End If
                        Else
                            ComboBox_Liuyue.Text = (oldMonth - 1).ToString
                        End If
                        Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
                        ComboBox_Liuri.Text = ComboBox_Liuri.Items.Count.ToString
                    Else
                        ComboBox_Liuri.Text = (oldDay - 1).ToString

                    End If
                    ComboBox_Liushi.Text = "23"
                End If
            End If

        End If

        ' The redraw runs only for arrow keys and Enter. Typed characters only change the text
        ' until one of those keys is pressed.
        If Not inputFailed Then
            If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
                LiuNYRS_paipan_Change(formatComboxBox.Name)
            End If
        End If
        Finally

        AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged

        End Try
    End Sub
    ''' <summary>
    ''' Closing the drop-down on arrow keys lets the arrows step the selected value. The snapshot
    ''' below must be taken here, before the key changes the text, because KeyUp decides carries
    ''' from it.
    ''' </summary>
    Private Sub ComboBox_Input_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox_Liunian.KeyDown, ComboBox_Liuyue.KeyDown, ComboBox_Liuri.KeyDown, ComboBox_Liushi.KeyDown

        Dim formatComboxBox As ComboBox = sender

        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            formatComboxBox.DroppedDown = False '摁键后关闭下拉
        End If

        ' The exception is swallowed. If one box holds non-numeric text, the fields assigned
        ' before it are updated, while that field and the ones after it keep their earlier values.
        Try
            oldYear = ComboBox_Liunian.Text
            oldMonth = ComboBox_Liuyue.Text
            oldDay = ComboBox_Liuri.Text
            oldHour = ComboBox_Liushi.Text
            oldDayCount = ComboBox_Liuri.Items.Count
        Catch ex As Exception
        End Try

        ' Set True here, and cleared again by ComboBox_Input_Click and ComboBox_MouseWheel.
        KeyTypeNumber = True

    End Sub

    ''' <summary>
    ''' The three flags change before the ComboxEenterKeyStaus check, so they are updated even when
    ''' the wheel event then exits without redrawing.
    ''' </summary>
    Private Sub ComboBox_MouseWheel(sender As Object, e As MouseEventArgs) Handles ComboBox_Liunian.MouseWheel, ComboBox_Liuyue.MouseWheel, ComboBox_Liuri.MouseWheel, ComboBox_Liushi.MouseWheel

        nowMouseWheel = True
        KeyTypeNumber = False '在输入时间鼠标滑动事件触发后，可以允许回车刷新
        DXyunSelectChangeStatus = False
        Dim formatComboxBox As ComboBox = sender
        If ComboxEenterKeyStaus Then
            Exit Sub
        End If

        RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged

        ' Only year and month changes can make the day too large, so only those boxes clamp the
        ' day and rebuild the day list.
        If (formatComboxBox.Name = "ComboBox_Liunian") Or (formatComboxBox.Name = "ComboBox_Liuyue") Then

            Dim days As Integer = 0
            days = GLErYue_days(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
            If days < CInt(ComboBox_Liuri.Text) Then
                ComboBox_Liuri.Text = days.ToString
            End If
            Detect_GL_Month_days_ForPaipan(ComboBox_Liunian.Text, ComboBox_Liuyue.Text)
        End If
        ' The name of the scrolled box tells LiuNYRS_paipan_Change which part of the date changed.
        LiuNYRS_paipan_Change(formatComboxBox.Name)

        AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A click resets the input flags. Clearing oldKeyCode means the next KeyUp passes no previous
    ''' key to the formatting routine. This also covers ComboBox_Yun.
    ''' </summary>
    Private Sub ComboBox_Input_Click(sender As Object, e As EventArgs) Handles ComboBox_Liunian.Click, ComboBox_Liuyue.Click, ComboBox_Liuri.Click, ComboBox_Liushi.Click, ComboBox_Yun.Click
        KeyTypeNumber = False
        nowMouseWheel = False
        oldKeyCode = 0
        DXyunSelectChangeStatus = False
    End Sub

    ''' <summary>
    ''' Detaches the Click handler from the ten luck-period radio buttons, selDY0 to selDY9. It is
    ''' used as a pair with Add_AllRadioWeituo around setting Checked in code.
    ''' </summary>
    Private Sub Remove_AllRadioWeituo()
        RemoveHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY1.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY2.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY3.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY4.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY5.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY6.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY7.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY8.Click, AddressOf RadioButton_selDY_Click
        RemoveHandler RadioButton_selDY9.Click, AddressOf RadioButton_selDY_Click
    End Sub
    ''' <summary>
    ''' Attaches the Click handler to the same ten radio buttons, restoring what
    ''' Remove_AllRadioWeituo took off.
    ''' </summary>
    Private Sub Add_AllRadioWeituo()
        AddHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY1.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY2.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY3.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY4.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY5.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY6.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY7.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY8.Click, AddressOf RadioButton_selDY_Click
        AddHandler RadioButton_selDY9.Click, AddressOf RadioButton_selDY_Click
    End Sub

    Private Sub Public_OtherPanRefresh()

        Paint_ZhangshengShierGong()

        ' The first two characters of ComboBox_Yun are used as stem and branch, so its text must
        ' be at least two characters long.
        Paint_Public_Function(ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), PictureBox_SelectedDayun, "大运")
        Remark_run()
        Remark_Huankong()
        Paint_Hechong()

        '============显示其他面板的代码
        Dim Sel_liunian As Integer = ComboBox_Liunian.Text
        Dim Sel_liuyue As Integer = ComboBox_Liuyue.Text
        Dim Sel_liuri As Integer = ComboBox_Liuri.Text
        Dim Sel_xsz As Integer = ComboBox_Liushi.Text

        ' The date string has the form "2024/3/5  7:59:59", with the minutes and seconds fixed at
        ' 59. CDate parses it using the current culture. The first two characters of the result
        ' are used as the flow-year stem and branch.
        Dim tmpgz_liu As String = SizhuGanzhi(CDate(Sel_liunian & "/" & Sel_liuyue & "/" & Sel_liuri & "  " & Sel_xsz & ":59:59"))
        ' The birth pillars or the ChunGZ pillars are passed, depending on Global_ifChunGZPaipan.
        ' Form_StarsList is only checked for Nothing, while Frm_GanZhiHechong must also not be
        ' disposed.
        If Not Form_StarsList Is Nothing Then
            If Global_ifChunGZPaipan = False Then
                Form_StarsList.Stars_Paipan(Global_BirPaipan_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), tmpgz_liu.Substring(0, 1), tmpgz_liu.Substring(1, 1))
            Else
                Form_StarsList.Stars_Paipan(Global_ChunGZ_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), tmpgz_liu.Substring(0, 1), tmpgz_liu.Substring(1, 1))
            End If
        End If

        If Not Frm_GanZhiHechong Is Nothing AndAlso Not Frm_GanZhiHechong.IsDisposed Then
            If Global_ifChunGZPaipan = False Then
                Frm_GanZhiHechong.SizhuGanzhiHechong(Global_BirPaipan_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), tmpgz_liu.Substring(0, 1), tmpgz_liu.Substring(1, 1))
            Else
                Frm_GanZhiHechong.SizhuGanzhiHechong(Global_ChunGZ_AllsizhuGZ, ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), tmpgz_liu.Substring(0, 1), tmpgz_liu.Substring(1, 1))
            End If
        End If

        '======
        App_GCcollect()
    End Sub

    ''' <summary>
    ''' currentControlName selects the "XiaoYun" or "DaYun" block. Any other value skips both blocks
    ''' and redraws the current date with empty stem, branch and label for the luck period.
    ''' </summary>
    Private Sub Yun_paipan_Change(ByVal currentControlName As String)

        Dim dayun_index As Integer
        Dim DY_liu_ty As String = "", GZgangzhi As String = "", ganstr As String = "", zhistr As String = ""
        If currentControlName = "XiaoYun" Then
            ganstr = ComboBox_Yun.Text.Substring(0, 1)
            zhistr = ComboBox_Yun.Text.Substring(1, 1)
            DY_liu_ty = "小运"

            ' The selected index picks that year's time from
            ' Gloabal_BirPaipan_EveryYearLichunTime, except that index 0 uses the birth start
            ' date. The day is set to "1" before the list is rebuilt, so it fits any month, and
            ' the real day is set afterwards.
            If Global_ifChunGZPaipan = False Then

                Dim selindex As Integer = ComboBox_Yun.SelectedIndex
                Dim nowXiaoYunLiChunTime As Date = Gloabal_BirPaipan_EveryYearLichunTime(selindex)
                If selindex = 0 Then
                    ComboBox_Liunian.Text = Global_BirPaipan_StYear.ToString
                    ComboBox_Liuyue.Text = Global_BirPaipan_StMonth.ToString
                    ComboBox_Liuri.Text = "1"
                    Detect_GL_Month_days_ForPaipan(Global_BirPaipan_StYear, Global_BirPaipan_StMonth)
                    ComboBox_Liuri.Text = Global_BirPaipan_StDay.ToString
                    ComboBox_Liushi.Text = Global_BirPaipan_StHour.ToString
                Else
                    ComboBox_Liunian.Text = nowXiaoYunLiChunTime.Year.ToString
                    ComboBox_Liuyue.Text = nowXiaoYunLiChunTime.Month.ToString
                    ComboBox_Liuri.Text = "1"
                    Detect_GL_Month_days_ForPaipan(nowXiaoYunLiChunTime.Year, nowXiaoYunLiChunTime.Month)
                    ComboBox_Liuri.Text = nowXiaoYunLiChunTime.Day.ToString
                    ComboBox_Liushi.Text = nowXiaoYunLiChunTime.Hour.ToString
                End If
                ' Radio button 0 is checked with its Click handler detached, so the change does
                ' not run RadioButton_selDY_Click.
                RemoveHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
                RadioButton_selDY0.Checked = True
                AddHandler RadioButton_selDY0.Click, AddressOf RadioButton_selDY_Click
                Label_selDayun.Text = ComboBox_Liunian.Text.ToString

            Else
                Label_selDayun.Text = ""
            End If

        End If
        If currentControlName = "DaYun" Then
            ganstr = ComboBox_Yun.Text.Substring(0, 1)
            zhistr = ComboBox_Yun.Text.Substring(1, 1)
            DY_liu_ty = "大运"

            '========先获取是第几步大运
            For dayun_index = 0 To 9
                If Global_BirPaipan_DayunGZ(dayun_index) = ganstr & zhistr Then
                    Exit For
                End If
            Next

            '=============安排按钮的指示功能
            Remove_AllRadioWeituo()
            For Each c As Control In Panel_Main.Controls
                If c.Name = "RadioButton_selDY" & dayun_index Then
                    CType(c, RadioButton).Checked = True
                End If
            Next
            Add_AllRadioWeituo()

            ''======显示大运排盘，如果同时是节气的话并且是按年份排四柱，需要先改变干支
            If Global_ifChunGZPaipan = False Then
                ' If the start time is in 1990 and dayun_index is 3, the boxes show 2020 with the
                ' start time's month, day and hour, and the label shows 2020.
                Dim nowdatayun_year As Integer = Global_BirPaipan_QiyunShijian.Year + dayun_index * 10
                ComboBox_Liunian.Text = nowdatayun_year.ToString
                ComboBox_Liuyue.Text = Global_BirPaipan_QiyunShijian.Month.ToString
                ComboBox_Liuri.Text = "1"
                Detect_GL_Month_days_ForPaipan(nowdatayun_year, Global_BirPaipan_QiyunShijian.Month)
                ComboBox_Liuri.Text = Global_BirPaipan_QiyunShijian.Day.ToString
                ComboBox_Liushi.Text = Global_BirPaipan_QiyunShijian.Hour.ToString
                Label_selDayun.Text = nowdatayun_year.ToString
            Else
                ' In ChunGZ mode there is no birth start time, so the boxes jump to the current
                ' date and hour.
                ComboBox_Liunian.Text = Now.Year.ToString
                ComboBox_Liuyue.Text = Now.Month.ToString
                Detect_GL_Month_days_ForPaipan(Now.Year, Now.Month)
                ComboBox_Liuri.Text = Now.Day.ToString
                ComboBox_Liushi.Text = Now.Hour.ToString
                Label_selDayun.Text = ""
                Label_selDayun.Text = ""
            End If
        End If

        Dim liunian As Integer = ComboBox_Liunian.Text
        Dim liuyue As Integer = ComboBox_Liuyue.Text
        Dim liuri As Integer = ComboBox_Liuri.Text
        Dim liushi As Integer = ComboBox_Liushi.Text

        ' The eight characters of tmpgz_liu are read as four stem-and-branch pairs, for year,
        ' month, day and hour in that order.
        Dim tmpgz_liu As String = SizhuGanzhi(CDate(liunian & "/" & liuyue & "/" & liuri & "  " & liushi & ":59:59"))

        '流年处理
        Paint_Public_Function(tmpgz_liu.Substring(0, 1), tmpgz_liu.Substring(1, 1), PictureBox_SelectedLiunian, "流年")
        Paint_Public_Function(tmpgz_liu.Substring(2, 1), tmpgz_liu.Substring(3, 1), PictureBox_SelectedLiuyue, "流月")
        Paint_Public_Function(tmpgz_liu.Substring(4, 1), tmpgz_liu.Substring(5, 1), PictureBox_SelectedLiuri, "流日")
        Paint_Public_Function(tmpgz_liu.Substring(6, 1), tmpgz_liu.Substring(7, 1), PictureBox_SelectedLiushi, "流时")
        Remark_run()
        Remark_Huankong()


        Paint_Public_Function(ganstr, zhistr, PictureBox_SelectedDayun, DY_liu_ty)
        If Global_ifChunGZPaipan = False Then
            ' The age label is the flow year minus the birth start year. For example, 2020 minus
            ' 1990 gives "30岁".
            Label_selLiunian.Text = (CInt(ComboBox_Liunian.Text) - Global_BirPaipan_StYear).ToString & "岁"
        Else
            Label_selLiunian.Text = ""
        End If
        ' The secondary forms are refreshed last, after every box holds its final value.
        Public_OtherPanRefresh()

    End Sub


End Class
End Namespace
