' Draws the per-pillar chart panels of the main form into fresh bitmaps and handles the buttons
' that open or close the flow panel, the taiyuan panel and the expanded table.
' Paint_Public_Function paints one column of rows for one stem–branch pair, and Paint_Hechong
' writes the text returned by GZhechong into its own picture box. Drop_liuNYRS_ZhangshengPaipan
' flips the shared Global_Zhangsheng_DropTable flag, resizes the picture boxes between 382*UT and
' 490*UT, and then repaints all five columns. Every painter reads the current ComboBox_Yun and
' flow date combo boxes, and uses Global_ifChunGZPaipan to choose between the Global_BirPaipan_*
' and Global_ChunGZ_* values.
Imports System.Drawing.Text
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    ' 同柱支干【合冲】画图函数
    Public Sub Paint_Hechong()
        Dim pic_width As Integer = PictureBox_hechong.Width ' 定义区域图片宽度
        Dim pic_height As Integer = PictureBox_hechong.Height ' 定义区域图片高度
        Dim pic_bmp As New Bitmap(pic_width, pic_height) '创建一个与画布大小一样的位图区域
        Dim pic_rec As New Rectangle(0, 0, pic_width, pic_height) '创建一个矩形区域,大小与画布一样
        Dim pic_graphics_g As Graphics = Graphics.FromImage(pic_bmp) '创建一个绘图图面对象
        pic_graphics_g.DrawImage(pic_bmp, 0, 0, pic_width, pic_height) '把已有图片（可调整大小）用原始图片画到新图片的指定位置
        pic_graphics_g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        pic_graphics_g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' Each of these two properties is set twice, and the later assignment wins, so AntiAlias
        ' smoothing and AntiAliasGridFit text are what take effect.
        pic_graphics_g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        pic_graphics_g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        Dim v_text As String                        ' 定义文本变量
        Dim Infotext_Font As New Font(New Drawing.FontFamily("宋体"), CInt(15 * UT), GraphicsUnit.Pixel)
        Dim Infotext_Brush As New SolidBrush(System.Drawing.Color.DarkSlateGray)
        Dim Flow_ganzhi(4) As String
        ' The four flow combo boxes are joined into a year/month/day hour string and given
        ' ":59:59", which selects the last second of the chosen hour. CDate parses the string with
        ' the current culture, so unparsable combo text throws here.
        Dim Flow_jieqi_ganzhi As String = Function_Jieqi_And_Ganzhi.SizhuGanzhi(CDate(ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59"))
        Dim Hechong_GZ As String = ""
        If Module_MainPlate.Global_ifChunGZPaipan = False Then
            ' The input to GZhechong is the stored pillar string, then the first two characters of
            ' the selected Yun entry, then the first two characters of the flow string. The flag
            ' picks which stored pillar string is used.
            Hechong_GZ = Global_BirPaipan_AllsizhuGZ & ComboBox_Yun.Text.Substring(0, 2) & Flow_jieqi_ganzhi.Substring(0, 1) & Flow_jieqi_ganzhi.Substring(1, 1)
        Else
            Hechong_GZ = Global_ChunGZ_AllsizhuGZ & ComboBox_Yun.Text.Substring(0, 2) & Flow_jieqi_ganzhi.Substring(0, 1) & Flow_jieqi_ganzhi.Substring(1, 1)
        End If

        v_text = GZhechong(Hechong_GZ)

        Dim strFormat As StringFormat = New StringFormat()
        ' LineLimit keeps a partly visible last line out of the layout rectangle, so text that
        ' overflows the picture box is cut at a whole line.
        strFormat.FormatFlags = StringFormatFlags.LineLimit

        pic_graphics_g.DrawString(v_text, Infotext_Font, Infotext_Brush, pic_rec, strFormat)

        Try
            ' On the first paint BackgroundImage is Nothing, so Dispose throws and the empty Catch
            ' ignores it. On later calls this frees the previous bitmap before it is replaced.
            PictureBox_hechong.BackgroundImage.Dispose()
            PictureBox_hechong.BackgroundImage = Nothing
        Catch ex As Exception

        End Try

        ' The new bitmap is handed to the PictureBox and is not disposed here. The next call to
        ' Paint_Hechong frees it through the Try block above.
        PictureBox_hechong.BackgroundImage = pic_bmp
        pic_graphics_g.Dispose()                        ' 释放资源

        pic_graphics_g = Nothing
        Infotext_Font.Dispose()
        Infotext_Font = Nothing
        Infotext_Brush.Dispose()
        Infotext_Brush = Nothing

    End Sub
    ' 绘制大运 流年 流月 流日 流时 虚线 五柱函数
    Public Sub Paint_Public_Function(ByVal Sel_TG As String, ByVal Sel_DZ As String, ByVal PictureBoxName As PictureBox, Plate_Name As String)
        ' This runs before any coordinates are copied from Frame_Row and Text_Row below.
        Me.GDI_data()                              ' 初始化 坐标数据
        Dim pic_width As Integer = PictureBoxName.Width                                     ' 定义区域图片宽度
        Dim pic_height As Integer = PictureBoxName.Height ' 定义区域图片高度
        Dim pic_bmp As New Bitmap(pic_width, pic_height)                          '创建一个与画布大小一样的位图区域
        Dim pic_graphics_g As Graphics = Graphics.FromImage(pic_bmp)              '创建一个绘图图面对象
        pic_graphics_g.DrawImage(pic_bmp, 0, 0, pic_width, pic_height)            '把已有图片（可调整大小）用原始图片画到新图片的指定位置
        Dim Infoline_Pen As New Pen(Color.Gray, 1)                                '创建灰色画笔
        Dim Vline_Pen As New Pen(Color.Gainsboro, 1)                              '创建浅灰色画笔
        Vline_Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        ' 表头与金不换的虚线
        Dim i As Integer = 0        ' 定义左边界
        ' Every horizontal line and rectangle in this column runs from x = 0 to x = 86*UT,
        ' whatever the picture box width.
        Dim j As Integer = 86 * UT ' 定义右边界

        Dim Vline_row(36) As Integer
        Dim k As Integer

        For k = 0 To 36
            Vline_row(k) = Frame_Row(k)
        Next

        ' The first box spans Frame_Row(0) to Frame_Row(1). The later boxes and dotted lines
        ' follow the same pattern with other row indices.
        pic_graphics_g.DrawRectangle(Infoline_Pen, 0, Vline_row(0), j - i, Vline_row(1) - Vline_row(0))

        Dim Right_box As New Pen(Color.RoyalBlue, 1)
        ' Only this top edge uses the full picture width, not the 86*UT column width.
        pic_graphics_g.DrawLine(Right_box, New Point(0, 0), New Point(pic_width, 0))
        Right_box.Dispose()
        Using Fill_Brush As New SolidBrush(Color.Gainsboro)
            pic_graphics_g.FillRectangle(Fill_Brush, i, Vline_row(4), j - i, Vline_row(5) - Vline_row(4))
        End Using

        For k = 1 To 4
            ' With k from 1 to 4, the index 6 + k - 1 gives dotted lines at rows 6, 7, 8 and 9.
            pic_graphics_g.DrawLine(Vline_Pen, New Point(i, Vline_row(6 + k - 1)), New Point(j, Vline_row(6 + k - 1)))
        Next

        ' 表头
        pic_graphics_g.DrawRectangle(Infoline_Pen, i, Vline_row(2), j - i, Vline_row(11) - Vline_row(2))  ' TAIYUAN
        ' The header box spans rows 2 to 11, and this solid line splits it at row 3.
        pic_graphics_g.DrawLine(Infoline_Pen, New Point(i, Vline_row(3)), New Point(j, Vline_row(3)))

        ' 金不换
        pic_graphics_g.DrawLine(Infoline_Pen, New Point(i, Vline_row(10)), New Point(j, Vline_row(10)))

        For k = 1 To 3
            ' The dotted lines fall at rows 13, 14 and 15, inside the box that spans rows 12 to
            ' 16.
            pic_graphics_g.DrawLine(Vline_Pen, New Point(i, Vline_row(13 + k - 1)), New Point(j, Vline_row(13 + k - 1)))
        Next
        pic_graphics_g.DrawRectangle(Infoline_Pen, i, Vline_row(12), j - i, Vline_row(16) - Vline_row(12))  ' 十二长生背景色

        ' ===================绘制 十二长生（12个长生）排盘=======================

        ' 12长生表格（12个长生）

        If Global_Zhangsheng_DropTable = False Then
            ' 隐藏
            pic_graphics_g.DrawRectangle(Infoline_Pen, i, Vline_row(17), j - i, Vline_row(18) - Vline_row(17))  ' 十二长生背景色
        End If
        ' 12长生表格（12个长生）
        Dim Vline_row_zhangsheng(7) As Integer
        If Global_Zhangsheng_DropTable = True Then
            For k = 0 To 5
                ' When the table is expanded, its lines are placed below Frame_Row(16) in steps of
                ' 21*UT instead of being read from Frame_Row. For example, with UT = 1 and
                ' Frame_Row(16) = 300, entries 0 to 5 are 300, 321, 342, 363, 384 and 405.
                Vline_row_zhangsheng(k) = 21 * UT * k + Vline_row(16)
            Next

            Vline_row_zhangsheng(6) = Vline_row_zhangsheng(5) + 8 * UT
            ' Entry 6 leaves an 8*UT gap below entry 5, and entry 7 ends one more 21*UT band below
            ' it. Continuing the example gives 413 and 434.
            Vline_row_zhangsheng(7) = Vline_row_zhangsheng(6) + 21 * UT

            For k = 1 To 4
                pic_graphics_g.DrawLine(Vline_Pen, New Point(i, Vline_row_zhangsheng(k)), New Point(j, Vline_row_zhangsheng(k)))
            Next
            pic_graphics_g.DrawRectangle(Infoline_Pen, i, Vline_row_zhangsheng(0), j - i, Vline_row_zhangsheng(5) - Vline_row_zhangsheng(0))  ' 十二长生信息背景色
            pic_graphics_g.DrawRectangle(Infoline_Pen, i, Vline_row_zhangsheng(6), j - i, Vline_row_zhangsheng(7) - Vline_row_zhangsheng(6))  ' 十二长生天干地支
        End If

        ' ===================绘制 十二长生（12个长生）排盘=======================

        pic_graphics_g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        pic_graphics_g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        pic_graphics_g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        pic_graphics_g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        Dim v_text As String                        ' 定义文本变量

        Dim Info_Font As New Font(New Drawing.FontFamily("宋体"), CInt(15 * UT), GraphicsUnit.Pixel)
        Dim Info_sm_Font As New Font(New Drawing.FontFamily("宋体"), CInt(13 * UT), GraphicsUnit.Pixel)
        Dim Info_Font_Bold As New Font(New Drawing.FontFamily("宋体"), CInt(15 * UT), FontStyle.Bold, GraphicsUnit.Pixel)
        Dim text_Brush As New SolidBrush(Color.DarkSlateGray)
        Dim text_Brush_red As New SolidBrush(Color.DarkRed)
        Dim text_Brush_red2 As New SolidBrush(Color.Red)
        Dim text_Brush_grey As New SolidBrush(Color.Gray)
        Dim Info_text_Brush_red As New SolidBrush(Color.IndianRed)
        Dim Info_text_Brush_grey As New SolidBrush(Color.Gray)

        Dim Col_Left_Shichen As Integer = 5 * UT             '时辰所在的列数
        ' There are two text columns: the left one at x = 5*UT and the right one 32*UT further
        ' along, at 37*UT.
        Dim Col_Right_Shichen As Integer = Col_Left_Shichen + 32 * UT   '时辰所在的列数

        Dim Vtext_Row(13) As Integer    ' 定义文本行坐标
        Dim k1 As Integer
        For k1 = 0 To 13
            Vtext_Row(k1) = Text_Row(k1)
        Next

        ' The Plate_Name caption is drawn at y = 44*UT, which is independent of Text_Row.
        pic_graphics_g.DrawString(Plate_Name, Info_Font, Info_text_Brush_grey, Col_Left_Shichen, CInt(40 * UT + 4 * UT))
        ' 定义字符数组
        Dim jcpl_yun(13, 1) As String
        If Module_MainPlate.Global_ifChunGZPaipan = False Then
            ' Column 0 of the returned 14×2 array fills rows 0–13 in the left column, and column 1
            ' fills rows 0–8 in the right column. The flag chooses whether the Global_BirPaipan_*
            ' or Global_ChunGZ_* stems and sex are passed in.
            jcpl_yun = SingleZhuPaipanList(Sel_TG, Sel_DZ, Global_BirPaipan_YearTG, Global_BirPaipan_MonthTG, Global_BirPaipan_DayTG, Global_BirPaipan_TimeTG, 0, Global_BirPaipan_Sex)
        Else
            jcpl_yun = SingleZhuPaipanList(Sel_TG, Sel_DZ, Global_ChunGZ_YearTG, Global_ChunGZ_MonthTG, Global_ChunGZ_DayTG, Global_ChunGZ_TimeTG, 0, Global_ChunGZ_Sex)
        End If


        For k1 = 0 To 13
            v_text = jcpl_yun(k1, 0)
            ' Rows 1 and 2 are bold, row 8 is red, and row 11 is bold and shifted 5 pixels right.
            ' Row 13 is drawn only while the expanded table is off, so it is left out whenever the
            ' extra rows are shown.
            If k1 = 1 Or k1 = 2 Then
                ' 因为【寅】【卯】都是大字，所以 i=1
                ' i = 1 左边大线条  i = 2 右边大线条
                pic_graphics_g.DrawString(v_text, Info_Font_Bold, text_Brush, Col_Left_Shichen, Vtext_Row(k1))
            ElseIf k1 = 8 Then ' 小字
                pic_graphics_g.DrawString(v_text, Info_Font, text_Brush_red2, Col_Left_Shichen, Vtext_Row(k1))
            ElseIf k1 = 11 Then ' 享禄
                pic_graphics_g.DrawString(v_text, Info_Font_Bold, text_Brush, Col_Left_Shichen + 5, Vtext_Row(k1))
            ElseIf k1 = 13 Then ' 距运数
                If Global_Zhangsheng_DropTable = False Then
                    ' 隐藏
                    pic_graphics_g.DrawString(v_text, Info_Font, text_Brush, Col_Left_Shichen, Vtext_Row(k1))
                End If
            Else
                pic_graphics_g.DrawString(v_text, Info_Font, text_Brush, Col_Left_Shichen, Vtext_Row(k1))
            End If

        Next
        ' 排盘数据   金不换
        For k1 = 0 To 8
            v_text = jcpl_yun(k1, 1)

            ' In the right column, rows 1 and 2 use the dark red brush and all other rows use the
            ' normal brush.
            If k1 = 1 Or k1 = 2 Then
                ' 因为【寅】【卯】都是大字，所以 i=1
                pic_graphics_g.DrawString(v_text, Info_Font, text_Brush_red, Col_Right_Shichen, Vtext_Row(k1))
            Else
                pic_graphics_g.DrawString(v_text, Info_Font, text_Brush, Col_Right_Shichen, Vtext_Row(k1))
            End If
        Next

        '=================排盘长生===================
        If Global_Zhangsheng_DropTable = True Then
            Dim vtext_Row_zhangsheng(6) As Integer        ' 定义长生文本行坐标
            vtext_Row_zhangsheng(0) = Vline_row_zhangsheng(0) + 4 * UT
            ' Dist_Zhangsheng_Row is a field outside this method. It is overwritten with 4*UT on
            ' every expanded repaint, so any other reader sees that value after this call.
            Dist_Zhangsheng_Row = 4 * UT
            For k1 = 1 To 4
                vtext_Row_zhangsheng(k1) = Vline_row_zhangsheng(k1) + Dist_Zhangsheng_Row
            Next
            vtext_Row_zhangsheng(5) = Vline_row_zhangsheng(4) + 33 * UT

            Dim yun_zhangsheng(4) As String

            Dim Flow_jieqi_ganzhi As String = Function_Jieqi_And_Ganzhi.SizhuGanzhi(CDate(ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59"))

            ' Entry 0 pairs the first character of the Yun text with Sel_DZ. Entries 1–4 use
            ' characters 0, 2, 4 and 6 of the flow string, which are the first character of each
            ' two-character pair that Drop_liuNYRS_ZhangshengPaipan splits out. The flow string
            ' must therefore be at least seven characters long here.
            yun_zhangsheng(0) = ZhangSheng(ComboBox_Yun.Text.Substring(0, 1), Sel_DZ)

            yun_zhangsheng(1) = ZhangSheng(Flow_jieqi_ganzhi.Substring(0, 1), Sel_DZ)
            yun_zhangsheng(2) = ZhangSheng(Flow_jieqi_ganzhi.Substring(2, 1), Sel_DZ)
            yun_zhangsheng(3) = ZhangSheng(Flow_jieqi_ganzhi.Substring(4, 1), Sel_DZ)
            yun_zhangsheng(4) = ZhangSheng(Flow_jieqi_ganzhi.Substring(6, 1), Sel_DZ)

            For k1 = 0 To 4
                ' Only entry 1, which comes from flow characters 0, is drawn in bold.
                If k1 = 1 Then
                    v_text = yun_zhangsheng(k1)
                    pic_graphics_g.DrawString(v_text, Info_Font_Bold, text_Brush, Col_Left_Shichen, vtext_Row_zhangsheng(k1))
                Else
                    v_text = yun_zhangsheng(k1)
                    pic_graphics_g.DrawString(v_text, Info_Font, text_Brush, Col_Left_Shichen, vtext_Row_zhangsheng(k1))
                End If
            Next

            v_text = NaYin(Sel_TG, Sel_DZ)
            pic_graphics_g.DrawString(v_text, Info_Font, text_Brush, Col_Left_Shichen, vtext_Row_zhangsheng(5))
        End If

        '------------------------------------------------------------------------------ 

        Try
            ' This uses the same dispose-or-ignore pattern as Paint_Hechong, but on Image rather
            ' than BackgroundImage. The new bitmap stays owned by the picture box until the next
            ' repaint.
            PictureBoxName.Image.Dispose()
            PictureBoxName.Image = Nothing
        Catch ex As Exception

        End Try
        PictureBoxName.Image = pic_bmp

        pic_graphics_g.Dispose()                        ' 释放资源

        pic_graphics_g = Nothing
        ' The pens, fonts and brushes are released here, but pic_bmp is not, because it is now the
        ' displayed image.
        Infoline_Pen.Dispose()
        Infoline_Pen = Nothing
        Vline_Pen.Dispose()
        Vline_Pen = Nothing

        Info_Font.Dispose()
        Info_Font = Nothing
        Info_sm_Font.Dispose()
        Info_sm_Font = Nothing
        Info_Font_Bold.Dispose()
        Info_Font_Bold = Nothing

        text_Brush.Dispose()
        text_Brush = Nothing
        text_Brush_red.Dispose()
        text_Brush_red = Nothing
        text_Brush_red2.Dispose()
        text_Brush_red2 = Nothing
        text_Brush_grey.Dispose()
        text_Brush_grey = Nothing
        Info_text_Brush_red.Dispose()
        Info_text_Brush_red = Nothing
        Info_text_Brush_grey.Dispose()
        Info_text_Brush_grey = Nothing

    End Sub
    ' ------------------- 大运流年流月显示 ----------------------

    ' Show/Hide 流年月日时 按钮
    Private Sub Button_showLiunian_Click(sender As Object, e As EventArgs) Handles Button_showLiunian.Click
        ' Opening or closing the flow panel always hides the taiyuan panel first, and
        ' Button_showTaiyuan_Click does the reverse, so at most one of the two panels stays
        ' visible.
        Panel_taiyuan.Hide()                                ' 默认为隐藏胎元命宫盘
        Button_showTaiyuan.Text = "打开胎元命宫盘"         ' 设置文字
        If Panel_Flow.Visible = True Then
            Panel_Flow.Left = PictureBox_SelectedLiunian.Left + PictureBox_SelectedLiunian.Width + 3 * UT
            ' On close, PictureBox_ZhangshengVisible is shrunk so its right edge matches the right
            ' edge of PictureBox_SelectedLiunian.
            PictureBox_ZhangshengVisible.Width = PictureBox_SelectedLiunian.Left - PictureBox_ZhangshengVisible.Left + PictureBox_SelectedLiunian.Width

            Panel_Flow.Hide()
            Label_InfoShade.Hide()
            Button_showLiunian.Text = "打开流月日时盘"      ' 设置文字
            Main_Window.Label_Status.Text = "流年月日时盘已经隐藏"
        Else
            Panel_Flow.Left = PictureBox_SelectedLiunian.Left + PictureBox_SelectedLiunian.Width + 3 * UT
            Panel_Flow.Top = PictureBox_SelectedLiunian.Top
            ' On open, the flow panel is placed 3*UT to the right of the Liunian box at the same
            ' top, and PictureBox_ZhangshengVisible is widened to end at the flow panel's right
            ' edge.
            PictureBox_ZhangshengVisible.Width = Panel_Flow.Left - PictureBox_ZhangshengVisible.Left + Panel_Flow.Width
            ' The 382*UT heights are forced only when the table is collapsed. When it is expanded,
            ' the 490*UT heights set by Drop_liuNYRS_ZhangshengPaipan are kept.
            If Global_Zhangsheng_DropTable = False Then
                Panel_Flow.Height = 382 * UT
                PictureBox_SelectedLiuyue.Height = 382 * UT
                PictureBox_SelectedLiuri.Height = 382 * UT
                PictureBox_SelectedLiushi.Height = 382 * UT
            End If
            Label_InfoShade.Visible = True
            Panel_Flow.Visible = True
            Panel_Flow.BringToFront()
            Button_showLiunian.Text = "关闭流月日时盘"    ' 设置文字
            Main_Window.Label_Status.Text = "流年月日时盘已经打开"
        End If
    End Sub

    ' Show/Hide 胎元命宫，默认为Hide
    Private Sub Button_showTaiyuan_Click(sender As Object, e As EventArgs) Handles Button_showTaiyuan.Click
        Panel_Flow.Hide()                         ' 默认为隐藏流月日时盘
        Button_showLiunian.Text = "打开流月日时盘" ' 设置文字
        If Panel_taiyuan.Visible = True Then
            Panel_taiyuan.Hide()
            Label_InfoShade.Hide()
            Button_showTaiyuan.Text = "打开胎元命宫盘"
            Main_Window.Label_Status.Text = "胎元命宫盘已经隐藏"
        Else
            Panel_taiyuan.Left = PictureBox_SelectedLiunian.Left + PictureBox_SelectedLiunian.Width + 3 * UT
            Panel_taiyuan.Top = PictureBox_SelectedLiunian.Top

            ' Opening the taiyuan panel collapses an expanded table by calling the toggle, which
            ' also repaints all five columns in collapsed form. The lines that follow then pin the
            ' collapsed heights and hide PictureBox_ZhangshengVisible.
            If Global_Zhangsheng_DropTable = True Then
                Drop_liuNYRS_ZhangshengPaipan()
            End If
            Global_Zhangsheng_DropTable = False
            PictureBox_SelectedDayun.Height = 382 * UT
            PictureBox_SelectedLiunian.Height = 382 * UT
            PictureBox_ZhangshengVisible.Width = PictureBox_SelectedLiunian.Left - PictureBox_ZhangshengVisible.Left + PictureBox_SelectedLiunian.Width
            PictureBox_ZhangshengVisible.Visible = False

            Label_InfoShade.Visible = True
            Panel_taiyuan.Visible = True
            Panel_taiyuan.BringToFront()
            Button_showTaiyuan.Text = "关闭胎元命宫盘"
            Main_Window.Label_Status.Text = "胎元命宫盘已经打开"
        End If
    End Sub
    ' ------------------- 大运流年流月显示 ----------------------

    ' 显示/隐藏 12长生
    Private Sub Drop_liuNYRS_ZhangshengPaipan()

        ' The flag is flipped inside each branch before the repaint below, because
        ' Paint_Public_Function reads it to decide whether to draw the extra rows and row 13.
        If Global_Zhangsheng_DropTable = False Then
            ' 当前运动表格是缩起的

            Button_ZhangshengVisible.Text = "▲"
            ' On expand, the extra picture box is painted before it is made visible. All six
            ' column picture boxes and Panel_Flow then grow from 382*UT to 490*UT.
            Paint_ZhangshengShierGong()
            PictureBox_ZhangshengVisible.Visible = True
            Global_Zhangsheng_DropTable = True

            PictureBox_SelectedDayun.Height = 490 * UT
            PictureBox_SelectedLiunian.Height = 490 * UT
            Panel_Flow.Height = 490 * UT

            PictureBox_SelectedLiuyue.Height = 490 * UT
            PictureBox_SelectedLiuri.Height = 490 * UT
            PictureBox_SelectedLiushi.Height = 490 * UT
        Else
            ' 当前运动表格是伸展的

            Button_ZhangshengVisible.Text = "▼"
            Global_Zhangsheng_DropTable = False

            PictureBox_ZhangshengVisible.Visible = False

            PictureBox_SelectedDayun.Height = 382 * UT
            PictureBox_SelectedLiunian.Height = 382 * UT

            Panel_Flow.Height = 382 * UT

            PictureBox_SelectedLiuyue.Height = 382 * UT
            PictureBox_SelectedLiuri.Height = 382 * UT
            PictureBox_SelectedLiushi.Height = 382 * UT
        End If

        Dim flow_jieqi_ganzhi As String
        ' The flow string is read as consecutive two-character pairs, at positions 0–1, 2–3, 4–5
        ' and 6–7. Each pair is passed as a stem and branch for the year, month, day and hour
        ' columns, so the string needs at least eight characters.
        flow_jieqi_ganzhi = SizhuGanzhi(CDate(ComboBox_Liunian.Text & "/" & ComboBox_Liuyue.Text & "/" & ComboBox_Liuri.Text & " " & ComboBox_Liushi.Text & ":59:59"))
        ' The Dayun column takes its pair from the first two characters of ComboBox_Yun.Text, so a
        ' Yun entry shorter than two characters throws.
        Paint_Public_Function(ComboBox_Yun.Text.Substring(0, 1), ComboBox_Yun.Text.Substring(1, 1), PictureBox_SelectedDayun, "大运")
        Paint_Public_Function(flow_jieqi_ganzhi.Substring(0, 1), flow_jieqi_ganzhi.Substring(1, 1), PictureBox_SelectedLiunian, "流年")
        Paint_Public_Function(flow_jieqi_ganzhi.Substring(2, 1), flow_jieqi_ganzhi.Substring(3, 1), PictureBox_SelectedLiuyue, "流月")
        Paint_Public_Function(flow_jieqi_ganzhi.Substring(4, 1), flow_jieqi_ganzhi.Substring(5, 1), PictureBox_SelectedLiuri, "流日")
        Paint_Public_Function(flow_jieqi_ganzhi.Substring(6, 1), flow_jieqi_ganzhi.Substring(7, 1), PictureBox_SelectedLiushi, "流时")
    End Sub

    ' 显示/隐藏 12长生 按钮
    Private Sub Button_ZhangshengVisible_Click(sender As Object, e As EventArgs) Handles Button_ZhangshengVisible.Click
        ' The box is hidden and resized before the toggle runs. It takes the flow panel's right
        ' edge when that panel is open, otherwise the Liunian box's edge. For example, with Left =
        ' 200, Width = 90 and Frame_Col(0) = 10, the width is 200 + 90 − 10 + 1 = 281.
        PictureBox_ZhangshengVisible.Visible = False
        If Panel_Flow.Visible = True Then
            PictureBox_ZhangshengVisible.Width = Panel_Flow.Left - PictureBox_ZhangshengVisible.Left + Panel_Flow.Width
        Else
            PictureBox_ZhangshengVisible.Width = PictureBox_SelectedLiunian.Left + PictureBox_SelectedLiunian.Width - Frame_Col(0) + 1
        End If

        PictureBox_ZhangshengVisible.Height = 140 * UT
        PictureBox_ZhangshengVisible.Left = Frame_Col(0)
        PictureBox_ZhangshengVisible.Top = Frame_Row(16)
        ' The toggle runs after the box is positioned at Frame_Col(0), Frame_Row(16) with a height
        ' of 140*UT. If it expands the table, it shows the box at that place.
        Drop_liuNYRS_ZhangshengPaipan()
    End Sub

End Class
End Namespace
