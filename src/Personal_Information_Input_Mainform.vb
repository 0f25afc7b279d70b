Namespace telneria
''' <summary>
''' Birthday input (生日排盘): name, sex, Gregorian or lunar date and time, place or longitude.
''' </summary>
Public Class Personal_Information_Input_Mainform

    '程序自动填写控件时为True，此时各下拉框的改变事件不做处理
    Private FillingAuto As Boolean = False

    ''' <summary>
    ''' The Gregorian years run from 1901 and the lunar years from 1900. The day lists and the lunar
    ''' month list are not filled here. Fill_GLDays, Fill_NLMonths and Fill_NLDays build them once a
    ''' year or month is set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        For i = 1901 To 2100
            ComboBox_GLYear.Items.Add(i.ToString)
        Next
        For i = 1900 To 2100
            ComboBox_NLYear.Items.Add(i.ToString)
        Next
        For i = 1 To 12
            ComboBox_GLMonth.Items.Add(i.ToString)
        Next
        For i = 0 To 23
            ComboBox_GLHour.Items.Add(i.ToString)
            ComboBox_NLHour.Items.Add(i.ToString)
        Next
        For i = 0 To 59
            ComboBox_GLMinute.Items.Add(i.ToString)
            ComboBox_NLMinute.Items.Add(i.ToString)
        Next
    End Sub

    Private Sub Personal_Information_Input_Mainform_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close the user starts is turned into a hide. A close for any other reason goes
        ' through normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        '隐藏窗体，保留输入内容
        e.Cancel = True
        Hide()
        Main_Window.Focus()
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "生日排盘输入窗口：选择公历或农历生日、出生地，然后点击" & vbLQ & "确认日期并排盘" & vbRQ & "。"
    End Sub

    ''' <summary>
    ''' Fills the form. name "Quickly输入Au12bbCD_Birthday" fills only the date (Gregorian from glDate
    ''' or lunar from nlYear..nlMinute and leapMonth, by useGregorian); "Quickly输入Au12bbCD_Division"
    ''' fills only the place. division is {province, city, county, longitude text}; an empty longitude
    ''' is looked up in Countrys.
    ''' </summary>
    Public Sub Refresh_BirthdayWin_Auto(name As String, sex As String, glDate As Date, nlYear As Integer, nlMonth As Integer,
            nlDay As Integer, nlHour As Integer, nlMinute As Integer, division() As String, ifTrueSolar As Boolean,
            ifLongitude As Boolean, useGregorian As Boolean, leapMonth As Boolean)
        ' FillingAuto stays True for the whole fill. The SelectedIndexChanged handlers raised by
        ' setting Text and Checked then return at once, so they do not rebuild lists, overwrite
        ' the longitude or cast a chart in 择日 mode.
        FillingAuto = True
        If name <> "Quickly输入Au12bbCD_Division" Then
            If useGregorian Then
                RadioButton_GL.Checked = True
                Set_GLDate(glDate)
            Else
                RadioButton_NL.Checked = True
                Set_NLDate(nlYear, nlMonth, nlDay, nlHour, nlMinute, leapMonth)
            End If
            ' Show_Exchange rebuilds the other calendar's combo boxes from the date just set and
            ' updates the conversion label.
            Show_Exchange()
        End If
        If name <> "Quickly输入Au12bbCD_Birthday" Then
            ComboBox_Province.Text = division(0)
            ' The city list is built before the city text is set, and the county list before the
            ' county text, so each text can match an item.
            Fill_Citys(division(0))
            ComboBox_City.Text = division(1)
            Fill_Countys(division(0), division(1))
            ComboBox_County.Text = division(2)
            ' An empty longitude is looked up in Countrys. If no row matches, the lookup gives ""
            ' and the box is left empty.
            If division(3) = "" Then
                TextBox_Longitude.Text = Division_Longitude(division(0), division(1), division(2))
            Else
                TextBox_Longitude.Text = division(3)
            End If
            RadioButton_Division.Checked = True
        End If
        ' Only a full fill, with neither special name, sets the name, the sex and both radio
        ' pairs. In that case ifLongitude overrides the RadioButton_Division set just above.
        If name <> "Quickly输入Au12bbCD_Birthday" And name <> "Quickly输入Au12bbCD_Division" Then
            TextBox_Name.Text = name
            If sex = "男" Then
                Button_selMan.Checked = True
            Else
                Button_selLady.Checked = True
            End If
            RadioButton_TrueSolar.Checked = ifTrueSolar
            RadioButton_Beijing.Checked = Not ifTrueSolar
            RadioButton_Longitude.Checked = ifLongitude
            RadioButton_Division.Checked = Not ifLongitude
        End If
        FillingAuto = False
    End Sub

    ''' <summary>
    ''' Casts the chart from the form: the lunar date is turned into the Gregorian one, the longitude
    ''' comes from Countrys for the chosen place (or the typed one), true solar time is applied when
    ''' chosen, then Birthday_PaiPan_All draws every plate and the chart goes to the history.
    ''' </summary>
    Public Sub Paipan_ConfirmKeyDwon()
        Dim Name_Mingzhu As String = TextBox_Name.Text
        Dim Sex_Mingzhu As String
        If Button_selMan.Checked = True Then
            Sex_Mingzhu = "男"
        Else
            Sex_Mingzhu = "女"
        End If
        Dim GLBirthday As Date
        Try
            ' Read_Birthday throws when combo text is empty, not numeric or out of range, or when
            ' the lunar date cannot be converted. Any of these cancels the chart.
            GLBirthday = Read_Birthday()
        Catch ex As Exception
            MessageBox.Show("您输入的日期有误，请重新核对后再排盘。")
            Exit Sub
        End Try
        Dim Division_Mingzhu(3) As String
        Division_Mingzhu(0) = ComboBox_Province.Text
        Division_Mingzhu(1) = ComboBox_City.Text
        Division_Mingzhu(2) = ComboBox_County.Text
        Division_Mingzhu(3) = TextBox_Longitude.Text
        '按出生地排盘时，经度从Countrys表查出
        If RadioButton_Division.Checked Then
            Dim Jingdu As String = Division_Longitude(Division_Mingzhu(0), Division_Mingzhu(1), Division_Mingzhu(2))
            If Jingdu <> "" Then Division_Mingzhu(3) = Jingdu
            TextBox_Longitude.Text = Division_Mingzhu(3)
        End If
        ' This check comes before the CDbl calls below, which would throw on non-numeric text.
        If Not IsNumeric(Division_Mingzhu(3)) Then
            MessageBox.Show("无法确定出生地经度，请选择出生地或输入经度。")
            Exit Sub
        End If
        Dim STBirthday As Date = GLBirthday
        ' True solar time changes only STBirthday. GLBirthday stays clock time and is passed too,
        ' and the lunar text below is built from clock time.
        If RadioButton_TrueSolar.Checked Then
            If RadioButton_Longitude.Checked Then
                STBirthday = True_Solartime_Longitude(GLBirthday, CDbl(Division_Mingzhu(3)))
            Else
                STBirthday = True_Solartime(GLBirthday, CDbl(Division_Mingzhu(3)))
            End If
        End If
        ' Format "H:mm" gives a 24-hour time with no leading zero on the hour, for example "8:05".
        Dim NLBirthday As String = date_GLtoNL(GLBirthday) & " " & Format(GLBirthday, "H:mm")
        Call Birthday_PaiPan_All(Name_Mingzhu, Sex_Mingzhu, STBirthday, GLBirthday, RadioButton_TrueSolar.Checked, NLBirthday, Division_Mingzhu, RadioButton_Longitude.Checked)
        '历史排盘调入时不再写入历史
        If if_History_Paipan = False Then
            writeToHistory()
        End If
    End Sub

    Private Sub Button_Confirm_Click(sender As Object, e As EventArgs) Handles Button_Confirm.Click
        Paipan_ConfirmKeyDwon()
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Hide()
        Main_Window.Focus()
    End Sub

    '地区查询
    Private Sub Button_Division_Click(sender As Object, e As EventArgs) Handles Button_Division.Click
        Form_Division_Quickly.Show()
        Form_Division_Quickly.Activate()
    End Sub

    '调入已保存的生日数据（该窗口关闭时释放，需重新创建）
    Private Sub Button_InputData_Click(sender As Object, e As EventArgs) Handles Button_InputData.Click
        ' Showing a disposed form throws, so a new instance replaces it first.
        If Input_PersonlaInformation_form.IsDisposed Then
            Input_PersonlaInformation_form = New Input_PersonlaInformation
        End If
        Input_PersonlaInformation_form.Show()
        Input_PersonlaInformation_form.Activate()
    End Sub

