' Shows each candidate time picked in the 择日 window as one column of a table layout: a bordered
' panel of text boxes above a picture box holding a drawn four-pillar grid. AddControl builds a
' column from the Global_BirPaipan_* values that the main chart computation has just set, so
' callers recompute the chart before adding each candidate. Column k, its controls and the button
' ButtonSelectedk on Frm_Zeri all end their names with k, and every handler finds the others
' through those names. Button_Save writes the columns to the ZeriData table and Button_Input
' rebuilds them from it. WriteTo_Zeririshu fills a copied Word template from the columns and
' pastes screen captures of the main chart. Global_Zeri_controlSX holds the column count that all
' the loops run to.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Namespace telneria
''' <summary>
''' Owned by Main_Window and only hidden on a user close; Global_Zeri_controlSX must equal the
''' number of Panel_Detail panels, because every loop here casts the controls named with indices 0
''' to count - 1 without checking for Nothing.
''' </summary>
Public Class Form_ZeriDetail

    ''' <summary>
    ''' Full path of the Word document that CopyFile created for the current export;
    ''' WriteTo_Zeririshu opens it, and CopyFile sets it to an empty string when no copy was made.
    ''' </summary>
    Private ZerishuFile As String
    Private Sub Form_ZeriDetail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form, so its panels and values survive and it can be shown again.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Only CloseReason.UserClosing is cancelled, so other close reasons, such as the
            ' application shutting down, still close the form.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub Form_ZeriDetail_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' As an owned form it stays above Main_Window and is minimized along with it.
        Me.Owner = Main_Window
        ' The panel is inset 10 pixels from both sides of the client area and sits flush with the
        ' top.
        Me.PanelMain.Width = Me.ClientSize.Width - 20
        Me.PanelMain.Left = 10
        Me.PanelMain.Top = 0
        ' The form starts 25 pixels inside Frm_Zeri's right edge, so the two windows overlap
        ' slightly.
        Me.Left = Frm_Zeri.Left + Frm_Zeri.Width - 25
    End Sub

    Private Sub Form_ZeriDetail_MouseMove(sender As Object, e As EventArgs) _
        Handles Me.MouseMove, TableLayoutPanel_ZeriDetail.MouseMove, Panel_Detail1.MouseMove,
        PanelMain.MouseMove
        ' Hovering the form or any of the three listed containers names this window in the main
        ' status line.
        Main_Window.Label_Status.Text = "择日详情窗口"
    End Sub

    '控件总数
    ' controlSX>0表示此次新增控件之前已有控件的个数，如果controlSX=0则表示，从未添加过控件，
    ' 如果controlSX>0, 则表示新增控件之前已经有controlsx个控件
    Public Sub TableDimensionChange(ControlSX As Integer)
        '添加控件用
        Call AddControl(ControlSX)
    End Sub
    ''' <summary>
    ''' Builds column controlSX in two parts: a panel in row 0 holding a large index label and seven
    ''' text boxes, and a picture box in row 1 holding the drawn plate. Only the first text box and
    ''' the 五行 box get computed text; the others start with headings for the user to overwrite.
    ''' Every control name ends with controlSX. The hover, click, save, load and Word export code
    ''' use that suffix to find the controls again.
    ''' </summary>
    Private Sub AddControl(controlSX As Integer)
        Dim zhiIndex As Integer '地支对应的选择的子项index
        Dim Pnl As Panel '临时panel
        Dim pic As PictureBox
        Dim labelDetail As Label
        Dim BoxSelTimeDetail, BoxGejuDetail, TextboxWangshuaiDetail As TextBox
        Dim TextboxWuxingDetail, TextboxWorkDetail, TextboxStrongDetail As TextBox
        Dim TextboxWeakDetail As TextBox
        Dim controls As Control

        ' With layout suspended until ResumeLayout at the end, the form lays out once after all
        ' children exist instead of after each addition.
        Me.SuspendLayout()
        ' Column 0 already exists with a 500-pixel style (ClearControl restores it), so only later
        ' calls add a 500-pixel absolute column and widen the table by the same amount.
        If controlSX > 0 Then
            '增加一列，宽度加大
            TableLayoutPanel_ZeriDetail.ColumnCount = controlSX
            TableLayoutPanel_ZeriDetail.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 500))
            TableLayoutPanel_ZeriDetail.Width += 500
        End If
        Pnl = New Panel()

        '添加控件
        TableLayoutPanel_ZeriDetail.Controls.Add(Pnl, controlSX, 0)
        Pnl.BorderStyle = BorderStyle.FixedSingle
        Pnl.Dock = DockStyle.Fill
        Pnl.Location = New Point(0, 0)
        Pnl.Margin = New Padding(3)
        Pnl.Name = "Panel_Detail" & controlSX
        Pnl.TabIndex = 0
        ' The Gregorian birth date of this candidate is kept in the panel's Tag; WriteTo_Zeririshu
        ' reads it back to recompute the chart during the Word export.
        Pnl.Tag = Global_BirPaipan_GLBirthday

        labelDetail = New Label()
        Pnl.Controls.Add(labelDetail)
        labelDetail.AutoSize = True
        labelDetail.Font = New Font("宋体", 21.78151!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
        labelDetail.ForeColor = SystemColors.ButtonShadow
        labelDetail.BackColor = Color.White
        labelDetail.BorderStyle = BorderStyle.FixedSingle
        labelDetail.Location = New Point(455, 25)
        labelDetail.Name = "Label_Detail" & controlSX
        ' The label shows the column index; Button_Input overwrites it with the index saved in the
        ' database.
        labelDetail.Text = controlSX.ToString
        labelDetail.Size = New Size(36, 60)

        BoxSelTimeDetail = New TextBox
        Pnl.Controls.Add(BoxSelTimeDetail)
        With BoxSelTimeDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.0!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(14, 5)
            .Multiline = True
            .Name = "TextBox_SelTime_Detail" & controlSX
            .ReadOnly = True
            .Size = New Size(500, 90)
            .TabIndex = 0
            .ImeMode = ImeMode.[On]

            '旬空
            Dim XunNengKong As String = XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ)
            ' InStr returns 0 when a pillar branch is absent from XunKong's result for the day
            ' stem and branch, so each marker is appended only for a branch found there; with the
            ' hour and year branches found, the suffix becomes " 时空 年空".
            Dim sizhuNENGKONG As String = ""
            '时空
            If InStr(XunNengKong, Global_BirPaipan_TimeDZ) > 0 Then
                sizhuNENGKONG = " 时空"

            End If
            '月空
            If InStr(XunNengKong, Global_BirPaipan_MonthDZ) > 0 Then
                sizhuNENGKONG = sizhuNENGKONG & " 月空"

            End If
            '年空
            If InStr(XunNengKong, Global_BirPaipan_YearDZ) > 0 Then
                sizhuNENGKONG = sizhuNENGKONG & " 年空"

            End If

            '童子
            For Each controls In SubMain.Form_StarsList.Panel_Stars.Controls
                If TypeOf controls Is RichTextBox Then
                    If InStr(controls.Text, "童子") > 0 Then
                        sizhuNENGKONG = sizhuNENGKONG & " 童子"
                    End If
                End If
            Next
            '魁罡
            For Each controls In SubMain.Form_StarsList.Panel_Stars.Controls
                If TypeOf controls Is RichTextBox Then
                    If InStr(controls.Text, "魁罡") > 0 Then
                        sizhuNENGKONG = sizhuNENGKONG & " 魁罡"
                    End If
                End If
            Next

            '金神
            For Each controls In SubMain.Form_StarsList.Panel_Stars.Controls
                If TypeOf controls Is RichTextBox Then
                    If InStr(controls.Text, "金神") > 0 Then
                        sizhuNENGKONG = sizhuNENGKONG & " 金神"
                    End If
                End If
            Next
            '四废
            For Each controls In SubMain.Form_StarsList.Panel_Stars.Controls
                If TypeOf controls Is RichTextBox Then
                    If InStr(controls.Text, "四废") > 0 Then
                        sizhuNENGKONG = sizhuNENGKONG & " 四废日"
                    End If
                End If
            Next

            ' Character 7 of the eight-character pillar string is the hour branch. It maps to an
            ' even hour H, and the ranges built below run from H-1:00 to H:59; for 卯, H is 6,
            ' giving 5:00 to 6:59. A branch outside the twelve cases leaves zhiIndex at its
            ' default of 0.
            Dim zhi As String = Global_BirPaipan_AllsizhuGZ.Substring(7, 1)
            '根据时辰得到该时辰的下标，根据下标得到该时辰代表的时间，生成该时间对应的Datetime
            Select Case zhi
                Case "子"
                    zhiIndex = 0
                Case "丑"
                    zhiIndex = 2
                Case "寅"
                    zhiIndex = 4
                Case "卯"
                    zhiIndex = 6
                Case "辰"
                    zhiIndex = 8
                Case "巳"
                    zhiIndex = 10
                Case "午"
                    zhiIndex = 12
                Case "未"
                    zhiIndex = 14
                Case "申"
                    zhiIndex = 16
                Case "酉"
                    zhiIndex = 18
                Case "戌"
                    zhiIndex = 20
                Case "亥"
                    zhiIndex = 22
            End Select

            Dim YYYYMMDD As String
            ' A standard birth time in the 23rd hour moves the date forward one day, so with
            ' zhiIndex 0 for 子 the candidate falls at 0:00 of the following day.
            If Global_BirPaipan_STBirthday.Hour = 23 Then
                YYYYMMDD = DateAdd("d", 1, Global_BirPaipan_STBirthday).ToString("yyyy/M/d")
            Else
                YYYYMMDD = Global_BirPaipan_STBirthday.ToString("yyyy/M/d")
            End If


            ' The date text and the hour are joined into a string such as "…/3/5 6:00" and
            ' converted implicitly to a Date.
            Dim allDateTimeNongli As Date = YYYYMMDD & " " & zhiIndex & ":00"
            ' The lunar date text from date_GLtoNL only appears inside the bracket of the 吉时 line.
            Dim NLDatetime As String = Function_Exchange_GongliNongli.date_GLtoNL(allDateTimeNongli)
            '吉时
            Dim GoodTime As String = "公历" & allDateTimeNongli.ToString("yyyy年M月d日") & "【农历" & NLDatetime & "】" & zhi & "时"
            '真太阳时
            Dim trueSuntime As String = DateAdd("h", -1, allDateTimeNongli).ToString("yyyy年M月d日H时m分") & "⇔" & DateAdd("n", 59, allDateTimeNongli).ToString("yyyy年M月d日H时m分")
            '北京时间
            Dim BeijingTimeStr As Integer = DateDiff("s", Global_BirPaipan_GLBirthday, Global_BirPaipan_STBirthday) '开始-结束，所以start在前面，end在后面
            ' BeijingTimeStr is the number of seconds by which the standard birth time is later
            ' than the Gregorian one, and subtracting it shifts the candidate by the same amount.
            ' For example, with a 1200-second difference, 6:00 becomes 5:40 and the 北京时间 range
            ' becomes 4:40⇔6:39, while the unshifted range stays 5:00⇔6:59.
            Dim newTime As Date = DateAdd("s", -BeijingTimeStr, allDateTimeNongli)
            Dim BeijingTime As String = DateAdd("h", -1, newTime).ToString("yyyy年M月d日H时m分") & "⇔" & DateAdd("n", 59, newTime).ToString("yyyy年M月d日H时m分")
            '建议时间
            Dim newSuggestTime1 As Date = DateAdd("h", -1, newTime)
            ' The suggested window trims five minutes off each end of the shifted two-hour span:
            ' it starts at newTime - 1 h + 5 min and ends at newTime + 1 h - 5 min, which gives
            ' 4:45⇔6:35 in the example above.
            Dim newSuggestTime2 As Date
            newSuggestTime2 = DateAdd("n", 5, newSuggestTime1)
            Dim newSuggestTime3 As Date = DateAdd("h", 1, newTime)
            Dim newSuggestTime4 As Date
            newSuggestTime4 = DateAdd("n", -5, newSuggestTime3)

            Dim SuggestTime As String = "北京时间" & newSuggestTime2.ToString("yyyy年M月d日H时m分") & "⇔" & newSuggestTime4.ToString("yyyy年M月d日H时m分")


            ' The box shows five labelled lines, and the pillar line carries the suffix collected
            ' above; this is the only box in the panel that is read-only.
            Dim details As String = "吉时：" & GoodTime & vbNewLine & "四柱八字：" & Global_BirPaipan_AllsizhuGZ & sizhuNENGKONG & vbNewLine & "真太阳时：" & trueSuntime _
                & vbNewLine & "北京时间：" & BeijingTime & vbNewLine & "建议吉时：" & SuggestTime
            .Text = details
            ' The six parts are kept separately in Tag, so WriteTo_Zeririshu can fill its
            ' placeholders from items 0 to 4 without parsing the displayed text; item 5 joins
            ' province, city and county with no separator.
            .Tag = {GoodTime, Global_BirPaipan_AllsizhuGZ, trueSuntime, BeijingTime, SuggestTime,
                    Global_Province_BirPaipan & Global_City_BirPaipan & Global_Country_BirPaipan}
        End With

        ' The remaining boxes stack down the panel at fixed y positions 99, 148, 197, 246, 316 and
        ' 365. Each takes its left edge from the first box and its width from this box, so moving
        ' or resizing these two shifts the rest.
        BoxGejuDetail = New TextBox
        Pnl.Controls.Add(BoxGejuDetail)
        With BoxGejuDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.28571!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(BoxSelTimeDetail.Left, 99)
            .Multiline = True
            .Name = "TextBox_Geju_Detail" & controlSX
            .Size = New Size(468, 45)
            .TabIndex = 1
            .Text = "格局"
            .ImeMode = ImeMode.[On]
        End With

        TextboxWangshuaiDetail = New TextBox
        Pnl.Controls.Add(TextboxWangshuaiDetail)
        With TextboxWangshuaiDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.28571!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(BoxSelTimeDetail.Left, 148)
            .Multiline = True
            .Name = "TextBox_Wangshuai_Detail" & controlSX
            .Size = New Size(BoxGejuDetail.Width, 45)
            .TabIndex = 2
            .Text = "强弱旺衰"
            .ImeMode = ImeMode.[On]
        End With

        TextboxWuxingDetail = New TextBox
        Pnl.Controls.Add(TextboxWuxingDetail)
        With TextboxWuxingDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.28571!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(BoxSelTimeDetail.Left, 197)
            .Multiline = True
            .Name = "TextBox_Wuxing_Detail" & controlSX
            .Size = New Size(BoxGejuDetail.Width, 45)
            .TabIndex = 3
            ' The pillar string is passed to WuxingShuliang, and its result follows a fixed
            ' prefix, so this box starts with computed content rather than a heading.
            .Text = "八字含有" & Function_Jinjiaotuifu.WuxingShuliang(Global_BirPaipan_AllsizhuGZ)
            .ImeMode = ImeMode.[On]
        End With

        TextboxWorkDetail = New TextBox
        Pnl.Controls.Add(TextboxWorkDetail)
        With TextboxWorkDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.28571!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(BoxSelTimeDetail.Left, 246)
            .Multiline = True
            .Name = "TextBox_Work_Detail" & controlSX
            .Size = New Size(BoxGejuDetail.Width, 66)
            .TabIndex = 4
            .Text = "学业 ，适合从事 ，婚姻"
            .ImeMode = ImeMode.[On]
        End With

        TextboxStrongDetail = New TextBox
        Pnl.Controls.Add(TextboxStrongDetail)
        With TextboxStrongDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.28571!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(BoxSelTimeDetail.Left, 316)
            .Multiline = True
            .Name = "TextBox_Strong_Detail" & controlSX
            .Size = New Size(BoxGejuDetail.Width, 45)
            .TabIndex = 5
            .Text = "优点"
            .ImeMode = ImeMode.[On]
        End With

        TextboxWeakDetail = New TextBox
        Pnl.Controls.Add(TextboxWeakDetail)
        With TextboxWeakDetail
            .BorderStyle = BorderStyle.None
            .Font = New Font("宋体", 10.28571!, FontStyle.Regular, GraphicsUnit.Point, CType(134, Byte))
            .Location = New Point(BoxSelTimeDetail.Left, 365)
            .Multiline = True
            .Name = "TextBox_Weak_Detail" & controlSX
            .Size = New Size(BoxGejuDetail.Width, 45)
            .TabIndex = 5
            .Text = "不足"
            .ImeMode = ImeMode.[On]
        End With

        pic = New PictureBox()
        ' The picture box goes into row 1 under the panel; Paint_Plate sizes its bitmap from the
        ' box's Width and Height as they stand when it is called below.
        TableLayoutPanel_ZeriDetail.Controls.Add(pic, controlSX, 1)
        pic.BorderStyle = BorderStyle.None
        pic.Dock = DockStyle.Fill
        pic.Width = 480
        pic.Height = TableLayoutPanel_ZeriDetail.RowStyles(1).Height - 10
        pic.Margin = New Padding(3)
        pic.Name = "Picturebox_Detail" & controlSX
        ' The index label at x 455 lies inside the first text box, which spans x 14 to 514, so it
        ' is brought to the front to stay visible.
        labelDetail.BringToFront()
        ' Pic_Click reads this copy of the birth date to recompute the chart for this candidate.
        pic.Tag = Global_BirPaipan_GLBirthday

        Call Paint_Plate(Global_BirPaipan_AllsizhuGZ, Global_BirPaipan_Sex, pic)
        ' The handlers are attached in code because the controls are created at run time.
        ' MouseMove does not bubble, so moving over a text box inside the panel does not fire
        ' Pal_MouseMove.
        AddHandler pic.Click, AddressOf Pic_Click
        AddHandler Pnl.MouseMove, AddressOf Pal_MouseMove
        AddHandler pic.MouseMove, AddressOf Pic_MouseMove
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Highlights the hovered candidate in both windows. Every ButtonSelected button is reset to
    ''' white and every index label to gray, then the button and label whose index is the last
    ''' character of the picture box name are set to light gray and red. DoEvents repaints at once.
    ''' </summary>
    Private Sub Pic_MouseMove(sender As Object, e As EventArgs)
        Dim pic As PictureBox = DirectCast(sender, PictureBox)
        For i As Integer = 0 To Global_Zeri_controlSX - 1
            Dim bt As Button = DirectCast(Frm_Zeri.Panel_Selected.Controls.Item("ButtonSelected" & i), Button)
            bt.BackColor = Color.White
        Next
        Dim controlIndex As Integer = CInt(pic.Name.Substring(pic.Name.Length - 1, 1))
        Dim bt1 As Button = DirectCast(Frm_Zeri.Panel_Selected.Controls.Item("ButtonSelected" & controlIndex), Button)
        bt1.BackColor = Color.LightGray

        With Me.TableLayoutPanel_ZeriDetail
            For i As Integer = 0 To Global_Zeri_controlSX - 1
                Dim PanelDetail As Panel = DirectCast(.Controls("Panel_Detail" & i), Panel)
                Dim labelDetail As Label = DirectCast(PanelDetail.Controls("Label_Detail" & i), Label)
                labelDetail.ForeColor = SystemColors.ButtonShadow
            Next
            Dim PanelDetail1 As Panel = DirectCast(.Controls("Panel_Detail" & controlIndex), Panel)
            Dim labelDetail1 As Label = DirectCast(PanelDetail1.Controls("Label_Detail" & controlIndex), Label)
            labelDetail1.ForeColor = Color.Red
            Application.DoEvents()

        End With

    End Sub
    ''' <summary>
    ''' Panel counterpart of Pic_MouseMove: it takes the index from the hovered panel's name and
    ''' finds the red label directly inside that panel instead of looking it up through the table.
    ''' </summary>
    Private Sub Pal_MouseMove(sender As Object, e As EventArgs)
        Dim Pal As Panel = DirectCast(sender, Panel)
        For i As Integer = 0 To Global_Zeri_controlSX - 1
            Dim bt As Button = DirectCast(Frm_Zeri.Panel_Selected.Controls.Item("ButtonSelected" & i), Button)
            bt.BackColor = Color.White
        Next
        Dim controlIndex As Integer = CInt(Pal.Name.Substring(Pal.Name.Length - 1, 1))
        Dim bt1 As Button = DirectCast(Frm_Zeri.Panel_Selected.Controls.Item("ButtonSelected" & controlIndex), Button)
        bt1.BackColor = Color.LightGray
        For i As Integer = 0 To Global_Zeri_controlSX - 1
            Dim PanelDetail As Panel = DirectCast(Me.TableLayoutPanel_ZeriDetail.Controls.Item("Panel_Detail" & i), Panel)
            Dim labelDetail As Label = DirectCast(PanelDetail.Controls("Label_Detail" & i), Label)
            labelDetail.ForeColor = SystemColors.ButtonShadow
        Next
        Dim labelDetail1 As Label = DirectCast(Pal.Controls("Label_Detail" & controlIndex), Label)
        labelDetail1.ForeColor = Color.Red
        Application.DoEvents()


    End Sub
    ''' <summary>
    ''' Clicking a plate marks its button light gray and recomputes the main chart for the birth
    ''' date stored in the picture box Tag. Other buttons keep their colors.
    ''' </summary>
    Private Sub Pic_Click(sender As Object, e As EventArgs)
        Dim pic As PictureBox = DirectCast(sender, PictureBox)
        Dim controlsIndexSTR = pic.Name.Substring(pic.Name.Length - 1, 1)
        Dim controlsIndex As Integer = CType(controlsIndexSTR, Integer)
        Dim bt As Button = DirectCast(Frm_Zeri.Panel_Selected.Controls("ButtonSelected" & controlsIndex), Button)
        bt.BackColor = Color.LightGray
        Dim allStr() As String
        ' ReDim allStr(3) gives four items: province, city, county and the longitude as text.
        ReDim allStr(3)
        allStr(0) = Global_Province_BirPaipan
        allStr(1) = Global_City_BirPaipan
        allStr(2) = Global_Country_BirPaipan
        allStr(3) = Global_BirPaipan_Jingdu.ToString
        '屏蔽setting_zeriyesno
        Dim Tempzeri = Setting_ZeriYesNo
        ' Setting_ZeriYesNo is forced off only for the recompute below and then restored, the same
        ' pattern Button_Input and the Word export use.
        Setting_ZeriYesNo = False



        ' pic.Tag was set from Global_BirPaipan_GLBirthday when the column was built, so the
        ' recompute uses that candidate's date rather than the current globals.
        Dim newbir As Date = pic.Tag
        PersonInfo_Frm.Refresh_BirthdayWin_Auto(Global_BirPaipan_Name, Global_BirPaipan_Sex,
                     newbir, 0, 0, 0, 0, 0,
                    allStr, True, False, True, False)
        PersonInfo_Frm.Paipan_ConfirmKeyDwon()
        Setting_ZeriYesNo = Tempzeri


    End Sub
    ''' <summary>
    ''' Draws a simplified four-pillar grid into a new bitmap sized to the picture box and makes it
    ''' the box's Image. Vertical lines split the width into four equal columns, and row heights and
    ''' fonts scale with DPISCALE. Each pillar column is filled from SingleZhuPaipanList, whose 2-D
    ''' result holds texts in column 0, drawn at the column's left, and texts in column 1, drawn 32
    ''' pixels further right.
    ''' </summary>
    Private Sub Paint_Plate(ByVal allSizhuGZ As String, ByVal Selected_Sex As String, ByVal PaintPanel As PictureBox)


        ' For a 480-pixel-wide box the scale is (480 - 30) / 344 ≈ 1.31.
        Dim DPISCALE As Double = (PaintPanel.Width - 30) / 344
        ' The pillar string holds stem and branch pairs for year, month, day and hour, so it needs
        ' at least eight characters; a shorter string makes Substring throw.
        Dim TGyear As String = allSizhuGZ.Substring(0, 1)
        Dim DZyear As String = allSizhuGZ.Substring(1, 1)
        Dim TGmonth As String = allSizhuGZ.Substring(2, 1)
        Dim DZmonth As String = allSizhuGZ.Substring(3, 1)
        Dim TGday As String = allSizhuGZ.Substring(4, 1)
        Dim DZday As String = allSizhuGZ.Substring(5, 1)
        Dim TGtime As String = allSizhuGZ.Substring(6, 1)
        Dim DZtime As String = allSizhuGZ.Substring(7, 1)

        Dim Px(4) As Integer '各列竖线的横坐标位置数组
        Dim Py(11) As Integer '各行横线的纵坐标位置数组
        Px(0) = 15

        ' Each column is CInt((width - 30) / 4) wide, and the lines are offset from Px(0) less one
        ' pixel. For width 480, CInt(112.5) rounds to the even 112, giving Px = 15, 126, 238, 350,
        ' 462.
        For i As Integer = 1 To 4
            Px(i) = CInt((PaintPanel.Width - 30) / 4) * i + Px(0) - 1
        Next

        '干支起始位置
        Py(0) = 10
        ' Each horizontal line is the previous line plus a fixed height times DPISCALE, and
        ' storing the Double in an Integer element rounds it: with scale 1.308, Py(1) = 10 + 37.9,
        ' which rounds to 48.
        Py(1) = Py(0) + (29 * DPISCALE)
        Py(2) = Py(1) + (42 * DPISCALE)
        Py(3) = Py(2) + (24 * DPISCALE)
        ' Lines Py(4) to Py(6) are three equal 19-unit steps below Py(3).
        For i As Integer = 1 To 3
            Py(i + 3) = Py(3) + (19 * i * DPISCALE)
        Next

        Py(7) = Py(6) + (21 * DPISCALE)
        Py(8) = Py(7) + (21 * DPISCALE)
        ' The 10-unit gap between Py(8) and Py(9) separates the upper grid (Py(0) to Py(8)) from
        ' the lower grid (Py(9) to Py(11)), and the two are outlined separately below.
        Py(9) = Py(8) + (10 * DPISCALE)
        Py(10) = Py(9) + (21 * DPISCALE)
        Py(11) = Py(10) + (21 * DPISCALE)


        ' 各干支世运的第一个字的纵坐标位置
        Dim allLeftPointsV As Integer() = New Integer(13) {}
        ' 各干支世运的第一个字的横坐标位置
        Dim allLeftPointsH As Integer() = New Integer(4) {}
        ' 各纳音的横坐标位置
        Dim allNayinPointsH As Integer() = New Integer(4) {}
        ' 各干支世运的间隔值
        Dim spaceX As Integer
        '计算各行的起始纵坐标
        allLeftPointsV(0) = Py(0) + (8 * DPISCALE)
        ' allLeftPointsV(i) is the text top for drawn row i. Rows 1 and 2 share the shaded band
        ' between Py(1) and Py(2), with row 2 placed 20 scaled units below row 1. Only items 0 to
        ' 10 of the 14 are set.
        allLeftPointsV(1) = Py(1) + (4 * DPISCALE)
        allLeftPointsV(2) = allLeftPointsV(1) + (20 * DPISCALE)
        spaceX = 3 * DPISCALE
        allLeftPointsV(3) = Py(2) + (8 * DPISCALE)
        For i As Integer = 0 To 3
            allLeftPointsV(i + 4) = Py(i + 3) + spaceX
        Next

        '流年大运的farm1，farm2的高度
        allLeftPointsV(8) = Py(7) + (4 * DPISCALE)
        allLeftPointsV(9) = Py(9) + (4 * DPISCALE)
        allLeftPointsV(10) = Py(10) + (4 * DPISCALE)


        ' The 32-pixel gap to the second text is fixed, while the 5-unit column offset scales with
        ' DPISCALE.
        Dim valueSpace As Integer = 32
        '计算各列干支和纳音的起始横坐标
        For i As Integer = 0 To 4
            allLeftPointsH(i) = Px(i) + (5 * DPISCALE)
        Next
        For i As Integer = 0 To 4
            allNayinPointsH(i) = allLeftPointsH(i) + valueSpace
        Next

        '声明画布
        Dim tempWidth As Integer = PaintPanel.Width
        Dim tempHeight As Integer = PaintPanel.Height
        Dim myBitmap = New Bitmap(tempWidth, tempHeight)
        Dim g As Graphics = Graphics.FromImage(myBitmap)
        g.DrawImage(myBitmap, 0, 0, tempWidth, tempHeight)


        ' 画图部分
        Dim pen1 As Pen = New Pen(Color.Gray, 1)
        Dim pen2 As Pen = New Pen(Color.Gainsboro, 1)
        pen2.DashStyle = Drawing2D.DashStyle.Dot

        '背景部分，浅灰色填白
        g.FillRectangle(New SolidBrush(Color.White), Px(0), Py(0), Px(4) - Px(0), Py(8) - Py(0))
        g.FillRectangle(New SolidBrush(Color.White), Px(0), Py(9), Px(4) - Px(0), Py(11) - Py(9))
        g.FillRectangle(New SolidBrush(Color.Gainsboro), Px(0), Py(1), Px(4) - Px(0), Py(2) - Py(1))
        For i As Integer = 1 To 4
            '内横线
            g.DrawLine(pen2, New Point(Px(0), Py(3 + i - 1)), New Point(Px(4), Py(3 + i - 1)))
        Next


        '上外围部分

        g.DrawRectangle(pen1, Px(0), Py(0), Px(4) - Px(0), Py(8) - Py(0))
        ' A solid line at Py(7) closes off the last upper row.
        g.DrawLine(pen1, New Point(Px(0), Py(7)), New Point(Px(4), Py(7)))
        '内竖线
        For i As Integer = 1 To 3
            g.DrawLine(pen1, New Point(Px(i), Py(0)), New Point(Px(i), Py(8)))
        Next

        '下外围部分

        g.DrawRectangle(pen1, Px(0), Py(9), Px(4) - Px(0), Py(11) - Py(9))
        g.DrawLine(pen1, New Point(Px(0), Py(10)), New Point(Px(4), Py(10)))
        '内竖线
        For i As Integer = 1 To 3
            g.DrawLine(pen1, New Point(Px(i), Py(9)), New Point(Px(i), Py(11)))
        Next


        '内部基本信息  干支的字体font
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Each later assignment overrides the earlier one, so AntiAlias smoothing and
        ' AntiAliasGridFit text are what take effect.
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' Sizes are in pixels and rounded by CInt; at scale 1.308, 15 becomes 20 and 13 becomes
        ' 17.
        Dim PubFont1 As Font = New Font(New FontFamily("宋体"), CInt(15 * DPISCALE), GraphicsUnit.Pixel)
        Dim PubFont2 As Font = New Font(New FontFamily("宋体"), CInt(13 * DPISCALE), GraphicsUnit.Pixel)
        Dim PubFont As Font = New Font(New FontFamily("宋体"), CInt(15 * DPISCALE), FontStyle.Bold, GraphicsUnit.Pixel)
        '各颜色的字体
        Dim brush1 As System.Drawing.SolidBrush = New SolidBrush(Color.DarkSlateGray)
        Dim brushRed As System.Drawing.SolidBrush = New SolidBrush(Color.DarkRed)
        Dim brush2 = New System.Drawing.SolidBrush(Color.Red)
        Dim Nayincal = New System.Drawing.SolidBrush(Color.Gray)
        Dim RedCalcul As System.Drawing.SolidBrush = New SolidBrush(Color.IndianRed)
        Dim nayin As System.Drawing.SolidBrush = New SolidBrush(Color.Gray)

        Dim allStr As String(,)
        ReDim allStr(13, 1)

        '第一列
        allStr = function_SizhuPaipan.SingleZhuPaipanList(TGyear, DZyear, TGyear, TGmonth, TGday, TGtime, messageShiyun.blank000, Selected_Sex)
        ' Rows 0 to 8 come straight from column 0 of the array, but row 9 draws allStr(11, 0) and
        ' row 10 draws allStr(13, 0), so the returned array needs at least 14 rows. Rows 1 and 2
        ' use the bold font and row 8 the red brush.
        For i As Integer = 0 To 10
            If i = 1 Or i = 2 Then
                g.DrawString(allStr(i, 0), PubFont, brush1, allLeftPointsH(0), allLeftPointsV(i))
            ElseIf i = 8 Then
                g.DrawString(allStr(i, 0), PubFont1, brush2, allLeftPointsH(0), allLeftPointsV(i))
            ElseIf i = 9 Then
                g.DrawString(allStr(i + 2, 0), PubFont1, brush1, allLeftPointsH(0), allLeftPointsV(i))
            ElseIf i = 10 Then
                g.DrawString(allStr(i + 3, 0), PubFont1, brush1, allLeftPointsH(0), allLeftPointsV(i))

            Else '不画圈圈
                g.DrawString(allStr(i, 0), PubFont1, brush1, allLeftPointsH(0), allLeftPointsV(i))

            End If
        Next
        ' Column 1 of the array is drawn for rows 0 to 8 only, beside the first text, with rows 1
        ' and 2 in dark red.
        For i As Integer = 0 To 8
            Dim nayinStr As String = allStr(i, 1)
            If i = 1 Or i = 2 Then
                g.DrawString(nayinStr, PubFont1, brushRed, allNayinPointsH(0), allLeftPointsV(i))
            Else
                g.DrawString(nayinStr, PubFont1, brush1, allNayinPointsH(0), allLeftPointsV(i))
            End If
        Next

        '第二列
        allStr = function_SizhuPaipan.SingleZhuPaipanList(TGmonth, DZmonth, TGyear, TGmonth, TGday, TGtime, messageShiyun.blank000, Selected_Sex)
        ' The month, day and hour columns repeat this layout with their own stem and branch as the
        ' first two arguments; every call passes all four stems and the sex as the remaining
        ' context.
        For i As Integer = 0 To 10
            If i = 1 Or i = 2 Then
                g.DrawString(allStr(i, 0), PubFont, brush1, allLeftPointsH(1), allLeftPointsV(i))
            ElseIf i = 8 Then
                g.DrawString(allStr(i, 0), PubFont1, brush2, allLeftPointsH(1), allLeftPointsV(i))
            ElseIf i = 9 Then
                g.DrawString(allStr(i + 2, 0), PubFont1, brush1, allLeftPointsH(1), allLeftPointsV(i))
            ElseIf i = 10 Then
                g.DrawString(allStr(i + 3, 0), PubFont1, brush1, allLeftPointsH(1), allLeftPointsV(i))

            Else '不画圈圈
                g.DrawString(allStr(i, 0), PubFont1, brush1, allLeftPointsH(1), allLeftPointsV(i))

            End If
        Next
        For i As Integer = 0 To 8
            Dim naiyinStr As String = allStr(i, 1)
            If i = 1 Or i = 2 Then
                g.DrawString(naiyinStr, PubFont1, brushRed, allNayinPointsH(1), allLeftPointsV(i))
            Else
                g.DrawString(naiyinStr, PubFont1, brush1, allNayinPointsH(1), allLeftPointsV(i))
            End If
        Next

        '第三列
        '
        allStr = function_SizhuPaipan.SingleZhuPaipanList(TGday, DZday, TGyear, TGmonth, TGday, TGtime, messageShiyun.Qiankun, Selected_Sex)
        ' The day column alone passes messageShiyun.Qiankun instead of blank000, and it draws row
        ' 0 bold in gray and rows 1 and 2 bold in IndianRed; its other rows match the other
        ' columns.
        For i As Integer = 0 To 10
            If i = 0 Then
                ' 高亮
                g.DrawString(allStr(i, 0), PubFont, Nayincal, allLeftPointsH(2), allLeftPointsV(i))
            ElseIf i = 1 Or i = 2 Then
                g.DrawString(allStr(i, 0), PubFont, RedCalcul, allLeftPointsH(2), allLeftPointsV(i))
                ' 不要高亮
            ElseIf i = 8 Then
                g.DrawString(allStr(i, 0), PubFont1, brush2, allLeftPointsH(2), allLeftPointsV(i))
            ElseIf i = 9 Then
                g.DrawString(allStr(i + 2, 0), PubFont1, brush1, allLeftPointsH(2), allLeftPointsV(i))
            ElseIf i = 10 Then
                g.DrawString(allStr(i + 3, 0), PubFont1, brush1, allLeftPointsH(2), allLeftPointsV(i))

            Else '不画圈圈
                g.DrawString(allStr(i, 0), PubFont1, brush1, allLeftPointsH(2), allLeftPointsV(i))

            End If
        Next

        For i As Integer = 0 To 8
            Dim nayinStr As String = allStr(i, 1)
            If i = 1 Or i = 2 Then
                g.DrawString(nayinStr, PubFont1, brushRed, allNayinPointsH(2), allLeftPointsV(i))
            Else
                g.DrawString(nayinStr, PubFont1, brush1, allNayinPointsH(2), allLeftPointsV(i))
            End If
        Next

        '第四列
        allStr = function_SizhuPaipan.SingleZhuPaipanList(TGtime, DZtime, TGyear, TGmonth, TGday, TGtime, messageShiyun.blank000, Selected_Sex)
        For i As Integer = 0 To 10
            If i = 1 Or i = 2 Then
                g.DrawString(allStr(i, 0), PubFont, brush1, allLeftPointsH(3), allLeftPointsV(i))
            ElseIf i = 8 Then
                g.DrawString(allStr(i, 0), PubFont1, brush2, allLeftPointsH(3), allLeftPointsV(i))
            ElseIf i = 9 Then
                g.DrawString(allStr(i + 2, 0), PubFont1, brush1, allLeftPointsH(3), allLeftPointsV(i))
            ElseIf i = 10 Then
                g.DrawString(allStr(i + 3, 0), PubFont1, brush1, allLeftPointsH(3), allLeftPointsV(i))

            Else '不画圈圈
                g.DrawString(allStr(i, 0), PubFont1, brush1, allLeftPointsH(3), allLeftPointsV(i))

            End If
        Next
        For i As Integer = 0 To 8
            Dim nayinStr As String = allStr(i, 1)
            If i = 1 Or i = 2 Then
                g.DrawString(nayinStr, PubFont1, brushRed, allNayinPointsH(3), allLeftPointsV(i))
            Else
                g.DrawString(nayinStr, PubFont1, brush1, allNayinPointsH(3), allLeftPointsV(i))
            End If

        Next
        '将myBitmap中的位图显示在pictureBox1中
        Try
            ' On the first draw the box has no image, so Dispose throws and the empty catch lets
            ' drawing go on; on later draws the previous bitmap is freed before the new one is
            ' assigned.
            PaintPanel.Image.Dispose()
            PaintPanel.Image = Nothing
        Catch ex As Exception
        End Try

        ' The bitmap now belongs to the picture box; it is freed on the next redraw or by
        ' ClearControl.
        PaintPanel.Image = myBitmap

        g.Dispose()
        g = Nothing
        pen1.Dispose()
        pen1 = Nothing
        pen2.Dispose()
        pen2 = Nothing
        PubFont1.Dispose()
        PubFont1 = Nothing
        PubFont2.Dispose()
        PubFont2 = Nothing
        PubFont.Dispose()
        PubFont = Nothing
        brush1.Dispose()
        brush1 = Nothing
        brushRed.Dispose()
        brushRed = Nothing
        brush2.Dispose()
        brush2 = Nothing
        Nayincal.Dispose()
        Nayincal = Nothing
        RedCalcul.Dispose()
        RedCalcul = Nothing
        nayin.Dispose()
        nayin = Nothing
    End Sub '盘画

    '最后，panel面板下删除所有图片
    Public Sub ClearControl()
        ' Frees every picture box image, removes and disposes all table children, and resets the
        ' table to one 500-pixel column and two rows, so the next AddControl(0) starts from an
        ' empty column 0.
        Dim controls As Control
        For Each controls In TableLayoutPanel_ZeriDetail.Controls
            ' Images are freed at two levels: picture boxes placed directly in the table, and any
            ' held inside the panels. The inner Dispose sits in a Try, because such a box may have
            ' no image.
            If TypeOf controls Is PictureBox AndAlso DirectCast(controls, PictureBox).Image IsNot Nothing Then
                DirectCast(controls, PictureBox).Image.Dispose()
                DirectCast(controls, PictureBox).Image = Nothing
            End If
            For Each SubControls As Control In controls.Controls
                If TypeOf SubControls Is PictureBox Then
                    Dim pictureBoxs As PictureBox = DirectCast(SubControls, PictureBox)
                    Try

                        pictureBoxs.Image.Dispose()
                        pictureBoxs.Image = Nothing
                    Catch ex As Exception

                    End Try
                End If
            Next
        Next

        '同时删除所有控件
        Dim clearedControls(TableLayoutPanel_ZeriDetail.Controls.Count - 1) As Control
        ' The children are copied to an array first because Clear empties the collection.
        ' Disposing each removed control also disposes the text boxes and label inside its panel.
        TableLayoutPanel_ZeriDetail.Controls.CopyTo(clearedControls, 0)
        TableLayoutPanel_ZeriDetail.Controls.Clear()
        For Each clearedControl As Control In clearedControls
            clearedControl.Dispose()
        Next
        ' Only column 0's style width and the table width are reset here; the row count goes back
        ' to the two rows AddControl fills.
        Me.TableLayoutPanel_ZeriDetail.ColumnCount = 1
        Me.TableLayoutPanel_ZeriDetail.RowCount = 2
        Me.TableLayoutPanel_ZeriDetail.ColumnStyles(0).Width = 500
        Me.TableLayoutPanel_ZeriDetail.Width = 500
    End Sub


