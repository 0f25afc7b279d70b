' Shows a DPI-scaled window that draws a fixed grid image of the star plate and lets the user
' click a star name in the grid's text boxes to see its description. On load the scale factor is
' read, the window and panel are resized, the grid is painted and the window is placed at the
' bottom-right of the main window. A mouse-down on any text box extracts the space-delimited word
' under the caret and looks it up in the Stars_ListDetail table. The result goes to a shared
' detail form, which is recreated if it was disposed. UT holds the scale factor, and both the
' painting and the resizing code depend on it.
Namespace telneria
Public Class StarsWindow
    Public Unit_IntroducePlate As Double = 1

    ''' <summary>
    ''' Scale factor copied from DpiScale; Paint_StarsPlate multiplies every coordinate by it, so it
    ''' must be set before painting.
    ''' </summary>
    Private UT As Double

    Private WM_SETREDRAW As Byte = &HB  '根据Windows API

    Private Declare Function SendMessage Lib "user32" Alias _
      "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, _
       ByVal wParam As Integer, ByVal lParam As String) As Integer

    ''' <summary>
    ''' A close by the user is cancelled and the window hidden, so the instance and its text survive until the
    ''' main window shows it again.
    ''' </summary>
    Private Sub StarsWindow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Closes for other reasons, such as application shutdown, are left to proceed normally.
        If e.CloseReason <> System.Windows.Forms.CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub

    Private Sub StarsWindow_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        On Error Resume Next
        Main_Window.Label_Status.Text = "神煞盘：可以点击神煞查看详细说明"
    End Sub

    Private Sub StarsWindow_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The panel is tagged before the window and panel are resized, and the plate is painted
        ' only after scaling so the bitmap matches the scaled PictureBox size.
        Function_DPI_ScalWindow.setTag(Panel_Stars)
        UT = DpiScale
        Me.Width *= UT
        Me.Height *= UT
        Function_DPI_ScalWindow.setControls(UT, UT, Panel_Stars)

        Paint_StarsPlate()

        ' Aligns the bottom-right corner with the main window's, inset 8 pixels from the bottom
        ' and 15 from the right.
        Me.Top = Main_Window.Top + Main_Window.Height - Me.Height - 8
        Me.Left = Main_Window.Left + Main_Window.Width - Me.Width - 15

    End Sub

    Private Sub StarsWindow_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        ' Minimizing and maximizing are both undone by resetting the state to Normal, so the
        ' window keeps its painted size.
        If Me.WindowState = FormWindowState.Minimized Then
            MessageBox.Show("当前窗口不允许最小化")
            Me.WindowState = FormWindowState.Normal
        End If

        If Me.WindowState = FormWindowState.Maximized Then
            MessageBox.Show("当前窗口不允许最大化")
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

    Public Sub Stars_Paipan(SizhuGZ As String, selDXYtg As String, selDXYdz As String, selLNtg As String, selLNdz As String)
        ' Passes the pillar and selected period arguments through unchanged.
        ShuchuStars(SizhuGZ, selDXYtg, selDXYdz, selLNtg, selLNdz)
    End Sub

    Private Sub StarsXijie(ByVal starsXZ As String)
        Dim details_102 As String = ""
        Dim details_201 As String = ""
        Dim TanchuangText As String = ""

        ' A linear scan that stops at the first row whose column 0 equals the name; with no match
        ' both texts stay empty and the popup is blank.
        For i As Integer = 0 To mdbDataSet_AppRun.Tables("Stars_ListDetail").Rows.Count - 1
            If mdbDataSet_AppRun.Tables("Stars_ListDetail").Rows(i)(0).ToString() = starsXZ Then
                details_102 = mdbDataSet_AppRun.Tables("Stars_ListDetail").Rows(i)(2).ToString()
                details_201 = mdbDataSet_AppRun.Tables("Stars_ListDetail").Rows(i)(3).ToString()
                Exit For
            End If
        Next

        ' When column 3 holds the placeholder "暂无", only the column 2 description is shown;
        ' otherwise the column 3 text is appended after a link prompt.
        If details_201 = "暂无" Then
            TanchuangText = details_102
        Else
            TanchuangText = details_102 & vbCrLf & vbCrLf & "在线查看西风独醉对" & starsXZ & "的详细解读，请点击：" & vbCrLf & "" & details_201 & vbCrLf
        End If

        ' The detail form is shared; once the user has closed and disposed it, a new instance
        ' replaces it before use.
        If Form_StarsDetail.IsDisposed Then
            Form_StarsDetail = New StarsDetail
        End If
        Form_StarsDetail.Text = starsXZ & " （原始材料来源于《三命通会》和《渊海子平》）"
        Form_StarsDetail.RichTextBox_Stars.Text = TanchuangText
        Form_StarsDetail.Show()
        Form_StarsDetail.RichTextBox_Stars.Refresh()

    End Sub

    Private Sub Textbox_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles YgzY.MouseDown, YgzM.MouseDown, YgzT.MouseDown, YgzD.MouseDown, YgzLN.MouseDown, YgzDY.MouseDown, YgzQT.MouseDown, TeShu.MouseDown, DgzY.MouseDown, DgzM.MouseDown, DgzT.MouseDown, DgzD.MouseDown, DgzLN.MouseDown, DgzDY.MouseDown, DgzQT.MouseDown, MgzY.MouseDown, MgzM.MouseDown, MgzT.MouseDown, MgzD.MouseDown, MgzLN.MouseDown, MgzDY.MouseDown, MgzQT.MouseDown
        Const OneChineseCharacter As String = " "
        Dim Neiyong As String
        Dim currentIndex As Integer
        Dim head As Integer
        Dim foot As Integer
        Dim starsName As String
        Dim x2 As Integer
        Dim xz As String
        ' Any error in the extraction, such as an out-of-range Substring, silently ends the
        ' handler at L0.
        On Error GoTo L0
        Neiyong = DirectCast(sender, RichTextBox).Text
        currentIndex = DirectCast(sender, RichTextBox).SelectionStart
        starsName = ""
        ' Blank text or a caret past the last character gives nothing to look up, so the popup
        ' text is cleared and the user is prompted.
        If Neiyong = "" Or Neiyong = " " Or currentIndex = Neiyong.Length Then
            Form_StarsDetail.RichTextBox_Stars.Text = ""
            MessageBox.Show("请点击有文字的位置。")
            Exit Sub
        End If

        Neiyong = Trim(DirectCast(sender, RichTextBox).Text)
        ' Padding with a single space on each side ensures both scans find a delimiter. This
        ' padding shifts indices by one, so textLine(currentIndex) is the character just before
        ' the caret.
        Dim textLine As String = OneChineseCharacter & Neiyong & OneChineseCharacter

        x2 = currentIndex

        ' Scans backwards from the caret to the previous space. For example, with text "天乙 文昌" and
        ' the caret at 4, textLine is " 天乙 文昌 ", position 4 is 文 and position 3 is a space, so
        ' head=4.
        For i As Integer = 0 To currentIndex
            xz = textLine.Substring(x2, 1)
            If xz = " " Then
                head = x2 + 1
                Exit For
            End If
            x2 = x2 - 1
        Next
        ' Scans forwards to the next space. Continuing the example, position 5 is 昌 and position 6
        ' is a space, so foot=6 and Substring(4, 2) yields "文昌".
        For i As Integer = currentIndex + 1 To textLine.Length
            xz = textLine.Substring(i, 1)
            If xz = " " Then
                foot = i
                Exit For
            End If
        Next
        starsName = textLine.Substring(head, foot - head)

        StarsXijie(starsName)

