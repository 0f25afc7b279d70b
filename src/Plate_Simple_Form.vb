Imports System.Drawing.Text
Namespace telneria
''' <summary>
''' 简盘: the simple chart picture, hosted on page 1 of Main_Window.TabControl.
''' </summary>
Public Class Plate_Simple_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picture box that shows the chart bitmap; DrawPicture_SimplePlate replaces its image and size
    ''' on each call.
    ''' </summary>
    Friend WithEvents PictureBox_Main As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' The box starts at 1000×750 at the form's origin, and AutoScroll lets the form scroll when
    ''' the box is larger than the visible area.
    ''' </summary>
    Public Sub New()
        PictureBox_Main = New System.Windows.Forms.PictureBox()
        PictureBox_Main.Location = New System.Drawing.Point(0, 0)
        PictureBox_Main.Size = New System.Drawing.Size(1000, 750)
        PictureBox_Main.BackColor = System.Drawing.Color.White
        Me.BackColor = System.Drawing.Color.White
        Me.Text = "简盘"
        Me.AutoScroll = True
        Me.Controls.Add(PictureBox_Main)
    End Sub

    ''' <summary>
    ''' Moving the mouse over the picture writes a fixed description of this page into the main
    ''' window's status label.
    ''' </summary>
    Private Sub Plate_Simple_Form_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Main.MouseMove
        Main_Window.Label_Status.Text = "简盘界面：四柱与十步大运"
    End Sub

    ''' <summary>
    ''' 简盘：上为四柱（十神、干支、藏干、纳音、旬空）与命主信息，下为十步大运。
    ''' 列与专业盘相同（第1列 21-106，每柱 86 宽自 119 起）；行高 24，四柱自 40 起，大运自 322 起。
    ''' </summary>
    Public Sub DrawPicture_SimplePlate()
        ' Every pixel position and size below is multiplied by DpiScale; with S = 1.5 the picture
        ' becomes 1500×930.
        Dim S As Double = DpiScale
        PictureBox_Main.Size = New Size(1000 * S, 620 * S)
        Dim w As Integer = PictureBox_Main.Width
        Dim h As Integer = PictureBox_Main.Height
        Dim bmPic As New Bitmap(w, h)
        Dim g As Graphics = Graphics.FromImage(bmPic)

        ' Column edges at S = 1: Col(0)=21, Col(1)=106, then Col(2)=119, Col(3)=205 and so on in
        ' steps of 86, up to Col(12)=979.
        Dim Col(12) As Integer
        Col(0) = 21 * S
        Col(1) = 106 * S
        For i = 2 To 12
            Col(i) = (119 + 86 * (i - 2)) * S
        Next
        Dim RowH As Integer = 24 * S
        Dim Top1 As Integer = 40 * S   ' 四柱：柱名、十神、天干、地支、藏干×3、纳音、旬空
        Dim Top2 As Integer = 322 * S  ' 大运：年份、年龄、十神、天干、地支、藏干×3、纳音、旬空

        '====== 命盘数据 ======
        Dim ZhuTG(3), ZhuDZ(3) As String
        Dim DayunGZ() As String
        Dim RizhuSex, InfoText As String
        ' Stems, branches and luck pillars come from the birth-chart globals or the pure
        ' stem-branch globals; the pure set has no dates, so its info text holds only the name,
        ' sex and a label.
        If Global_ifChunGZPaipan = False Then
            ZhuTG(0) = Global_BirPaipan_YearTG : ZhuDZ(0) = Global_BirPaipan_YearDZ
            ZhuTG(1) = Global_BirPaipan_MonthTG : ZhuDZ(1) = Global_BirPaipan_MonthDZ
            ZhuTG(2) = Global_BirPaipan_DayTG : ZhuDZ(2) = Global_BirPaipan_DayDZ
            ZhuTG(3) = Global_BirPaipan_TimeTG : ZhuDZ(3) = Global_BirPaipan_TimeDZ
            DayunGZ = Global_BirPaipan_DayunGZ
            RizhuSex = Global_BirPaipan_Sex
            InfoText = Global_BirPaipan_Name & "  " & Global_BirPaipan_Sex & vbCrLf &
                "公历：" & Format(Global_BirPaipan_GLBirthday, "yyyy/MM/dd H:mm") & vbCrLf &
                "农历：" & Global_BirPaipan_NLBir_String & vbCrLf &
                "起运：" & Format(Global_BirPaipan_QiyunShijian, "yyyy/MM/dd H:mm")
            ' The true-solar-time line is added only when that flag is set.
            If Global_BirPaipan_IfST Then InfoText = InfoText & vbCrLf & "真太阳时：" & Format(Global_BirPaipan_STBirthday, "yyyy/MM/dd H:mm")
        Else
            ZhuTG(0) = Global_ChunGZ_YearTG : ZhuDZ(0) = Global_ChunGZ_YearDZ
            ZhuTG(1) = Global_ChunGZ_MonthTG : ZhuDZ(1) = Global_ChunGZ_MonthDZ
            ZhuTG(2) = Global_ChunGZ_DayTG : ZhuDZ(2) = Global_ChunGZ_DayDZ
            ZhuTG(3) = Global_ChunGZ_TimeTG : ZhuDZ(3) = Global_ChunGZ_TimeDZ
            DayunGZ = Global_ChunGZ_DayunGZ
            RizhuSex = Global_ChunGZ_Sex
            InfoText = Global_ChunGZ_Name & "  " & Global_ChunGZ_Sex & vbCrLf & "纯干支排盘"
        End If

        '====== 绘制网格 ======
        Dim p1 As New Pen(Color.DarkSlateGray, 1)
        Dim pGray As New Pen(Color.Gainsboro, 1)
        pGray.DashStyle = Drawing2D.DashStyle.Dot
        Dim r As Integer
        ' Each pair is {block top, last data column}: the four pillars fill columns 2 to 5, so
        ' their box ends at Col(6)=463, and the ten luck pillars fill columns 2 to 11, ending at
        ' Col(12)=979. Each block is ten rows tall.
        For Each blk As Integer() In New Integer()() {New Integer() {Top1, 5}, New Integer() {Top2, 11}}
            Dim y0 As Integer = blk(0)
            Dim lastCol As Integer = blk(1)
            g.DrawRectangle(p1, Col(0), y0, Col(1) - Col(0), RowH * 10)
            g.DrawRectangle(p1, Col(2), y0, Col(lastCol + 1) - Col(2), RowH * 10)
            ' Dotted lines split the ten rows and span both the title column and the data columns.
            For r = 1 To 9
                g.DrawLine(pGray, Col(0), y0 + RowH * r, Col(lastCol + 1), y0 + RowH * r)
            Next
            ' Inner vertical lines start at column 3, because the outer edges at Col(2) and
            ' Col(lastCol+1) come from the rectangle already drawn.
            For i = 3 To lastCol
                g.DrawLine(p1, Col(i), y0, Col(i), y0 + RowH * 10)
            Next
        Next
        ' The info box sits 6·S to the right of the pillar block and shares its top and height.
        Dim InfoLeft As Integer = Col(6) + 6 * S
        g.DrawRectangle(p1, InfoLeft, Top1, Col(12) - InfoLeft, RowH * 10)

        '=========== 绘制文字 ==============
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The font size is in pixels, 15·S rounded to an integer.
        Dim d16 As New Font(New FontFamily("宋体"), CInt(15 * S), GraphicsUnit.Pixel)
        Dim d16_b As New Font(New FontFamily("宋体"), CInt(15 * S), FontStyle.Bold, GraphicsUnit.Pixel)
        Dim dkGray As New SolidBrush(Color.DarkSlateGray)
        Dim drawGray As New SolidBrush(Color.Gray)
        Dim drawRed As New SolidBrush(Color.DarkRed)
        Dim dx As Integer = 5 * S
        Dim dy As Integer = 4 * S

        ' Row titles follow the draw offsets below. Pillar data starts at row 1, with names on row
        ' 0. Luck data starts at row 2, below the year and age rows. Blank titles mark the second
        ' and third hidden-stem rows.
        Dim Title1() As String = {"四柱", "十神", "天干", "地支", "藏干", "", "", "纳音", "旬空", ""}
        Dim Title2() As String = {"大运", "年龄", "十神", "天干", "地支", "藏干", "", "", "纳音", "旬空"}
        For r = 0 To 9
            g.DrawString(Title1(r), d16_b, drawGray, Col(0) + dx, Top1 + RowH * r + dy)
            g.DrawString(Title2(r), d16_b, drawGray, Col(0) + dx, Top2 + RowH * r + dy)
        Next
        Dim ZhuName() As String = {"年柱", "月柱", "日柱", "时柱"}

        ' k = 0-3 四柱，k = 4-13 十步大运
        For k As Integer = 0 To 13
            Dim x As Integer
            Dim y0 As Integer
            ' Only these entries are read: (0,0), the pairs at 1 and 2, 3 to 7, 8 and 13.
            Dim Zhu(13, 1) As String
            If k < 4 Then
                x = Col(2 + k) + dx
                y0 = Top1 + RowH
                g.DrawString(ZhuName(k), d16, drawGray, x, Top1 + dy)
                ' The seventh argument is 1 only for the day pillar (k = 2). It is 0 for the other
                ' pillars and for every luck pillar.
                Zhu = SingleZhuPaipanList(ZhuTG(k), ZhuDZ(k), ZhuTG(0), ZhuTG(1), ZhuTG(2), ZhuTG(3), If(k = 2, 1, 0), RizhuSex)
            Else
                ' k = 4 maps to Col(2) and k = 13 to Col(11).
                x = Col(k - 2) + dx
                y0 = Top2 + RowH * 2
                If Global_ifChunGZPaipan = False Then
                    ' Luck columns step by ten years from the start year: if that year is 1993,
                    ' the columns read 1993, 2003 … 2083. Age is that year minus
                    ' Global_BirPaipan_StYear.
                    Dim YunYear As Integer = Global_BirPaipan_QiyunShijian.Year + (k - 4) * 10
                    g.DrawString(YunYear.ToString, d16, dkGray, x, Top2 + dy)
                    g.DrawString((YunYear - Global_BirPaipan_StYear) & "岁", d16, dkGray, x, Top2 + RowH + dy)
                Else
                    g.DrawString("第" & (k - 3) & "运", d16, dkGray, x, Top2 + dy)
                End If
                ' DayunGZ needs at least ten entries, each with at least two characters. The first
                ' character is used as the stem and the second as the branch.
                Zhu = SingleZhuPaipanList(DayunGZ(k - 4).Substring(0, 1), DayunGZ(k - 4).Substring(1, 1), ZhuTG(0), ZhuTG(1), ZhuTG(2), ZhuTG(3), 0, RizhuSex)
            End If
            g.DrawString(Zhu(0, 0), d16, dkGray, x, y0 + dy)
            g.DrawString(Zhu(1, 0), d16_b, dkGray, x, y0 + RowH + dy)
            ' The second item of each pair is drawn in dark red, 32·S to the right of the first.
            g.DrawString(Zhu(1, 1), d16, drawRed, x + 32 * S, y0 + RowH + dy)
            g.DrawString(Zhu(2, 0), d16_b, dkGray, x, y0 + RowH * 2 + dy)
            g.DrawString(Zhu(2, 1), d16, drawRed, x + 32 * S, y0 + RowH * 2 + dy)
            ' 藏干（本气、中气、余气，空位不画）
            Dim n As Integer = 0
            ' Empty entries are skipped, so the filled ones stack from the first hidden-stem row
            ' with no gaps.
            For j = 3 To 7
                If Zhu(j, 0) <> "" Then
                    g.DrawString(Zhu(j, 0) & " " & Zhu(j, 1), d16, dkGray, x, y0 + RowH * (3 + n) + dy)
                    n += 1
                End If
            Next
            g.DrawString(Zhu(13, 0), d16, dkGray, x, y0 + RowH * 6 + dy)
            g.DrawString(Zhu(8, 0), d16, drawRed, x, y0 + RowH * 7 + dy)
        Next

        ' The text wraps inside a rectangle inset 6·S from both sides of the info box: it starts
        ' at Col(6)+12·S and ends at Col(12)−6·S.
        g.DrawString(InfoText, d16, dkGray, New RectangleF(Col(6) + 12 * S, Top1 + dy, Col(12) - Col(6) - 18 * S, RowH * 10 - dy))

        Try
            ' On the first call Image is Nothing, so Dispose throws and the empty Catch absorbs
            ' it. On later calls the old bitmap is freed before it is replaced.
            PictureBox_Main.Image.Dispose()
            PictureBox_Main.Image = Nothing
        Catch ex As Exception

        End Try
        ' The new bitmap stays owned by the picture box until the next redraw disposes it.
        PictureBox_Main.Image = bmPic '显示图像

        ' The drawing objects are disposed only after the image is assigned, and bmPic itself is
        ' not disposed here.
        g.Dispose()
        p1.Dispose()
        pGray.Dispose()
        d16.Dispose()
        d16_b.Dispose()
        dkGray.Dispose()
        drawGray.Dispose()
        drawRed.Dispose()
    End Sub
End Class
End Namespace