#Region "1.点击数据库 调入择日数据子函数"
    '保存择日数据到数据库
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click, ToolStripMenuItem_Save.Click
        ' Replaces the contents of ZeriData with one row per column. Each row takes its texts from
        ' the column's controls by name, the person and place from the globals, and the
        ' introduction text, which is the same for every row.
        Dim conn As New OleDbConnection
        Try
            Dim DBPath As String = ("D:\2工作\自媒体\1 八字命理\3 客户资料\择日书\Template\ZeriTempData.mdb")
            conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & DBPath & ";Persist Security Info=False;"

            conn.Open()
            Dim trans As OleDbTransaction = conn.BeginTransaction()
            Dim comm As New OleDbCommand
            comm.Connection = conn
            comm.Transaction = trans
            ' The table keeps only the latest set, because all rows are removed before the
            ' inserts. The delete and the inserts share one transaction, so an exception partway
            ' leaves the previously saved rows in place.
            comm.CommandText = "Delete * from ZeriData" '删除表中所有元素
            comm.CommandType = CommandType.Text
            comm.ExecuteNonQuery()

            ' Rows are written in column order 0 to count - 1, with 序号 taken from each index
            ' label.
            For controlsIndex As Integer = 0 To Global_Zeri_controlSX - 1
                Dim sql As String
                Dim PanelDetail As Panel = DirectCast(TableLayoutPanel_ZeriDetail.Controls("Panel_Detail" & controlsIndex), Panel)


                Dim label As Label = DirectCast(PanelDetail.Controls("Label_Detail" & controlsIndex), Label)
                Dim BoxSelTimeDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_SelTime_Detail" & controlsIndex), TextBox)
                Dim BoxGejuDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Geju_Detail" & controlsIndex), TextBox)
                Dim TextboxWangshuaiDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Wangshuai_Detail" & controlsIndex), TextBox)
                Dim TextboxWuxingDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Wuxing_Detail" & controlsIndex), TextBox)
                Dim TextboxWorkDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Work_Detail" & controlsIndex), TextBox)
                Dim TextboxStrongDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Strong_Detail" & controlsIndex), TextBox)
                Dim TextboxWeakDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Weak_Detail" & controlsIndex), TextBox)

                Dim btn As Button = DirectCast(Frm_Zeri.Panel_Selected.Controls.Item("ButtonSelected" & controlsIndex), Button)
                ' The button text has the form "index | time | pillars" that Button_Input builds,
                ' so after splitting on '|' item 1 is stored as 公历生日 and item 2 as 四柱干支, both
                ' trimmed of the spaces around the bars.
                Dim btnText As String() = btn.Text.Split("|"c)
                Dim trueSuntime As String = Trim(btnText(1))
                Dim SelGZ As String = Trim(btnText(2))


                sql = "INSERT INTO ZeriData(序号,姓名,性别,省,市,县,时间信息,四柱干支,公历生日,格局,强弱旺衰,五行,综合评价,优点,不足,特别说明)VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                ' A new command for each row starts with no parameters. It must be given the open
                ' transaction again, because OLE DB rejects a command without it while the
                ' connection has one pending.
                comm.Dispose()
                comm = New OleDbCommand(sql, conn)
                comm.Transaction = trans
                ' OLE DB binds ? placeholders by position, so these calls must stay in the order
                ' of the column list; the @ names are only labels. Prefixing "" turns a Nothing
                ' global into an empty string.
                comm.Parameters.AddWithValue("@序号", label.Text)
                comm.Parameters.AddWithValue("@姓名", "" & Global_BirPaipan_Name)
                comm.Parameters.AddWithValue("@性别", "" & Global_BirPaipan_Sex)
                comm.Parameters.AddWithValue("@省", "" & Global_Province_BirPaipan)
                comm.Parameters.AddWithValue("@市", "" & Global_City_BirPaipan)
                comm.Parameters.AddWithValue("@县", "" & Global_Country_BirPaipan)
                comm.Parameters.AddWithValue("@时间信息", BoxSelTimeDetail.Text)
                comm.Parameters.AddWithValue("@四柱干支", SelGZ)
                comm.Parameters.AddWithValue("@公历生日", trueSuntime)
                comm.Parameters.AddWithValue("@格局", BoxGejuDetail.Text)
                comm.Parameters.AddWithValue("@强弱旺衰", TextboxWangshuaiDetail.Text)
                comm.Parameters.AddWithValue("@五行", TextboxWuxingDetail.Text)
                comm.Parameters.AddWithValue("@综合评价", TextboxWorkDetail.Text)
                comm.Parameters.AddWithValue("@优点", TextboxStrongDetail.Text)
                comm.Parameters.AddWithValue("@不足", TextboxWeakDetail.Text)
                comm.Parameters.AddWithValue("@特别说明", RichTextBox_Introduce.Text)
                comm.ExecuteNonQuery()

            Next
            ' Nothing is committed until every insert has run, after which the status line shows
            ' the save time.
            trans.Commit()
            Main_Window.Label_Status.Text = "保存择日数据成功！ " & Now
            conn.Close()
            conn.ConnectionString = Nothing
            comm.CommandText = Nothing
            comm.Dispose()
            comm = Nothing
            conn = Nothing
            Main_Window.Focus()

        Catch ex As Exception
            conn.Close()
            MessageBox.Show("写入数据失败，请检查数据库是否有损坏！")
        End Try
        ' Called whether the save succeeded or failed.
        Call App_GCcollect()
    End Sub
