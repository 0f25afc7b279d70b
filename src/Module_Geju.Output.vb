' Checks a chart's day stem and branches against two named patterns, appends each failed condition
' to the shared string NotGJreson, and then calls GjPanduanshuchu to turn the name and reasons
' into a verdict. GjPanduanshuchu increments controlSX and calls AddControl, which stacks a
' bordered panel with a label into the passing list or the doubtful list, using the counters
' RugeSX and YisirugeSX. Each label's name ends in controlSX, so the hover and click handlers can
' find the matching panel and the pattern name stored in AllGejuName. Clicking a label fills the
' detail form from the Geju_Panduan table. Shishen fills per-pillar ten-god arrays, and
' Number_TGShishen counts matches in them.
Namespace telneria
Partial Module Module_Geju


    ''' <summary>
    ''' Tests only when the day stem is one of five stems and All_DZ contains all three branches
    ''' listed for that stem. InStr is a substring test, so order and repeats don't matter. Having
    ''' any of the opposing three branches adds a reason but does not stop the report. For example,
    ''' day stem 甲 with 巳, 酉, 丑 and also 亥 still reaches the output as not entering. Stems 庚 and 壬
    ''' use the same branch sets.
    ''' </summary>
    Private Sub LuyuansanhuiGe()
        If GejuPaipan_DayTG = "甲" And InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0 Then
            If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "卯") > 0 Or InStr(All_DZ, "未") > 0 Then
                NotGJreson = NotGJreson & "地支不能有亥、卯或未 "
            End If
        ElseIf GejuPaipan_DayTG = "丙" And InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0 Then
            If InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "戌") > 0 Then
                NotGJreson = NotGJreson & "地支不能有寅、午或戌 "
            End If
        ElseIf GejuPaipan_DayTG = "戊" And InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0 Then
            If InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "酉") > 0 Or InStr(All_DZ, "丑") > 0 Then
                NotGJreson = NotGJreson & "地支不能有巳、酉或丑 "
            End If
        ElseIf GejuPaipan_DayTG = "庚" And InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 Then
            If InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "子") > 0 Or InStr(All_DZ, "辰") > 0 Then
                NotGJreson = NotGJreson & "地支不能有申、子或辰 "
            End If
        ElseIf GejuPaipan_DayTG = "壬" And InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 Then
            If InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "子") > 0 Or InStr(All_DZ, "辰") > 0 Then
                NotGJreson = NotGJreson & "地支不能有申、子或辰 "
            End If
        Else
            ' Reached only when no stem branch matched, so nothing has been appended and no panel
            ' is produced.
            GoTo exitGJ
        End If
        ' Must be set before GjPanduanshuchu, which reads it for the panel text and the AddControl
        ' name slot.
        tempGJname = "禄元三会格"
        Dim reason As String = ""
        ' Each exposed stem god found by substring in All_TGss adds its own reason, so both can
        ' appear together.
        If InStr(All_TGss, "七杀") > 0 Then
            NotGJreson = NotGJreson & "天干不能透七杀 "
        End If
        If InStr(All_TGss, "伤官") > 0 Then
            NotGJreson = NotGJreson & "天干不能透伤官 "
        End If
        reason = PDtouganshishen()
        NotGJreson = NotGJreson & reason

        ' Runs whether or not reasons were collected; the verdict depends only on NotGJreson being
        ' empty.
        Call GjPanduanshuchu()
exitGJ:
    End Sub
    ''' <summary>
    ''' Applies only to the four listed day pillars, and both cross checks must give 临官: the day
    ''' stem at the hour branch, and the hour stem at the day branch. If either fails, nothing is
    ''' output and the shared strings are left untouched.
    ''' </summary>
    Private Sub LuyuanhuhuanGe()
        If GejuPaipan_DayTG + GejuPaipan_DayDZ = "戊申" Or _
            GejuPaipan_DayTG + GejuPaipan_DayDZ = "丁酉" Or _
            GejuPaipan_DayTG + GejuPaipan_DayDZ = "丙子" Or _
            GejuPaipan_DayTG + GejuPaipan_DayDZ = "庚子" Then
            If ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ) = "临官" And _
                ZhangSheng(GejuPaipan_TimeTG, GejuPaipan_DayDZ) = "临官" Then
                tempGJname = "禄元互换格"
                Dim reason As String = ""
                ' Runs once for the day branch and once for the hour branch, each with its own
                ' label, and appends each result.
                reason = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_DayDZ, "日支")
                NotGJreson = NotGJreson & reason
                reason = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_TimeDZ, "时支")
                NotGJreson = NotGJreson & reason
                reason = PDtouganshishen()
                NotGJreson = NotGJreson & reason
                Call GjPanduanshuchu()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds a two-line text: the pattern name, then the verdict. The verdict is 入格 only when
    ''' NotGJreson is empty. The pattern routines only append with &amp;, so clearing tempGJname and
    ''' NotGJreson afterwards is what keeps one pattern's reasons out of the next. DoEvents lets the
    ''' form repaint between patterns.
    ''' </summary>
    Private Sub GjPanduanshuchu()
        Dim Str As String = "疑似入：" & tempGJname
        If NotGJreson <> "" Then
            notGJ = "西风独醉判断：不入格，原因是：" & NotGJreson
        Else
            notGJ = "西风独醉判断：入格"
        End If

        Str = Str & vbCrLf & notGJ

        ' Must come before AddControl, which uses controlSX for the AllGejuName slot and the panel
        ' and label names.
        controlSX = controlSX + 1
        Call AddControl(tempGJname, Str)
        tempGJname = ""
        NotGJreson = ""
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Stores tempGJname, which here equals GejuName, at AllGejuName(controlSX). It then places the
    ''' panel by comparing notGJ to the exact pass string. Each panel takes 70 pixels plus a 5-pixel
    ''' gap, so y is the list's count times 75; for example, a panel placed when RugeSX is 2 sits at
    ''' y = 150.
    ''' </summary>
    Private Sub AddControl(ByVal GejuName As String, ByVal GejuDscribe As String)
        Dim myPanel As Panel
        Dim myLabel As Label


        AllGejuName(controlSX) = tempGJname
        myPanel = New Panel
        With myPanel
            .Name = "GejuPanel" & controlSX
            .BackColor = Color.White

            ' Both lists size their panels from Panel_Ruge's width.
            .Width = SubMain.Form_Geju.Panel_Ruge.Width - 40
            .Height = 70
            .BorderStyle = BorderStyle.FixedSingle
            If notGJ = "西风独醉判断：入格" Then
                ' Hides the passing list's notice as soon as any passing entry is added.
                SubMain.Form_Geju.Label_Notify_RG.Visible = False
                .Location = New System.Drawing.Point(10, (RugeSX - 0) * (.Height + 5))
            Else
                .Location = New System.Drawing.Point(10, (YisirugeSX - 0) * (.Height + 5))
            End If
        End With
        If notGJ = "西风独醉判断：入格" Then
            SubMain.Form_Geju.Panel_Ruge.Controls.Add(myPanel)
            ' Incremented after the Location is computed, so the next panel in the same list
            ' stacks below this one.
            RugeSX = RugeSX + 1
        Else
            SubMain.Form_Geju.Panel_yisiRuge.Controls.Add(myPanel)
            YisirugeSX = YisirugeSX + 1
        End If

        myLabel = New Label
        With myLabel
            ' The numeric suffix is the only link the hover and click handlers use to find the
            ' panel and the AllGejuName entry.
            .Name = "Label" & controlSX
            .BackColor = Color.Transparent

            .ForeColor = Color.DarkSlateGray
            ' Keeps the default family, style and unit and changes only the size to 10.
            .Font = New Font(.Font.FontFamily, 10, .Font.Style, .Font.Unit)

            .BorderStyle = BorderStyle.None
            .Text = GejuDscribe
            .TextAlign = ContentAlignment.MiddleLeft
            .AutoSize = False
            .Width = myPanel.Width - 20
            .Height = myPanel.Height

            .Location = New System.Drawing.Point(10, 0)

        End With
        myPanel.Controls.Add(myLabel)
        ' Handlers are attached to the label, which covers the panel's full height.
        AddHandler myLabel.Click, AddressOf lab_Click
        AddHandler myLabel.MouseMove, AddressOf Lab_MouseMove
        AddHandler myLabel.MouseLeave, AddressOf Lab_MouseLeave

    End Sub
    ''' <summary>
    ''' Strips "Label" from the sender's name to get the number, then colours the panel named
    ''' GejuPanel plus that number. Both lists are scanned because the panel may be in either. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub Lab_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim LabelNum As String
            LabelNum = Replace(CType(sender, Label).Name, "Label", "")
            For Each lab As Control In SubMain.Form_Geju.Panel_Ruge.Controls
                If lab.Name = "GejuPanel" & LabelNum Then
                    CType(lab, Panel).BackColor = Color.LightGray
                End If
            Next
            For Each lab As Control In SubMain.Form_Geju.Panel_yisiRuge.Controls
                If lab.Name = "GejuPanel" & LabelNum Then
                    CType(lab, Panel).BackColor = Color.LightGray
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors Lab_MouseMove and restores the white background.
    ''' </summary>
    Private Sub Lab_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim LabelNum As String
            LabelNum = Replace(CType(sender, Label).Name, "Label", "")
            For Each lab As Control In SubMain.Form_Geju.Panel_Ruge.Controls
                If lab.Name = "GejuPanel" & LabelNum Then
                    CType(lab, Panel).BackColor = Color.White
                End If
            Next
            For Each lab As Control In SubMain.Form_Geju.Panel_yisiRuge.Controls
                If lab.Name = "GejuPanel" & LabelNum Then
                    CType(lab, Panel).BackColor = Color.White
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub lab_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ShowGejuDetail(CType(sender, Label).Name)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Substring(5) drops the five-character "Label" prefix, so "Label7" reads AllGejuName(7). Rows
    ''' are scanned in order and the scan stops at the first name match. If nothing matches, every
    ''' field stays empty and the form shows only headings.
    ''' </summary>
    Private Sub ShowGejuDetail(ByVal Labelname As String)
        Dim Gejunum As Integer = CInt(Labelname.Substring(5, Labelname.Length - 5))
        Dim selectGejuName As String = AllGejuName(Gejunum)
        Dim selectGejuCategory, selectGejuGrade, selectGejuFuGui, selectGejuXifeng, selectGejuSanming, selectGejuYuanhai As String
        Dim selectGejuGejue As String
        Dim selectGejuOnlineurl As String
        selectGejuCategory = "" : selectGejuGrade = "" : selectGejuFuGui = "" : selectGejuXifeng = "" : selectGejuSanming = "" : selectGejuYuanhai = ""
        selectGejuGejue = ""
        selectGejuOnlineurl = ""
        For i As Integer = 0 To mdbDataSet_AppRun.Tables("Geju_Panduan").Rows.Count - 1
            ' A blank name in column 1 is treated as the end of the table, so rows after it are
            ' never consulted.
            If mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(1).ToString = "" Then
                Exit For
            End If
            If mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(1).ToString = selectGejuName Then
                selectGejuCategory = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(2).ToString
                selectGejuGrade = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(3).ToString
                selectGejuFuGui = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(4).ToString
                selectGejuXifeng = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(5).ToString
                selectGejuSanming = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(6).ToString
                selectGejuYuanhai = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(7).ToString
                selectGejuGejue = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(8).ToString
                selectGejuOnlineurl = mdbDataSet_AppRun.Tables("Geju_Panduan").Rows(i).Item(10).ToString
                Exit For
            End If
        Next

        Dim sanmingOriginal As String = vbCrLf & "（《三命通会》原文摘录）" & vbCrLf & selectGejuSanming
        Dim yuanhaiOriginal As String = vbCrLf & "（《渊海子平》原文摘录）" & vbCrLf & selectGejuYuanhai
        Dim yuanhaigeOriginal As String = vbCrLf & "（《渊海子平》所载歌诀）" & vbCrLf & selectGejuGejue

        SubMain.Form_Geju_Detail.RichTextBox_Sanming.Text = sanmingOriginal
        SubMain.Form_Geju_Detail.RichTextBox_Yuanhai.Text = yuanhaiOriginal
        SubMain.Form_Geju_Detail.RichTextBox_Gejue.Text = yuanhaigeOriginal

        '清空样式
        SubMain.Form_Geju_Detail.Label_GejuName.Text = ""
        SubMain.Form_Geju_Detail.Label_Sanming.Text = ""
        SubMain.Form_Geju_Detail.Label_Yuanhai.Text = ""
        SubMain.Form_Geju_Detail.Label_Wuxingjingji.Text = ""
        SubMain.Form_Geju_Detail.Label_Lantaimiaoxuan.Text = ""
        SubMain.Form_Geju_Detail.Label_Dagui.Text = ""
        SubMain.Form_Geju_Detail.Label_Zhonggui.Text = ""
        SubMain.Form_Geju_Detail.Label_Xiaogui.Text = ""
        SubMain.Form_Geju_Detail.Label_Jian.Text = ""
        SubMain.Form_Geju_Detail.Label_GuiOther.Text = ""
        SubMain.Form_Geju_Detail.Label_Dafu.Text = ""
        SubMain.Form_Geju_Detail.Label_Zhongfu.Text = ""
        SubMain.Form_Geju_Detail.Label_Xiaofu.Text = ""
        SubMain.Form_Geju_Detail.Label_Pin.Text = ""
        SubMain.Form_Geju_Detail.Label_FuOther.Text = ""

        ' Books are matched by substring, so several can be ticked at once. Grade and wealth use
        ' exact equality, so at most one of each is ticked.
        SubMain.Form_Geju_Detail.Label_GejuName.Text = selectGejuName
        If InStr(selectGejuCategory, "《三命通会》") > 0 Then
            SubMain.Form_Geju_Detail.Label_Sanming.Text = "√"
        End If
        If InStr(selectGejuCategory, "《渊海子平》") > 0 Then
            SubMain.Form_Geju_Detail.Label_Yuanhai.Text = "√"
        End If
        If InStr(selectGejuCategory, "《五行精纪》") > 0 Then
            SubMain.Form_Geju_Detail.Label_Wuxingjingji.Text = "√"
        End If
        If InStr(selectGejuCategory, "《兰台妙选》") > 0 Then
            SubMain.Form_Geju_Detail.Label_Lantaimiaoxuan.Text = "√"
        End If
        If selectGejuGrade = "大贵" Then
            SubMain.Form_Geju_Detail.Label_Dagui.Text = "√"
        End If
        If selectGejuGrade = "中贵" Then
            SubMain.Form_Geju_Detail.Label_Zhonggui.Text = "√"
        End If
        If selectGejuGrade = "小贵" Then
            SubMain.Form_Geju_Detail.Label_Xiaogui.Text = "√"
        End If
        If selectGejuGrade = "贱" Then
            SubMain.Form_Geju_Detail.Label_Jian.Text = "√"
        End If
        If selectGejuGrade = "其他" Then
            SubMain.Form_Geju_Detail.Label_GuiOther.Text = "√"
        End If
        If selectGejuFuGui = "大富" Then
            SubMain.Form_Geju_Detail.Label_Dafu.Text = "√"
        End If
        If selectGejuFuGui = "中富" Then
            SubMain.Form_Geju_Detail.Label_Zhongfu.Text = "√"
        End If
        If selectGejuFuGui = "小富" Then
            SubMain.Form_Geju_Detail.Label_Xiaofu.Text = "√"
        End If
        If selectGejuFuGui = "贫" Then
            SubMain.Form_Geju_Detail.Label_Pin.Text = "√"
        End If
        If selectGejuFuGui = "其他" Then
            SubMain.Form_Geju_Detail.Label_FuOther.Text = "√"
        End If
        ' The value 暂无 means only the commentary is shown. Any other value in column 10 is
        ' appended after a lead-in line.
        If selectGejuOnlineurl = "暂无" Then
            SubMain.Form_Geju_Detail.RichTextBox_Lorlavia.Text = selectGejuXifeng
        Else
            SubMain.Form_Geju_Detail.RichTextBox_Lorlavia.Text = selectGejuXifeng & vbCrLf _
                & vbCrLf & "在线查看西风独醉对" & selectGejuName & "的详细解读，请点击：" & vbCrLf _
                & "" & selectGejuOnlineurl & vbCrLf & ""
        End If

        ' The text is already updated, so an open form simply shows the new pattern.
        If SubMain.Form_Geju_Detail.Visible = False Then
            SubMain.Form_Geju_Detail.Visible = True
        End If

    End Sub


#Region "变量"

#End Region

#Region "函数"

    '获取十神相关
    Private Function Number_TGShishen(ByVal Shishen_Input As String) As Integer
        '检测十神在天干中的数量
        Number_TGShishen = 0
        ' Reads the four stem slots that Shishen fills (year, month, day, hour), so the result
        ' ranges from 0 to 4. For example, if the year and hour slots both hold 正财, it returns 2.
        ' Shishen must run first.
        If GJ_Shishen_TG(0) = Shishen_Input Then
            Number_TGShishen = Number_TGShishen + 1
        End If
        If GJ_Shishen_TG(1) = Shishen_Input Then
            Number_TGShishen = Number_TGShishen + 1
        End If
        If GJ_Shishen_TG(2) = Shishen_Input Then
            Number_TGShishen = Number_TGShishen + 1
        End If
        If GJ_Shishen_TG(3) = Shishen_Input Then
            Number_TGShishen = Number_TGShishen + 1
        End If
    End Function
    ''' <summary>
    ''' Calls SingleZhuPaipanList once per pillar, in year, month, day, hour order, passing all four
    ''' stems and the sex each time. Row 0, column 0 gives the pillar stem's ten-god. Rows 3 to 7
    ''' give up to five hidden stems in column 0 and their ten-gods in column 1. Each pillar's
    ''' results go to index 0 to 3 of the GJ arrays.
    ''' </summary>
    Private Sub Shishen()
        Dim temp(,) As String
        Dim SX As Integer
        ' This allocation is discarded, since each call's returned array replaces temp.
        ReDim temp(13, 1)

        temp = SingleZhuPaipanList(GejuPaipan_YearTG, GejuPaipan_YearDZ, GejuPaipan_YearTG, GejuPaipan_MonthTG, GejuPaipan_DayTG _
         , GejuPaipan_TimeTG, 0, GejuPaipan_Sex)
        GJ_Shishen_TG(0) = temp(0, 0)
        For SX = 0 To 4
            GJ_DZ_Canggan(0, SX) = temp(SX + 3, 0)
            GJ_Shishen_DZ_Canggan(0, SX) = temp(SX + 3, 1)
        Next

        temp = SingleZhuPaipanList(GejuPaipan_MonthTG, GejuPaipan_MonthDZ, GejuPaipan_YearTG, GejuPaipan_MonthTG, GejuPaipan_DayTG _
                 , GejuPaipan_TimeTG, 0, GejuPaipan_Sex)
        GJ_Shishen_TG(1) = temp(0, 0)
        For SX = 0 To 4
            GJ_DZ_Canggan(1, SX) = temp(SX + 3, 0)
            GJ_Shishen_DZ_Canggan(1, SX) = temp(SX + 3, 1)
        Next

        ' Only the day pillar passes 1 as the seventh argument; the other three pass 0.
        temp = SingleZhuPaipanList(GejuPaipan_DayTG, GejuPaipan_DayDZ, GejuPaipan_YearTG, GejuPaipan_MonthTG, GejuPaipan_DayTG _
                 , GejuPaipan_TimeTG, 1, GejuPaipan_Sex)
        GJ_Shishen_TG(2) = temp(0, 0)
        For SX = 0 To 4
            GJ_DZ_Canggan(2, SX) = temp(SX + 3, 0)
            GJ_Shishen_DZ_Canggan(2, SX) = temp(SX + 3, 1)
        Next

        temp = SingleZhuPaipanList(GejuPaipan_TimeTG, GejuPaipan_TimeDZ, GejuPaipan_YearTG, GejuPaipan_MonthTG, GejuPaipan_DayTG _
                 , GejuPaipan_TimeTG, 0, GejuPaipan_Sex)
        GJ_Shishen_TG(3) = temp(0, 0)
        For SX = 0 To 4
            GJ_DZ_Canggan(3, SX) = temp(SX + 3, 0)
            GJ_Shishen_DZ_Canggan(3, SX) = temp(SX + 3, 1)
        Next

    End Sub


#End Region

End Module
End Namespace
