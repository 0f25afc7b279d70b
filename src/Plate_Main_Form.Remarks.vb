' Draws a table of ZhangSheng results and NaYin values for the four chart pillars onto a bitmap,
' and works out which remark and Huankong markers to show beside their labels. Every method takes
' its pillar stems and branches from either the Global_BirPaipan_ or the Global_ChunGZ_ globals,
' chosen by Global_ifChunGZPaipan. Each method builds the current moment from the Liunian, Liuyue,
' Liuri and Liushi combo boxes and passes it through Function_Jieqi_And_Ganzhi.SizhuGanzhi.
' Remark_run stars the two remark labels when Remark_Function returns text, and the MouseMove
' handlers call Remark_Function with the same arguments to fill the pop-up Label_showRemark.
' Remark_Huankong compares six pillars pairwise, keeps the matches in the DescribeXK fields and
' stars the labels involved.
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole image in an off-screen bitmap sized to PictureBox_ZhangshengVisible and
    ''' swaps it into the box only at the end, so the box never shows a half-drawn table. The layout
    ''' has a label column and a four-column grid of five rows, with a separate NaYin band below.
    ''' Row 0 pairs the first ComboBox_Yun character with each pillar branch, and rows 1 to 4 pair
    ''' successive SizhuGanzhi characters with each branch.
    ''' </summary>
    Private Sub Paint_ZhangshengShierGong() '添加12长生宫信息
        Dim w As Integer = PictureBox_ZhangshengVisible.Width
        Dim h As Integer = PictureBox_ZhangshengVisible.Height
        Dim bt1 As Bitmap = New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bt1)
        g.DrawImage(bt1, 0, 0, w, h)

        '画直线,定义笔的颜色、大小
        Dim p_Line1, p_Line2, p_Line3 As Pen
        p_Line1 = New Pen(Color.Gray, 1) '细线
        p_Line2 = New Pen(Color.Gainsboro, 1) '细线
        p_Line2.DashStyle = Drawing2D.DashStyle.Dot
        p_Line3 = New Pen(Color.RoyalBlue, 1)

        '定义线段在哪儿
        '画线，要定义两个点，把两个点用线连起来

        Dim astLineBegin1, astLineEnd1 As Point
        Dim row(7), col(7) As Integer
        Dim i, j As Integer

        ' Row lines are multiples of UT: for UT = 1 the five table rows lie between 0, 21, 42, 63,
        ' 84 and 105, a gap of 8 gives row(6) = 113, and the NaYin band ends at row(7) = 134.
        For i = 0 To 5
            row(i) = 21 * UT * i
        Next
        row(6) = row(5) + 8 * UT
        row(7) = row(6) + 21 * UT

        ' Columns are shifted by Frame_Col(0) so the leftmost frame column lands at x = 0 in the
        ' bitmap; Frame_Col must hold at least eight entries.
        For i = 0 To 7
            col(i) = Frame_Col(i) - Frame_Col(0)
        Next

        ' The left box spans col(0) to col(2), but the dotted separators below start at col(1), so
        ' the strip between col(0) and col(1) stays undivided.
        g.DrawRectangle(p_Line1, col(0), row(0), col(2) - col(0), row(5) - row(0)) '长-四柱
        g.DrawRectangle(p_Line1, col(0), row(6), col(2) - col(0), row(7) - row(6)) '长-纳音


        For j = 1 To 4
            astLineBegin1 = New Point(col(1), row(j))
            astLineEnd1 = New Point(col(2), row(j))
            g.DrawLine(p_Line2, astLineBegin1, astLineEnd1)
        Next
        ' Dotted horizontal separators run across the whole right grid, from col(3) to col(7).
        For j = 1 To 4
            astLineBegin1 = New Point(col(3), row(j))
            astLineEnd1 = New Point(col(7), row(j))
            g.DrawLine(p_Line2, astLineBegin1, astLineEnd1)
        Next
        g.DrawRectangle(p_Line1, col(3), row(0), col(7) - col(3), row(5) - row(0)) '长-四柱
        ' Solid verticals at col(4), col(5) and col(6) split the right grid into four columns, one
        ' per pillar, in year, month, day, time order as filled below.
        For j = 1 To 3
            astLineBegin1 = New Point(col(3 + j), row(0))
            astLineEnd1 = New Point(col(3 + j), row(5))
            g.DrawLine(p_Line1, astLineBegin1, astLineEnd1)
        Next
        g.DrawRectangle(p_Line1, col(3), row(6), col(7) - col(3), row(7) - row(6)) '长-纳音
        ' The same verticals are repeated inside the NaYin band so its four cells line up with the
        ' grid columns above.
        For j = 1 To 3
            astLineBegin1 = New Point(col(3 + j), row(6))
            astLineEnd1 = New Point(col(3 + j), row(7))
            g.DrawLine(p_Line1, astLineBegin1, astLineEnd1)
        Next

        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        '以下这句增强光滑度的命令很重要
        g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit '以上语句增强效果
        Dim text As String

        ' Both fonts are sized in pixels as 15 * UT, rounded by CInt, so text scales with the same
        ' factor as the grid lines.
        Dim font As New Font(New FontFamily("宋体"), CInt(15 * UT), GraphicsUnit.Pixel)
        Dim fontb As New Font(New FontFamily("宋体"), CInt(15 * UT), FontStyle.Bold, GraphicsUnit.Pixel)

        '定义画笔颜色:
        Dim BrushRed As New SolidBrush(Color.DarkSlateGray)
        Dim BrushBlack As New SolidBrush(Color.Gray)

        Dim rowText(6), Col_WuxingText, Col_RmarkText As Integer
        Col_WuxingText = col(0) + 5 * UT
        ' Text is inset 5 * UT from its column line; the row labels below are drawn at
        ' Col_RmarkText - 15 * UT, which works out to col(1) - 10 * UT, so they start left of the
        ' dotted-line column.
        Col_RmarkText = col(1) + 5 * UT


        rowText(0) = row(0) + 4 * UT
        ' Dist_Zhangsheng_Row is a field, not a local, so this 4 * UT offset stays set on the form
        ' after the method returns.
        Dist_Zhangsheng_Row = 4 * UT
        For i = 1 To 4
            rowText(i) = row(i) + Dist_Zhangsheng_Row
        Next
        ' rowText(5) is derived from row(4), not row(6): for UT = 1 it is 84 + 33 = 117, which
        ' falls inside the NaYin band between 113 and 134.
        rowText(5) = row(4) + 33 * UT

        '计算数据显示开始的列位置
        Dim myColText(4) As Integer

        For i = 0 To 4
            ' Cell x positions come from Text_Col1, shifted by the same Frame_Col(0) origin as the
            ' grid; only the first four are used below.
            myColText(i) = Text_Col1(i) - Frame_Col(0)
        Next

        g.DrawString("大运干", font, BrushBlack, CInt(Col_RmarkText - 15 * UT), rowText(0))
        g.DrawString("流年干", font, BrushBlack, CInt(Col_RmarkText - 15 * UT), rowText(1))
        g.DrawString("流月干", font, BrushBlack, CInt(Col_RmarkText - 15 * UT), rowText(2))
        g.DrawString("流日干", font, BrushBlack, CInt(Col_RmarkText - 15 * UT), rowText(3))
        g.DrawString("流时干", font, BrushBlack, CInt(Col_RmarkText - 15 * UT), rowText(4))


        g.DrawString("纳音", fontb, BrushBlack, Col_WuxingText, rowText(5))


        '计算四柱12长生宫信息

        '定义一个5行4列的数组,用于存储12长生宫信息
        Dim myArray(4, 3) As String
        ' myArray is five table rows by four pillars; row 0 is filled from ComboBox_Yun, rows 1 to
        ' 4 from SizhuGanzhi.
        Dim YunDZ As String
        Dim LiushiHuiGan As String


        ' Only the first character of the ComboBox_Yun text is used here, so an empty text makes
        ' Substring throw before anything is shown.
        YunDZ = ComboBox_Yun.Text.Substring(0, 1) '取小运地支
        If Global_ifChunGZPaipan = False Then
            myArray(0, 0) = ZhangSheng(YunDZ, Global_BirPaipan_YearDZ)
            myArray(0, 1) = ZhangSheng(YunDZ, Global_BirPaipan_MonthDZ)
            myArray(0, 2) = ZhangSheng(YunDZ, Global_BirPaipan_DayDZ)
            myArray(0, 3) = ZhangSheng(YunDZ, Global_BirPaipan_TimeDZ)
        Else
            myArray(0, 0) = ZhangSheng(YunDZ, Global_ChunGZ_YearDZ)
            myArray(0, 1) = ZhangSheng(YunDZ, Global_ChunGZ_MonthDZ)
            myArray(0, 2) = ZhangSheng(YunDZ, Global_ChunGZ_DayDZ)
            myArray(0, 3) = ZhangSheng(YunDZ, Global_ChunGZ_TimeDZ)
        End If

        ' The chosen date and hour become a timestamp at the last second of that hour,
        ' year/month/day hour:59:59. The result is read at indexes 0, 2, 4 and 6 below, so it must
        ' be at least seven characters long.
        LiushiHuiGan = Function_Jieqi_And_Ganzhi.SizhuGanzhi(ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59")

        If Global_ifChunGZPaipan = False Then

            ' For table row i the character at index i * 2 - 2 is used: row 1 takes index 0, row 2
            ' index 2 and row 4 index 6, the first character of each two-character pair, matching
            ' the labels drawn at rowText(1) to rowText(4).
            For i = 1 To 4
                myArray(i, 0) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_BirPaipan_YearDZ)
                myArray(i, 1) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_BirPaipan_MonthDZ)
                myArray(i, 2) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_BirPaipan_DayDZ)
                myArray(i, 3) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_BirPaipan_TimeDZ)
            Next
        Else
            For i = 1 To 4
                myArray(i, 0) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_ChunGZ_YearDZ)
                myArray(i, 1) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_ChunGZ_MonthDZ)
                myArray(i, 2) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_ChunGZ_DayDZ)
                myArray(i, 3) = ZhangSheng(LiushiHuiGan.Substring(i * 2 - 2, 1), Global_ChunGZ_TimeDZ)
            Next

        End If


        For i = 0 To 4
            For j = 0 To 3
                text = myArray(i, j)
                ' Row 1, labelled 流年干, is drawn in the bold font and the other rows in the regular
                ' one; BrushRed actually paints DarkSlateGray.
                If i <> 1 Then
                    g.DrawString(text, font, BrushRed, myColText(j), rowText(i))
                Else
                    g.DrawString(text, fontb, BrushRed, myColText(j), rowText(i))
                End If
            Next
        Next

        '画纳音
        If Global_ifChunGZPaipan = False Then
            ' The NaYin row uses each pillar's own stem and branch and nothing from the combo
            ' boxes, so it changes only when the pillar globals or Global_ifChunGZPaipan change.
            text = NaYin(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ)
            g.DrawString(text, font, BrushRed, myColText(0), rowText(5))
            text = NaYin(Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ)
            g.DrawString(text, font, BrushRed, myColText(1), rowText(5))
            text = NaYin(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ)
            g.DrawString(text, font, BrushRed, myColText(2), rowText(5))
            text = NaYin(Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ)
            g.DrawString(text, font, BrushRed, myColText(3), rowText(5))
        Else
            text = NaYin(Global_ChunGZ_YearTG, Global_ChunGZ_YearDZ)
            g.DrawString(text, font, BrushRed, myColText(0), rowText(5))
            text = NaYin(Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ)
            g.DrawString(text, font, BrushRed, myColText(1), rowText(5))
            text = NaYin(Global_ChunGZ_DayTG, Global_ChunGZ_DayDZ)
            g.DrawString(text, font, BrushRed, myColText(2), rowText(5))
            text = NaYin(Global_ChunGZ_TimeTG, Global_ChunGZ_TimeDZ)
            g.DrawString(text, font, BrushRed, myColText(3), rowText(5))

        End If

        '将画好的信息显示到画板上：
        Try
            ' On the first call the box has no image, Image is Nothing and Dispose throws; the
            ' empty Catch swallows that so execution still reaches the assignment. On later calls
            ' this releases the previous bitmap before it is replaced.
            PictureBox_ZhangshengVisible.Image.Dispose()                  'free the image
            PictureBox_ZhangshengVisible.Image = Nothing                  'remove from PictureBox
        Catch ex As Exception
        End Try

        ' The new bitmap now belongs to the PictureBox and is released by the Dispose above on the
        ' next call, so unlike the Graphics, pens, fonts and brushes below it is not disposed
        ' here.
        PictureBox_ZhangshengVisible.Image = bt1

        g.Dispose()
        g = Nothing
        p_Line1.Dispose()
        p_Line1 = Nothing
        p_Line2.Dispose()
        p_Line2 = Nothing
        p_Line3.Dispose()
        p_Line3 = Nothing


        font.Dispose()
        font = Nothing
        fontb.Dispose()
        fontb = Nothing

        BrushRed.Dispose()
        BrushRed = Nothing
        BrushBlack.Dispose()
        BrushBlack = Nothing


        astLineBegin1 = Nothing
        astLineEnd1 = Nothing

    End Sub

    ''' <summary>
    ''' Shows the luck-pillar remark in Label_showRemark, placed against the left edge of the
    ''' hovered label at the same top. It passes the four pillars, both ComboBox_Yun characters, the
    ''' first two SizhuGanzhi characters and the selector "Dy"; ComboBox_Yun must hold at least two
    ''' characters. An empty result leaves the pop-up untouched.
    ''' </summary>
    Private Sub Label_Remark_Dayun_MouseMove(sender As Object, e As EventArgs) Handles Label_Remark_Dayun.MouseMove
        Dim MyString As String = ""
        Dim YunDZ As String

        ' Despite its name, YunDZ here holds the timestamp string for the chosen moment, not a
        ' branch.
        YunDZ = ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59"
        Dim LiushiHuiGan As String

        LiushiHuiGan = Function_Jieqi_And_Ganzhi.SizhuGanzhi(YunDZ)

        If Global_ifChunGZPaipan = False Then
            MyString = Remark_Function(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ, Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ, _
                                       Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ, Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Dy")
        Else
            MyString = Remark_Function(Global_ChunGZ_YearTG, Global_ChunGZ_YearDZ, Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ, _
                                       Global_ChunGZ_DayTG, Global_ChunGZ_DayDZ, Global_ChunGZ_TimeTG, Global_ChunGZ_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Dy")
        End If

        If MyString <> "" Then
            Label_showRemark.Left = Label_Remark_Dayun.Left - Label_showRemark.Width
            Label_showRemark.Top = Label_Remark_Dayun.Top
            ' The pop-up text opens with a blank line and a hint line, followed by the remark
            ' itself.
            Label_showRemark.Text = vbNewLine & "<鼠标移动关闭>" + vbNewLine + MyString
            Label_showRemark.Visible = True
            Label_showRemark.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Works like the luck-label handler but passes "Ln" and positions the pop-up against
    ''' Label_Remark_Liunian.
    ''' </summary>
    Private Sub Label_Remark_Liunian_MouseMove(sender As Object, e As EventArgs) Handles Label_Remark_Liunian.MouseMove
        Dim YunDZ As String
        YunDZ = ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59"
        Dim LiushiHuiGan As String
        LiushiHuiGan = Function_Jieqi_And_Ganzhi.SizhuGanzhi(YunDZ)
        Dim MyString As String = ""

        If Global_ifChunGZPaipan = False Then
            MyString = Remark_Function(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ, Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ, _
                                       Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ, Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Ln")
        Else
            MyString = Remark_Function(Global_ChunGZ_YearTG, Global_ChunGZ_YearDZ, Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ, _
                                       Global_ChunGZ_DayTG, Global_ChunGZ_DayDZ, Global_ChunGZ_TimeTG, Global_ChunGZ_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Ln")
        End If


        If MyString <> "" Then
            Label_showRemark.Left = Label_Remark_Liunian.Left - Label_showRemark.Width
            Label_showRemark.Top = Label_Remark_Liunian.Top
            Label_showRemark.Text = vbNewLine & "<鼠标移动关闭>" + vbNewLine + MyString
            Label_showRemark.Visible = True
            Label_showRemark.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Stars each remark label when Remark_Function has text for it. It passes exactly the
    ''' arguments the matching MouseMove handler passes, so a star appears where hovering opens a
    ''' non-empty pop-up, as long as the combo boxes and globals are unchanged. Both labels are
    ''' blanked first.
    ''' </summary>
    Private Sub Remark_run()
        Dim YunDZ As String
        Label_Remark_Liunian.Text = ""
        Label_Remark_Dayun.Text = ""

        YunDZ = ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59"
        Dim LiushiHuiGan, MyString As String

        LiushiHuiGan = Function_Jieqi_And_Ganzhi.SizhuGanzhi(YunDZ)

        If Global_ifChunGZPaipan = False Then

            MyString = Remark_Function(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ, Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ, _
                                       Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ, Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Dy")

        Else
            MyString = Remark_Function(Global_ChunGZ_YearTG, Global_ChunGZ_YearDZ, Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ, _
                                       Global_ChunGZ_DayTG, Global_ChunGZ_DayDZ, Global_ChunGZ_TimeTG, Global_ChunGZ_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Dy")

        End If

        If MyString = "" Then
            Label_Remark_Dayun.Text = ""
        Else
            Label_Remark_Dayun.Text = "*"
        End If

        ' MyString is reused here; the "Dy" result has already been turned into the star above, so
        ' overwriting it with the "Ln" result loses nothing.
        If Global_ifChunGZPaipan = False Then
            MyString = Remark_Function(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ, Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ, _
                                       Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ, Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Ln")

        Else
            MyString = Remark_Function(Global_ChunGZ_YearTG, Global_ChunGZ_YearDZ, Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ, _
                                       Global_ChunGZ_DayTG, Global_ChunGZ_DayDZ, Global_ChunGZ_TimeTG, Global_ChunGZ_TimeDZ, _
                                       ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), LiushiHuiGan.Substring(0, 1), LiushiHuiGan.Substring(1, 1), "Ln")

        End If


        If MyString = "" Then
            Label_Remark_Liunian.Text = ""
        Else
            Label_Remark_Liunian.Text = "*"
            Label_Remark_Liunian.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Finds every pair among six pillars whose XunKong results each contain the other's branch:
    ''' year, month, day and time from the globals, the ComboBox_Yun pillar, and the SizhuGanzhi
    ''' pillar. It writes one sentence per pair into DescribeXK1 to DescribeXK6 and stars the label
    ''' of each pillar in at least one pair.
    ''' </summary>
    Private Sub Remark_Huankong()
        Label_HuankongYear.Text = ""
        Label_HuankongMonth.Text = ""
        Label_HuankongDay.Text = ""
        Label_HuankongTime.Text = ""
        Label_HuankongYun.Text = ""
        Label_HuankongLiunian.Text = ""

        Dim LiuriGZ As String

        Dim YearGZ, MonthGZ, DayGZ, TimeGZ, YunGZ As String

        If Global_ifChunGZPaipan = False Then
            YearGZ = Global_BirPaipan_YearTG & Global_BirPaipan_YearDZ
            MonthGZ = Global_BirPaipan_MonthTG & Global_BirPaipan_MonthDZ
            DayGZ = Global_BirPaipan_DayTG & Global_BirPaipan_DayDZ
            TimeGZ = Global_BirPaipan_TimeTG & Global_BirPaipan_TimeDZ
        Else
            YearGZ = Global_ChunGZ_YearTG & Global_ChunGZ_YearDZ
            MonthGZ = Global_ChunGZ_MonthTG & Global_ChunGZ_MonthDZ
            DayGZ = Global_ChunGZ_DayTG & Global_ChunGZ_DayDZ
            TimeGZ = Global_ChunGZ_TimeTG & Global_ChunGZ_TimeDZ

        End If
        ' ComboBox_Yun must hold at least two characters or Substring throws here.
        YunGZ = ComboBox_Yun.Text.Substring(0, 1) & ComboBox_Yun.Text.Substring(1, 1)



        Dim LiuriFrist2 As String
        LiuriGZ = Function_Jieqi_And_Ganzhi.SizhuGanzhi(ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59")

        LiuriFrist2 = LiuriGZ.Substring(0, 1) & LiuriGZ.Substring(1, 1)

        ' Indexes 0 to 3 are the four pillars, 4 the ComboBox_Yun pillar and 5 the first two
        ' SizhuGanzhi characters; SizhuArr holds the stems and DizhiArr the branches at matching
        ' indexes.
        Dim SizhuArr(5), DizhiArr(5) As String

        If Global_ifChunGZPaipan = False Then
            SizhuArr(0) = Global_BirPaipan_YearTG
            SizhuArr(1) = Global_BirPaipan_MonthTG
            SizhuArr(2) = Global_BirPaipan_DayTG
            SizhuArr(3) = Global_BirPaipan_TimeTG
        Else

            SizhuArr(0) = Global_ChunGZ_YearTG
            SizhuArr(1) = Global_ChunGZ_MonthTG
            SizhuArr(2) = Global_ChunGZ_DayTG
            SizhuArr(3) = Global_ChunGZ_TimeTG
        End If

        SizhuArr(4) = ComboBox_Yun.Text.Substring(0, 1)
        SizhuArr(5) = LiuriGZ.Substring(0, 1)

        If Global_ifChunGZPaipan = False Then
            DizhiArr(0) = Global_BirPaipan_YearDZ
            DizhiArr(1) = Global_BirPaipan_MonthDZ
            DizhiArr(2) = Global_BirPaipan_DayDZ
            DizhiArr(3) = Global_BirPaipan_TimeDZ

        Else

            DizhiArr(0) = Global_ChunGZ_YearDZ
            DizhiArr(1) = Global_ChunGZ_MonthDZ
            DizhiArr(2) = Global_ChunGZ_DayDZ
            DizhiArr(3) = Global_ChunGZ_TimeDZ

        End If

        DizhiArr(4) = ComboBox_Yun.Text.Substring(1, 1)
        DizhiArr(5) = LiuriGZ.Substring(1, 1)


        ' Six pillars give 6 * 5 / 2 = 15 unordered pairs, so the 15-slot arrays can hold every
        ' possible match; k counts matches and fills slots from 0 with no gaps.
        Dim myWriteArr(14), myWriteArr2(14) As String
        Dim mydata(14), mydata2(14) As Integer
        Dim x, y, k, i As Integer
        k = 0

        ' y starts at x + 1, so each pair is tested once with x < y. A pair matches only when both
        ' directions hold; for example x = 2, y = 4 records "日柱" with "大运(或小运)" in slot k.
        For x = 0 To 5
            For y = x + 1 To 5
                If InStr(XunKong(SizhuArr(x), DizhiArr(x)), DizhiArr(y)) > 0 And InStr(XunKong(SizhuArr(y), DizhiArr(y)), DizhiArr(x)) > 0 Then

                    If x = 0 Then
                        myWriteArr(k) = "年柱"
                    ElseIf x = 1 Then
                        myWriteArr(k) = "月柱"
                    ElseIf x = 2 Then
                        myWriteArr(k) = "日柱"
                    ElseIf x = 3 Then
                        myWriteArr(k) = "时柱"
                    ElseIf x = 4 Then
                        myWriteArr(k) = "大运(或小运)"
                    ElseIf x = 5 Then
                        myWriteArr(k) = "流年"
                    End If

                    mydata(k) = x

                    If y = 0 Then
                        myWriteArr2(k) = "年柱"
                    ElseIf y = 1 Then
                        myWriteArr2(k) = "月柱"
                    ElseIf y = 2 Then
                        myWriteArr2(k) = "日柱"
                    ElseIf y = 3 Then
                        myWriteArr2(k) = "时柱"
                    ElseIf y = 4 Then
                        myWriteArr2(k) = "大运(或小运)"
                    ElseIf y = 5 Then
                        myWriteArr2(k) = "流年"
                    End If
                    mydata2(k) = y
                    k = k + 1
                End If
            Next y
        Next x
        ' The six fields are cleared before rebuilding so text from an earlier call does not pile
        ' up; they keep the new results after the method returns.
        DescribeXK1 = ""
        DescribeXK2 = ""
        DescribeXK3 = ""
        DescribeXK4 = ""
        DescribeXK5 = ""
        DescribeXK6 = ""

        ' Unused slots are Nothing, and since matches fill from slot 0 the first Nothing ends the
        ' list. Each sentence names two pillars and is appended to both of their fields, so the
        ' pair (0, 4) goes into DescribeXK1 and DescribeXK5, the latter found by searching for
        ' "大运".
        For i = 0 To 14
            If myWriteArr(i) = Nothing Then Exit For
            Dim describe As String
            describe = myWriteArr(i) & " 与 " & myWriteArr2(i) & " 换空。"
            If InStr(describe, "年柱") > 0 Then
                DescribeXK1 = DescribeXK1 & describe & vbNewLine
            End If
            If InStr(describe, "月柱") > 0 Then
                DescribeXK2 = DescribeXK2 & describe & vbNewLine
            End If
            If InStr(describe, "日柱") > 0 Then
                DescribeXK3 = DescribeXK3 & describe & vbNewLine
            End If
            If InStr(describe, "时柱") > 0 Then
                DescribeXK4 = DescribeXK4 & describe & vbNewLine
            End If
            If InStr(describe, "大运") > 0 Then
                DescribeXK5 = DescribeXK5 & describe & vbNewLine
            End If
            If InStr(describe, "流年") > 0 Then
                DescribeXK6 = DescribeXK6 & describe & vbNewLine
            End If
        Next i
        ' A field holding any sentence gives its pillar's label a star; all six labels were
        ' blanked at the start of the method.
        If DescribeXK1 <> "" Then
            Label_HuankongYear.Text = "*"
        Else
            Label_HuankongMonth.Text = ""
        End If

        If DescribeXK2 <> "" Then
            Label_HuankongMonth.Text = "*"
        Else
            Label_HuankongMonth.Text = ""
        End If

        If DescribeXK3 <> "" Then
            Label_HuankongDay.Text = "*"
        Else
            Label_HuankongDay.Text = ""
        End If

        If DescribeXK4 <> "" Then
            Label_HuankongTime.Text = "*"
        Else
            Label_HuankongTime.Text = ""
        End If
        If DescribeXK5 <> "" Then
            Label_HuankongYun.Text = "*"
        Else
            Label_HuankongYun.Text = ""
        End If
        If DescribeXK6 <> "" Then
            Label_HuankongLiunian.Text = "*"
        Else
            Label_HuankongLiunian.Text = ""
        End If


        ' Raises the last label above any control overlapping it.
        Label_HuankongLiunian.BringToFront()
    End Sub
End Class
End Namespace