#End Region

#Region "写入Word命盘书"
    '点击数据库，载入数据
    Private Sub Button_Input_Click(sender As Object, e As EventArgs) Handles Button_Input.Click
        ' Cancel is the default button. On OK, the buttons in Frm_Zeri and all columns here are
        ' cleared and Global_Zeri_controlSX is reset to 0 before any reading starts.
        Dim result As DialogResult = MessageBox.Show("调入数据会删除所有目前的择日数据，需要调入吗？", "调入确认", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If result = DialogResult.OK Then
            Frm_Zeri.Panel_Selected.Controls.Clear()
            Frm_ZeriDetail.ClearControl()
            Application.DoEvents()


            Global_Zeri_controlSX = 0
            ' Kept so the catch can restore the flag if an exception escapes while the loop has it
            ' switched off.
            Dim savedZeriYesNo As Boolean = Setting_ZeriYesNo

            Try
                Dim DBPath As String = ("D:\2工作\自媒体\1 八字命理\3 客户资料\择日书\Template\ZeriTempData.mdb")
                Dim conn As New OleDbConnection
                Dim comm As New OleDbCommand
                Dim DA As New OleDbDataAdapter
                Dim DS As New DataSet
                '连接数据库
                conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & DBPath & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

                conn.Open()

                comm.Connection = conn
                comm.CommandText = "Select * From ZeriData"
                DA = New OleDbDataAdapter(comm)
                DA.Fill(DS, "ZeriData")
                ' Ordinals run one ahead of the INSERT column list, with 序号 at 1. Name, sex and
                ' place come from the first row only. An empty table throws here, and the catch
                ' reports it and leaves the screen cleared.
                Dim name As String = DS.Tables("ZeriData").Rows(0).Item(2).ToString
                Dim sexTable As String = DS.Tables("ZeriData").Rows(0).Item(3).ToString
                Dim province As String = DS.Tables("ZeriData").Rows(0).Item(4).ToString
                Dim city As String = DS.Tables("ZeriData").Rows(0).Item(5).ToString
                Dim county As String = DS.Tables("ZeriData").Rows(0).Item(6).ToString
                ' Rows are read in table order and reading stops at the first row whose 序号 is
                ' empty.
                For dbIndex As Integer = 0 To DS.Tables("ZeriData").Rows.Count - 1
                    If DS.Tables("ZeriData").Rows(dbIndex)(1).ToString = "" Then
                        Exit For '读取数据库到第一个空行为止
                    End If

                    ' The saved index becomes the label and button number, but the column itself
                    ' is numbered by load order, so panels are renumbered 0, 1, … while their
                    ' labels keep the saved numbers.
                    Dim controlsIndex As Integer = CType(DS.Tables("ZeriData").Rows(dbIndex)(1).ToString, Integer)

                    Dim TimeInfo As String = DS.Tables("ZeriData").Rows(dbIndex)(7).ToString
                    Dim SizhuGZ As String = DS.Tables("ZeriData").Rows(dbIndex)(8).ToString
                    Dim trueSuntime As String = DS.Tables("ZeriData").Rows(dbIndex)(9).ToString
                    Dim Gejustring As String = DS.Tables("ZeriData").Rows(dbIndex)(10).ToString
                    Dim Wangshuai As String = DS.Tables("ZeriData").Rows(dbIndex)(11).ToString
                    Dim Wuxing As String = DS.Tables("ZeriData").Rows(dbIndex)(12).ToString
                    Dim workstring As String = DS.Tables("ZeriData").Rows(dbIndex)(13).ToString
                    Dim Strongstring As String = DS.Tables("ZeriData").Rows(dbIndex)(14).ToString
                    Dim Wealnesstring As String = DS.Tables("ZeriData").Rows(dbIndex)(15).ToString
                    Dim introduce As String = DS.Tables("ZeriData").Rows(dbIndex)(16).ToString


                    ' Same "index | time | pillars" format that Button_Save splits.
                    Dim nextstring As String = controlsIndex & " | " & trueSuntime & " | " & SizhuGZ
                    Dim TempZeriYesNo As Boolean = Setting_ZeriYesNo
                    Setting_ZeriYesNo = False
                    '根据公历生日、真太阳时间信息，直接生成时制盘
                    Dim strAddressInFullCity(3) As String
                    strAddressInFullCity(0) = province
                    strAddressInFullCity(1) = city
                    strAddressInFullCity(2) = county
                    strAddressInFullCity(3) = ""

                    ' The stored 公历生日 text is converted with CDate, and the recompute sets the
                    ' globals that AddControl reads. The order matters: recompute, add the button
                    ' on Frm_Zeri, count it, then build the column.
                    PersonInfo_Frm.Refresh_BirthdayWin_Auto(name, sexTable,
                                     CDate(trueSuntime), 0, 0, 0, 0, 0,
                                         strAddressInFullCity, True, False, True, False)
                    PersonInfo_Frm.Paipan_ConfirmKeyDwon()
                    Setting_ZeriYesNo = TempZeriYesNo
                    Frm_Zeri.AddControl(nextstring)
                    Global_Zeri_controlSX += 1

                    ' The count is raised first, so the new column's index is count - 1, which
                    ' equals dbIndex because rows are loaded from 0 without gaps.
                    Call TableDimensionChange(Global_Zeri_controlSX - 1)   '控件排版
                    Dim PanelDetail As Panel = DirectCast(TableLayoutPanel_ZeriDetail.Controls("Panel_Detail" & dbIndex), Panel)
                    ' 对应总共有几个label
                    Dim label As Label = DirectCast(PanelDetail.Controls("Label_Detail" & dbIndex), Label)
                    Dim BoxSelTimeDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_SelTime_Detail" & dbIndex), TextBox)
                    Dim BoxGejuDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Geju_Detail" & dbIndex), TextBox)
                    Dim TextboxWangshuaiDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Wangshuai_Detail" & dbIndex), TextBox)
                    Dim TextboxWuxingDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Wuxing_Detail" & dbIndex), TextBox)
                    Dim TextboxWorkDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Work_Detail" & dbIndex), TextBox)
                    Dim TextboxStrongDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Strong_Detail" & dbIndex), TextBox)
                    Dim TextboxWeakDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Weak_Detail" & dbIndex), TextBox)

                    ' The saved texts replace what AddControl wrote, including the computed time
                    ' box, while that box's Tag keeps the values from the recompute.
                    label.Text = controlsIndex.ToString
                    BoxSelTimeDetail.Text = TimeInfo
                    BoxGejuDetail.Text = Gejustring
                    TextboxWangshuaiDetail.Text = Wangshuai
                    TextboxWuxingDetail.Text = Wuxing
                    TextboxWorkDetail.Text = workstring
                    TextboxStrongDetail.Text = Strongstring
                    TextboxWeakDetail.Text = Wealnesstring
                    RichTextBox_Introduce.Text = introduce
                    ' The info line shows the person and place taken from the first row.
                    Label_Info.Text = name & " " & sexTable & " " & province & " " & city & " " & county
                    Application.DoEvents()
                Next

                conn.Close()
                conn.ConnectionString = Nothing
                comm.CommandText = Nothing
                DA.Dispose()
                DA = Nothing
                comm.Dispose()
                comm = Nothing
                conn = Nothing
                DS.Dispose()
                DS = Nothing
            Catch ex As Exception
                Setting_ZeriYesNo = savedZeriYesNo
                MessageBox.Show("调入数据失败：" & ex.Message)
            End Try
        End If
    End Sub
    '写入word文件
    Private Sub WriteTo_Zeririshu()

        ' Collects each column's texts into eleven-item arrays (indices 0 to 10) and hides both
        ' windows. If CopyFile made a new document, it fills the document through Word. For each
        ' candidate it recomputes the main chart, captures two screen regions of Plate_Simple_Frm
        ' with CopyFromScreen and pastes them over image placeholders.
        Dim controlsIndex(10) As Integer
        Dim i As Integer

        Dim Gejustring As String() = New String(10) {}
        Dim Wangshuai As String() = New String(10) {}
        Dim Wuxing As String() = New String(10) {}
        Dim workstring As String() = New String(10) {}
        Dim Strongstring As String() = New String(10) {}
        Dim Wealnesstring As String() = New String(10) {}
        Dim nothisyear As Date() = New Date(10) {}

        With Me.TableLayoutPanel_ZeriDetail
            For i = 0 To Global_Zeri_controlSX - 1
                Dim PanelDetail As Panel = DirectCast(.Controls("Panel_Detail" & i), Panel)
                ' The Gregorian birth date that AddControl stored in the panel Tag is used for the
                ' recompute in the loop below.
                nothisyear(i) = PanelDetail.Tag

                '对应总共有几个label
                Dim label As Label = DirectCast(PanelDetail.Controls("Label_Detail" & i), Label)
                ' The label text is converted implicitly to Integer.
                controlsIndex(i) = label.Text

                Dim BoxGejuDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Geju_Detail" & i), TextBox)
                Gejustring(i) = BoxGejuDetail.Text

                Dim TextboxWangshuaiDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Wangshuai_Detail" & i), TextBox)
                Wangshuai(i) = TextboxWangshuaiDetail.Text

                Dim TextboxWuxingDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Wuxing_Detail" & i), TextBox)
                Wuxing(i) = TextboxWuxingDetail.Text

                Dim TextboxWorkDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Work_Detail" & i), TextBox)
                workstring(i) = TextboxWorkDetail.Text

                Dim TextboxStrongDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Strong_Detail" & i), TextBox)
                Strongstring(i) = TextboxStrongDetail.Text

                Dim TextboxWeakDetail As TextBox = DirectCast(PanelDetail.Controls("TextBox_Weak_Detail" & i), TextBox)
                Wealnesstring(i) = TextboxWeakDetail.Text


            Next
        End With

        ' Both forms are hidden so they do not cover the screen regions captured below.
        Me.Hide()
        Frm_Zeri.Hide()
        '复制文件
        If CopyFile() = True Then
            ' Word stays invisible while the placeholders are filled and is shown only at the end.
            Dim app As Word.Application = New Word.Application()
            Try
            app.Visible = False


            Dim doc As Word.Document = app.Documents.Open(ZerishuFile)
            '命书编号
            Dim WechatName As String = TextBox_Wechat.Text
            Dim sxStr As String = ComboBox_SX.Text
            Dim Y As Integer = Now.Year
            Dim M As String = Now.Month.ToString
            ' Month and day are padded to two digits (3 becomes "03"), the same way CopyFile
            ' builds the file name, so the document number matches the file name.
            If CInt(M) < 10 Then
                M = ("0" + M).ToString
            Else
                M = M
            End If
            Dim D As String = Now.Day.ToString
            If CInt(D) < 10 Then
                D = "0" + D
            Else
                D = D
            End If
            ' Runs the template's 择日书格式化 macro with the candidate count before any placeholder is
            ' replaced.
            app.Run("择日书格式化", Global_Zeri_controlSX)
            ' Each placeholder in full-width braces is found in the whole document range and
            ' replaced with the given text.
            doc.Range().Find.Execute(FindText:="｛命书编号｝", Replace:=True, ReplaceWith:=WechatName & "-择吉-BRIMETO-" & Y & M & D & "-" & sxStr)

            '择日范围：
            doc.Range().Find.Execute(FindText:="｛择日范围总评｝", Replace:=True, ReplaceWith:=RichTextBox_Introduce.Text.ToString)

            '每个时辰
            For tableIndex As Integer = 1 To Global_Zeri_controlSX
                '要插入的时间
                Dim txt As TextBox = DirectCast(TableLayoutPanel_ZeriDetail.Controls("Panel_Detail" & tableIndex - 1).Controls("TextBox_SelTime_Detail" & tableIndex - 1), TextBox)
                ' Placeholders are numbered from 1 and controls from 0, hence tableIndex - 1;
                ' items 0 to 4 come from the Tag array that AddControl set on the time box.
                Dim txtAllinfo() As String = New String(5) {}
                txtAllinfo = txt.Tag

                '所择吉时
                doc.Range().Find.Execute(FindText:="｛所择吉时" & tableIndex & "｝", Replace:=True, ReplaceWith:=txtAllinfo(0).ToString)
                '四柱八字
                doc.Range().Find.Execute(FindText:="｛四柱八字" & tableIndex & "｝", Replace:=True, ReplaceWith:=txtAllinfo(1).ToString)
                '真太阳时
                doc.Range().Find.Execute(FindText:="｛真太阳时" & tableIndex & "｝", Replace:=True, ReplaceWith:=txtAllinfo(2).ToString)
                '北京时间
                doc.Range().Find.Execute(FindText:="｛北京时间" & tableIndex & "｝", Replace:=True, ReplaceWith:=txtAllinfo(3).ToString)
                '建议时间
                doc.Range().Find.Execute(FindText:="｛建议时间" & tableIndex & "｝", Replace:=True, ReplaceWith:=txtAllinfo(4).ToString)

                ' The same 吉时 text also fills the detail section's placeholder.
                doc.Range().Find.Execute(FindText:="｛详情之吉时" & tableIndex & "｝", Replace:=True, ReplaceWith:=txtAllinfo(0).ToString)

                doc.Range().Find.Execute(FindText:="｛格局" & tableIndex & "｝", Replace:=True, ReplaceWith:=Gejustring(tableIndex - 1).ToString)


                doc.Range().Find.Execute(FindText:="｛强弱旺衰" & tableIndex & "｝", Replace:=True, ReplaceWith:=Wangshuai(tableIndex - 1).ToString)
                doc.Range().Find.Execute(FindText:="｛五行综合评价" & tableIndex & "｝", Replace:=True, ReplaceWith:=Wuxing(tableIndex - 1).ToString)
                doc.Range().Find.Execute(FindText:="｛学历事业婚姻" & tableIndex & "｝", Replace:=True, ReplaceWith:=workstring(tableIndex - 1).ToString)
                doc.Range().Find.Execute(FindText:="｛优点" & tableIndex & "｝", Replace:=True, ReplaceWith:=Strongstring(tableIndex - 1).ToString)
                doc.Range().Find.Execute(FindText:="｛不足" & tableIndex & "｝", Replace:=True, ReplaceWith:=Wealnesstring(tableIndex - 1).ToString)
                '根据公历生日、真太阳时间信息，直接生成时制盘
                Dim strAddressInFullCity(3) As String
                strAddressInFullCity(0) = Global_Province_BirPaipan
                strAddressInFullCity(1) = Global_City_BirPaipan
                strAddressInFullCity(2) = Global_Country_BirPaipan
                strAddressInFullCity(3) = ""

                ' Main tab 1 is selected so that the recomputed plate is on screen for the
                ' capture.
                Main_Window.TabControl.SelectedIndex = 1
                Application.DoEvents()
                Main_Window.PerformLayout()
                '屏蔽setting_zeriyesno
                Dim Tempzeri = Setting_ZeriYesNo
                Setting_ZeriYesNo = False
                PersonInfo_Frm.Refresh_BirthdayWin_Auto(Global_BirPaipan_Name, Global_BirPaipan_Sex,
                                        nothisyear(tableIndex - 1), 0, 0, 0, 0, 0,
                                                        strAddressInFullCity, True, False, True, False)
                PersonInfo_Frm.Paipan_ConfirmKeyDwon()

                Setting_ZeriYesNo = Tempzeri
                ' Scrolling to the top, forcing layout, pumping messages and pausing 100 ms gives
                ' the recomputed plate time to paint before the screen is copied.
                Plate_Simple_Frm.VerticalScroll.Value = 0 '滚动条滚到最上面。
                Plate_Simple_Frm.PerformLayout()
                Application.DoEvents()
                Sleep(100)

                ' Capture sizes and offsets are scaled by DpiScale; the first region is 445 × 270
                ' units starting 20 units right and 40 units below the main picture box.
                Dim bmpWidth As Integer = 445 * DpiScale
                Dim bmpHeight As Integer = 270 * DpiScale
                Dim myBitmap = New Bitmap(bmpWidth, bmpHeight)
                Dim g As Graphics = Graphics.FromImage(myBitmap)

                Dim mysity As Point = Plate_Simple_Frm.PictureBox_Main.PointToScreen(New Point(Plate_Simple_Frm.PictureBox_Main.Location.X,
                                                            Plate_Simple_Frm.PictureBox_Main.Location.Y))
                g.CopyFromScreen(mysity.X + 20 * DpiScale, mysity.Y + 40 * DpiScale, 0, 0, New Size(bmpWidth, bmpHeight))
                Clipboard.Clear()
                ' The captured bitmap goes onto the clipboard, and the Paste below replaces the
                ' selected placeholder with it.
                Clipboard.SetDataObject(myBitmap)

                ' The image placeholder is found through the Selection rather than doc.Range()
                ' because Paste inserts at the selection, so the placeholder must end up selected.
                app.Selection.WholeStory() '选中全部文本
                app.Selection.Find.ClearFormatting()
                With app.Selection.Find
                    .Text = "｛主盘图片" & tableIndex & "｝"
                    .Forward = True
                    .MatchCase = False
                    .Format = False
                    .MatchWholeWord = False
                    .MatchByte = False
                    .MatchAllWordForms = False
                    .MatchFuzzy = False
                    .MatchSoundsLike = False
                    .MatchWildcards = False

                End With
                app.Selection.Find.Execute()
                app.Selection.Paste()

                '修改图片大小
                doc.InlineShapes(((tableIndex - 1) * 2) + 1).Width = CInt(bmpWidth * 0.5)
                doc.InlineShapes(((tableIndex - 1) * 2) + 1).Height = CInt(bmpHeight * 0.5)
                myBitmap.Dispose()
                g.Dispose()
                g = Nothing
                ' The star list is hidden and the view scrolled to the bottom, so the second
                ' region, 861 × 280 units at offset (119, 322), shows only the main plate.
                SubMain.Form_StarsList.Hide() '为了PICTUREBOX能够全部遮盖主面板
                Plate_Simple_Frm.VerticalScroll.Value = Plate_Simple_Frm.VerticalScroll.Maximum
                Plate_Simple_Frm.PerformLayout()
                Application.DoEvents()
                Sleep(100)
                bmpWidth = 861 * DpiScale
                bmpHeight = 280 * DpiScale
                Dim myBitmap1 = New Bitmap(bmpWidth, bmpHeight)
                g = Graphics.FromImage(myBitmap1)

                mysity = Plate_Simple_Frm.PictureBox_Main.PointToScreen(New Point(Plate_Simple_Frm.PictureBox_Main.Location.X,
                                                           Plate_Simple_Frm.PictureBox_Main.Location.Y))
                g.CopyFromScreen(mysity.X + 119 * DpiScale, mysity.Y + 322 * DpiScale, 0, 0, New Size(bmpWidth, bmpHeight))
                Clipboard.Clear()
                Clipboard.SetDataObject(myBitmap1)

                app.Selection.WholeStory() '选中全部文本
                app.Selection.Find.ClearFormatting()
                With app.Selection.Find
                    .Text = "｛大运盘图片" & tableIndex & "｝"
                    .Forward = True
                    .MatchCase = False
                    .Format = False
                    .MatchWholeWord = False
                    .MatchByte = False
                    .MatchAllWordForms = False
                    .MatchFuzzy = False
                    .MatchSoundsLike = False
                    .MatchWildcards = False
                End With
                app.Selection.Find.Execute()
                app.Selection.Paste()

                myBitmap1.Dispose()
                g.Dispose()
                g = Nothing

                Application.DoEvents()
            Next

            ' Today's date is written without zero padding.
            doc.Range().Find.Execute(FindText:="｛择日之年月日时｝", Replace:=True, ReplaceWith:=Now.Year & "年" &
                                       Now.Month & "月" & Now.Day & "日吉时")

            app.Selection.WholeStory()
            ' HomeKey moves the cursor back to the start of the document.
            app.Selection.HomeKey()


            Plate_Simple_Frm.VerticalScroll.Value = Plate_Simple_Frm.HorizontalScroll.Minimum '滚动条滚到最上面。
            Main_Window.TabControl.SelectedIndex = 0
            Application.DoEvents()
            Main_Window.PerformLayout()

            '第一步：先处理word软件窗体部分，使其不遮住主窗体，并且左右铺满屏幕
            Main_Window.WindowState = FormWindowState.Normal
            Main_Window.Width = 1450
            Main_Window.Height = Screen.PrimaryScreen.WorkingArea.Height
            Main_Window.Left = -445

            app.Visible = True
            app.WindowState = Word.WdWindowState.wdWindowStateNormal
            app.Width = (ScreenWidth - Main_Window.Width) * 1.27
            app.Height = Screen.PrimaryScreen.WorkingArea.Height
            Application.DoEvents()
            app.Left = 600
            Application.DoEvents()

            ' The document is saved and Word is left open and visible; the reference is dropped
            ' without Quit, so the user carries on in Word.
            doc.Save()

            MsgBox("保存成功")

            app = Nothing
            doc = Nothing
            Clipboard.Clear()
            Catch ex As Exception
                ' On failure Word quits without saving and both forms reappear; the copied file
                ' stays on disk.
                MessageBox.Show("择日书写入失败：" & ex.Message)
                app.Quit(Word.WdSaveOptions.wdDoNotSaveChanges)
                app = Nothing
                Me.Show()
                Frm_Zeri.Show()
            End Try
        Else
            Me.Show()
            Frm_Zeri.Show()
        End If
    End Sub
    ''' <summary>
    ''' Builds the target name from the TextBox_Wechat text, today's zero-padded date and the
    ''' ComboBox_SX text. It copies the template there only when no file of that name exists, and
    ''' returns False with ZerishuFile cleared when the name is taken or the copy fails.
    ''' </summary>
    Private Function CopyFile() As Boolean

        CopyFile = True
        Dim Y As String = Now.Year.ToString
        Dim M As String = Now.Month.ToString
        If CInt(M) < 10 Then
            M = "0" + M
        Else
            M = M
        End If
        Dim D As String = Now.Day.ToString
        If CInt(D) < 10 Then
            D = "0" + D
        Else
            D = D
        End If
        Dim WechatName As String = TextBox_Wechat.Text
        Dim sxStr As String = ComboBox_SX.Text
        Dim filePath As String = "D:\2工作\自媒体\1 八字命理\3 客户资料\择日书\Template\zeri-Template-VB.doc"
        ZerishuFile = "D:\2工作\自媒体\1 八字命理\3 客户资料\择日书\" & WechatName & "-择吉-BRIMETO-" & Y & M & D & "-" & sxStr & ".doc" '复制后的自定义文档


        '判断是否已经添加过同名文档,则不复制
        If System.IO.File.Exists(ZerishuFile.Replace("\", System.IO.Path.DirectorySeparatorChar)) = False Then
            ' The existence check maps backslashes to the platform separator, but Copy uses the
            ' path as built. Its overwrite flag has no effect because the copy runs only when the
            ' file is absent.
            Try
                System.IO.File.Copy(filePath, ZerishuFile, True)
            Catch Ex As Exception
                MessageBox.Show("择日书创建失败，请检查文件是否正确")
                CopyFile = False
                ZerishuFile = ""
                Exit Function
            End Try
        Else
            MessageBox.Show("存在相同命书文件，请修改文件名")
            CopyFile = False
            ZerishuFile = ""
        End If

    End Function
    ''' <summary>
    ''' Crops CaptureBitmap to the given rectangle with Clone and puts the crop on the clipboard;
    ''' since the parameter is ByVal, the caller's variable still refers to the uncropped bitmap.
    ''' </summary>
    Private Sub CapturePictures(ByVal CaptureBitmap As Bitmap, ByVal LeftPoint As Integer, ByVal topPoint As Integer, ByVal bmpWidth As Integer, ByVal bmpHeight As Integer)
        '保存图片
        CaptureBitmap = CaptureBitmap.Clone(New Rectangle(LeftPoint, topPoint,
                                                               bmpWidth, bmpHeight),
                                                     Imaging.PixelFormat.Undefined)
        Clipboard.Clear()
        Clipboard.SetDataObject(CaptureBitmap)
    End Sub
    Private Sub Button_WriteWord_Click(sender As Object, e As EventArgs) Handles Button_WriteWord.Click
        ' The whole export runs synchronously on the UI thread from this click.
        Call WriteTo_Zeririshu()
    End Sub

    ' kernel32 的 Sleep 在 Mono 上无法加载，改用 Thread.Sleep（同名同参数）。
    Public Shared Sub Sleep(ByVal milliseconds As Long)
        ' CInt throws OverflowException for values beyond the Int32 range, and the UI thread is
        ' blocked for the whole pause.
        Threading.Thread.Sleep(CInt(milliseconds))
    End Sub
#End Region


End Class
End Namespace