#Region "日期"
    '按所选历法读出公历出生时间，农历先换算成公历
    Private Function Read_Birthday() As Date
        ' The combo text is converted to Integer implicitly. Empty or non-numeric text, or a value
        ' out of range such as day 31 in April, throws, and each caller catches it.
        If RadioButton_GL.Checked Then
            Return New Date(ComboBox_GLYear.Text, ComboBox_GLMonth.Text, ComboBox_GLDay.Text, ComboBox_GLHour.Text, ComboBox_GLMinute.Text, 0)
        End If
        Dim Yue As String = ComboBox_NLMonth.Text
        ' Month text "闰4" is read as month 4 with the leap flag True, and "4" as month 4 with it
        ' False.
        Dim NLtoGL As Date = date_NLtoGL(ComboBox_NLYear.Text, Replace(Yue, "闰", ""), ComboBox_NLDay.Text, Yue.StartsWith("闰"))
        ' Nothing for a Date is its default value, so a conversion that returns the default is
        ' treated as a failure.
        If NLtoGL = Nothing Then Throw New ArgumentException("农历日期超出范围")
        ' Hour and minute are added to midnight of the converted day.
        Return NLtoGL.AddHours(ComboBox_NLHour.Text).AddMinutes(ComboBox_NLMinute.Text)
    End Function

    Private Sub Set_GLDate(GLDate As Date)
        ComboBox_GLYear.Text = GLDate.Year.ToString
        ComboBox_GLMonth.Text = GLDate.Month.ToString
        ' The day list is rebuilt for the new year and month before the day is set, so the day is
        ' chosen from the right number of days.
        Fill_GLDays()
        ComboBox_GLDay.Text = GLDate.Day.ToString
        ComboBox_GLHour.Text = GLDate.Hour.ToString
        ComboBox_GLMinute.Text = GLDate.Minute.ToString
    End Sub

    Private Sub Set_NLDate(Nian As Integer, Yue As Integer, Ri As Integer, Shi As Integer, Fen As Integer, Leap As Boolean)
        ComboBox_NLYear.Text = Nian.ToString
        ' Months are rebuilt for the year first, so an item such as "闰4" exists before the month
        ' text is set. Days are then rebuilt for that month.
        Fill_NLMonths()
        ComboBox_NLMonth.Text = If(Leap, "闰", "") & Yue
        Fill_NLDays()
        ComboBox_NLDay.Text = Ri.ToString
        ComboBox_NLHour.Text = Shi.ToString
        ComboBox_NLMinute.Text = Fen.ToString
    End Sub

    '公历日下拉：当月天数，原来的日超出时取月末
    Private Sub Fill_GLDays()
        ' Val gives 0 for empty text, and the Max(1, …) below then selects day 1. For example, day
        ' 31 followed by a switch to a 28-day February gives Min(31, 28) = 28, which selects index
        ' 27, "28".
        Dim Ri As Integer = Val(ComboBox_GLDay.Text)
        ComboBox_GLDay.Items.Clear()
        For i = 1 To GLErYue_days(ComboBox_GLYear.Text, ComboBox_GLMonth.Text)
            ComboBox_GLDay.Items.Add(i.ToString)
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged. Every caller shown holds FillingAuto
        ' True, so the handler returns at once.
        ComboBox_GLDay.SelectedIndex = Math.Max(1, Math.Min(Ri, ComboBox_GLDay.Items.Count)) - 1
    End Sub

    '农历月下拉：1到12月，闰月（如“闰4”）排在同号月之后
    Private Sub Fill_NLMonths()
        Dim Yue As String = ComboBox_NLMonth.Text
        ' The leap month is read before the list is cleared, and the previous text is saved so it
        ' can be restored.
        Dim RunYue As Integer = NL_RunMonth(ComboBox_NLYear.Text)
        ComboBox_NLMonth.Items.Clear()
        For i = 1 To 12
            ComboBox_NLMonth.Items.Add(i.ToString)
            ' A leap month follows the month with the same number. With RunYue = 4 the list reads
            ' …, "4", "闰4", "5", ….
            If i = RunYue Then ComboBox_NLMonth.Items.Add("闰" & i)
        Next
        ComboBox_NLMonth.Text = Yue
        ' If the restored text matches no item (a leap month that the new year lacks), the plain
        ' month of that number is tried, then the first month.
        If ComboBox_NLMonth.SelectedIndex < 0 Then ComboBox_NLMonth.Text = Replace(Yue, "闰", "")
        If ComboBox_NLMonth.SelectedIndex < 0 Then ComboBox_NLMonth.SelectedIndex = 0
    End Sub

    '农历日下拉：当月29或30天
    Private Sub Fill_NLDays()
        ' The same clamp as for Gregorian days applies, so lunar day 30 in a 29-day month becomes
        ' 29.
        Dim Ri As Integer = Val(ComboBox_NLDay.Text)
        Dim Yue As String = ComboBox_NLMonth.Text
        ComboBox_NLDay.Items.Clear()
        For i = 1 To NLErYue_days(ComboBox_NLYear.Text, Replace(Yue, "闰", ""), Yue.StartsWith("闰"))
            ComboBox_NLDay.Items.Add(i.ToString)
        Next
        ComboBox_NLDay.SelectedIndex = Math.Max(1, Math.Min(Ri, ComboBox_NLDay.Items.Count)) - 1
    End Sub

    '农历某年的闰月（无闰月为0）：只有闰月与同号的本月换算出的公历日期不同
    Private Function NL_RunMonth(Nian As Integer) As Integer
        ' A month that is not a leap month converts to the same date whichever leap flag is given.
        ' The first month where the two results differ is taken as the leap month.
        For i = 1 To 12
            If date_NLtoGL(Nian, i, 1, True) <> date_NLtoGL(Nian, i, 1, False) Then Return i
        Next
        Return 0
    End Function

    '公历日期换算为农历年、月、日：取不晚于该日的最后一个农历月初一
    Private Sub GLtoNL_Number(GLDate As Date, ByRef Nian As Integer, ByRef Yue As Integer, ByRef Ri As Integer, ByRef Leap As Boolean)
        Nian = GLDate.Year
        ' A date before lunar New Year of its Gregorian year belongs to the previous lunar year.
        If GLDate.Date < date_NLtoGL(Nian, 1, 1) Then Nian -= 1
        Dim RunYue As Integer = NL_RunMonth(Nian)
        ' Months are walked in calendar order, with a leap month after the plain one. Each month
        ' whose first day is not later than the date overwrites the result, so the last such month
        ' wins.
        For i = 1 To 12
            For Each IsRun As Boolean In If(i = RunYue, {False, True}, {False})
                Dim Chuyi As Date = date_NLtoGL(Nian, i, 1, IsRun)
                If Chuyi <= GLDate.Date Then
                    Yue = i
                    Leap = IsRun
                    ' For example, a month whose 初一 falls on the 10th and a date on the 12th give
                    ' Ri = 2 + 1 = 3.
                    Ri = (GLDate.Date - Chuyi).Days + 1
                End If
            Next
        Next
    End Sub

    '公历、农历互相换算，另一组下拉框随之更新，并显示换算结果
    Private Sub Show_Exchange()
        Try
            Dim GLBirthday As Date = Read_Birthday()
            ' In Gregorian mode the lunar combo boxes follow the date. In lunar mode the Gregorian
            ' ones do.
            If RadioButton_GL.Checked Then
                Dim Nian, Yue, Ri As Integer, Leap As Boolean
                GLtoNL_Number(GLBirthday, Nian, Yue, Ri, Leap)
                Set_NLDate(Nian, Yue, Ri, GLBirthday.Hour, GLBirthday.Minute, Leap)
            Else
                Set_GLDate(GLBirthday)
            End If
            Label_Exchange.Text = "公历" & Format(GLBirthday, "yyyy年M月d日 H:mm") & "  ⇔  " & date_GLtoNL(GLBirthday)
        Catch ex As Exception
            ' On any failure the other group is left as it was, and only the label reports the
            ' error.
            Label_Exchange.Text = "日期输入有误，请重新选择。"
        End Try
    End Sub

    Private Sub ComboBox_Date_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_GLYear.SelectedIndexChanged,
            ComboBox_GLMonth.SelectedIndexChanged, ComboBox_GLDay.SelectedIndexChanged, ComboBox_GLHour.SelectedIndexChanged,
            ComboBox_GLMinute.SelectedIndexChanged, ComboBox_NLYear.SelectedIndexChanged, ComboBox_NLMonth.SelectedIndexChanged,
            ComboBox_NLDay.SelectedIndexChanged, ComboBox_NLHour.SelectedIndexChanged, ComboBox_NLMinute.SelectedIndexChanged
        ' The guard stops re-entry, because Show_Exchange sets combo boxes that raise this same
        ' event.
        If FillingAuto Then Exit Sub
        FillingAuto = True
        Try
            ' The calendar is chosen by the control-name prefix, and a change in either group
            ' selects that calendar.
            If CType(sender, ComboBox).Name.StartsWith("ComboBox_GL") Then
                RadioButton_GL.Checked = True
                ' Only a year or month change can change the number of days.
                If sender Is ComboBox_GLYear Or sender Is ComboBox_GLMonth Then Fill_GLDays()
            Else
                RadioButton_NL.Checked = True
                ' A lunar year change can also move or remove the leap month, so the months are
                ' rebuilt before the days.
                If sender Is ComboBox_NLYear Then Fill_NLMonths()
                If sender Is ComboBox_NLYear Or sender Is ComboBox_NLMonth Then Fill_NLDays()
            End If
        Catch ex As Exception
        End Try
        ' Errors from refilling are ignored above, and Show_Exchange then shows a bad date on the
        ' label.
        Show_Exchange()
        FillingAuto = False
        '择日模式：修改年月日时后立即排盘
        If Setting_ZeriYesNo = True Then Paipan_ConfirmKeyDwon()
    End Sub

    '下拉框中键入日期后按回车确认，同选定一项
    Private Sub ComboBox_Date_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox_GLYear.KeyDown, ComboBox_GLMonth.KeyDown,
            ComboBox_GLDay.KeyDown, ComboBox_GLHour.KeyDown, ComboBox_GLMinute.KeyDown, ComboBox_NLYear.KeyDown, ComboBox_NLMonth.KeyDown,
            ComboBox_NLDay.KeyDown, ComboBox_NLHour.KeyDown, ComboBox_NLMinute.KeyDown
        ' KeyEventArgs is passed on as EventArgs, and the handler never reads e.
        If e.KeyCode = Keys.Enter Then ComboBox_Date_SelectedIndexChanged(sender, e)
    End Sub

    '在某组日期下拉框中输入时，即选用该历法
    Private Sub ComboBox_GL_Enter(sender As Object, e As EventArgs) Handles ComboBox_GLYear.Enter, ComboBox_GLMonth.Enter,
            ComboBox_GLDay.Enter, ComboBox_GLHour.Enter, ComboBox_GLMinute.Enter
        ' Entering a combo box switches the calendar without changing any value.
        RadioButton_GL.Checked = True
    End Sub

    Private Sub ComboBox_NL_Enter(sender As Object, e As EventArgs) Handles ComboBox_NLYear.Enter, ComboBox_NLMonth.Enter,
            ComboBox_NLDay.Enter, ComboBox_NLHour.Enter, ComboBox_NLMinute.Enter
        RadioButton_NL.Checked = True
    End Sub
