Imports System.Drawing.Text
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the main chart into PictureBox_Main with the GDI_data layout and the Global_* chart values.
    ''' 上块：四柱（Frame_Col 3-7，Frame_Row 0-18），右侧命主信息（Frame_Col 19 起）；
    ''' 下块：十步大运（Frame_Col 3-13，Frame_Row 19-36），各行与上块相同，整体下移 Frame_Row(21) - Frame_Row(3)。
    ''' </summary>
    Private Sub Paint_MainPlate()
        ' GDI_data runs before any Frame_Col, Frame_Row, Text_Col1 or Text_Row entry is read, so
        ' the grid is laid out at the scale UT that MainPlate_Scale_Manual last set.
        Me.GDI_data()                              ' 初始化 坐标数据
        Dim w As Integer = PictureBox_Main.Width
        Dim h As Integer = PictureBox_Main.Height
        ' The chart is drawn off-screen into a bitmap the size of the picture box and handed to it
        ' in one assignment near the end.
        Dim bmPic As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bmPic)

        Dim p1 As New Pen(Color.Gray, 1)
        Dim pdash_g As New Pen(Color.Gainsboro, 1)
        pdash_g.DashStyle = Drawing2D.DashStyle.Dot

        '====== 命盘数据 ======
        Dim ZhuTG(3), ZhuDZ(3) As String
        Dim DayunGZ() As String
        Dim RizhuSex As String
        ' Both modes fill the same locals, indexed 0 to 3 as year, month, day and hour. Below this
        ' point only the luck header and the info text check the mode again.
        If Global_ifChunGZPaipan = False Then
            ZhuTG(0) = Global_BirPaipan_YearTG : ZhuDZ(0) = Global_BirPaipan_YearDZ
            ZhuTG(1) = Global_BirPaipan_MonthTG : ZhuDZ(1) = Global_BirPaipan_MonthDZ
            ZhuTG(2) = Global_BirPaipan_DayTG : ZhuDZ(2) = Global_BirPaipan_DayDZ
            ZhuTG(3) = Global_BirPaipan_TimeTG : ZhuDZ(3) = Global_BirPaipan_TimeDZ
            DayunGZ = Global_BirPaipan_DayunGZ
            RizhuSex = Global_BirPaipan_Sex
        Else
            ZhuTG(0) = Global_ChunGZ_YearTG : ZhuDZ(0) = Global_ChunGZ_YearDZ
            ZhuTG(1) = Global_ChunGZ_MonthTG : ZhuDZ(1) = Global_ChunGZ_MonthDZ
            ZhuTG(2) = Global_ChunGZ_DayTG : ZhuDZ(2) = Global_ChunGZ_DayDZ
            ZhuTG(3) = Global_ChunGZ_TimeTG : ZhuDZ(3) = Global_ChunGZ_TimeDZ
            DayunGZ = Global_ChunGZ_DayunGZ
            RizhuSex = Global_ChunGZ_Sex
        End If

        ' 大运块相对四柱块的下移量
        Dim Dist As Integer = Frame_Row(21) - Frame_Row(3)
        Dim i, j As Integer

        '====== 绘制网格 ======
        ' 第1竖列与四柱：表头行
        g.DrawRectangle(p1, Frame_Col(0), Frame_Row(0), Frame_Col(2) - Frame_Col(0), Frame_Row(1) - Frame_Row(0))
        ' The header row over the pillars spans columns 3 to 7, one column for each of the four
        ' pillars.
        g.DrawRectangle(p1, Frame_Col(3), Frame_Row(0), Frame_Col(7) - Frame_Col(3), Frame_Row(1) - Frame_Row(0))
        ' 第1竖列与大运：大运/年龄行
        g.DrawRectangle(p1, Frame_Col(0), Frame_Row(19), Frame_Col(2) - Frame_Col(0), Frame_Row(20) - Frame_Row(19))
        g.DrawRectangle(p1, Frame_Col(3), Frame_Row(19), Frame_Col(13) - Frame_Col(3), Frame_Row(20) - Frame_Row(19))
        ' Nine separators split columns 3 to 13 into the ten luck-period cells.
        For i = 1 To 9
            g.DrawLine(p1, Frame_Col(3 + i), Frame_Row(19), Frame_Col(3 + i), Frame_Row(20))
        Next

        ' 两块相同的行：shift = 0 为四柱块（多一行柱名，从 Frame_Row(2) 起），shift = Dist 为大运块
        For Each shift As Integer In New Integer() {0, Dist}
            ' The pillar block starts one row higher, at row 2, to leave room for the pillar
            ' names. The luck block starts at Frame_Row(3) + Dist, which equals Frame_Row(21). For
            ' example, rows 3 = 60 and 21 = 400 give Dist 340, so the luck block's top is 400.
            Dim topRow As Integer = If(shift = 0, Frame_Row(2), Frame_Row(3) + shift)
            ' Column 7 closes the four pillar columns and column 13 closes the ten luck columns.
            Dim lastCol As Integer = If(shift = 0, 7, 13)
            ' 十神至旬空区
            g.FillRectangle(New SolidBrush(Color.Gainsboro), Frame_Col(3), Frame_Row(4) + shift, Frame_Col(lastCol) - Frame_Col(3), Frame_Row(5) - Frame_Row(4))
            ' The two spans are the title columns 0 to 2 and the data columns 3 to lastCol. The
            ' same rectangles and rules are drawn for each.
            For Each c As Integer() In New Integer()() {New Integer() {0, 2}, New Integer() {3, lastCol}}
                ' The rectangle runs from topRow down to row 11 of the same block, so the pillar
                ' block's box is one row taller than the luck block's.
                g.DrawRectangle(p1, Frame_Col(c(0)), topRow, Frame_Col(c(1)) - Frame_Col(c(0)), Frame_Row(11) + shift - topRow)
                g.DrawLine(p1, Frame_Col(c(0)), Frame_Row(3) + shift, Frame_Col(c(1)), Frame_Row(3) + shift)
                g.DrawLine(p1, Frame_Col(c(0)), Frame_Row(10) + shift, Frame_Col(c(1)), Frame_Row(10) + shift)
                ' 十二长生区
                g.DrawRectangle(p1, Frame_Col(c(0)), Frame_Row(12) + shift, Frame_Col(c(1)) - Frame_Col(c(0)), Frame_Row(16) - Frame_Row(12))
                ' 纳音行
                g.DrawRectangle(p1, Frame_Col(c(0)), Frame_Row(17) + shift, Frame_Col(c(1)) - Frame_Col(c(0)), Frame_Row(18) - Frame_Row(17))
            Next
            ' 第1竖列第2列内细虚线
            For Each r As Integer In New Integer() {7, 9, 13, 14, 15}
                ' The dotted rules inside the title column only run between columns 1 and 2, where
                ' the sub-labels such as 本气 sit.
                g.DrawLine(pdash_g, Frame_Col(1), Frame_Row(r) + shift, Frame_Col(2), Frame_Row(r) + shift)
            Next
            ' 藏干、十二长生细虚线
            For Each r As Integer In New Integer() {6, 7, 8, 9, 13, 14, 15}
                ' The dotted rules split the hidden-stem rows and the twelve-stage rows across the
                ' full data width.
                g.DrawLine(pdash_g, Frame_Col(3), Frame_Row(r) + shift, Frame_Col(lastCol), Frame_Row(r) + shift)
            Next
            ' 各柱竖线
            For i = 4 To lastCol - 1
                ' Only the inner columns 4 to lastCol - 1 get lines, because columns 3 and lastCol
                ' are already the rectangle sides. For pillars this gives 3 separators for 4
                ' columns.
                g.DrawLine(p1, Frame_Col(i), topRow, Frame_Col(i), Frame_Row(11) + shift)
                g.DrawLine(p1, Frame_Col(i), Frame_Row(12) + shift, Frame_Col(i), Frame_Row(16) + shift)
                g.DrawLine(p1, Frame_Col(i), Frame_Row(17) + shift, Frame_Col(i), Frame_Row(18) + shift)
            Next
        Next

        ' 右侧命主信息区：出生信息、旺衰、合冲
        Dim InfoRight As Integer = Button_showTaiyuan.Left - 4 * UT
        g.DrawRectangle(p1, Frame_Col(19), Frame_Row(2), InfoRight - Frame_Col(19), Frame_Row(11) - Frame_Row(2))
        ' The split at row 7 matches PictureBox_Main_MouseClick, where rows 2 to 7 open
        ' TextBox_Info and rows 7 to 11 open TextBox_wangshuai.
        g.DrawLine(p1, Frame_Col(19), Frame_Row(7), InfoRight, Frame_Row(7))
        g.DrawRectangle(p1, Frame_Col(19), Frame_Row(12), InfoRight - Frame_Col(19), Frame_Row(18) - Frame_Row(12))

        '=========== 绘制文字 ==============
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Of the repeated assignments, the later ones are in force: anti-aliased shapes and
        ' grid-fitted anti-aliased text.
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        Dim drawstring As String
        ' Font sizes are pixels scaled by UT and rounded by CInt, which rounds halves to even. For
        ' example, 15 × 1.5 = 22.5 becomes 22.
        Dim d16 As New Font(New FontFamily("宋体"), CInt(15 * UT), GraphicsUnit.Pixel)
        Dim d13 As New Font(New FontFamily("宋体"), CInt(13 * UT), GraphicsUnit.Pixel)
        Dim drawFont_b As New Font(New FontFamily("宋体"), CInt(15 * UT), FontStyle.Bold, GraphicsUnit.Pixel)
        Dim dsGray As New SolidBrush(Color.DarkSlateGray)
        Dim dsPurple As New SolidBrush(Color.DarkRed)
        Dim drawRed As New SolidBrush(Color.Red)
        Dim drawGray2 As New SolidBrush(Color.Gray)

        Dim x_title As Integer = Frame_Col(0) + 5 * UT
        Dim x_Tgx3 As Integer = Frame_Col(1) + 5 * UT
        g.DrawString("命主", drawFont_b, drawGray2, x_title, CInt(Frame_Row(0) + 4 * UT))
        g.DrawString("四柱", drawFont_b, drawGray2, x_title, CInt(Frame_Row(2) + 4 * UT))
        g.DrawString("大运", drawFont_b, drawGray2, x_title, CInt(Frame_Row(19) + 3 * UT))
        Dim ZhuName() As String = {"年柱", "月柱", "日柱", "时柱"}
        For i = 0 To 3
            g.DrawString(ZhuName(i), d16, drawGray2, Text_Col1(i), CInt(Frame_Row(2) + 4 * UT))
        Next
        ' The row titles are drawn once for each block, with the luck block's rows moved down by
        ' Dist.
        For Each shift As Integer In New Integer() {0, Dist}
            g.DrawString("十神", drawFont_b, drawGray2, x_title, Text_Row(0) + shift)
            g.DrawString("天干", drawFont_b, drawGray2, x_title, Text_Row(1) + shift)
            g.DrawString("地支", drawFont_b, drawGray2, x_title, Text_Row(2) + shift)
            g.DrawString("藏干", drawFont_b, drawGray2, x_title, Text_Row(3) + shift)
            g.DrawString("旬空", drawFont_b, drawGray2, x_title, Text_Row(8) + shift)
            g.DrawString("十二", drawFont_b, drawGray2, x_title, Text_Row(9) + shift)
            g.DrawString("宫位", drawFont_b, drawGray2, x_title, Text_Row(10) + shift)
            g.DrawString("纳音", drawFont_b, drawGray2, x_title, Text_Row(13) + shift)
            g.DrawString("本气", d16, drawGray2, x_Tgx3, Text_Row(3) + shift)
            g.DrawString("中气", d16, drawGray2, x_Tgx3, Text_Row(5) + shift)
            g.DrawString("余气", d16, drawGray2, x_Tgx3, Text_Row(7) + shift)
            g.DrawString("年干", d16, drawGray2, x_Tgx3, Text_Row(9) + shift)
            g.DrawString("月干", d16, drawGray2, x_Tgx3, Text_Row(10) + shift)
            g.DrawString("日主", d16, drawGray2, x_Tgx3, Text_Row(11) + shift)
            g.DrawString("时干", d16, drawGray2, x_Tgx3, Text_Row(12) + shift)
        Next

        ' 大运/年龄行：选择钮（RadioButton_selDY0-9）右边写交运年份和岁数
        For i = 0 To 9
            ' The 19*UT offset keeps the text clear of the radio button at the cell's left edge.
            Dim x_Yun As Integer = Frame_Col(3 + i) + 19 * UT
            Dim y_Yun As Integer = Frame_Row(19) + 4 * UT
            If Global_ifChunGZPaipan = False Then
                ' Each period starts ten years after the previous one. For example, a start year
                ' of 1998 with i = 2 gives 2018, and with Global_BirPaipan_StYear 1990 the age
                ' shown is 28岁.
                Dim YunYear As Integer = Global_BirPaipan_QiyunShijian.Year + i * 10
                g.DrawString(YunYear.ToString, d13, dsGray, x_Yun, y_Yun)
                g.DrawString((YunYear - Global_BirPaipan_StYear) & "岁", d13, dsGray, CInt(x_Yun + 36 * UT), y_Yun)
            Else
                ' Pure ganzhi mode has no dates, so only the ordinal 第1运 to 第10运 is written.
                g.DrawString("第" & (i + 1) & "运", d13, dsGray, x_Yun, y_Yun)
            End If
        Next

        ' 四柱（k = 0-3，日柱为日主）与十步大运（k = 4-13）
        For k As Integer = 0 To 13
            Dim strShijin(13, 1) As String
            Dim col As Integer
            Dim shift As Integer
            If k < 4 Then
                col = k
                shift = 0
                ' Only the day pillar, k = 2, passes 1 as the sixth argument. All other pillars
                ' and every luck period pass 0.
                strShijin = SingleZhuPaipanList(ZhuTG(k), ZhuDZ(k), ZhuTG(0), ZhuTG(1), ZhuTG(2), ZhuTG(3), If(k = 2, 1, 0), RizhuSex)
            Else
                col = k - 4
                shift = Dist
                ' Each DayunGZ entry must hold at least two characters, stem then branch, or
                ' Substring throws.
                strShijin = SingleZhuPaipanList(DayunGZ(col).Substring(0, 1), DayunGZ(col).Substring(1, 1), ZhuTG(0), ZhuTG(1), ZhuTG(2), ZhuTG(3), 0, RizhuSex)
            End If

            ' Column 0 of strShijin fills rows 0 to 13. Rows 1 and 2 are bold, row 8 is red, and
            ' row 11 is bold and nudged right.
            For j = 0 To 13
                drawstring = strShijin(j, 0)
                If j = 1 Or j = 2 Then
                    g.DrawString(drawstring, drawFont_b, dsGray, Text_Col1(col), Text_Row(j) + shift)
                ElseIf j = 8 Then
                    g.DrawString(drawstring, d16, drawRed, Text_Col1(col), Text_Row(j) + shift)
                ElseIf j = 11 Then
                    ' The 5-pixel nudge is not multiplied by UT, so it shrinks relative to the
                    ' text as the scale grows.
                    g.DrawString(drawstring, drawFont_b, dsGray, Text_Col1(col) + 5, Text_Row(j) + shift)
                Else
                    g.DrawString(drawstring, d16, dsGray, Text_Col1(col), Text_Row(j) + shift)
                End If
            Next
            ' Only rows 0 to 8 of column 1 are drawn, in the second text column Text_Col2. Rows 1
            ' and 2 use the dark red brush.
            For j = 0 To 8
                drawstring = strShijin(j, 1)
                If j = 1 Or j = 2 Then
                    g.DrawString(drawstring, d16, dsPurple, Text_Col2(col), Text_Row(j) + shift)
                Else
                    g.DrawString(drawstring, d16, dsGray, Text_Col2(col), Text_Row(j) + shift)
                End If
            Next
        Next

        ' 命主信息（点击后可在 TextBox_Info、TextBox_wangshuai 中复制）
        Dim strFormat As New StringFormat()
        ' LineLimit keeps partial lines out, so text that overflows the box is cut at the last
        ' whole line.
        strFormat.FormatFlags = StringFormatFlags.LineLimit
        drawstring = TextInfo
        ' In pure ganzhi mode, TextInfo is replaced by the mode label and the full four-pillar
        ' string.
        If Global_ifChunGZPaipan = True Then drawstring = "纯干支排盘" & vbCrLf & Global_ChunGZ_AllsizhuGZ
        g.DrawString(drawstring, d13, dsGray, New RectangleF(Frame_Col(19) + 4 * UT, Frame_Row(2) + 4 * UT, InfoRight - Frame_Col(19) - 8 * UT, Frame_Row(7) - Frame_Row(2) - 4 * UT), strFormat)
        g.DrawString(TextWXXQ, d13, dsGray, New RectangleF(Frame_Col(19) + 4 * UT, Frame_Row(7) + 4 * UT, InfoRight - Frame_Col(19) - 8 * UT, Frame_Row(11) - Frame_Row(7) - 4 * UT), strFormat)

        ' The previous image is disposed before it is replaced. If no image is set yet, the call
        ' on Nothing throws and the Catch lets painting continue.
        Try
            PictureBox_Main.Image.Dispose()
            PictureBox_Main.Image = Nothing
        Catch ex As Exception

        End Try
        ' bmPic stays with the PictureBox until the next paint replaces it.
        PictureBox_Main.Image = bmPic '显示图像

        ' The drawing objects created above are released here. bmPic is not released, because the
        ' picture box now displays it.
        g.Dispose()
        g = Nothing
        p1.Dispose()
        pdash_g.Dispose()
        strFormat.Dispose()
        d16.Dispose()
        d13.Dispose()
        drawFont_b.Dispose()
        dsGray.Dispose()
        dsPurple.Dispose()
        drawRed.Dispose()
        drawGray2.Dispose()
    End Sub
End Class
End Namespace
