' Turns free-form Chinese birthday text from either of two text boxes into a normalized
' "year/month/day hour:minute" string, then passes the parsed values to PersonInfo_Frm. When Enter
' is pressed, a key handler copies the box text into the shared inputText field. It then runs
' setNumberToBig, which turns Chinese numerals and month words into digits, and BiaozhunhuaShuru,
' which rebuilds the canonical string and shows it in the matching output box. The two buttons
' later re-read that output box: the Gregorian one through CDate, the lunar one by splitting on
' "/", space and ":". inputText is the only shared state, so setNumberToBig must run before
' BiaozhunhuaShuru for each input.
Namespace telneria
Public Class Input_Birthday_Quickly
    ''' <summary>
    ''' Working buffer for both normalization steps; each key handler overwrites it with the raw box
    ''' text, and each step rewrites it in place.
    ''' </summary>
    Private inputText As String

    ''' <summary>
    ''' Rewrites inputText so Chinese day, number and month words become Arabic digits, and moves a
    ''' leap-month mark "闰" to the very end, where BiaozhunhuaShuru and Button_NL_Click look for it.
    ''' </summary>
    Private Sub setNumberToBig()
        Dim i, m As Integer
        ' Each word is stored at the index equal to its value, so the loop index doubles as the
        ' replacement text.
        Dim y10(10) As String
        Dim y60(60) As String
        y10(1) = "初一"
        y10(2) = "初二"
        y10(3) = "初三"
        y10(4) = "初四"
        y10(5) = "初五"
        y10(6) = "初六"
        y10(7) = "初七"
        y10(8) = "初八"
        y10(9) = "初九"
        y10(10) = "初十"

        y60(0) = "零"
        y60(1) = "一"
        y60(2) = "二"
        y60(3) = "三"
        y60(4) = "四"
        y60(5) = "五"
        y60(6) = "六"
        y60(7) = "七"
        y60(8) = "八"
        y60(9) = "九"
        y60(10) = "十"
        y60(11) = "十一"
        y60(12) = "十二"
        y60(13) = "十三"
        y60(14) = "十四"
        y60(15) = "十五"
        y60(16) = "十六"
        y60(17) = "十七"
        y60(18) = "十八"
        y60(19) = "十九"
        y60(20) = "二十"
        y60(21) = "二十一"
        y60(22) = "二十二"
        y60(23) = "二十三"
        y60(24) = "二十四"
        y60(25) = "二十五"
        y60(26) = "二十六"
        y60(27) = "二十七"
        y60(28) = "二十八"
        y60(29) = "二十九"
        y60(30) = "三十"
        y60(31) = "三十一"
        y60(32) = "三十二"
        y60(33) = "三十三"
        y60(34) = "三十四"
        y60(35) = "三十五"
        y60(36) = "三十六"
        y60(37) = "三十七"
        y60(38) = "三十八"
        y60(39) = "三十九"
        y60(40) = "四十"
        y60(41) = "四十一"
        y60(42) = "四十二"
        y60(43) = "四十三"
        y60(44) = "四十四"
        y60(45) = "四十五"
        y60(46) = "四十六"
        y60(47) = "四十七"
        y60(48) = "四十八"
        y60(49) = "四十九"
        y60(50) = "五十"
        y60(51) = "五十一"
        y60(52) = "五十二"
        y60(53) = "五十三"
        y60(54) = "五十四"
        y60(55) = "五十五"
        y60(56) = "五十六"
        y60(57) = "五十七"
        y60(58) = "五十八"
        y60(59) = "五十九"
        y60(60) = "六十"

        '先将 初一 的 初 字转化为 0
        For i = 0 To 9
            ' y10(0) is never assigned, so the first pass searches for an empty value.
            If InStr(inputText, y10(i)) > 0 Then
                ' A trailing space keeps the day apart from what follows, e.g. "初三子时" becomes "3
                ' 子时"; BiaozhunhuaShuru later turns the space into a "/".
                inputText = Replace(inputText, y10(i), i & " ")
            End If
        Next

        '在对y60()进行逆序循环
        m = 60
        ' Counting down from 60 replaces the longest compound numerals first: "二十一" matches entry
        ' 21 whole, whereas ascending order would turn "一" into "1" first and leave "二十1".
        For i = 0 To 60
            If InStr(inputText, y60(m)) > 0 Then
                inputText = Replace(inputText, y60(m), m.ToString())
            End If
            m = m - 1
        Next

        ' These run after the numeral pass, so "腊月" becomes "12月" and "正月" becomes "1月".
        If InStr(inputText, "腊") > 0 Then inputText = Replace(inputText, "腊", "12")
        If InStr(inputText, "正") > 0 Then inputText = Replace(inputText, "正", "1")
        ' For example "闰4月..." becomes "4月...闰"; later steps test for the mark rather than its
        ' position.
        If InStr(inputText, "闰") > 0 Then
            inputText = Replace(inputText, "闰", "")
            inputText = inputText & "闰"
        End If
        If InStr(inputText, "两") > 0 Then inputText = Replace(inputText, "两", "2")
        ' "半" means half past, so "3点半" becomes "3点30".
        If InStr(inputText, "半") > 0 Then inputText = Replace(inputText, "半", "30")

        Erase y10
        Erase y60
    End Sub

    '请将农历生日标准化 ，方便帮您用类相关的函数直接提出年月日和时分的整数值
    Private Sub BiaozhunhuaShuru()
        ' s keeps the text before rewriting, so the AM/PM and leap checks further down can still
        ' see words such as "下午" or "晚", which the loop below turns into slashes.
        Dim s As String = inputText
        Dim i As Integer

        '设置类似于 0/2/4的输入为 子时 此时寅
        inputText = Replace(inputText, "子时", "/0")
        ' Each double-hour name maps to the even hour it starts at, with a leading slash, e.g. "寅"
        ' to "/4". 子, 辰, 午 and 未 are matched only with "时", so words like "中午" or "午后" keep their
        ' 午 for the checks below.
        inputText = Replace(inputText, "丑", "/2")
        inputText = Replace(inputText, "寅", "/4")
        inputText = Replace(inputText, "卯", "/6")
        inputText = Replace(inputText, "辰时", "/8")
        inputText = Replace(inputText, "巳", "/10")
        inputText = Replace(inputText, "午时", "/12")
        inputText = Replace(inputText, "未时", "/14")
        inputText = Replace(inputText, "申", "/16")
        inputText = Replace(inputText, "酉", "/18")
        inputText = Replace(inputText, "戌", "/20")
        inputText = Replace(inputText, "亥", "/22")

        '删除秒的现象，很多时候不同的软件为了方便计算，或者方便用户输入时，会误输入秒字，这里为了避免错误强制删除秒输入字符 ，即强制分钟为最小计数单位
        If InStr(inputText, "分") > 0 Then
            ' InStr is 1-based, so Substring(0, ii - 1) keeps only the text before "分" and drops
            ' any seconds, e.g. "14点10分05秒" becomes "14点10".
            Dim ii As Integer = InStr(inputText, "分")
            inputText = inputText.Substring(0, ii - 1)
        End If

        '将年月日时分中的需要的字段全部替换为/
        inputText = Replace(inputText, "年", "/")
        inputText = Replace(inputText, "月", "/")
        inputText = Replace(inputText, "、", "/")
        inputText = Replace(inputText, "\", "/")
        inputText = Replace(inputText, "。", "/")
        inputText = Replace(inputText, ".", "/")
        inputText = Replace(inputText, " ", "/")
        ' Hour markers become ":" so the colon test below can detect a missing minute; the
        ' non-digit loop afterwards still turns them into "/".
        inputText = Replace(inputText, "时", ":")
        inputText = Replace(inputText, "点", ":")
        inputText = Replace(inputText, "半", "/30")
        ' "午后" is replaced before the bare "后", so it becomes a plain separator. A bare "后" or "多"
        ' means past the hour and becomes 30 minutes, e.g. "3点多" becomes "3:/30"; "左右" gives 0
        ' minutes.
        inputText = Replace(inputText, "午后", "/")
        inputText = Replace(inputText, "后", "/30")
        inputText = Replace(inputText, "多", "/30")
        inputText = Replace(inputText, "以后", "/30")
        inputText = Replace(inputText, "左右", "/0")

        '如果最后没有输入分钟时，强制增加0分钟
        If InStr(inputText, ":") = Len(inputText) Then inputText = inputText + "0"
        Dim s1, ss1 As String
        s1 = "1234567890"
        ' Every character that is not a digit, including ":" and leftover Chinese text, becomes
        ' "/". Replace swaps one character for one, so the length and the loop bound stay valid.
        For i = 0 To Len(inputText) - 1
            ss1 = inputText.Substring(i, 1)
            If InStr(s1, ss1) = 0 Then
                inputText = Replace(inputText, ss1, "/")
            End If
        Next

        ' Merges runs of consecutive slashes into one separator, trying the longest pattern first.
        inputText = Replace(inputText, "/////////", "/")
        inputText = Replace(inputText, "////////", "/")
        inputText = Replace(inputText, "///////", "/")
        inputText = Replace(inputText, "//////", "/")
        inputText = Replace(inputText, "/////", "/")
        inputText = Replace(inputText, "////", "/")
        inputText = Replace(inputText, "///", "/")
        inputText = Replace(inputText, "//", "/")
        '删除字符串前部非数字字符
        Dim s2, ss2 As String, place, ii2 As Integer
        s2 = "1234567890"
        ii2 = 0
        ' s2.Split(ss2) gives a single piece when ss2 is not a digit, so Length - 1 = 0 counts a
        ' leading non-digit.
        For i = 0 To Len(inputText) - 1
            ss2 = inputText.Substring(i, 1)
            If s2.Split(ss2).Length - 1 = 0 Then
                ii2 = ii2 + 1
            Else
                Exit For
            End If
        Next
        ' Drops the counted prefix, e.g. "/1990/3/5" becomes "1990/3/5".
        inputText = inputText.Substring(ii2, Len(inputText) - ii2)
        '删除字符串后部非数字字符


        place = Len(inputText)
        ii2 = 0
        ' place walks back from the end, counting trailing non-digits the same way.
        For i = 0 To Len(inputText) - 1
            ss2 = inputText.Substring(place - 1, 1)
            If s2.Split(ss2).Length - 1 = 0 Then
                ii2 = ii2 + 1
                place = place - 1
            Else
                Exit For
            End If
        Next
        inputText = inputText.Substring(0, Len(inputText) - ii2)


        '最后输入时没有/分钟部分，当强制调整为 0分钟，方便转换。比如一个 11/2/3，则强制转换 为 11/2/3/0
        If inputText.Split("/").Length - 1 < 3 Then
            MessageBox.Show("请检查您输入的信息中是否包含 出生时间 ，或者直接格式化输入")
            inputText = inputText & "/0/0"
        ElseIf inputText.Split("/").Length - 1 < 4 Then
            inputText = inputText & "/0"
        End If


        '正式规范输出，比如 2011/2/3 14:10，闰月时最后加闰
        Dim nian, yue, ri, mm, ssb As Integer
        Try
            If InStr(inputText, " ") > 0 Then inputText = Replace(inputText, " ", "/")
            ' Each step takes the text before the next "/" into a field by implicit Integer
            ' conversion and drops it with its separator. If a separator is absent, ii9 is 0,
            ' Substring throws, and control goes to the Catch.
            Dim ii9 As Integer = InStr(inputText, "/")
            nian = inputText.Substring(0, ii9 - 1)
            inputText = inputText.Substring(ii9, Len(inputText) - ii9)
            ii9 = InStr(inputText, "/")
            yue = inputText.Substring(0, ii9 - 1)
            inputText = inputText.Substring(ii9, Len(inputText) - ii9)
            ii9 = InStr(inputText, "/")
            ri = inputText.Substring(0, ii9 - 1)
            inputText = inputText.Substring(ii9, Len(inputText) - ii9)

            If InStr(inputText, ":") > 0 Then
                ii9 = InStr(inputText, ":")
                mm = inputText.Substring(0, ii9 - 1)
                inputText = inputText.Substring(ii9, Len(inputText) - ii9)
                ssb = inputText.Substring(0, Len(inputText))
            ElseIf InStr(inputText, "/") > 0 Then
                ii9 = InStr(inputText, "/")
                mm = inputText.Substring(0, ii9 - 1)
                inputText = inputText.Substring(ii9, Len(inputText) - ii9)
            End If
            ' What remains after the hour is the minute; if more fields follow, only the text
            ' before the next "/" is kept.
            If inputText.Split("/").Length - 1 > 0 Then
                ssb = inputText.Substring(0, InStr(inputText, "/") - 1)
            Else
                ssb = inputText
            End If

            Dim nian0 As Integer
            ' nian0 is the last two digits of the current year. If nian0 is 30, a year of "15"
            ' becomes 2015 and "85" becomes 1985.
            nian0 = Now.Year.ToString().Substring(2, 2)
            If nian < 100 Then
                If nian <= nian0 Then
                    nian = nian + 2000
                Else
                    nian = nian + 1900
                End If
            End If

            ' Twelve-hour words in the original text shift the hour. "下午" adds 12 to hours up to
            ' 8, and "晚" maps 1–11 to 13–23 and 12 to 0. "晨" maps 12 to 0, "午后" adds 12 below 3,
            ' and "中午" adds 12 except to 11 and 12; e.g. "下午3点" gives 15.
            If mm <= 12 Then
                If InStr(s, "下午") > 0 AndAlso mm <= 8 Then mm = mm + 12
                If InStr(s, "晚") > 0 Or InStr(s, "晚上") > 0 Then
                    If mm <= 11 Then mm = mm + 12
                    If mm = 12 Then mm = 0
                End If
                If InStr(s, "晨") > 0 Then
                    If mm <> 12 Then
                        mm = mm
                    Else
                        mm = 0
                    End If
                End If
                If InStr(s, "晚于") = 0 Then mm = mm
                If InStr(s, "午后") > 0 Then
                    If mm < 3 Then mm = mm + 12
                End If
                If InStr(s, "中午") > 0 Then
                    If mm = 12 Or mm = 11 Then
                        mm = mm
                    Else
                        mm = mm + 12
                    End If
                End If
            End If
            ' Any leap wording in s, including a "闰" moved to the end by setNumberToBig, appends
            ' "闰"; Button_NL_Click reads it back as the leap flag.
            If InStr(s, "润") > 0 Or InStr(s, "闰") > 0 Or InStr(s, "后1个月") > 0 Or InStr(s, "后月") > 0 Or InStr(s, "第2个月") > 0 Then
                inputText = nian & "/" & yue & "/" & ri & " " & mm & ":" & ssb & "闰"
            Else
                inputText = nian & "/" & yue & "/" & ri & " " & mm & ":" & ssb
            End If

        Catch ex As Exception
            ' After a failure, inputText holds whatever was left when the exception occurred, and
            ' the caller still writes it to the output box.
            MessageBox.Show("输入的日期数据不完整，请再次检查您输入的日期中是否完整的包含了年、月、日、时、分钟，且格式正确，或者直接格式化输入")
        End Try
        inputText = Trim(inputText)
    End Sub


    ''' <summary>
    ''' Enter in the Gregorian box. If the text names a lunar calendar, it is moved to the lunar box
    ''' instead of being parsed.
    ''' </summary>
    Private Sub TextBox_GL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_GL.KeyPress
        If e.KeyChar = vbCr Then         '判断是不是回车键
            inputText = TextBox_GL.Text

            If InStr(inputText, "古历") > 0 Or InStr(inputText, "中历") > 0 Or InStr(inputText, "阴历") > 0 Or InStr(inputText, "农历") > 0 Or InStr(inputText, "旧历") > 0 Then
                MessageBox.Show("您要输入农历生日，请在农历输入框中输入")
                TextBox_GL.Text = ""
                TextBox_EX_GL.Text = ""
                TextBox_NL.Select()
                TextBox_NL.Text = inputText
                Exit Sub
            End If

            ' Order matters: BiaozhunhuaShuru expects the numerals to be digits already.
            Call setNumberToBig()
            Call BiaozhunhuaShuru()   '日期文字全部标准化，月的30天化输入（初一，初十，腊月转化等问题），时辰的30天化输入（下午，上午，凌晨),汉字大小写统一，时辰的00秒数细化设定处理，最后标准化输出
            Me.TextBox_EX_GL.Text = inputText '输出正确的日期，到窗体
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Gregorian handler, with the calendar words reversed.
    ''' </summary>
    Private Sub TextBox_NL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_NL.KeyPress
        If e.KeyChar = vbCr Then         '判断是不是回车键
            inputText = TextBox_NL.Text


            If InStr(inputText, "洋历") > 0 Or InStr(inputText, "西历") > 0 Or InStr(inputText, "公历") > 0 Or InStr(inputText, "新历") > 0 Or InStr(inputText, "阳历") > 0 Then
                MessageBox.Show("您要输入公历生日，请在公历输入框中输入")
                TextBox_NL.Text = ""
                TextBox_EX_NL.Text = ""
                TextBox_GL.Select()
                TextBox_GL.Text = inputText
                Exit Sub
            End If

            Call setNumberToBig()
            Call BiaozhunhuaShuru()   '日期文字全部标准化，月的30天化输入（初一，初十，腊月转化等问题），时辰的30天化输入（下午，上午，凌晨),汉字大小写统一，时辰的00秒数细化设定处理，最后标准化输出
            Me.TextBox_EX_NL.Text = inputText '输出正确的日期，到窗体
        End If
    End Sub

    ''' <summary>
    ''' CDate parses the output text under the current culture; On Error sends any failure, such as
    ''' an unparseable string, to L0.
    ''' </summary>
    Private Sub Button_GL_Click(sender As Object, e As EventArgs) Handles Button_GL.Click
        On Error GoTo L0
        Dim Sdate As DateTime
        Sdate = CDate(TextBox_EX_GL.Text)

        If Sdate.Year < 1901 Or Sdate.Year > 2100 Then
            MessageBox.Show("只能输入1901到2100内的年份,请重新输入。")
            Exit Sub
        End If

        Dim birthday_address(4) As String

        birthday_address(0) = ""
        birthday_address(1) = ""
        birthday_address(2) = ""
        birthday_address(3) = ""

        Dim useGL As Boolean = True

        ' Passes the Gregorian date with the lunar fields as zeros, blank birthday_address entries
        ' and useGL True.
        PersonInfo_Frm.Refresh_BirthdayWin_Auto("Quickly输入Au12bbCD_Birthday", "", Sdate, 0, 0, 0, 0, 0, birthday_address, False, False, useGL, False)

        If Setting_ZeriYesNo = True Then PersonInfo_Frm.Paipan_ConfirmKeyDwon()

        MessageBox.Show("公历生日已经输出到《信息转换系统》的生日输入框")

        Exit Sub
L0:
        MessageBox.Show("您输入的日期有误，请重新核对后再输入，或直接用日期转换面板选择输入" & vbCrLf & vbCrLf & "（冒号:必须为英文冒号；空格 必须为英文空格，且只有一个空格)")
    End Sub

    ''' <summary>
    ''' Parses "year/month/day hour:minute", optionally ending in "闰", by hand, then checks the day
    ''' against the lunar month length.
    ''' </summary>
    Private Sub Button_NL_Click(sender As Object, e As EventArgs) Handles Button_NL.Click
        On Error GoTo L0
        Dim birthday_address(4) As String
        birthday_address(0) = "Quickly输入Au12bbCD_Birthday"
        birthday_address(1) = ""
        birthday_address(2) = ""
        birthday_address(3) = ""

        Dim nongliRiqi, nongliRiqi2 As String, leap As Boolean

        nongliRiqi = TextBox_EX_NL.Text

        ' A full-width colon is turned into ":" so the split below finds it.
        If InStr(nongliRiqi, "：") > 0 Then
            nongliRiqi2 = nongliRiqi.Replace("：", ":")
        Else
            nongliRiqi2 = nongliRiqi
        End If
        If InStr(nongliRiqi, "闰") > 0 Then
            leap = True
            nongliRiqi2 = nongliRiqi2.Replace("闰", "")
        Else
            leap = False
            nongliRiqi2 = nongliRiqi2.Replace("闰", "")
        End If

        Dim nlr As String, i, nian, yue, ri, mm, ss As Integer
        nlr = nongliRiqi2
        i = InStr(nlr, "/")
        nian = nlr.Substring(0, i - 1)

        nlr = nlr.Substring(i, nlr.Length - i)
        i = InStr(nlr, "/")
        yue = nlr.Substring(0, i - 1)
        nlr = nlr.Substring(i, nlr.Length - i)

        ' The day ends at the space; if there is none, i is 0 and Substring raises an error that
        ' goes to L0.
        If InStr(nlr, " ") > 0 Then
            i = InStr(nlr, " ")
        Else
            i = InStr(nlr, " ")
        End If
        ri = nlr.Substring(0, i - 1)
        nlr = nlr.Substring(i, nlr.Length - i)

        i = InStr(nlr, ":")
        mm = nlr.Substring(0, i - 1)
        nlr = nlr.Substring(i, nlr.Length - i)
        ' The minute is whatever follows the colon, converted implicitly to Integer.
        ss = nlr

        ' NLErYue_days gives the length of the lunar month for this year, month and leap flag; a
        ' larger day is rejected.
        Dim maxday As Integer = NLErYue_days(nian, yue, leap)
        If ri > maxday Then
            MessageBox.Show("本月农历只有" & maxday & "天，请检查输入！")
            Exit Sub
        End If

        ' Passes the lunar fields and leap flag, with useGL False.
        PersonInfo_Frm.Refresh_BirthdayWin_Auto("Quickly输入Au12bbCD_Birthday", "", Now, nian, yue, ri, mm, ss, birthday_address, False, False, False, leap)


        If Setting_ZeriYesNo = True Then PersonInfo_Frm.Paipan_ConfirmKeyDwon()
        MessageBox.Show("农历生日已经输出到《信息转换系统》的生日输入框")
        Exit Sub
L0:
        MessageBox.Show("您输入的日期有误，请重新核对后再输入，或直接用日期转换面板选择输入" & vbCrLf & vbCrLf & "（冒号:必须为英文冒号；空格 必须为英文空格，且只有一个空格)")
    End Sub

    '双击文本框时做全选择
    Private Sub TextBox_GL_DoubleClick(sender As Object, e As EventArgs) Handles TextBox_GL.DoubleClick

        ' Selects all the text so a double-click lets the user retype the whole entry.
        TextBox_GL.SelectionStart = 0
        TextBox_GL.SelectionLength = Len(TextBox_GL.Text)

    End Sub

    Private Sub TextBox_NL_DoubleClick(sender As Object, e As EventArgs) Handles TextBox_NL.DoubleClick

        TextBox_NL.SelectionStart = 0
        TextBox_NL.SelectionLength = Len(TextBox_NL.Text)

    End Sub

    '帮助窗口
    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' If the help page cannot be opened, the error is ignored.
            Process.Start("https://www.software-help.example/v3/help/birthdayquickly.html")
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Only user closes are intercepted: the form is hidden instead of disposed, so it and its text
    ''' remain for the next show; other close reasons go ahead.
    ''' </summary>
    Private Sub Input_Birthday_Quickly_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "生日（公历/农历）快速输入窗口！"
    End Sub

    Private Sub Input_Birthday_Quickly_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the form in Main_Window's bottom-right corner, inset by 10 and 15 pixels.
        Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 10
        Me.Left = Main_Window.Left + Main_Window.Width - Me.Width - 15
    End Sub

    Private Sub Input_Birthday_Quickly_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Minimize and maximize are undone at once, keeping the form at its normal size.
        If Me.WindowState = FormWindowState.Minimized Then
            MessageBox.Show("当前窗口不允许最小化")
            Me.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            MessageBox.Show("当前窗口不允许最大化")
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

End Class
End Namespace