#End Region

#Region "出生地"
    '城市下拉：Citys表每省一列，城市自第一行起连续排列（同设置窗口）
    Private Sub Fill_Citys(Province As String)
        ComboBox_City.Items.Clear()
        With mdbDataSet_AppRun.Tables("Citys")
            ' Column 0 is skipped. A province that matches no column leaves the city list empty.
            For j = 1 To .Columns.Count - 1
                If .Columns(j).ColumnName = Province Then
                    For k = 0 To .Rows.Count - 1
                        ' Reading stops at the first empty cell, so a province's cities must fill
                        ' its column from row 0 without gaps.
                        If .Rows(k)(j).ToString = "" Then Exit For
                        ComboBox_City.Items.Add(.Rows(k)(j).ToString)
                    Next
                End If
            Next
        End With
    End Sub

    '区县下拉：Countrys表每省三列（市级单位、县级单位、经度），取该市的各行
    Private Sub Fill_Countys(Province As String, City As String)
        ComboBox_County.Items.Clear()
        With mdbDataSet_AppRun.Tables("Countrys")
            For j = 1 To .Columns.Count - 1
                ' The column named for the province holds city names, the next column holds
                ' counties and the one after holds longitudes. Every row is scanned, so a city's
                ' counties need not be contiguous.
                If .Columns(j).ColumnName = Province & "下辖市级单位" Then
                    For k = 0 To .Rows.Count - 1
                        If .Rows(k)(j).ToString = City Then ComboBox_County.Items.Add(.Rows(k)(j + 1).ToString)
                    Next
                End If
            Next
        End With
    End Sub

    '出生地经度：Countrys表中该市、该区县一行的经度列，查不到时为空
    Private Function Division_Longitude(Province As String, City As String, County As String) As String
        With mdbDataSet_AppRun.Tables("Countrys")
            For j = 1 To .Columns.Count - 1
                If .Columns(j).ColumnName = Province & "下辖市级单位" Then
                    For k = 0 To .Rows.Count - 1
                        ' The first row that matches both city and county wins, and its longitude
                        ' is two columns to the right.
                        If .Rows(k)(j).ToString = City And .Rows(k)(j + 1).ToString = County Then Return .Rows(k)(j + 2).ToString
                    Next
                End If
            Next
        End With
        ' An empty result makes Paipan_ConfirmKeyDwon keep the typed longitude, and an empty box
        ' then fails its IsNumeric check.
        Return ""
    End Function

    '选省后列出其城市并选第一个，选市后列出其区县并选第一个，再查出经度
    Private Sub ComboBox_Division_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Province.SelectedIndexChanged,
            ComboBox_City.SelectedIndexChanged, ComboBox_County.SelectedIndexChanged
        If FillingAuto Then Exit Sub
        FillingAuto = True
        If sender Is ComboBox_Province Then
            Fill_Citys(ComboBox_Province.Text)
            ' A new province selects the first city, or clears the city when there is none.
            If ComboBox_City.Items.Count > 0 Then ComboBox_City.SelectedIndex = 0 Else ComboBox_City.Text = ""
        End If
        ' Province and city changes rebuild the county list. A county change only re-reads the
        ' longitude.
        If sender IsNot ComboBox_County Then
            Fill_Countys(ComboBox_Province.Text, ComboBox_City.Text)
            If ComboBox_County.Items.Count > 0 Then ComboBox_County.SelectedIndex = 0 Else ComboBox_County.Text = ""
        End If
        ' The longitude box is overwritten even when the lookup gives "".
        TextBox_Longitude.Text = Division_Longitude(ComboBox_Province.Text, ComboBox_City.Text, ComboBox_County.Text)
        RadioButton_Division.Checked = True
        FillingAuto = False
    End Sub

    Private Sub ComboBox_Division_Enter(sender As Object, e As EventArgs) Handles ComboBox_Province.Enter, ComboBox_City.Enter, ComboBox_County.Enter
        RadioButton_Division.Checked = True
    End Sub

    Private Sub TextBox_Longitude_Enter(sender As Object, e As EventArgs) Handles TextBox_Longitude.Enter
        ' Focusing the longitude box switches the source to the typed longitude, which
        ' Paipan_ConfirmKeyDwon then uses as is.
        RadioButton_Longitude.Checked = True
    End Sub
#End Region
End Class
End Namespace