L0:
    End Sub

    Public Sub Paint_StarsPlate()

        ' Column edges come in pairs: 0–1 is the row-label column, and 2–3, 4–5 and 6–7 are the
        ' three star columns. At UT=1 they are 5–52, 59–296, 303–540 and 547–690.
        Dim xPoint(7) As Integer
        Dim yPoint(11) As Integer

        xPoint(0) = 5 * UT
        xPoint(1) = xPoint(0) + (308 - 261) * UT
        xPoint(2) = 59 * UT
        xPoint(3) = xPoint(2) + (538 - 301) * UT
        xPoint(4) = 303 * UT
        xPoint(5) = xPoint(4) + (538 - 301) * UT
        xPoint(6) = 547 * UT
        xPoint(7) = 690 * UT

        yPoint(0) = 4 * UT
        yPoint(1) = yPoint(0) + (33 - 4) * UT
        yPoint(2) = 35 * UT
        ' The row step is rounded once so all six inner rows get equal height. At UT=1,
        ' yPoint(3..8) are 76, 117, 158, 199, 240 and 281.
        Dim tmp_J As Double = CInt(41 * UT)
        For i As Integer = 0 To 5
            yPoint(i + 3) = yPoint(i + 2) + tmp_J
        Next
        ' Rows 9–11 bound the gap and the "特殊" band. At UT=1 they are 308, 313 and 338, so the
        ' band is 25 pixels high.
        For m As Integer = 9 To 11
            If m = 9 Then
                yPoint(m) = 308 * UT
            ElseIf m = 10 Then
                yPoint(m) = (337 - 24) * UT
            Else
                yPoint(m) = 338 * UT
            End If
        Next

        Dim ImageWidth As Integer = PictureBox_Stars.Width
        Dim ImageHeight As Integer = PictureBox_Stars.Height
        Dim ImageShow As Bitmap = New Bitmap(ImageWidth, ImageHeight)
        Dim g As Graphics = Graphics.FromImage(ImageShow)
        g.DrawImage(ImageShow, 0, 0, ImageWidth, ImageHeight)
        Dim myPen0 As Pen = New Pen(Color.SlateGray, 1)
        Dim myBrush As SolidBrush = New SolidBrush(Color.FromArgb(160, 160, 160))


        ' Create font and brush.
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        Dim myFont1 As Font = New Font(New FontFamily("宋体"), CInt(15 * UT), GraphicsUnit.Pixel)
        Dim myFont2 As Font = New Font(New FontFamily("宋体"), CInt(15 * UT), FontStyle.Bold, GraphicsUnit.Pixel)
        Dim whiteBrush As SolidBrush = New System.Drawing.SolidBrush(Color.WhiteSmoke)


        Dim format As StringFormat = New StringFormat With {
            .FormatFlags = StringFormatFlags.LineLimit,
            .LineAlignment = StringAlignment.Center,
            .Alignment = StringAlignment.Center
        }
        Dim strWork As String

        ''标题：年柱、月柱、日柱寻得神煞
        For i As Integer = 1 To 3
            ' Column pair 2i and 2i+1 gives the header cell of star column i.
            Dim drawRect As Rectangle = New Rectangle(xPoint(2 * i), yPoint(0), xPoint(2 * i + 1) - xPoint(2 * i), yPoint(1) - yPoint(0))
            g.FillRectangle(myBrush, drawRect)
            g.DrawRectangle(myPen0, drawRect)

            If i = 1 Then
                strWork = "年柱寻得神煞"
            ElseIf i = 2 Then
                strWork = "日柱寻得神煞"
            Else
                strWork = "生月寻得神煞"
            End If
            ' The text rectangle is shifted 2·UT pixels down from the header cell.
            drawRect = New Rectangle(xPoint(2 * i), yPoint(0) + 2 * UT, xPoint(2 * i + 1) - xPoint(2 * i), yPoint(1) - yPoint(0) + 2 * UT)
            g.DrawString(strWork, myFont2, whiteBrush, drawRect, format)

        Next

        ''分隔“干支”“详解”
        Dim drawRect6 = New Rectangle(xPoint(0), yPoint(2), xPoint(1) - xPoint(0), yPoint(9) - yPoint(2))
        ' Draw bounding rectangle for string.
        g.FillRectangle(myBrush, drawRect6)
        g.DrawRectangle(myPen0, drawRect6)

        ''分隔行线
        For i As Integer = 3 To 8
            g.DrawLine(myPen0, New Point(xPoint(0), yPoint(i)), New Point(xPoint(1), yPoint(i)))
        Next
        ''内容标题：年柱、月柱...

        Dim yPoint_Tile(6) As String

        yPoint_Tile(0) = "年柱"
        yPoint_Tile(1) = "月柱"
        yPoint_Tile(2) = "日柱"
        yPoint_Tile(3) = "时柱"
        yPoint_Tile(4) = "行运"
        yPoint_Tile(5) = "流年"
        yPoint_Tile(6) = "其他"

        For i As Integer = 0 To 6

            ' Each label sits between consecutive row edges starting at yPoint(2), so label i
            ' spans rows 2+i to 3+i.
            Dim drawRect = New Rectangle(xPoint(0), yPoint(2 + i), xPoint(1) - xPoint(0), yPoint(2 + i + 1) - yPoint(2 + i))
            strWork = yPoint_Tile(i)

            ' Draw string to screen.
            g.DrawString(strWork, myFont2, whiteBrush, drawRect, format)
        Next

        Dim drawRect2 = New Rectangle(xPoint(0), yPoint(10), xPoint(1) - xPoint(0), yPoint(11) - yPoint(10))
        ' Draw bounding rectangle for string.
        g.FillRectangle(myBrush, drawRect2)
        g.DrawRectangle(myPen0, drawRect2)
        strWork = "特殊"
        ' Draw string to screen.
        g.DrawString(strWork, myFont2, whiteBrush, drawRect2, format)


        ' Each star column gets the same inner row lines as the label column, plus a border from
        ' yPoint(2) to yPoint(9).
        For i As Integer = 1 To 3
            For j As Integer = 3 To 8
                g.DrawLine(myPen0, New Point(xPoint(2 * i), yPoint(j)), New Point(xPoint(2 * i + 1), yPoint(j)))
            Next
            Dim drawRect3 = New Rectangle(xPoint(2 * i), yPoint(2), xPoint(2 * i + 1) - xPoint(2 * i), yPoint(9) - yPoint(2))
            ' Draw bounding rectangle for string.
            g.DrawRectangle(myPen0, drawRect3)

        Next
        ' A single rectangle spans all three star columns for the "特殊" row.
        Dim drawRect5 = New Rectangle(xPoint(2), yPoint(10), xPoint(7) - xPoint(2), yPoint(11) - yPoint(10))
        ' Draw bounding rectangle for string.
        g.DrawRectangle(myPen0, drawRect5)

        'Picturebox添加图片

        strWork = Nothing
        ' On the first paint the PictureBox has no image, so Dispose throws and is ignored. On
        ' later paints the previous bitmap is released before the new one is assigned.
        Try
            Me.PictureBox_Stars.Image.Dispose()
            Me.PictureBox_Stars.Image = Nothing
        Catch ex As Exception
        End Try
        PictureBox_Stars.Image = ImageShow

        'Dispose of the Graphics, Pen(s) and Font(s) used to draw the image.
        g.Dispose()
        g = Nothing
        myPen0.Dispose()
        myPen0 = Nothing
        myFont1.Dispose()
        myFont1 = Nothing
        myFont2.Dispose()
        myFont2 = Nothing
        myBrush.Dispose()
        whiteBrush.Dispose()
        format.Dispose()
        Erase xPoint
        Erase yPoint
    End Sub


    Private Sub Form_Resize_Manual()
        UT = DpiScale
        ' WM_SETREDRAW with wParam 0 suspends repainting while sizes change, and wParam 1
        ' re-enables it. Each call multiplies the current size again by UT.
        SendMessage(Me.Handle, WM_SETREDRAW, 0, "")
        Me.Width *= UT
        Me.Height *= UT
        Function_DPI_ScalWindow.setControls(UT, UT, Panel_Stars)
        SendMessage(Me.Handle, WM_SETREDRAW, 1, "")
    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As System.Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        ' Opens the help page with the system's default handler; a failure to launch is ignored.
        Try
            Process.Start("https://help.example/software/v3/help/stars.html")
        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
