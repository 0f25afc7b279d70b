' Fills a Word report template for the chart held in the Global_BirPaipan_* values. The form shows
' the person's details, and its write button copies the template to a dated target path, opens it
' through Word interop and swaps each full-width-brace placeholder for computed text. The handler
' works top to bottom: fixed chart facts first, then minor-luck lines read back from
' Plate_Main_Frm's combo boxes, then nine major-luck periods built by DayunLiunianGaishu, whose
' event notes come from Tiankedichong_Liunian_Dayun_etc. Chart images are then captured from the
' screen of other open forms, passed through the clipboard and pasted over their placeholders.
' CopyFile must succeed first because it sets TargetFile, the only state the methods share.
Imports System.Drawing.Imaging
Imports System.IO


Namespace telneria
Public Class word_Xiangpi
    ''' <summary>
    ''' Path of the copied report, set by CopyFile and opened by Button_Write_Click; CopyFile leaves
    ''' it empty whenever it returns False.
    ''' </summary>
    Dim TargetFile As String
    ' kernel32 的 Sleep 在 Mono 上无法加载，改用 Thread.Sleep（同名同参数）。
    Public Shared Sub Sleep(ByVal milliseconds As Long)
        ' CInt throws an overflow for values beyond the Integer range; the callers in this class
        ' pass only 100 or 300.
        Threading.Thread.Sleep(CInt(milliseconds))
    End Sub


    ''' <summary>
    ''' A user close only hides the form, so the instance and its field survive for the next write.
    ''' Closes for any other reason, such as the application shutting down, go ahead normally.
    ''' </summary>
    Private Sub word_Xiangpi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close started by the user is turned into a hide; every other close reason leaves
        ' the event untouched.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub


    ''' <summary>
    ''' Copies the chart globals into the labels each time the form loads. Button_Write_Click later
    ''' reads Label_Name, Label_Sex and Label_BornDivision back as replacement text, so these labels
    ''' must be filled before a write.
    ''' </summary>
    Private Sub word_Xiangpi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label_Name.Text = Global_BirPaipan_Name
        Label_Sex.Text = Global_BirPaipan_Sex
        Label_BornDivision.Text = Global_Province_BirPaipan + " " + Global_City_BirPaipan + " " + Global_Country_BirPaipan
        Label_Birthday.Text = Global_BirPaipan_GLBirthday.ToString
        Label_zixunRIQI.Text = Now.ToString
        ' QiyunGaishu is called here for display and called again with the same arguments in
        ' Button_Write_Click, so both places show the same text.
        Dim Qiyunguishu As String = QiyunGaishu(Global_BirPaipan_STBirthday, Global_BirPaipan_NannvYingyang)
        TextBox_QiyunInfo.Text = "公历生日：" + Global_BirPaipan_GLBirthday.ToString + vbCrLf + "真太阳时：" + Global_BirPaipan_STBirthday.ToString + vbCrLf + "农历生日：" + Global_BirPaipan_NLBir_String + vbCrLf + Qiyunguishu

    End Sub


    ''' <summary>
    ''' Runs the whole report build inside one Try. On success, Word is left visible with the saved
    ''' document. On any exception, Word quits without saving and the form is shown again. The
    ''' copied target file remains on disk after a failure, so a retry on the same day with the same
    ''' number, level and order stops at CopyFile's duplicate check.
    ''' </summary>
    Private Sub Button_Write_Click(sender As Object, e As EventArgs) Handles Button_Write.Click
        Dim NewFile As Boolean
        ' The form is hidden before any screen capture so that it cannot cover the forms being
        ' photographed later in this handler.
        Me.Hide()
        '对word文件进行写入**********************************************************************************************
        NewFile = CopyFile()
        ' When CopyFile fails it has already shown a message, and the window is shown again.
        If NewFile = True Then
            Dim wordApplication As Microsoft.Office.Interop.Word.Application
            Dim worddocument As Microsoft.Office.Interop.Word.Document
            ' A new Word instance is started for each write. It stays hidden until every
            ' replacement and paste is done.
            wordApplication = New Microsoft.Office.Interop.Word.Application
            Try
            wordApplication.Visible = False
            worddocument = wordApplication.Documents.Open(TargetFile)
            '文件名部分生成
            Dim BianhaoString As String = TextBox_WechatNumber.Text '编号
            Dim DengjiString As String = ComboBox_Dengji.Text '等级
            Dim ShunxuString As String = ComboBox_Shunxu.Text '序号
            Dim YearString As Integer = Now.Year '年份
            Dim MonthString As String = Now.Month.ToString '月份完成
            ' Pads single digits so that months sort as text, for example month 3 becomes "03" and
            ' month 11 stays "11". The day is padded the same way.
            If CInt(MonthString) < 10 Then
                MonthString = ("0" + MonthString).ToString
            Else
                MonthString = MonthString '月份完成
            End If
            Dim DayString As String = Now.Day.ToString '日期
            If CInt(DayString) < 10 Then
                DayString = "0" + DayString
            Else
                DayString = DayString '日期完成
            End If

            'Body替换*********************************************************************************

            worddocument.Select()
            '命书编号｛命书编号｝
            With worddocument.Range.Find
                ' Positional Execute arguments: the first is the text to find, the tenth is the
                ' replacement text, and the eleventh is the Replace option; the empty slots in
                ' between keep Word's defaults. The number is made from the text of
                ' TextBox_WechatNumber, the literal tag, the padded date, the level, a hyphen and
                ' the order.
                .Execute("｛命书编号｝", , , , , , , , , BianhaoString & "-BRIMETO-" & YearString & MonthString & DayString & DengjiString & "-" & ShunxuString, True)
            End With
            '姓名（将DOC中｛姓名｝替换为Label_Name的值）
            With worddocument.Range.Find
                ' Named arguments give the same find-and-replace as the positional form above,
                ' with only FindText, ReplaceWith and Replace set.
                .Execute(FindText:="｛姓名｝", ReplaceWith:=Label_Name.Text.ToString, Replace:=True)
            End With
            '性别（将DOC中｛性别｝替换为Label_Sex的值）
            With worddocument.Range.Find
                .Execute(FindText:="｛性别｝", ReplaceWith:=Label_Sex.Text.ToString, Replace:=True)
            End With
            '省份（将DOC中｛省份｝替换为Label_BornDivision的值）
            With worddocument.Range.Find
                .Execute(FindText:="｛省份｝", ReplaceWith:=Label_BornDivision.Text.ToString, Replace:=True)
            End With
            '生日和起运(直接给全文中的｛生日和起运｝替换，
            Dim Qiyunguishu As String = QiyunGaishu(Global_BirPaipan_STBirthday, Global_BirPaipan_NannvYingyang)
            ' Keeps only the first line of the start-of-luck summary. For example, "ab" followed
            ' by vbCrLf and more text gives InstrNum 3 and Substring(0, 2), which is "ab". This
            ' relies on QiyunGaishu's text containing a carriage return.
            Dim InstrNum As Integer = InStr(Qiyunguishu, vbCr)
            Dim Qiyunguishu_new As String = Qiyunguishu.Substring(0, InstrNum - 1)
            With worddocument.Range.Find
                ' Lines inside the replacement are joined with vbCr alone because Word uses a
                ' single carriage return as its paragraph mark.
                .Execute("｛生日和起运｝", , , , , , , , , "公历生日：" + Global_BirPaipan_GLBirthday.ToString + vbCr + "真太阳时：" + Global_BirPaipan_STBirthday.ToString + vbCr + "农历生日：" + Global_BirPaipan_NLBir_String + vbCr + Qiyunguishu_new, True)
            End With

            '命主强弱+旺衰+司令匹配
            Dim RiGanWuxing As String = ""
            ' Maps the day stem to its element in pairs (甲乙 wood, 丙丁 fire, 戊己 earth, 庚辛 metal, 壬癸
            ' water). Any other value leaves RiGanWuxing empty, and the sentence below is still
            ' written without the element.
            If Global_BirPaipan_DayTG = "甲" Then
                RiGanWuxing = "木"
            ElseIf Global_BirPaipan_DayTG = "乙" Then
                RiGanWuxing = "木"
            ElseIf Global_BirPaipan_DayTG = "丙" Then
                RiGanWuxing = "火"
            ElseIf Global_BirPaipan_DayTG = "丁" Then
                RiGanWuxing = "火"
            ElseIf Global_BirPaipan_DayTG = "戊" Then
                RiGanWuxing = "土"
            ElseIf Global_BirPaipan_DayTG = "己" Then
                RiGanWuxing = "土"
            ElseIf Global_BirPaipan_DayTG = "庚" Then
                RiGanWuxing = "金"
            ElseIf Global_BirPaipan_DayTG = "辛" Then
                RiGanWuxing = "金"
            ElseIf Global_BirPaipan_DayTG = "壬" Then
                RiGanWuxing = "水"
            ElseIf Global_BirPaipan_DayTG = "癸" Then
                RiGanWuxing = "水"
            End If

            With worddocument.Range.Find '------********旺衰********
                ' With day stem 甲 and month branch 寅, this gives "命主甲木生于寅月，".
                .Execute("｛旺衰｝", , , , , , , , , "命主" + Global_BirPaipan_DayTG + RiGanWuxing + "生于" + Global_BirPaipan_MonthDZ + "月，", True)
            End With
            ' The first character of Renyuansilingfenye is the stem passed to TGshishen, so it
            ' must not be empty. The module's value is named in full: the local of the same name
            ' (names ignore case) would hide it.
            Dim RenYuanSiLingFenYe As String = "命主生于" + Global_BirPaipan_MonthDZ + "月，" + Module_RenyuanSilingFenye.Renyuansilingfenye + TGshishen(Global_BirPaipan_DayTG, Module_RenyuanSilingFenye.Renyuansilingfenye.Substring(0, 1)) + "用事。"
            With worddocument.Range.Find '------********人源司令分野********（已判断正确）
                .Execute("｛人元司令分野｝", , , , , , , , , RenYuanSiLingFenYe, True)
            End With

            ' Spaces in WX_JJTF's result are removed before insertion.
            Dim JinJiaoTuiFu As String = WX_JJTF(Global_BirPaipan_AllsizhuGZ) '进神退神概述
            JinJiaoTuiFu = Replace(JinJiaoTuiFu, " ", "")
            '-------------------------

            With worddocument.Range.Find '------********进交退伏概述********
                .Execute("｛进交退伏概述｝", , , , , , , , , JinJiaoTuiFu, True)
            End With

            '胎元命宫胎息部分-----------------------------------------------
            Dim DayunDajie As String = TaiyuanMinggong(Global_BirPaipan_AllsizhuGZ)
            ' The order of these replacements matters. "胎息" is added last because running the "胎"
            ' rule after it would turn it into "胎元息". None of the text the earlier rules add
            ' contains "命" or "息", so later rules leave it alone. Spaces become "；" separators.
            DayunDajie = Replace(DayunDajie, "胎", "胎元")
            DayunDajie = Replace(DayunDajie, "命", "命宫")
            DayunDajie = Replace(DayunDajie, "息", "胎息")
            DayunDajie = Replace(DayunDajie, " ", "；")
            With worddocument.Range.Find '------********胎元命宫等********（已判断正正确）
                .Execute("｛胎元命宫等｝", , , , , , , , , DayunDajie, True)
            End With

            '空亡部分*************************************************
            Dim RiGankongWang As String = XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ) '日干空亡
            ' Collects tags separated by full-width commas. If no rule below matches, the empty
            ' string is inserted, which clears the placeholder.
            Dim KongWangPanduan As String = ""

            ' Only the first pillar whose branch falls in the day pillar's void pair is reported,
            ' checked in the order year, month, time.
            If InStr(RiGankongWang, Global_BirPaipan_YearDZ) > 0 Then
                KongWangPanduan = KongWangPanduan + "年柱坐空，"
            ElseIf InStr(RiGankongWang, Global_BirPaipan_MonthDZ) > 0 Then
                KongWangPanduan = KongWangPanduan + "月柱坐空，"
            ElseIf InStr(RiGankongWang, Global_BirPaipan_TimeDZ) > 0 Then
                KongWangPanduan = KongWangPanduan + "时柱坐空，"
            End If

            ' Mutual void: the pillar's branch lies in the day pillar's void pair and the day
            ' branch lies in that pillar's own void pair. Again only the first match, in the order
            ' year, month, time, is noted.
            If InStr(RiGankongWang, Global_BirPaipan_YearDZ) > 0 And InStr(XunKong(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ), Global_BirPaipan_DayDZ) > 0 Then
                '年柱空亡-----
                KongWangPanduan = KongWangPanduan + "年日换空，"
            ElseIf InStr(RiGankongWang, Global_BirPaipan_MonthDZ) > 0 And InStr(XunKong(Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ), Global_BirPaipan_DayDZ) > 0 Then
                '月柱空亡-----
                KongWangPanduan = KongWangPanduan + "月日换空，"
            ElseIf InStr(RiGankongWang, Global_BirPaipan_TimeDZ) > 0 And InStr(XunKong(Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ), Global_BirPaipan_DayDZ) > 0 Then
                '时柱空亡-----
                KongWangPanduan = KongWangPanduan + "时日换空，"
            End If

            ' The day stem and branch are matched as a two-character substring of the listed
            ' pairs, so, for example, 庚辰 matches and 庚午 does not.
            If InStr("庚辰壬辰戊戌庚戌", Global_BirPaipan_DayTG + Global_BirPaipan_DayDZ) > 0 Then
                KongWangPanduan = KongWangPanduan + "魁罡，"
            End If

            ' This tag applies only to a 甲 day stem whose hour pillar is one of the listed pairs.
            If Global_BirPaipan_DayTG = "甲" And (InStr("癸酉辛巳乙丑己巳", Global_BirPaipan_TimeTG + Global_BirPaipan_TimeDZ) > 0) Then
                KongWangPanduan = KongWangPanduan + "金神，"
            End If

            With worddocument.Range.Find '------********空亡判断，魁罡********（已判断正正确）
                .Execute("｛空亡判断，魁罡｝", , , , , , , , , KongWangPanduan, True)
            End With

            ' Lets pending window messages run so the application keeps repainting during the long
            ' series of COM calls.
            System.Windows.Forms.Application.DoEvents()

            '婚姻与感情部分

            If Global_BirPaipan_Sex = "男" Then
                Dim HunyinYuQinggan As String = "男性八字，以财星（正财和偏财）为妻。"
                With worddocument.Range.Find '------********婚姻与感情********
                    .Execute("｛婚姻与感情｝", , , , , , , , , HunyinYuQinggan, True)
                End With
            Else
                Dim HunyinYuQinggan As String = "女性八字，以正官和七杀为夫。"
                With worddocument.Range.Find '------********婚姻与感情********
                    .Execute("｛婚姻与感情｝", , , , , , , , , HunyinYuQinggan, True)
                End With
            End If


            Dim WXSLaysheng As String = WuxingShuliang(Global_BirPaipan_AllsizhuGZ)

            With worddocument.Range.Find '------********五行数量统计********（已判断正正确）
                .Execute("｛五行数量统计｝", , , , , , , , , WXSLaysheng, True)
            End With
            System.Windows.Forms.Application.DoEvents()

            '*********************************************主盘复制
            Dim XiaoyunNo(13) As String '小运数
            ' After the scan this holds the number of minor-luck entries, which is the index of
            ' the first combo item without "小". It stays 0 if no such item exists in the first 14
            ' items.
            Dim WanOrYang As Integer '小运与大运的判断,万年历的万为前；阳为后
            Dim Xiaoyunnian(13) As Integer
            Dim XiaoyunGZ(13) As String

            ' The first 14 items of Plate_Main_Frm.ComboBox_Yun are read. Minor-luck items carry
            ' "|小", and the scan stops at the first item without it. For example, items "A|小",
            ' "B|小", then a major-luck item give WanOrYang 2 and XiaoyunNo "A" and "B".
            For Cyclenumber = 0 To 13
                If InStr(Plate_Main_Frm.ComboBox_Yun.Items(Cyclenumber).ToString, "小", CompareMethod.Binary) = 0 Then
                    WanOrYang = Cyclenumber
                    Exit For
                Else
                    XiaoyunNo(Cyclenumber) = Replace(Plate_Main_Frm.ComboBox_Yun.Items(Cyclenumber).ToString, "|小", "")
                End If
            Next
            '先取年份，后取GZ
            For Cyclenumber = 0 To WanOrYang - 1
                ' Setting the combo text with "|小" restored makes Plate_Main_Frm update
                ' ComboBox_Liunian. DoEvents lets that update happen before its text is read, and
                ' the text must be a whole number for CInt.
                Plate_Main_Frm.ComboBox_Yun.Text = XiaoyunNo(Cyclenumber) + "|小"
                System.Windows.Forms.Application.DoEvents()
                Xiaoyunnian(Cyclenumber) = CInt(Plate_Main_Frm.ComboBox_Liunian.Text)
            Next

            ' XiaoyunGZ is filled from index 1 so it lines up with DayunFindText, whose index 0 is
            ' unused. Xiaoyunnian moves up within itself, so the loop runs from the top down.
            For Cyclenumber = WanOrYang To 1 Step -1
                ' With WanOrYang 3 this copies index 2 into 3, 1 into 2 and 0 into 1. Going
                ' downward means each source value is read before it is overwritten.
                XiaoyunGZ(Cyclenumber) = XiaoyunNo(Cyclenumber - 1)
                Xiaoyunnian(Cyclenumber) = Xiaoyunnian(Cyclenumber - 1)
            Next

            ' Calls a macro stored in the template, giving it the minor-luck count. The
            ' placeholders filled below must exist in the document once this call returns.
            wordApplication.Run("复制小运", WanOrYang)

            System.Windows.Forms.Application.DoEvents()


            '插入第1运流年
            Dim DayunFindText(12) As String
            ' Only indexes 1 to 12 have placeholders, so the loop below finds text only for up to
            ' 12 minor-luck runs.
            DayunFindText(1) = "｛第1小运干支流年以及概述｝"
            DayunFindText(2) = "｛第2小运干支流年以及概述｝"
            DayunFindText(3) = "｛第3小运干支流年以及概述｝"
            DayunFindText(4) = "｛第4小运干支流年以及概述｝"
            DayunFindText(5) = "｛第5小运干支流年以及概述｝"
            DayunFindText(6) = "｛第6小运干支流年以及概述｝"
            DayunFindText(7) = "｛第7小运干支流年以及概述｝"
            DayunFindText(8) = "｛第8小运干支流年以及概述｝"
            DayunFindText(9) = "｛第9小运干支流年以及概述｝"
            DayunFindText(10) = "｛第10小运干支流年以及概述｝"
            DayunFindText(11) = "｛第11小运干支流年以及概述｝"
            DayunFindText(12) = "｛第12小运干支流年以及概述｝"

            For CycleNO = 1 To WanOrYang
                ' The first character of each minor-luck entry is treated as its stem and the
                ' second as its branch, so every entry must be at least two characters long.
                Dim MingzhuxiaoyunTG As String = TGshishen(Global_BirPaipan_DayTG, XiaoyunGZ(CycleNO).Substring(0, 1)) '命主小运天干十神
                Dim DayunLiunianGZ As String = Function_Dayun_Liunian.yearGanzhi(Xiaoyunnian(CycleNO)) '本年的干支
                Dim DayunLiunianTG As String = TGshishen(Global_BirPaipan_DayTG, DayunLiunianGZ.Substring(0, 1)) '运年天干十神
                Dim TianKeDiChong As String = Tiankedichong_Liunian_Dayun_etc(XiaoyunGZ(CycleNO).Substring(0, 1), XiaoyunGZ(CycleNO).Substring(1, 1), DayunLiunianGZ.Substring(0, 1), DayunLiunianGZ.Substring(1, 1), "运")
                ' Event notes are wrapped in full-width brackets only when there is something to
                ' show, so a quiet run adds no empty brackets.
                If TianKeDiChong <> "" Then
                    TianKeDiChong = "（" + TianKeDiChong + "）"
                End If

                Dim LiuNian_TKDC As String = Tiankedichong_Liunian_Dayun_etc(XiaoyunGZ(CycleNO).Substring(0, 1), XiaoyunGZ(CycleNO).Substring(1, 1), DayunLiunianGZ.Substring(0, 1), DayunLiunianGZ.Substring(1, 1), "流年")
                If LiuNian_TKDC <> "" Then
                    LiuNian_TKDC = "（" + LiuNian_TKDC + "）"
                End If

                '将流年概述插入到对应位置
                Dim Gaishu As String = XiaoyunGZ(CycleNO) + "，干透" + MingzhuxiaoyunTG + TianKeDiChong + "；" & Xiaoyunnian(CycleNO) & DayunLiunianGZ + "年，干透" + DayunLiunianTG + LiuNian_TKDC + "。"
                ' The text has the form: pillar, "，干透", stem god, notes, "；", year number, that
                ' year's pillar, "年，干透", stem god, notes, "。".
                With worddocument.Range.Find
                    .Execute(FindText:=DayunFindText(CycleNO), ReplaceWith:=Gaishu.ToString, Replace:=True)
                End With
                System.Windows.Forms.Application.DoEvents()
            Next


            Dim NianXian(9) As String
            NianXian(1) = "｛第一运年限｝"
            NianXian(2) = "｛第二运年限｝"
            NianXian(3) = "｛第三运年限｝"
            NianXian(4) = "｛第四运年限｝"
            NianXian(5) = "｛第五运年限｝"
            NianXian(6) = "｛第六运年限｝"
            NianXian(7) = "｛第七运年限｝"
            NianXian(8) = "｛第八运年限｝"
            NianXian(9) = "｛第九运年限｝"
            Dim GaishuXian(9) As String
            GaishuXian(1) = "｛第一运概述｝"
            GaishuXian(2) = "｛第二运概述｝"
            GaishuXian(3) = "｛第三运概述｝"
            GaishuXian(4) = "｛第四运概述｝"
            GaishuXian(5) = "｛第五运概述｝"
            GaishuXian(6) = "｛第六运概述｝"
            GaishuXian(7) = "｛第七运概述｝"
            GaishuXian(8) = "｛第八运概述｝"
            GaishuXian(9) = "｛第九运概述｝"

            ' Fills the nine major-luck periods. The start of luck is recomputed on each pass with
            ' the same arguments, so every period is counted from the same start year and month.
            For CycleNO2 = 1 To 9
                Dim YunQiyunTime As DateTime = QiyunShijian(Global_BirPaipan_STBirthday, Global_BirPaipan_NannvYingyang) '起运时间，计算大概的时间
                ' Each period covers ten years. For start year S and month 5, period 2 reads from
                ' year S+10, month 5 to year S+19, month 4.
                Dim Qiyunnianduan As String = "（约" + (YunQiyunTime.Year + (CycleNO2 - 1) * 10).ToString + "年" + YunQiyunTime.Month.ToString + "月" + "-" + (YunQiyunTime.Year + (CycleNO2) * 10 - 1).ToString + "年" + (YunQiyunTime.Month - 1).ToString + "月" + "）"
                '对全文的｛第一运年限｝替换
                With worddocument.Range.Find
                    .Execute(FindText:=NianXian(CycleNO2), ReplaceWith:=Qiyunnianduan, Replace:=True)
                End With
                '插入运概述
                Dim Gaishu As String = DayunLiunianGaishu(CycleNO2)
                ' DayunLiunianGaishu ends each year entry with "@". Word's Find limits the length
                ' of its replacement text, so the summary is inserted in pieces rather than all at
                ' once.
                Dim Gaishu_Split() As String = Gaishu.Split(Chr(64)) '用@分隔概述
                ' Each piece except the last gets the marker appended. For "A@B@C" the pieces
                ' become "A{m}", "B{m}" and "C". The placeholder takes "A{m}", then each marker is
                ' replaced by the next piece, which brings its own marker, so the document ends
                ' with "ABC".
                For cyclenumber = 0 To UBound(Gaishu_Split) - 1
                    Gaishu_Split(cyclenumber) = Gaishu_Split(cyclenumber) + "{临时替换}"
                Next
                With worddocument.Range.Find
                    .Execute(FindText:=GaishuXian(CycleNO2), ReplaceWith:=Gaishu_Split(0), Replace:=True)
                End With
                System.Windows.Forms.Application.DoEvents()

                ' With no "@" the whole summary went in as piece 0; this clears any leftover
                ' marker.
                If UBound(Gaishu_Split) = 0 Then '运概述没有内容
                    With worddocument.Range.Find
                        .Execute(FindText:="{临时替换}", ReplaceWith:="", Replace:=True)
                    End With
                    System.Windows.Forms.Application.DoEvents()
                End If

                If UBound(Gaishu_Split) > 0 Then
                    For CycleNo3 = 1 To UBound(Gaishu_Split)
                        With worddocument.Range.Find
                            .Execute(FindText:="{临时替换}", ReplaceWith:=Gaishu_Split(CycleNo3), Replace:=True)
                        End With
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If

            Next
            '全部运替换完毕之后，再替换最后标题的｛批命之年月日时｝
            With worddocument.Range.Find
                .Execute(FindText:="｛批命之年月日时｝", ReplaceWith:=Now.Year.ToString + "年" + Now.Month.ToString + "月" + Now.Day.ToString + "日吉时", Replace:=True)
            End With

            'Header*************************************************************************************************************************************************************************************************************************************
            '----------主盘复制-----------

            Plate_Main_Frm.VerticalScroll.Value = 0 '登陆滚动条
            ' The main chart must be scrolled to the top and repainted before the capture, because
            ' CopyFromScreen copies whatever pixels are on screen at that moment.
            Plate_Main_Frm.PerformLayout()
            System.Windows.Forms.Application.DoEvents()
            ' The short pause and DoEvents give the scrolled form time to finish drawing before
            ' its pixels are read.
            Sleep(100)

            ' Pixel sizes are designed at 100% and scaled by DpiScale. At 1.5, 445 becomes 667.5,
            ' and CInt rounds that to the even 668; 372 becomes 558.
            Dim ChangKuanYu As Integer = CInt(445 * DpiScale) '按缩放比例计算的宽，高
            Dim KuanDuYg As Integer = CInt(372 * DpiScale)
            Dim CaptureBitmap As Bitmap = New Bitmap(ChangKuanYu, KuanDuYg)
            Dim g As Graphics = Graphics.FromImage(CaptureBitmap) '创建Graphics4
            ' The capture origin is this screen point shifted by 20 and 9 scaled pixels.
            ' Plate_Main_Frm must be visible and not covered, since the copy is taken from the
            ' screen rather than from the control.
            Dim _ScreenPos As Point = Plate_Main_Frm.PictureBox_Main.PointToScreen(New Point(Plate_Main_Frm.PictureBox_Main.Location.X, Plate_Main_Frm.PictureBox_Main.Location.Y))
            g.CopyFromScreen(CInt(_ScreenPos.X + 20 * DpiScale), CInt(_ScreenPos.Y + 9 * DpiScale), 0, 0, New Size(ChangKuanYu, KuanDuYg)) '从屏幕上捕捉
            ' The bitmap reaches Word through the system clipboard, which replaces anything the
            ' user had copied.
            Clipboard.Clear()
            Clipboard.SetDataObject(CaptureBitmap)
            ' After the whole document is selected, Execute moves the selection onto the
            ' placeholder text, and Paste then replaces that text with the image.
            wordApplication.Selection.WholeStory() '全选
            wordApplication.Selection.Find.ClearFormatting() 'Find中的内容清空
            With wordApplication.Selection.Find '查找/替换内容
                .Text = "｛主盘图片｝" '查找内容
                .Forward = True '向下查找
                .MatchCase = False '不区分大小写
                .Format = False '不带格式查找
                .MatchWholeWord = False '不全字匹配
                .MatchByte = False '区分全/半角
                .MatchAllWordForms = False '不查找所有词型
                .MatchFuzzy = False '使用模糊查找
                .MatchSoundsLike = False '第一个单词和单词末尾允许有不同的空格
                .MatchWildcards = False '不使用通配符
            End With

            wordApplication.Selection.Find.Execute() '查找
            wordApplication.Selection.Paste()

            ' InlineShapes(1) is the first inline picture in the document. The halving relies on
            ' the main chart being that picture after the paste.
            worddocument.InlineShapes(1).Width = CInt(ChangKuanYu * 0.5) '按照比例缩放，将图片宽度变为50%
            worddocument.InlineShapes(1).Height = CInt(KuanDuYg * 0.5) '按照比例缩放，将图片高度改变50%
            CaptureBitmap.Dispose()
            g.Dispose()
            g = Nothing

            System.Windows.Forms.Application.DoEvents()
            '以下，捕捉大运盘-------------

            Plate_Main_Frm.VerticalScroll.Value = Plate_Main_Frm.VerticalScroll.Maximum - Plate_Main_Frm.VerticalScroll.LargeChange + 1 '移动滚动条
            Plate_Main_Frm.PerformLayout()
            System.Windows.Forms.Application.DoEvents()
            Sleep(100)
            System.Windows.Forms.Application.DoEvents()

            ' The luck-period chart is wider. It is taken 393 scaled pixels below the same origin,
            ' after the scroll has moved it into place.
            ChangKuanYu = CInt(963 * DpiScale) '按缩放比例计算的宽，高
            KuanDuYg = CInt(348 * DpiScale)
            CaptureBitmap = New Bitmap(ChangKuanYu, KuanDuYg)
            g = Graphics.FromImage(CaptureBitmap) '创建Graphics4
            _ScreenPos = Plate_Main_Frm.PictureBox_Main.PointToScreen(New Point(Plate_Main_Frm.PictureBox_Main.Location.X, Plate_Main_Frm.PictureBox_Main.Location.Y))
            g.CopyFromScreen(CInt(_ScreenPos.X + 20 * DpiScale), CInt(_ScreenPos.Y + 393 * DpiScale), 0, 0, New Size(ChangKuanYu, KuanDuYg)) '从屏幕上捕捉4

            Clipboard.Clear()
            Clipboard.SetDataObject(CaptureBitmap)
            wordApplication.Selection.WholeStory() '全选
            wordApplication.Selection.Find.ClearFormatting() 'Find中的内容清空
            With wordApplication.Selection.Find '查找/替换内容
                .Text = "｛大运盘图片｝" '查找内容
                .Forward = True '向下查找
                .MatchCase = False '不区分大小写
                .Format = False '不带格式查找
                .MatchWholeWord = False '不全字匹配
                .MatchByte = False '区分全/半角
                .MatchAllWordForms = False '不查找所有词型
                .MatchFuzzy = False '使用模糊查找
                .MatchSoundsLike = False '第一个单词和单词末尾允许有不同的空格
                .MatchWildcards = False '不使用通配符
            End With

            wordApplication.Selection.Find.Execute() '查找
            wordApplication.Selection.Paste()
            CaptureBitmap.Dispose()
            g.Dispose()
            g = Nothing
            System.Windows.Forms.Application.DoEvents()
            '------以下流年盘----------
            Form_FlowYears.Show()
            System.Windows.Forms.Application.DoEvents()
            Sleep(100)
            System.Windows.Forms.Application.DoEvents()
            ChangKuanYu = CInt(Form_FlowYears.PictureBox_FlowYear.Width - 111 * DpiScale) '按缩放比例计算的宽，高
            KuanDuYg = CInt(Form_FlowYears.PictureBox_FlowYear.Height - 46 * DpiScale)
            CaptureBitmap = New Bitmap(ChangKuanYu, KuanDuYg)
            g = Graphics.FromImage(CaptureBitmap) '创建Graphics4
            _ScreenPos = Form_FlowYears.PictureBox_FlowYear.PointToScreen(New Point(Form_FlowYears.PictureBox_FlowYear.Location.X, Form_FlowYears.PictureBox_FlowYear.Location.Y))
            g.CopyFromScreen(CInt(_ScreenPos.X + 100 * DpiScale), CInt(_ScreenPos.Y + 34 * DpiScale), 0, 0, New Size(ChangKuanYu, KuanDuYg)) '从屏幕上捕捉
            Clipboard.Clear()
            Clipboard.SetDataObject(CaptureBitmap)
            wordApplication.Selection.WholeStory() '全选
            wordApplication.Selection.Find.ClearFormatting() 'Find中的内容清空
            With wordApplication.Selection.Find '查找/替换内容
                .Text = "｛流年盘图片｝" '查找内容
                .Forward = True '向下查找
                .MatchCase = False '不区分大小写
                .Format = False '不带格式查找
                .MatchWholeWord = False '不全字匹配
                .MatchByte = False '区分全/半角
                .MatchAllWordForms = False '不查找所有词型
                .MatchFuzzy = False '使用模糊查找
                .MatchSoundsLike = False '第一个单词和单词末尾允许有不同的空格
                .MatchWildcards = False '不使用通配符
            End With
            wordApplication.Selection.Find.Execute() '查找
            wordApplication.Selection.Paste()
            CaptureBitmap.Dispose()
            g.Dispose()
            g = Nothing
            Form_FlowYears.Hide()
            ' A longer pause after hiding the form gives the windows underneath time to repaint
            ' before the next capture.
            Sleep(300)
            System.Windows.Forms.Application.DoEvents()
            '--------以下神煞盘------

            Dim SaishaPanColor As Drawing.Color = Form_StarsList.Panel_Stars.BackColor
            Form_StarsList.Show()

            ' RichTextBoxes and the panel are set to white so the pasted image has a plain
            ' background.
            For Each controlX As Control In Form_StarsList.Panel_Stars.Controls
                If TypeOf controlX Is RichTextBox Then
                    controlX.BackColor = Color.White
                End If
            Next
            Form_StarsList.Panel_Stars.BackColor = Color.White


            System.Windows.Forms.Application.DoEvents()
            Sleep(100)
            System.Windows.Forms.Application.DoEvents()
            Dim myImage4 As Bitmap

            ' This capture is positioned from the form's own Left and Top plus scaled offsets, not
            ' from the picture box. Its size is taken from the picture box minus fixed, unscaled
            ' margins.
            myImage4 = New Bitmap(Form_StarsList.PictureBox_Stars.Width - 16, Form_StarsList.PictureBox_Stars.Height - 26)
            g = Graphics.FromImage(myImage4)
            g.CopyFromScreen(CInt(Form_StarsList.Left + 9 * DpiScale), CInt(Form_StarsList.Top + 30 * DpiScale), 0, 0, New Size(Form_StarsList.PictureBox_Stars.Width - 13, Form_StarsList.PictureBox_Stars.Height - 25))  '从屏幕上捕捉5

            Clipboard.Clear()
            Clipboard.SetDataObject(myImage4)
            wordApplication.Selection.WholeStory() '全选
            wordApplication.Selection.Find.ClearFormatting() 'Find中的内容清空
            With wordApplication.Selection.Find '查找/替换内容
                .Text = "｛神煞盘图片｝" '查找内容
                .Forward = True '向下查找
                .MatchCase = False '不区分大小写
                .Format = False '不带格式查找
                .MatchWholeWord = False '不全字匹配
                .MatchByte = False '区分全/半角
                .MatchAllWordForms = False '不查找所有词型
                .MatchFuzzy = False '使用模糊查找
                .MatchSoundsLike = False '第一个单词和单词末尾允许有不同的空格
                .MatchWildcards = False '不使用通配符
            End With
            wordApplication.Selection.Find.Execute() '查找
            wordApplication.Selection.Paste()
            myImage4.Dispose()
            g.Dispose()
            g = Nothing
            Form_StarsList.Hide()

            System.Windows.Forms.Application.DoEvents()

            Plate_Main_Frm.VerticalScroll.Value = Plate_Main_Frm.HorizontalScroll.Minimum '移动滚动条


            ' Runs a second macro in the template after all text and images are in place.
            wordApplication.Run("命书格式化")
            ' Main_Window is placed partly off the left edge of the screen and Word beside it,
            ' both at the full working-area height, so the two are shown next to each other.
            Main_Window.WindowState = FormWindowState.Normal
            Main_Window.Width = 1450
            Main_Window.Height = Screen.PrimaryScreen.WorkingArea.Height
            Main_Window.Left = -445

            wordApplication.Visible = True
            wordApplication.WindowState = Microsoft.Office.Interop.Word.WdWindowState.wdWindowStateNormal
            wordApplication.Width = CInt((ScreenWidth - Main_Window.Width) * 1.27)
            wordApplication.Height = Screen.PrimaryScreen.WorkingArea.Height
            System.Windows.Forms.Application.DoEvents()
            wordApplication.Left = 600
            System.Windows.Forms.Application.DoEvents()
            ' The document is saved only after every step has succeeded; a failure earlier in the
            ' Try skips saving.
            worddocument.Save()
            MsgBox("保存成功")
            ' Only the references are dropped here. Word stays open and visible with the document
            ' for the user.
            wordApplication = Nothing
            worddocument = Nothing

            Clipboard.Clear()
            Catch ex As Exception
                MessageBox.Show("命书写入失败：" & ex.Message)
                ' Word is closed without saving, but the copied target file stays on disk, still
                ' holding the template's placeholders.
                wordApplication.Quit(Microsoft.Office.Interop.Word.WdSaveOptions.wdDoNotSaveChanges)
                wordApplication = Nothing
                Me.Show()
            End Try

        Else
            ' CopyFile has already shown why it failed, so the form is simply shown again.
            Me.Show()
        End If

    End Sub

    ''' <summary>
    ''' Builds the text for major-luck period DayunNO (1 to 9): one line for the period itself, then
    ''' up to ten year lines, each ending in "@" for the piecewise insertion in Button_Write_Click.
    ''' "｛替换为回车｝" markers are placed where line breaks are wanted.
    ''' </summary>
    Private Function DayunLiunianGaishu(ByVal DayunNO As Integer) As String
        Dim DayunGaishu As String, LiunianGaishu As String
        ' Period 1 is element 0 of Global_BirPaipan_DayunGZ. Each entry is read as a stem followed
        ' by a branch.
        Dim MingzhuDayunTG As String = Global_BirPaipan_DayunGZ(DayunNO - 1).Substring(0, 1)
        Dim MingzhuDayunDZ As String = Global_BirPaipan_DayunGZ(DayunNO - 1).Substring(1, 1)
        Dim DayunFangwei As String = "" '○、大运方位
        '大运方位***************************************************************************
        If MingzhuDayunDZ = "子" Then
            DayunFangwei = "正北方 水运，"
        ElseIf MingzhuDayunDZ = "丑" Then
            DayunFangwei = "东北方 湿土运，"
        ElseIf MingzhuDayunDZ = "寅" Then
            DayunFangwei = "东北方 木运，"
        ElseIf MingzhuDayunDZ = "卯" Then
            DayunFangwei = "正东方 木运，"
        ElseIf MingzhuDayunDZ = "辰" Then
            DayunFangwei = "东南方 湿土运，"
        ElseIf MingzhuDayunDZ = "巳" Then
            DayunFangwei = "东南方 火运，"
        ElseIf MingzhuDayunDZ = "午" Then
            DayunFangwei = "正南方 火运，"
        ElseIf MingzhuDayunDZ = "未" Then
            DayunFangwei = "西南方 燥土运，"
        ElseIf MingzhuDayunDZ = "申" Then
            DayunFangwei = "西南方 金运，"
        ElseIf MingzhuDayunDZ = "酉" Then
            DayunFangwei = "正西方 金运，"
        ElseIf MingzhuDayunDZ = "戌" Then
            DayunFangwei = "西北方 燥土运，"
        ElseIf MingzhuDayunDZ = "亥" Then
            DayunFangwei = "西北方 水运，"
        End If

        '大运十神*****************************************************************************
        Dim DayunTG As String = TGshishen(Global_BirPaipan_DayTG, Global_BirPaipan_DayunGZ(DayunNO - 1).Substring(0, 1)) '○、大运天干十神
        ' Empty year stem and branch are passed because, with "运", only the period pillar is
        ' checked against the natal pillars.
        Dim DayunTKDC As String = Tiankedichong_Liunian_Dayun_etc(MingzhuDayunTG, MingzhuDayunDZ, "", "", "运")
        If DayunTKDC <> "" Then
            DayunTKDC = "（" + DayunTKDC + "）"
        End If

        '大运概述部分（方位+十神+天克地冲）
        DayunGaishu = "逢" + Global_BirPaipan_DayunGZ(DayunNO - 1).Substring(0, 1) + Global_BirPaipan_DayunGZ(DayunNO - 1).Substring(1, 1) + "：" + DayunFangwei + "干透" + DayunTG + DayunTKDC + "。"
        '大运概述部分完成


        '流年部分概述开始
        LiunianGaishu = ""

        Dim dayunStart As DateTime = QiyunShijian(Global_BirPaipan_STBirthday, Global_BirPaipan_NannvYingyang) '起运时间(DateTime)
        ' The period's first year is the start-of-luck year plus ten per earlier period; for
        ' period 3 that is the start year plus 20.
        Dim YearForCompare As Integer = dayunStart.Year + (DayunNO - 1) * 10
        ' Years are listed up to the current year plus TextBox_YearNumber plus 2. The text must be
        ' a whole number or CInt throws.
        Dim StartYearForCompare As Integer = CInt(TextBox_YearNumber.Text) + Now.Year + 2

        Dim Liunian As Integer
        Dim GZout, TGD, TKDC As String
        ' A period that starts at or after the cutoff gets no year lines at all.
        If YearForCompare < StartYearForCompare Then
            For cyclenalmber = 1 To 10
                Liunian = YearForCompare + (cyclenalmber - 1)
                GZout = yearGanzhi(Liunian)
                TGD = TGshishen(Global_BirPaipan_DayTG, GZout.Substring(0, 1))
                TKDC = Tiankedichong_Liunian_Dayun_etc(MingzhuDayunTG, MingzhuDayunDZ, GZout.Substring(0, 1), GZout.Substring(1, 1), "流年")
                If TKDC <> "" Then
                    TKDC = "（" + TKDC + "）"
                End If
                LiunianGaishu = LiunianGaishu + "｛替换为回车｝" + Liunian.ToString + "年（" + GZout + "）,干透" + TGD + TKDC + "。" + "@" '包含天克地冲等
                ' The year that reaches the cutoff is still listed, and then the closing note is
                ' added. With cutoff C+7 and a period starting at C+3, years C+3 to C+7 are listed
                ' before the note.
                If Liunian >= StartYearForCompare Then '如果liunian数值达到查询截止年份，跳出循环
                    LiunianGaishu = LiunianGaishu + "｛替换为回车｝" + "流年分析至此"
                    Exit For
                End If
            Next
        End If


        ' The result is the period line, a line-break marker, then the year lines; if no years are
        ' listed it ends with the marker.
        DayunLiunianGaishu = DayunGaishu + "｛替换为回车｝" + LiunianGaishu

    End Function

    ''' <summary>
    ''' Returns event notes for a period pillar ("运") or for a year pillar inside a period ("流年").
    ''' Any other mode value gives an empty string. Each check group reports at most one match,
    ''' because the checks in a group are chained with ElseIf.
    ''' </summary>
    Private Function Tiankedichong_Liunian_Dayun_etc(ByVal DayunTG As String,
                                                      ByVal DayunDZ As String,
                                                      ByVal LiunianTG As String,
                                                      ByVal LiunianDZ As String,
                                                      ByVal DayunORliunian As String) As String
        Dim DayunGZ As String = DayunTG + DayunDZ
        Dim LiuNianGZ As String = LiunianTG + LiunianDZ
        Dim YearGZ As String = Global_BirPaipan_YearTG + Global_BirPaipan_YearDZ
        Dim MonthGZ As String = Global_BirPaipan_MonthTG + Global_BirPaipan_MonthDZ
        Dim DayGZ As String = Global_BirPaipan_DayTG + Global_BirPaipan_DayDZ
        Dim TimeGZ As String = Global_BirPaipan_TimeTG + Global_BirPaipan_TimeDZ
        Dim TKDC_txt As String = ""

        '运行中运柱的天地相冲
        If DayunORliunian = "运" Then
            ' Clash with a natal pillar is checked in the order year, month, day, time, and only
            ' the first hit is reported.
            If IF_GZ_TiankeDichong(DayunGZ, YearGZ) Then
                TKDC_txt = TKDC_txt + "行运与年柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(DayunGZ, MonthGZ) Then
                TKDC_txt = TKDC_txt + "行运与月柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(DayunGZ, DayGZ) Then
                TKDC_txt = TKDC_txt + "行运与日柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(DayunGZ, TimeGZ) Then
                TKDC_txt = TKDC_txt + "行运与时柱天克地冲，"
            End If
        End If

        '运行中流年的天克地冲
        If DayunORliunian = "流年" Then
            If IF_GZ_TiankeDichong(LiuNianGZ, YearGZ) Then
                TKDC_txt = TKDC_txt + "流年与年柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(LiuNianGZ, MonthGZ) Then
                TKDC_txt = TKDC_txt + "流年与月柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(LiuNianGZ, DayGZ) Then
                TKDC_txt = TKDC_txt + "流年与日柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(LiuNianGZ, TimeGZ) Then
                TKDC_txt = TKDC_txt + "流年与时柱天克地冲，"
            ElseIf IF_GZ_TiankeDichong(LiuNianGZ, DayunGZ) Then
                TKDC_txt = TKDC_txt + "流年与大运天克地冲，"
            End If
        End If

        '运行中运柱的天地相合
        If DayunORliunian = "运" Then
            If Function_GanzhiHeChong.IF_GZ_TidndiXianghe(DayunGZ, YearGZ) Then
                TKDC_txt = TKDC_txt + "行运与年柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(DayunGZ, MonthGZ) Then
                TKDC_txt = TKDC_txt + "行运与月柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(DayunGZ, DayGZ) Then
                TKDC_txt = TKDC_txt + "行运与日柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(DayunGZ, TimeGZ) Then
                TKDC_txt = TKDC_txt + "行运与时柱天地相合，"
            End If
        End If

        '运行中流年的天地相合
        If DayunORliunian = "流年" Then
            If IF_GZ_TidndiXianghe(LiuNianGZ, YearGZ) Then
                TKDC_txt = TKDC_txt + "流年与年柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(LiuNianGZ, MonthGZ) Then
                TKDC_txt = TKDC_txt + "流年与月柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(LiuNianGZ, DayGZ) Then
                TKDC_txt = TKDC_txt + "流年与日柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(LiuNianGZ, TimeGZ) Then
                TKDC_txt = TKDC_txt + "流年与时柱天地相合，"
            ElseIf IF_GZ_TidndiXianghe(LiuNianGZ, DayunGZ) Then
                TKDC_txt = TKDC_txt + "流年与大运天地相合，"
            End If
        End If

        '运行中运柱的伏吟
        If DayunORliunian = "运" Then
            If DayunGZ = YearGZ Then
                TKDC_txt = TKDC_txt + "大运伏吟年柱【干支相同】，"
            ElseIf DayunGZ = MonthGZ Then
                TKDC_txt = TKDC_txt + "大运伏吟月柱【干支相同】，"
            ElseIf DayunGZ = DayGZ Then
                TKDC_txt = TKDC_txt + "大运伏吟日柱【干支相同】，"
            ElseIf DayunGZ = TimeGZ Then
                TKDC_txt = TKDC_txt + "大运伏吟时柱【干支相同】，"
            End If
        End If

        '运行中流年的伏吟
        If DayunORliunian = "流年" Then
            If LiuNianGZ = YearGZ Then
                TKDC_txt = TKDC_txt + "流年伏吟年柱【干支相同】，"
            ElseIf LiuNianGZ = MonthGZ Then
                TKDC_txt = TKDC_txt + "流年伏吟月柱【干支相同】，"
            ElseIf LiuNianGZ = DayGZ Then
                TKDC_txt = TKDC_txt + "流年伏吟日柱【干支相同】，"
            ElseIf LiuNianGZ = TimeGZ Then
                TKDC_txt = TKDC_txt + "流年伏吟时柱【干支相同】，"
            ElseIf DayunGZ = LiuNianGZ Then
                TKDC_txt = TKDC_txt + "岁运并临【干支相同】，"
            End If

        End If


        '出空
        Dim TaipingYindianMing_Kongwang As String = XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ)

        '运行柱坐空
        If DayunORliunian = "运" Then
            ' The void pair comes from the day pillar, and the period's or year's branch is looked
            ' up in it.
            If InStr(TaipingYindianMing_Kongwang, DayunDZ) > 0 Then
                TKDC_txt = TKDC_txt + "行运逢空，"
            End If
        End If
        '运行中流年坐空
        If DayunORliunian = "流年" Then
            If InStr(TaipingYindianMing_Kongwang, LiunianDZ) > 0 Then
                TKDC_txt = TKDC_txt + "流年逢空，"
            End If
        End If
        '换空
        If DayunORliunian = "运" Then
            ' Mutual void needs both directions: the pillar's void pair holds the period's branch,
            ' and the period's void pair holds the pillar's branch.
            If InStr(XunKong(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ), DayunDZ) > 0 And InStr(XunKong(DayunTG, DayunDZ), Global_BirPaipan_YearDZ) > 0 Then
                TKDC_txt = TKDC_txt + "行运与年柱换空，"
            ElseIf InStr(XunKong(Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ), DayunDZ) > 0 And InStr(XunKong(DayunTG, DayunDZ), Global_BirPaipan_MonthDZ) > 0 Then
                TKDC_txt = TKDC_txt + "行运与月柱换空，"
            ElseIf InStr(XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ), DayunDZ) > 0 And InStr(XunKong(DayunTG, DayunDZ), Global_BirPaipan_DayDZ) > 0 Then
                TKDC_txt = TKDC_txt + "行运与日柱换空，"
            ElseIf InStr(XunKong(Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ), DayunDZ) > 0 And InStr(XunKong(DayunTG, DayunDZ), Global_BirPaipan_TimeDZ) > 0 Then
                TKDC_txt = TKDC_txt + "行运与时柱换空，"
            End If

        End If
        If DayunORliunian = "流年" Then
            If InStr(XunKong(Global_BirPaipan_YearTG, Global_BirPaipan_YearDZ), LiunianDZ) > 0 And InStr(XunKong(LiunianTG, LiunianDZ), Global_BirPaipan_YearDZ) > 0 Then
                TKDC_txt = TKDC_txt + "流年与年柱换空，"
            ElseIf InStr(XunKong(Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ), LiunianDZ) > 0 And InStr(XunKong(LiunianTG, LiunianDZ), Global_BirPaipan_MonthDZ) > 0 Then
                TKDC_txt = TKDC_txt + "流年与月柱换空，"
            ElseIf InStr(XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ), LiunianDZ) > 0 And InStr(XunKong(LiunianTG, LiunianDZ), Global_BirPaipan_DayDZ) > 0 Then
                TKDC_txt = TKDC_txt + "流年与日柱换空，"
            ElseIf InStr(XunKong(Global_BirPaipan_TimeTG, Global_BirPaipan_TimeDZ), LiunianDZ) > 0 And InStr(XunKong(LiunianTG, LiunianDZ), Global_BirPaipan_TimeDZ) > 0 Then
                TKDC_txt = TKDC_txt + "流年与时柱换空，"
            ElseIf InStr(XunKong(LiunianTG, LiunianDZ), DayunDZ) > 0 And InStr(XunKong(DayunTG, DayunDZ), LiunianDZ) > 0 Then
                TKDC_txt = TKDC_txt + "流年与大运换空，"
            End If

        End If

        '魁罡
        If DayunORliunian = "运" Then
            ' Noted only when both the day pillar and the period pillar are among the listed
            ' pairs.
            If InStr("庚辰壬辰戊戌庚戌", Global_BirPaipan_DayTG + Global_BirPaipan_DayDZ) > 0 And InStr("庚辰壬辰戊戌庚戌", DayunTG + DayunDZ) > 0 Then
                TKDC_txt = TKDC_txt + "魁罡在运中重逢，"
            End If
        End If
        '魁罡
        If DayunORliunian = "流年" Then
            If InStr("庚辰壬辰戊戌庚戌", Global_BirPaipan_DayTG + Global_BirPaipan_DayDZ) > 0 And InStr("庚辰壬辰戊戌庚戌", LiunianTG + LiunianDZ) > 0 Then
                TKDC_txt = TKDC_txt + "魁罡在流年重逢，"
            End If
        End If

        ' Yang-blade checks run only for these stems. The blade is the branch where ZhangSheng
        ' gives "帝旺" for the day stem.
        Dim yangganren As String = "甲丙戊庚壬"

        '逢阳刃*****************************************************************************
        If InStr(yangganren, Global_BirPaipan_DayTG) > 0 Then
            If DayunORliunian = "运" Then
                If ZhangSheng(Global_BirPaipan_DayTG, DayunDZ) = "帝旺" Then
                    TKDC_txt = TKDC_txt + "行运逢阳刃，"
                End If
            End If
            If DayunORliunian = "流年" Then
                If ZhangSheng(Global_BirPaipan_DayTG, LiunianDZ) = "帝旺" Then
                    TKDC_txt = TKDC_txt + "流年逢阳刃，"
                End If
            End If
        End If


        ' Every note ends with a full-width comma, so dropping the last character removes the
        ' trailing one. For example, "行运逢空，行运逢阳刃，" becomes "行运逢空，行运逢阳刃".
        If TKDC_txt <> "" Then
            TKDC_txt = TKDC_txt.Substring(0, TKDC_txt.Length - 1)
        End If

        Tiankedichong_Liunian_Dayun_etc = TKDC_txt

    End Function

    ''' <summary>
    ''' Copies the template to a name made from the number, the literal tag, the padded date, the
    ''' level and the order. Returns True only after a copy made without an exception. An existing
    ''' target or a copy error shows a message, clears TargetFile and returns False.
    ''' </summary>
    Private Function CopyFile() As Boolean
        CopyFile = True
        Dim yearString As String = Now.Year.ToString '年份
        Dim monthstring As String = Now.Month.ToString '月份完成
        If CInt(monthstring) < 10 Then
            monthstring = "0" + monthstring
        Else
            monthstring = monthstring '月份完成
        End If
        Dim daystring As String = Now.Day.ToString '日期
        If CInt(daystring) < 10 Then
            daystring = "0" + daystring
        Else
            daystring = daystring '日期完成
        End If
        Dim BianhaoString As String = TextBox_WechatNumber.Text '编号
        Dim DengjiString As String = ComboBox_Dengji.Text '等级
        Dim ShunxuString As String = ComboBox_Shunxu.Text '序号
        '将Word文档中*********************************************************************************************************************************************************
        Dim SourceFile = "D:\2工作\自媒体\1 八字命理\3 客户资料\命书\BRIMETO-2019-VB.doc"
        '编号部分****************
        TargetFile = "D:\2工作\自媒体\1 八字命理\3 客户资料\命书\" + BianhaoString + "-BRIMETO-" + yearString + monthstring + daystring + DengjiString + "-" + ShunxuString + ".doc"

        ' Backslashes are changed to the platform's separator for the existence check only;
        ' File.Copy receives the path as written.
        If Not File.Exists(TargetFile.Replace("\", Path.DirectorySeparatorChar)) Then '判断是否已有存在文件，否则无法新开，若无重复文件，新创建
            Try
                ' Overwrite is set to True, but this line is reached only when the existence check
                ' found no file.
                File.Copy(SourceFile, TargetFile, True)
            Catch ex As Exception
                MessageBox.Show("详批命书创建失败，请检查文件是否正确")
                TargetFile = ""
                CopyFile = False
            End Try
        Else
            MessageBox.Show("存在相同命书文件，请修改文件名")
            TargetFile = ""
            CopyFile = False
        End If

    End Function

    ''' <summary>
    ''' Cuts the given rectangle out of a bitmap and puts the cut-out on the clipboard. The caller's
    ''' bitmap is unchanged, because only the ByVal copy of the reference is reassigned.
    ''' </summary>
    Private Sub CapturePictures(ByVal CaptureBitmap As Bitmap, ByVal LeftPoint As Integer, ByVal topPoint As Integer, ByVal bmpWidth As Integer, ByVal bmpHeight As Integer)
        CaptureBitmap = CaptureBitmap.Clone(New Rectangle(LeftPoint, topPoint, bmpWidth, bmpHeight), PixelFormat.Undefined)
        Clipboard.Clear()
        Clipboard.SetDataObject(CaptureBitmap)
    End Sub

    ''' <summary>
    ''' A double-click selects the whole number so that it can be typed over in one go.
    ''' </summary>
    Private Sub TextBox_WechatNumber_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox_WechatNumber.MouseDoubleClick
        TextBox_WechatNumber.SelectAll()
    End Sub
End Class
End Namespace
