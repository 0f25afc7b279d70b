' Draws a grid image for PictureBox_FlowYear: a header row of ten Global_BirPaipan_DayunGZ entries
' with ages, and a ten-by-ten body of year pairs with their years, one year per cell from
' Global_BirPaipan_QiyunShijian.Year onward. Draw_LiunianPan builds a fresh bitmap on each call,
' swaps it into the picture box and disposes the previous image. Cell edges come from the PosX and
' PosY tables scaled by DpiScale. A user close only hides the form, so the same instance is
' reused.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace telneria
Public Class Plate_FlowYears
    Private PanelW As Integer = 970
    Private PanelH As Integer = 252

    ''' <summary>
    ''' Only a close started by the user is cancelled; other reasons, such as application shutdown,
    ''' let the form close normally.
    ''' </summary>
    Private Sub Plate_FlowYears_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        Main_Window.Label_Status.Text = "流年盘。"            '改变状态栏的显示内容
    End Sub
 
    Private Sub Plate_FlowYears_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = Me.Width * DpiScale
        Me.Height = Me.Height * DpiScale
        ' Centres the form horizontally on the screen and puts its bottom edge 50 pixels above the
        ' bottom of Main_Window.
        Me.Left = (ScreenWidth - Me.Width) / 2
        Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 50
    End Sub
 
    Public Sub Draw_LiunianPan()
        Paint_FlowYear()
    End Sub

    Private Sub Paint_FlowYear()
        Dim i As Integer
        Dim k As Integer
        '设置西风流年大运纪运盘的位置
        Dim PosX_step1 As Integer = 5 * DpiScale
        Dim PosY_step1 As Integer = 40 * DpiScale
        Dim PosY_step2 As Integer = 4 * DpiScale
        Dim PosX(12) As Integer
        Dim PosY(12) As Integer

        ' At DpiScale 1 the columns sit at 5, 90, then 103 plus 86 per step up to PosX(12) = 963,
        ' and the rows at 5, 26, then 35 plus 21 per step up to PosY(12) = 245; indexes 2 to 12
        ' bound the ten-by-ten body.
        PosX(0) = 5 * DpiScale
        PosX(1) = PosX(0) + 85 * DpiScale
        PosX(2) = 103 * DpiScale
        For i = 3 To 12
            PosX(i) = PosX(i - 1) + 86 * DpiScale
        Next

        PosY(0) = 5 * DpiScale
        PosY(1) = PosY(0) + 21 * DpiScale
        PosY(2) = 35 * DpiScale
        For i = 3 To 12
            PosY(i) = PosY(i - 1) + 21 * DpiScale
        Next

        Dim myWidth As Integer = PictureBox_FlowYear.Width
        Dim myHeight As Integer = PictureBox_FlowYear.Height
        Dim myBitmap As New Bitmap(myWidth, myHeight)
        Dim Gid As Graphics = Graphics.FromImage(myBitmap)
        Gid.DrawImage(myBitmap, 0, 0, myWidth, myHeight)
        '设置笔和画刷
        Dim p As New Pen(Color.DarkSlateGray, 1)
        Gid.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Gid.SmoothingMode = SmoothingMode.HighQuality '设置平滑无锯齿，当前图形平滑模式
        Gid.SmoothingMode = SmoothingMode.AntiAlias
        Gid.TextRenderingHint = TextRenderingHint.AntiAliasGridFit  '设置高质量，其他绘制质量

        '设置字体和画刷字体颜色
        Dim Font_KW As Font = New Font(New FontFamily("宋体"), CInt(15 * DpiScale), GraphicsUnit.Pixel)     ' 字体是宋体，15，像素
        Dim Font_Bold As Font = New Font(New FontFamily("宋体"), CInt(15 * DpiScale), FontStyle.Bold, GraphicsUnit.Pixel)     ' 字体是宋体，15，像素
        Dim FontBrush As New SolidBrush(Color.DarkSlateGray)  '设置画刷字体颜色
        Dim s As String        '设置一个字符格式
        Dim sf As StringFormat = New StringFormat()
        sf.FormatFlags = StringFormatFlags.LineLimit
        sf.LineAlignment = StringAlignment.Center

        '流年前面的一个格子
        Gid.DrawRectangle(p, New Rectangle(PosX(0), PosY(0), PosX(1) - PosX(0), PosY(1) - PosY(0)))
        s = "流年/大运"
        Gid.DrawString(s, Font_Bold, FontBrush, PosX(0) + PosX_step1, PosY(0) + PosY_step2)
        '前面的一竖列
        Gid.DrawRectangle(p, New Rectangle(PosX(0), PosY(2), PosX(1) - PosX(0), PosY(12) - PosY(2)))
        s = "流年"
        Gid.DrawString(s, Font_Bold, FontBrush, PosX(0) + PosX_step1, PosY(6) + PosY_step2)

        '第一行的竖排
        For i = 3 To 11
            Gid.DrawLine(p, New Point(PosX(i), PosY(0)), New Point(PosX(i), PosY(1)))
        Next

        Gid.DrawRectangle(p, New Rectangle(PosX(2), PosY(0), PosX(12) - PosX(2), PosY(1) - PosY(0)))
        '竖排
        For i = 3 To 11
            Gid.DrawLine(p, New Point(PosX(i), PosY(2)), New Point(PosX(i), PosY(12)))
        Next
        Dim pt As New Pen(Color.Gainsboro, 1)
        pt.DashStyle = DashStyle.Dot
        For i = 2 To 11
            Gid.DrawLine(pt, New Point(PosX(2), PosY(i)), New Point(PosX(12), PosY(i)))
        Next
        '最外层
        Gid.DrawRectangle(p, New Rectangle(PosX(2), PosY(2), PosX(12) - PosX(2), PosY(12) - PosY(2)))

        ' Header cell i shows entry i − 2 and the age it starts at, start year minus
        ' Global_BirPaipan_StYear plus ten per column; e.g. 1998 and 1990 give 8, 18, 28 and so
        ' on, drawn 40 pixels right of the pair.
        For i = 2 To 11
            '输出大运干支
            s = Global_BirPaipan_DayunGZ(i - 2)
            Gid.DrawString(s, Font_Bold, FontBrush, PosX(i) + PosX_step1, PosY(0) + PosY_step2)

            s = (Global_BirPaipan_QiyunShijian.Year - Global_BirPaipan_StYear + (i - 2) * 10) & "岁"
            Gid.DrawString(s, Font_KW, FontBrush, PosX(i) + PosY_step1, PosY(0) + PosY_step2)

        Next

        Dim Liunian_Ganzhi_Temp As String = yearGanzhi(Global_BirPaipan_QiyunShijian.Year)
        ' The sixty pairs written three times, two characters each, so a run of a hundred
        ' consecutive pairs can start anywhere in the first cycle without wrapping.
        Const Liunian_temp_60 As String = "甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉" +
                                          "甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未" +
                                          "甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳" +
                                          "甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯" +
                                          "甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑" +
                                          "甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥" +
                                          "甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉" +
                                          "甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未" +
                                          "甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳" +
                                          "甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯" +
                                          "甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑" +
                                          "甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥" +
                                          "甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉" +
                                          "甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未" +
                                          "甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳" +
                                          "甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯" +
                                          "甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑" +
                                          "甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥"
        '改为按照字符来读取
        Dim Liunian_temp_60_Array(159) As String
        For i = 0 To 159
            '每两个一组，只取干支
            Liunian_temp_60_Array(i) = Mid(Liunian_temp_60, 1 + i * 2, 2)
        Next

        Dim Liunian_10(99) As String
        ' Every pair occurs within the first sixty entries, so a match lands at i ≤ 59 and i + k
        ' stays at or below 158, inside the 160-entry array; if yearGanzhi returns text not in the
        ' table, Liunian_10 stays empty.
        For i = 0 To 99
            If Liunian_Ganzhi_Temp = Liunian_temp_60_Array(i) Then
                For k = 0 To 99
                    '每两个一组，只取干支
                    Liunian_10(k) = Mid(Liunian_temp_60_Array(i + k), 1, 1) & Mid(Liunian_temp_60_Array(i + k), 2, 1)
                Next
                Exit For
            End If
        Next
        Dim Liunian_Year_GZ(9, 9) As String
        Dim Liunian_Year_Num(9, 9) As String

        Dim sum1 As Integer = 0
        ' Fills row by row, so (i, k) holds year offset i × 10 + k; the drawing loop below reads
        ' it transposed.
        For i = 0 To 9
            For k = 0 To 9
                Liunian_Year_GZ(i, k) = Liunian_10(sum1)
                Liunian_Year_Num(i, k) = (Global_BirPaipan_QiyunShijian.Year + sum1).ToString
                sum1 = sum1 + 1
            Next
        Next
        ' Cell (k, i) is drawn in column k + 2 and row i + 2, so each column lists ten consecutive
        ' years under its header entry; e.g. k = 3, i = 4 shows start year + 34.
        For i = 0 To 9
            For k = 0 To 9
                s = Liunian_Year_GZ(k, i)
                Gid.DrawString(s, Font_Bold, FontBrush, PosX(k + 2) + PosX_step1, PosY(i + 2) + PosY_step2)
                s = Liunian_Year_Num(k, i)
                Gid.DrawString(s, Font_KW, FontBrush, PosX(k + 2) + PosY_step1, PosY(i + 2) + PosY_step2)
            Next

        Next
        ' On the first draw no image exists yet, so disposing throws and the Catch lets the new
        ' bitmap be assigned anyway.
        Try
            PictureBox_FlowYear.Image.Dispose()
            PictureBox_FlowYear.Image = Nothing
        Catch ex As Exception

        End Try
        ' The bitmap now belongs to the picture box and is disposed at the start of the next
        ' redraw, not here.
        PictureBox_FlowYear.Image = myBitmap   ' 最后画完了放上去啊
        Gid.Dispose()
        Gid = Nothing
        s = Nothing
        Font_KW.Dispose()
        Font_KW = Nothing
        Font_Bold.Dispose()
        Font_Bold = Nothing
        FontBrush.Dispose()
        FontBrush = Nothing
        p.Dispose()
        pt.Dispose()

    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' Opens the help page with the system's default handler; any failure to launch is ignored.
        Try
            System.Diagnostics.Process.Start("https://www.help-site.example/software/xfbz/v3/help/flowyear.html")
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
