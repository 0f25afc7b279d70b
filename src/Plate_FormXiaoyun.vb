' Draws the 小运 chart into PictureBox_Xiaoyun in one of two modes: a simple ten-by-ten grid holding
' all hundred entries, or a detailed table for one page of ten entries. Paint_Xiaoyun is the entry
' point: it reads the radio buttons, resizes the window and re-anchors it against Main_Window,
' hands off to Paint_Xiaoyun_Simple or Paint_Xiaoyun_Detail, then sets the title from
' Setting_Xiaoyun. Both painters read the global chart data, taking the Global_ChunGZ_* set when
' Global_ifChunGZPaipan is True and the Global_BirPaipan_* set otherwise. Each builds a fresh
' bitmap and swaps it in as the picture box image. The detailed painter needs GDI_data to fill the
' shared coordinate arrays first, and it reads TenYearI, which the page buttons hold between 0 and
' 9.
Imports System.Drawing.Text

Namespace telneria
Public Class Plate_FormXiaoyun

    Private Sub Plate_FormXiaoyun_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is intercepted; any other close reason is left to go
        ' ahead normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        ' 关闭按钮时，不执行真正关闭，改为隐藏窗体
        e.Cancel = True
        ' Hiding keeps the same form instance, so the chosen mode and TenYearI are still there the
        ' next time the form is shown.
        Me.Hide()
        Main_Window.Focus()
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "小运盘。"
    End Sub

    Private Sub Plate_FormXiaoyun_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The two click handlers are detached while the window is positioned and attached again
        ' afterwards, so each radio button still ends up with one subscription.
        RemoveHandler RadioButton_Simple.Click, AddressOf RadioButton_Simple_Click
        RemoveHandler RadioButton_Detail.Click, AddressOf RadioButton_Detail_Click
        ' 窗体屏幕位置(简盘)
        Me.Left = (ScreenWidth - Me.Width) / 2
        ' The bottom edge is placed 50 pixels above the bottom of Main_Window; Paint_Xiaoyun
        ' repeats this after each resize because the height changes between modes.
        Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 50
        AddHandler RadioButton_Simple.Click, AddressOf RadioButton_Simple_Click
        AddHandler RadioButton_Detail.Click, AddressOf RadioButton_Detail_Click
    End Sub

    Private Sub RadioButton_Simple_Click(sender As Object, e As EventArgs) Handles RadioButton_Simple.Click
        Panel_Tenyear.Visible = False
        Paint_Xiaoyun()
    End Sub

    Private Sub RadioButton_Detail_Click(sender As Object, e As EventArgs) Handles RadioButton_Detail.Click
        ' Centres the page-navigation panel horizontally inside Panel_Buttonpad before it is
        ' shown.
        Panel_Tenyear.Left = Panel_Buttonpad.Width / 2 - Panel_Tenyear.Width / 2
        Panel_Tenyear.Visible = True
        ' Entering detailed mode always starts again at the first page, so the table begins with
        ' entries 0 to 9.
        TenYearI = 0
        Paint_Xiaoyun()
    End Sub

    ''' <summary>
    ''' Index of the current page of ten entries in detailed mode; the table shows entries
    ''' TenYearI*10 to TenYearI*10+9.
    ''' </summary>
    Dim TenYearI As Integer = 0
    Dim PanelW As Integer = 970
    Dim PanelH As Integer = 252

    Private Sub Button_PastTen_Click(sender As Object, e As EventArgs) Handles Button_PastTen.Click
        ' The lower bound is 0; at the first page the click does nothing and nothing is repainted.
        If TenYearI = 0 Then Exit Sub
        TenYearI -= 1
        Paint_Xiaoyun()
    End Sub

    Private Sub Button_NextTen_Click(sender As Object, e As EventArgs) Handles Button_NextTen.Click
        ' The upper bound is 9, so the last page reaches index 99 and the 小运 arrays must hold at
        ' least 100 entries.
        If TenYearI = 9 Then Exit Sub
        TenYearI += 1
        Paint_Xiaoyun()
    End Sub

    Public Sub Paint_Xiaoyun()

        ' If neither mode is selected, simple mode is chosen, so one of the two branches below
        ' always runs.
        If (RadioButton_Simple.Checked = False) And (RadioButton_Detail.Checked = False) Then RadioButton_Simple.Checked = True

        If RadioButton_Simple.Checked = True Then

            ' Simple mode sets the outer window size, while detailed mode sets ClientSize, so only
            ' the detailed size leaves out the title bar and borders.
            Me.Height = 320 * DpiScale
            Me.Width = 988 * DpiScale
            Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 50

            Paint_Xiaoyun_Simple()

        ElseIf RadioButton_Detail.Checked = True Then

            Me.ClientSize = New Size(1000 * DpiScale, 400 * DpiScale)
            Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 50

            Paint_Xiaoyun_Detail()

        End If

        ' A Setting_Xiaoyun value of 1 picks the first title; every other value falls through to
        ' the second one.
        If Setting_Xiaoyun = 1 Then
            Me.Text = "小运（珞琭子法）"
        Else
            Me.Text = "小运（醉醒子法，实为气运）"
        End If

    End Sub

    '================ Paint_Xiaoyun_Detail() 开始绘制 ================
    ' 界面数据化
    Private Frame_Col(20) As Integer
    ''' <summary>
    ''' Grid line positions for the detailed table: columns 0 to 2 bound the label column, columns 3
    ''' to 13 bound the ten data columns, and rows 0 to 17 bound the bands from top to bottom.
    ''' </summary>
    Private Frame_Row(17) As Integer
    '文字行。
    Private Text_Row(13) As Integer

    '藏干行距。
    Private Dist_CanggaG_Row As Integer
    '长生行距。
    Private Dist_Zhangsheng_Row As Integer
    ''' <summary>
    ''' Left x of the two text cells in each data column: Text_Col1 takes the first value of
    ''' SingleZhuPaipanList and Text_Col2 takes the second, 32 scaled pixels to its right.
    ''' </summary>
    Private Text_Col1(9), Text_Col2(9) As Integer
    Private Dist1_Col, Dist2_Col As Integer

    ''' <summary>
    ''' Recomputes every shared coordinate from DpiScale, and Paint_Xiaoyun_Detail calls it at the
    ''' start of each paint; it also resets Dist1_Col, which the painter overwrites further down.
    ''' </summary>
    Private Sub GDI_data()

        Frame_Col(0) = 21 * DpiScale
        Frame_Col(1) = Frame_Col(0) + 43 * DpiScale
        Frame_Col(2) = Frame_Col(0) + 85 * DpiScale
        ' At DpiScale 1 the data columns start at 119 and step by 86, so Frame_Col(12) is 893 and
        ' the right edge Frame_Col(13) at 979 closes a tenth column of the same width.
        Frame_Col(3) = 119 * DpiScale
        For i = 1 To 9
            Frame_Col(3 + i) = Frame_Col(3) + 86 * DpiScale * i
        Next
        Frame_Col(13) = 979 * DpiScale

        Frame_Row(0) = 5 * DpiScale
        Frame_Row(1) = Frame_Row(0) + 20 * DpiScale
        Frame_Row(2) = 33 * DpiScale
        Frame_Row(3) = Frame_Row(2) + 29 * DpiScale
        Frame_Row(4) = Frame_Row(3) + 42 * DpiScale
        Frame_Row(5) = Frame_Row(4) + 24 * DpiScale
        For i = 1 To 3
            Frame_Row(5 + i) = Frame_Row(5) + 19 * DpiScale * i
        Next
        Frame_Row(9) = 209 * DpiScale
        Frame_Row(10) = Frame_Row(9) + 21 * DpiScale
        Frame_Row(11) = 238 * DpiScale
        For i = 1 To 4
            Frame_Row(11 + i) = Frame_Row(11) + 21 * DpiScale * i
        Next

        Frame_Row(16) = 330 * DpiScale
        Frame_Row(17) = Frame_Row(16) + 21 * DpiScale


        Text_Row(0) = Frame_Row(2) + 8 * DpiScale
        Text_Row(1) = Frame_Row(3) + 4 * DpiScale
        Text_Row(2) = Text_Row(1) + 20 * DpiScale


        ' At DpiScale 1, Frame_Row(4) is 33+29+42 = 104, so 藏干 text starts at 112, and
        ' Frame_Row(5) to (8) are 128, 147, 166 and 185, with text 3 pixels below each.
        Dist_CanggaG_Row = 3 * DpiScale
        '本中余
        Text_Row(3) = Frame_Row(4) + 8 * DpiScale
        For i = 0 To 3
            Text_Row(4 + i) = Frame_Row(5 + i) + Dist_CanggaG_Row
        Next

        Text_Row(8) = Frame_Row(9) + 4 * DpiScale
        Text_Row(9) = Frame_Row(11) + 4 * DpiScale
        Dist_Zhangsheng_Row = 4 * DpiScale
        ' Text_Row(9) to (12) line up with the 年干, 月干, 日主 and 时干 labels, 4 scaled pixels below
        ' grid rows 11 to 14.
        For i = 0 To 2
            Text_Row(10 + i) = Frame_Row(12 + i) + Dist_Zhangsheng_Row
        Next

        Text_Row(13) = Frame_Row(16) + 4 * DpiScale

        Dist1_Col = 86 * DpiScale
        Dist2_Col = 32 * DpiScale

        Text_Col1(0) = Frame_Col(3) + 5 * DpiScale

        ' Each data column's text is 86 scaled pixels to the right of the one before, matching the
        ' spacing of Frame_Col.
        For i = 1 To 9
            Text_Col1(i) = Text_Col1(i - 1) + Dist1_Col
        Next
        For i = 0 To 9
            Text_Col2(i) = Text_Col1(i) + Dist2_Col
        Next

    End Sub

    Private Sub Paint_Xiaoyun_Detail()

        GDI_data()

        Dim i, j As Integer
        Dim w As Integer = PictureBox_Xiaoyun.Width
        Dim h As Integer = PictureBox_Xiaoyun.Height
        ' A new bitmap the size of the picture box is drawn on each time, so nothing from an
        ' earlier page or mode is left on it.
        Dim bmPic As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bmPic)

        g.DrawImage(bmPic, 0, 0, w, h)

        Dim p1 As New Pen(Color.Gray, 1)
        Dim pdash_g As New Pen(Color.Gainsboro, 1)
        pdash_g.DashStyle = Drawing2D.DashStyle.Dot

        '====== 绘制网格 ======

        ' DrawRectangle(笔, 起点横, 起点纵, 宽度, 高度)
        ' 第1竖列上部
        g.DrawRectangle(p1, Frame_Col(0), Frame_Row(0), (Frame_Col(2) - Frame_Col(0)), (Frame_Row(1) - Frame_Row(0)))

        ' 第1竖列中部
        g.DrawRectangle(p1, Frame_Col(0), Frame_Row(2), (Frame_Col(2) - Frame_Col(0)), (Frame_Row(10) - Frame_Row(2)))

        Dim pp1 = New Point(Frame_Col(0), Frame_Row(9))
        Dim pp2 = New Point(Frame_Col(2), Frame_Row(9))
        g.DrawLine(p1, pp1, pp2)

        ' 第1竖列下部
        g.DrawRectangle(p1, Frame_Col(0), Frame_Row(11), (Frame_Col(2) - Frame_Col(0)), (Frame_Row(15) - Frame_Row(11)))

        ' 第1竖列最下1行
        g.DrawRectangle(p1, Frame_Col(0), Frame_Row(16), (Frame_Col(2) - Frame_Col(0)), (Frame_Row(17) - Frame_Row(16)))

        '第2列内细虚线。
        pp1 = New Point(Frame_Col(1), Frame_Row(6))
        pp2 = New Point(Frame_Col(2), Frame_Row(6))
        g.DrawLine(pdash_g, pp1, pp2)
        pp1 = New Point(Frame_Col(1), Frame_Row(8))
        pp2 = New Point(Frame_Col(2), Frame_Row(8))
        g.DrawLine(pdash_g, pp1, pp2)
        For i = 1 To 3
            pp1 = New Point(Frame_Col(1), Frame_Row(12 + i - 1))
            pp2 = New Point(Frame_Col(2), Frame_Row(12 + i - 1))
            g.DrawLine(pdash_g, pp1, pp2)
        Next

        ' Shades the band between Frame_Row(3) and Frame_Row(4) across all ten data columns.
        Using bandBrush As New SolidBrush(Color.Gainsboro)
            g.FillRectangle(bandBrush, Frame_Col(3), Frame_Row(3), (Frame_Col(13) - Frame_Col(3)), (Frame_Row(4) - Frame_Row(3)))
        End Using

        ' 小运/年龄行
        g.DrawRectangle(p1, Frame_Col(3), Frame_Row(0), (Frame_Col(13) - Frame_Col(3)), (Frame_Row(1) - Frame_Row(0)))
        For i = 1 To 9
            pp1 = New Point(Frame_Col(3 + i), Frame_Row(1))
            pp2 = New Point(Frame_Col(3 + i), Frame_Row(0))
            g.DrawLine(p1, pp1, pp2)
        Next

        ' 十神至旬空区
        g.DrawRectangle(p1, Frame_Col(3), Frame_Row(2), (Frame_Col(13) - Frame_Col(3)), (Frame_Row(10) - Frame_Row(2)))

        pp1 = New Point(Frame_Col(3), Frame_Row(9))
        pp2 = New Point(Frame_Col(13), Frame_Row(9))
        g.DrawLine(p1, pp1, pp2)

        For i = 1 To 9
            pp1 = New Point(Frame_Col(3 + i), Frame_Row(2))
            pp2 = New Point(Frame_Col(3 + i), Frame_Row(10))
            g.DrawLine(p1, pp1, pp2)
        Next

        '藏干细虚线。
        For i = 1 To 4
            pp1 = New Point(Frame_Col(3), Frame_Row(5 + i - 1))
            pp2 = New Point(Frame_Col(13), Frame_Row(5 + i - 1))
            g.DrawLine(pdash_g, pp1, pp2)
        Next

        ' 十二长生区
        g.DrawRectangle(p1, Frame_Col(3), Frame_Row(11), (Frame_Col(13) - Frame_Col(3)), (Frame_Row(15) - Frame_Row(11)))

        For i = 1 To 9
            pp1 = New Point(Frame_Col(3 + i), Frame_Row(11))
            pp2 = New Point(Frame_Col(3 + i), Frame_Row(15))
            g.DrawLine(p1, pp1, pp2)
        Next

        '十二长生细虚线。
        For i = 1 To 3
            pp1 = New Point(Frame_Col(3), Frame_Row(12 + i - 1))
            pp2 = New Point(Frame_Col(13), Frame_Row(12 + i - 1))
            g.DrawLine(pdash_g, pp1, pp2)
        Next

        ' 纳音行
        g.DrawRectangle(p1, Frame_Col(3), Frame_Row(16), (Frame_Col(13) - Frame_Col(3)), (Frame_Row(17) - Frame_Row(16)))

        For i = 1 To 9
            pp1 = New Point(Frame_Col(3 + i), Frame_Row(17))
            pp2 = New Point(Frame_Col(3 + i), Frame_Row(16))
            g.DrawLine(p1, pp1, pp2)
        Next

        '=========== 绘制文字 ==============

        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' Each of SmoothingMode and TextRenderingHint is set twice, and the second value is the
        ' one used for drawing.
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        Dim drawstring As String

        '字符串的内容，字体名称和大小、样式、颜色，以及x,y坐标
        Dim d16 As New Font(New FontFamily("宋体"), CInt(15 * DpiScale), GraphicsUnit.Pixel)
        Dim d13 As New Font(New FontFamily("宋体"), CInt(13 * DpiScale), GraphicsUnit.Pixel)
        Dim drawFont_b As New Font(New FontFamily("宋体"), CInt(15 * DpiScale), FontStyle.Bold, GraphicsUnit.Pixel)

        Dim dsGray As New SolidBrush(Color.DarkSlateGray)
        Dim dsPurple As New SolidBrush(Color.DarkRed)
        Dim drawRed As New SolidBrush(Color.Red)
        Dim drawGray As New SolidBrush(Color.Gray)
        Dim drawBrown As New SolidBrush(Color.IndianRed)
        Dim drawGray2 As New SolidBrush(Color.Gray)

        Dim x_title As Integer = Frame_Col(0) + 5 * DpiScale
        Dim x_Tgx3 As Integer = Frame_Col(1) + 5 * DpiScale
        g.DrawString("小运/年龄", drawFont_b, drawGray2, x_title, CInt(Frame_Row(0) + 3 * DpiScale))

        g.DrawString("十神", drawFont_b, drawGray2, x_title, Text_Row(0))
        g.DrawString("天干", drawFont_b, drawGray2, x_title, Text_Row(1))
        g.DrawString("地支", drawFont_b, drawGray2, x_title, Text_Row(2))
        g.DrawString("藏干", drawFont_b, drawGray2, x_title, Text_Row(3))
        g.DrawString("旬空", drawFont_b, drawGray2, x_title, Text_Row(8))
        g.DrawString("十二", drawFont_b, drawGray2, x_title, Text_Row(9))
        g.DrawString("宫位", drawFont_b, drawGray2, x_title, Text_Row(10))
        g.DrawString("纳音", drawFont_b, drawGray2, x_title, Text_Row(13))


        g.DrawString("本气", d16, drawGray2, x_Tgx3, Text_Row(3))
        g.DrawString("中气", d16, drawGray2, x_Tgx3, Text_Row(5))
        g.DrawString("余气", d16, drawGray2, x_Tgx3, Text_Row(7))

        g.DrawString("年干", d16, drawGray2, x_Tgx3, Text_Row(9))
        g.DrawString("月干", d16, drawGray2, x_Tgx3, Text_Row(10))
        g.DrawString("日主", d16, drawGray2, x_Tgx3, Text_Row(11))
        g.DrawString("时干", d16, drawGray2, x_Tgx3, Text_Row(12))


        Dim startYear As String
        Dim j_Y As Integer = CInt(Frame_Row(0) + 4 * DpiScale)
        ' Reuses the shared field as a 36-pixel offset for the age text, which sits to the right
        ' of the year; GDI_data sets it back to 86 at the next paint.
        Dist1_Col = 36 * DpiScale

        Dim Text_ColNX1(9) As Integer

        For j = 0 To 9
            Text_ColNX1(j) = Text_Col1(j) + Dist1_Col
        Next

        ' The fourth element that ALLjieqi returns for the start year; comparing it with the birth
        ' moment decides whether the years on the header row are shifted back by one.
        Dim Birthday_Shdy_From_Start As Date = Function_Jieqi_And_Ganzhi.ALLjieqi(Global_BirPaipan_StYear)(3)

        For j = 0 To 9

            If Global_ifChunGZPaipan = False Then
                ' When that element falls after the birth moment, entry n is labelled with year
                ' start+n-1 and age n-1; for example, on page 0 entry 1 gets the start year and
                ' 0岁.
                If Birthday_Shdy_From_Start > Global_BirPaipan_STBirthday Then

                    startYear = (TenYearI * 10 + Global_BirPaipan_StYear + j - 1).ToString
                    drawstring = (TenYearI * 10 + j - 1) & "岁"
                    ' Only entry 0 of page 0 gives -1; it is clamped to the start year and 0岁 so
                    ' no negative age is shown.
                    If TenYearI * 10 + j - 1 < 0 Then
                        startYear = Global_BirPaipan_StYear.ToString
                        drawstring = ("0") & "岁"
                    End If

                Else
                    startYear = (TenYearI * 10 + Global_BirPaipan_StYear + j).ToString
                    drawstring = (TenYearI * 10 + j) & "岁"
                End If


            Else
                ' In this mode no calendar year is available here, so the first text slot shows
                ' the age and the second stays empty.
                startYear = (TenYearI * 10 + j).ToString & "岁"
                drawstring = ""
            End If

            g.DrawString(startYear, d13, dsGray, Text_Col1(j), j_Y)
            g.DrawString(drawstring, d16, dsGray, Text_ColNX1(j), j_Y)

        Next

        For i = 0 To 9
            ' SingleZhuPaipanList fills a 14-by-2 table for one 干支: column 0 feeds text rows 0 to
            ' 13 and column 1 feeds rows 0 to 8; its first two arguments are the first and second
            ' characters of the entry.
            Dim strShijin(13, 1) As String
            If Global_ifChunGZPaipan = False Then
                strShijin = SingleZhuPaipanList(Global_BirPaipan_XiaoyunGZ(i + TenYearI * 10).Substring(0, 1),
                     Global_BirPaipan_XiaoyunGZ(i + TenYearI * 10).Substring(1, 1), Global_BirPaipan_YearTG, Global_BirPaipan_MonthTG, Global_BirPaipan_DayTG, Global_BirPaipan_TimeTG, 0, Global_BirPaipan_Sex)
            Else
                strShijin = SingleZhuPaipanList(Global_ChunGZ_XiaoyunGZ(i + TenYearI * 10).Substring(0, 1),
                     Global_ChunGZ_XiaoyunGZ(i + TenYearI * 10).Substring(1, 1), Global_ChunGZ_YearTG, Global_ChunGZ_MonthTG, Global_ChunGZ_DayTG, Global_ChunGZ_TimeTG, 0, Global_ChunGZ_Sex)
            End If

            For j = 0 To 13
                drawstring = strShijin(j, 0)

                ' Rows 1 and 2, the 天干 and 地支, are drawn in bold; row 8, the 旬空 row, is drawn in
                ' red; row 11, the 日主 row, is bold and shifted 5 unscaled pixels to the right.
                If j = 1 Or j = 2 Then
                    g.DrawString(drawstring, drawFont_b, dsGray, Text_Col1(i), Text_Row(j))

                ElseIf j = 8 Then
                    g.DrawString(drawstring, d16, drawRed, Text_Col1(i), Text_Row(j))

                ElseIf j = 11 Then
                    g.DrawString(drawstring, drawFont_b, dsGray, Text_Col1(i) + 5, Text_Row(j))
                Else
                    g.DrawString(drawstring, d16, dsGray, Text_Col1(i), Text_Row(j))

                End If

            Next

            ' The second column of the table only has rows 0 to 8, and in that column the 天干 and
            ' 地支 rows are drawn in dark red.
            For j = 0 To 8
                drawstring = strShijin(j, 1)

                If j = 1 Or j = 2 Then
                    g.DrawString(drawstring, d16, dsPurple, Text_Col2(i), Text_Row(j))
                Else
                    g.DrawString(drawstring, d16, dsGray, Text_Col2(i), Text_Row(j))
                End If

            Next

        Next


        Try
            ' On the first paint Image is Nothing, so Dispose throws and the empty Catch skips the
            ' reset; on later paints the old bitmap is freed before it is replaced.
            PictureBox_Xiaoyun.Image.Dispose()
            PictureBox_Xiaoyun.Image = Nothing
        Catch ex As Exception

        End Try

        ' The picture box now owns bmPic, so only the Graphics object, pens, fonts and brushes are
        ' disposed below.
        PictureBox_Xiaoyun.Image = bmPic '显示图像

        g.Dispose()
        g = Nothing
        p1.Dispose()
        p1 = Nothing
        pdash_g.Dispose()
        pdash_g = Nothing

        d16.Dispose()
        d16 = Nothing
        d13.Dispose()
        d13 = Nothing
        drawFont_b.Dispose()
        drawFont_b = Nothing

        dsGray.Dispose()
        dsGray = Nothing
        dsPurple.Dispose()
        dsPurple = Nothing
        drawRed.Dispose()
        drawRed = Nothing
        drawGray.Dispose()
        drawGray = Nothing
        drawBrown.Dispose()
        drawBrown = Nothing
        drawGray2.Dispose()
        drawGray2 = Nothing
        pp1 = Nothing
        pp2 = Nothing

    End Sub

    ' Paint_Xiaoyun_Simple
    Private Sub Paint_Xiaoyun_Simple()

        Dim i, j As Integer

        '=====================================
        Dim Row(12) As Integer
        Dim Col(12) As Integer

        ' At DpiScale 1 the label column runs from 5 to 90; the ten data columns start at 103,
        ' step by 86 and end at Col(12) = 963, and rows 2 to 12 run from 35 to 245 in steps of 21.
        Col(0) = 5 * DpiScale
        Col(1) = Col(0) + (21 + 64) * DpiScale
        Col(2) = 103 * DpiScale
        For i = 3 To 12
            Col(i) = Col(i - 1) + 86 * DpiScale
        Next
        Row(0) = 5 * DpiScale
        Row(1) = Row(0) + 21 * DpiScale
        Row(2) = 35 * DpiScale
        For i = 3 To 12
            Row(i) = Row(i - 1) + 21 * DpiScale
        Next

        Dim Col_dist_Xiaoyun As Integer = 5 * DpiScale
        Dim Col_dist_Startyear As Integer = 40 * DpiScale
        Dim Row_dist_Xiaoyun As Integer = 4 * DpiScale


        Dim w As Integer = PictureBox_Xiaoyun.Width
        Dim h As Integer = PictureBox_Xiaoyun.Height
        Dim bmPic As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bmPic)

        g.DrawImage(bmPic, 0, 0, w, h)

        Dim p1 As New Pen(Color.DarkSlateGray, 1)

        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        Dim drawstring As String

        '字符串的内容，字体名称和大小、样式、颜色，以及x,y坐标
        Dim d16 As New Font(New FontFamily("宋体"), CInt(15 * DpiScale), GraphicsUnit.Pixel)
        Dim d16_b As New Font(New FontFamily("宋体"), CInt(15 * DpiScale), FontStyle.Bold, GraphicsUnit.Pixel)
        Dim dkGray As New SolidBrush(Color.DarkSlateGray)
        '================= 干支 对齐方案 ==================
        ' 垂直居中对齐
        Dim drawFormat As New StringFormat()
        drawFormat.FormatFlags = StringFormatFlags.LineLimit
        drawFormat.LineAlignment = StringAlignment.Center

        Dim drawRectangle_Top As Rectangle
        ' Rectangle(起点横, 起点纵, 宽度, 高度)。


        ' 绘制第1列第1行
        drawRectangle_Top = New Rectangle(Col(0), Row(0), Col(1) - Col(0), Row(1) - Row(0))
        g.DrawRectangle(p1, drawRectangle_Top)

        drawstring = ""
        g.DrawString(drawstring, d16_b, dkGray, Col(0) + Col_dist_Xiaoyun, Row(0) + Row_dist_Xiaoyun)

        ' 绘制第1列第2~12行
        drawRectangle_Top = New Rectangle(Col(0), Row(2), Col(1) - Col(0), Row(12) - Row(2))
        g.DrawRectangle(p1, drawRectangle_Top)

        drawstring = "小运"
        g.DrawString(drawstring, d16_b, dkGray, Col(0) + Col_dist_Xiaoyun, Row(6) + Row_dist_Xiaoyun)

        '============== 第1行竖线 ===================
        For i = 3 To 11
            g.DrawLine(p1, New Point(Col(i), Row(0)), New Point(Col(i), Row(1)))
        Next

        drawRectangle_Top = New Rectangle(Col(2), Row(0), Col(12) - Col(2), Row(1) - Row(0))
        g.DrawRectangle(p1, drawRectangle_Top)
        '绘制竖线.
        For i = 3 To 11
            g.DrawLine(p1, New Point(Col(i), Row(2)), New Point(Col(i), Row(12)))
        Next

        Dim pGray = New Pen(Color.Gainsboro, 1)

        pGray.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        For i = 2 To 11
            g.DrawLine(pGray, New Point(Col(2), Row(i)), New Point(Col(12), Row(i)))
        Next

        drawRectangle_Top = New Rectangle(Col(2), Row(2), Col(12) - Col(2), Row(12) - Row(2))
        g.DrawRectangle(p1, drawRectangle_Top)
        Dim firstYear As String
        '======================== 写出各列年龄段 ============================
        For i = 2 To 11
            ' The header gives each column a ten-entry age span: when the ALLjieqi element is
            ' before the birth moment the first column reads 0-9岁; otherwise it reads 0-8岁, and
            ' the third column reads 20-28岁.
            If ALLjieqi(Global_BirPaipan_StYear)(3) < Global_BirPaipan_STBirthday Then
                firstYear = (i - 2) * 10 & "-" & (i - 1) * 10 - 1 & "岁"
            Else

                firstYear = (i - 2) * 10 & "-" & (i - 1) * 10 - 2 & "岁"
            End If


            g.DrawString(firstYear, d16_b, dkGray, Col(i) + Col_dist_Xiaoyun, Row(0) + Row_dist_Xiaoyun)
        Next

        Dim ganzhi(9, 9) As String
        Dim dizhi(9, 9) As String
        Dim xiaoyun_i As Integer = 0
        Dim drawstring_Ganzhi, drawstring_Dizhi As String

        ' The grid is filled column by column: column i row j holds entry i*10+j, so all 100
        ' entries are shown and TenYearI is not used.
        For i = 0 To 9
            For j = 0 To 9
                If Global_ifChunGZPaipan = False Then
                    ganzhi(i, j) = Global_BirPaipan_XiaoyunGZ(xiaoyun_i)
                Else
                    ganzhi(i, j) = Global_ChunGZ_XiaoyunGZ(xiaoyun_i)
                End If

                If Global_ifChunGZPaipan = False Then
                    ' The comparison uses < here but > in the detailed painter, so when the two
                    ' moments are equal the two modes take opposite branches.
                    If ALLjieqi(Global_BirPaipan_StYear)(3) < Global_BirPaipan_STBirthday Then
                        dizhi(i, j) = (Global_BirPaipan_StYear + xiaoyun_i).ToString()
                    Else
                        dizhi(i, j) = (Global_BirPaipan_StYear + xiaoyun_i - 1).ToString()
                        ' Entry 0 in the shifted case would fall one year before the start year;
                        ' it is clamped to the start year.
                        If CInt(dizhi(i, j)) < Global_BirPaipan_StYear Then dizhi(i, j) = Global_BirPaipan_StYear.ToString()
                    End If

                Else
                    dizhi(i, j) = xiaoyun_i & "岁"
                End If

                xiaoyun_i += 1
            Next
        Next

        ' In each cell the 干支 is drawn in bold at the left and the year or age text is drawn 40
        ' scaled pixels to the right.
        For i = 0 To 9
            For j = 0 To 9
                drawstring_Ganzhi = ganzhi(i, j)
                g.DrawString(drawstring_Ganzhi, d16_b, dkGray, Col(i + 2) + Col_dist_Xiaoyun, Row(j + 2) + Row_dist_Xiaoyun)

                drawstring_Dizhi = dizhi(i, j)
                g.DrawString(drawstring_Dizhi, d16, dkGray, Col(i + 2) + Col_dist_Startyear, Row(j + 2) + Row_dist_Xiaoyun)

            Next
        Next

        Try
            ' The same image swap as in the detailed painter: the exception on the first paint is
            ' swallowed, and later paints free the previous bitmap.
            PictureBox_Xiaoyun.Image.Dispose()
            PictureBox_Xiaoyun.Image = Nothing
        Catch ex As Exception

        End Try

        PictureBox_Xiaoyun.Image = bmPic '显示图像

        g.Dispose()
        g = Nothing
        drawstring_Ganzhi = Nothing
        drawstring_Dizhi = Nothing
        d16.Dispose()
        d16 = Nothing
        d16_b.Dispose()
        d16_b = Nothing

        dkGray.Dispose()
        dkGray = Nothing
        p1.Dispose()
        p1 = Nothing
        pGray.Dispose()
        pGray = Nothing

    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' Opens the help page in the default handler through Process.Start; if the start fails,
        ' the exception is swallowed and nothing is shown.
        Try
            ' 打开帮助文档
            System.Diagnostics.Process.Start("https://www.bazi-help.example/software/xfbz/v3/help/xiaoyun.html")
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
