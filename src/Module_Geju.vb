' Decides which named chart patterns (格局) a four-pillar stem-and-branch chart fits. GjPanduan
' splits the eight-character chart into module-level fields for each pillar, derives 纳音 and 胎元
' values, and builds combined strings of the stems, the branches and their 十神 labels. It then
' calls a fixed sequence of pattern tests. Each test shown here sets tempGJname to a candidate
' pattern, appends space-terminated reasons that break it to NotGJreson, and then calls
' GjPanduanshuchu. The tests read only the shared fields, so they depend on GjPanduan having
' filled them first.
Namespace telneria
Partial Module Module_Geju
    ''' <summary>
    ''' Branches of the year, month, day and hour pillars joined in that order; the only public
    ''' string here.
    ''' </summary>
    Public All_DZ As String
    Private All_TG As String
    ''' <summary>
    ''' 十神 labels of the year, month and hour stems joined together; the day stem is left out, so
    ''' InStr checks against this string never see the day pillar.
    ''' </summary>
    Private All_TGss As String
    ''' <summary>
    ''' The 20 hidden-stem labels (4 pillars × 5 slots, row by row) followed by All_TGss.
    ''' </summary>
    Private Geju_AllShishen As String
    Private GejuAllSizhuGZ As String
    ''' <summary>
    ''' Each 纳音 field keeps only the third character of the NaYin result.
    ''' </summary>
    Private yearNayin As String
    Private monthNayin As String
    Private dayNayin As String
    Private timeNayin As String
    Private taiyuanTG As String
    Private taiyuanDZ As String
    Private taiyuanNayin As String
    ''' <summary>
    ''' Candidate pattern name; each test overwrites it before calling GjPanduanshuchu.
    ''' </summary>
    Private tempGJname As String
    Private GejuPaipan_YearTG As String
    Private GejuPaipan_YearDZ As String
    Private GejuPaipan_MonthTG As String
    Private GejuPaipan_MonthDZ As String
    Private GejuPaipan_DayTG As String
    Private GejuPaipan_DayDZ As String
    Private GejuPaipan_TimeTG As String
    Private GejuPaipan_TimeDZ As String
    Private GejuPaipan_AllSizhuGZ As String
    Private GejuPaipan_Sex As String
    Private notGJ As String
    ''' <summary>
    ''' Reset to 0 at the start of every GjPanduan call.
    ''' </summary>
    Private RugeSX As Integer
    Private YisirugeSX As Integer
    ''' <summary>
    ''' First index is the pillar (0 year, 1 month, 2 day, 3 hour); second is the hidden-stem slot
    ''' 0..4. Slot 0 is read as the main qi and slot 1 as the next one.
    ''' </summary>
    Public GJ_DZ_Canggan(3, 4) As String
    ''' <summary>
    ''' Indexed 0..3 for year, month, day and hour, in parallel with GJ_DZ.
    ''' </summary>
    Private GJ_TG(3) As String
    Private GJ_DZ(3) As String
    Private GJ_Shishen_TG(3) As String
    ''' <summary>
    ''' 十神 labels in the same [pillar, slot] layout as GJ_DZ_Canggan.
    ''' </summary>
    Private GJ_Shishen_DZ_Canggan(3, 4) As String
    Private AllGejuName(310) As String
    Private controlSX As Integer = 0
    ''' <summary>
    ''' Accumulates reasons a candidate fails, each ending with a space; an empty value means no
    ''' breaking reason was appended.
    ''' </summary>
    Private NotGJreson As String = ""

    ''' <summary>
    ''' Entry point: loads one chart into the shared fields and runs every pattern test in order.
    ''' </summary>
    Public Sub GjPanduan(ByVal allSizhuGZ As String)

        ' The input must be at least 8 characters (stem then branch for year, month, day and
        ' hour); a shorter string makes Substring throw. Example: "甲子乙丑丙寅丁卯" gives year 甲子, month
        ' 乙丑, day 丙寅 and hour 丁卯.
        GejuPaipan_AllSizhuGZ = allSizhuGZ
        GejuPaipan_YearTG = allSizhuGZ.Substring(0, 1)
        GejuPaipan_YearDZ = allSizhuGZ.Substring(1, 1)
        GejuPaipan_MonthTG = allSizhuGZ.Substring(2, 1)
        GejuPaipan_MonthDZ = allSizhuGZ.Substring(3, 1)
        GejuPaipan_DayTG = allSizhuGZ.Substring(4, 1)
        GejuPaipan_DayDZ = allSizhuGZ.Substring(5, 1)
        GejuPaipan_TimeTG = allSizhuGZ.Substring(6, 1)
        GejuPaipan_TimeDZ = allSizhuGZ.Substring(7, 1)
        ' When Global_ifChunGZPaipan is True, the sex comes from Global_ChunGZ_Sex; otherwise the
        ' value left by an earlier run is kept.
        If Global_ifChunGZPaipan = False Then
            GejuPaipan_Sex = GejuPaipan_Sex
        Else
            GejuPaipan_Sex = Global_ChunGZ_Sex
        End If
        ' Clears per-chart state so results from a previous chart do not carry over.
        controlSX = 0
        RugeSX = 0
        YisirugeSX = 0
        tempGJname = ""
        NotGJreson = ""
        '纳音
        yearNayin = NaYin(GejuPaipan_YearTG, GejuPaipan_YearDZ)
        yearNayin = yearNayin.Substring(2, 1)
        monthNayin = NaYin(GejuPaipan_MonthTG, GejuPaipan_MonthDZ)
        monthNayin = monthNayin.Substring(2, 1)
        dayNayin = NaYin(GejuPaipan_DayTG, GejuPaipan_DayDZ)
        dayNayin = dayNayin.Substring(2, 1)
        timeNayin = NaYin(GejuPaipan_TimeTG, GejuPaipan_TimeDZ)
        timeNayin = timeNayin.Substring(2, 1)

        '月胎元
        taiyuanTG = TaiyuanFunction(GejuPaipan_MonthTG, GejuPaipan_MonthDZ).Substring(0, 1)
        taiyuanDZ = TaiyuanFunction(GejuPaipan_MonthTG, GejuPaipan_MonthDZ).Substring(1, 1)
        taiyuanNayin = NaYin(taiyuanTG, taiyuanDZ)
        taiyuanNayin = taiyuanNayin.Substring(2, 1)

        '各柱的干支
        GJ_TG(0) = GejuPaipan_YearTG
        GJ_TG(1) = GejuPaipan_MonthTG
        GJ_TG(2) = GejuPaipan_DayTG
        GJ_TG(3) = GejuPaipan_TimeTG

        GJ_DZ(0) = GejuPaipan_YearDZ
        GJ_DZ(1) = GejuPaipan_MonthDZ
        GJ_DZ(2) = GejuPaipan_DayDZ
        GJ_DZ(3) = GejuPaipan_TimeDZ

        '第一步：确定所有干支
        Shishen()
        All_TG = GejuPaipan_YearTG + GejuPaipan_MonthTG + GejuPaipan_DayTG + GejuPaipan_TimeTG
        All_DZ = GejuPaipan_YearDZ + GejuPaipan_MonthDZ + GejuPaipan_DayDZ + GejuPaipan_TimeDZ
        All_TGss = GJ_Shishen_TG(0) + GJ_Shishen_TG(1) + GJ_Shishen_TG(3)
        allSizhuGZ = GejuPaipan_YearTG + GejuPaipan_YearDZ + GejuPaipan_MonthTG + GejuPaipan_MonthDZ + GejuPaipan_DayTG + GejuPaipan_DayDZ + GejuPaipan_TimeTG + GejuPaipan_TimeDZ

        '第二步：所有格局存储成一个整体的字符串
        Geju_AllShishen = ""
        For c = 0 To 3
            For D = 0 To 4
                Geju_AllShishen += GJ_Shishen_DZ_Canggan(c, D)
            Next
        Next
        Geju_AllShishen += All_TGss

        '正官格、官格
        ZhengqiGe()
        ZhengguanGe_Tianfuguiren()
        ZhengguanGe_Tianyuanzuolu()
        ZhengguanGe_Suidezhengguan()
        ZhengguanGe_Shishangzhengguan()
        ZhengguanGe_Guanyinlushajuquan()
        ZhengguanGe_Sanheyugui()
        ZhengguanGe_Wuguanhuiju()
        ZhengguanGe_Jinmujiange()
        ZaqiGe()
        PianguanGe_Tianyuanzuosha()
        PianguanGe_Shishangyiweigui()
        PianguanGe_Shishaguiku()
        PianguanGe_Nianshangqisha()
        PianguanGe_Qimingcongsha()
        Suidefucaige()
        ZhengcaiGe_Suidezhengma()
        ZhengcaiGe_Shidezhengma()
        PiancaiGe_Shidezhengma()
        PiancaiGe_Suidezhengma()
        CaiGe_Caiwangshengguan()
        CaiGe_Cailinkumu()
        CaiGe_Tianyuanzuocai()
        CaiGe_Rizuotiancai()
        CaiGe_Qimingcongcai()
        ZhengyinGe_Shifengshengyin()
        ZhengyinGe_Baotaifengyinshou()
        ShanguanGe_Shangguanshangjin()
        ShanguanGe_Shangguanjianguan()
        ShanguanGe_Shangguanhesha()
        ShanguanGe_Shangguandaisha()
        ShishenGe_Tianchushilu()
        ShishenGe_Shishendaihe()
        ShishenGe_Zhuanshihelu()
        ShishenGe_Hongluantianyin()
        ShishenGe_Mochiyongquan()
        ShishenGe_Zhuanyinhelu()
        Shishang_Shangguanshengcaige()
        Yangrenge()
        Rirenge()
        Jianluge()
        Guanshahunza()

        Guanshahunza_Quguanliusha()
        Guanshahunza_Qushaliuguan()

        XiangxingyuguiGe()
        RenqilongbeiGe()
        FeitianlumaGe()
        ziyaosiluGe()
        chouyaosiluGe()
        HuniubensiGe()
        YangjizhusheGe()
        LiuyingchaoyangGe()
        LiuyishuguiGe()
        LiurenqugenGe()
        LiujiaquqianGe()
        JinshenGe()
        KuigangGe()
        RiguiGe()
        RideGe()
        LuyuanhuhuanGe()
        CaiguanshuangmeiGe()
        JinglanchaGe()
        DaochongluGe()
        ChongluGe()
        XingheGe()
        ChonghelumaGe()
        Maoweiyaosi()
        PoguanGe()
        PocaiGe()
        WuzhuanwangGe()
        WuxingcaiguanzhuanwangGe()
        TujurunxiaGe()
        RiluguishiGe()
        RiluguishiGe_Qingyundelu()
        allGongGe()
        JiaqiuGe()
        JialuxiangGe()
        JialukeGe()
        FudexiuqiGe()
        TianyuananluGe()
        LuyuansanhuiGe()
        ZiwushuangbaoGe()
        SiweichunquanGe()
        YiqishengchengGe()
        TianyuanyiqiGe()
        ZhichenyiziGe()
        WuxingjuzuGe()
        YiqiweigenGe()
        LiangganbuzaGe()
        XingzhongdaiheGe()
        DielianfangGe()
        ShencangshamoGe()
        Wuxingyixun()
        Wufujixiangxun()
        Sanqizhenguige()
        Yinjieyangsheng()
        Bazhuanluwang()
        ShunshiGe()
        LumajiaochiGe()

        ' The panel holding exactly one control is treated as no pattern found, and the notice
        ' label is shown.
        If SubMain.Form_Geju.Panel_Ruge.Controls.Count = 1 Then
            SubMain.Form_Geju.Label_Notify_RG.Visible = True
            SubMain.Form_Geju.Label_Notify_RG.Text = "软件没有查询到可入的格局，请人工判断。部分格局疑似入格，请点击 疑似入格 查看！"
        End If
        '格局排盘将所有入格的格局放到GCcollect的公共字符串里面
        App_GCcollect()
    End Sub


    ''' <summary>
    ''' Returns "官杀混杂 " when both 七杀 and 正官 appear as stem labels; otherwise it returns an empty
    ''' string.
    ''' </summary>
    Private Function PDGSHZ() As String
        Dim tempstr As String = ""
        If Number_TGShishen("七杀") > 0 And Number_TGShishen("正官") > 0 Then
            tempstr = "官杀混杂 "
        End If
        Return tempstr
    End Function
    ''' <summary>
    ''' Returns "伤官见官 " when both 正官 and 伤官 appear among the stems.
    ''' </summary>
    Private Function PDSGJG() As String
        Dim tempstr As String = ""
        If Number_TGShishen("正官") > 0 And Number_TGShishen("伤官") > 0 Then
            tempstr = "伤官见官 "
        End If
        Return tempstr
    End Function
    ''' <summary>
    ''' Triggers only when 正官 appears two or more times.
    ''' </summary>
    Private Function PDTGGD() As String
        Dim tempstr As String = ""
        If Number_TGShishen("正官") > 1 Then
            tempstr = "透官过多 "
        End If
        Return tempstr
    End Function
    ''' <summary>
    ''' Returns "倒食 " when both 食神 and 枭神 appear among the stems.
    ''' </summary>
    Private Function PDDS() As String
        Dim tempstr As String = ""
        If Number_TGShishen("食神") > 0 And Number_TGShishen("枭神") > 0 Then
            tempstr = "倒食 "
        End If
        Return tempstr
    End Function
    ''' <summary>
    ''' Joins the four stem checks in a fixed order. Example: with one 七杀 and two 正官 stems and no
    ''' 伤官, 食神 or 枭神, the result is "官杀混杂 透官过多 ".
    ''' </summary>
    Private Function PDtouganshishen() As String
        Dim tempstr As String = ""
        Dim S_GJReason As String = ""
        S_GJReason = PDGSHZ()
        tempstr = tempstr + S_GJReason
        S_GJReason = PDSGJG()
        tempstr = tempstr + S_GJReason
        S_GJReason = PDTGGD()
        tempstr = tempstr + S_GJReason
        S_GJReason = PDDS()
        tempstr = tempstr + S_GJReason
        Return tempstr
    End Function

    ''' <summary>
    ''' 本气格，这里针对月柱地支不是辰、戌、丑、未地支的格局，按月令取格
    ''' </summary>
    Private Sub ZhengqiGe()
        ' Month branches 辰, 戌, 丑 and 未 are left to ZaqiGe, so the two subs never both handle the
        ' same chart.
        If GejuPaipan_MonthDZ = "辰" Or GejuPaipan_MonthDZ = "戌" Or GejuPaipan_MonthDZ = "丑" Or GejuPaipan_MonthDZ = "未" Then
            Exit Sub
        End If

        ' Slot 0 of the month branch chooses the path. When it is 比肩 or 劫财, slot 1 names the
        ' pattern; otherwise slot 0 names it. Example: with slot 0 比肩 and slot 1 正财, the result is
        ' 正财格.
        Dim str_DZhengqi As String = GJ_Shishen_DZ_Canggan(1, 0)
        Dim str_potentialGeju As String = GJ_Shishen_DZ_Canggan(1, 1)
        '正财、偏财、正印、偏印、食神、伤官、正官、七杀        
        '1、 建禄、月刃    建禄、月刃格、绝       无格局   
        If str_DZhengqi = "比肩" Or str_DZhengqi = "劫财" Then
            If str_potentialGeju = "正财" Then        '正财
                tempGJname = "正财格"
                If GJ_Shishen_TG(1) = "比肩" Or GJ_Shishen_TG(1) = "劫财" Then
                    NotGJreson = NotGJreson + "月干有比劫将财星盖头劫夺 "
                End If
                '追加1.1财遇相合的原因，记为破格成格
                For i = 0 To 3
                    '只需要判断三个天干，地支是不需要的，地支是不会相合的；月干除外，月令的干相合只能是食伤财官印。此处忽略空亡
                    Dim str_wuhe1 As String = Module_Geju_Chonghe.GJ_TG_wuhe(GJ_DZ_Canggan(1, 1), GJ_TG(i))
                    If str_wuhe1 = "相合" And i <> 2 Then
                        NotGJreson = NotGJreson + "月令财星被其他天干合走 "
                    End If
                Next
            ElseIf str_potentialGeju = "偏财" Then   '偏财
                tempGJname = "偏财格"
                If GJ_Shishen_TG(1) = "比肩" Or GJ_Shishen_TG(1) = "劫财" Then
                    NotGJreson = NotGJreson + "月干有比劫将财星盖头劫夺 "
                End If
                '追加1.1财遇相合的原因，记为破格成格
                For i As Integer = 0 To 3
                    '只需要判断三个天干，地支是不需要的，地支是不会相合的；月干除外，月令的干相合只能是食伤财官印。此处忽略空亡
                    Dim str_wuhe1 As String = Module_Geju_Chonghe.GJ_TG_wuhe(GJ_DZ_Canggan(1, 1), GJ_TG(i))
                    If str_wuhe1 = "相合" And i <> 2 Then
                        NotGJreson = NotGJreson + "月令财星被其他天干合走 "
                    End If
                Next
            ElseIf str_potentialGeju = "正印" Then
                tempGJname = "正印格"
                If GJ_Shishen_TG(1) = "正财" Or GJ_Shishen_TG(1) = "偏财" Then
                    NotGJreson = NotGJreson + "月干财星显露坏印 "
                End If
            ElseIf str_potentialGeju = "枭神" Then
                tempGJname = "偏印格"
                ' The 倒食 check uses All_TGss, so it looks only at the year, month and hour stems.
                If InStr(All_TGss, "食神") > 0 Then
                    NotGJreson = NotGJreson + "天干有食神，形成倒食 "
                End If
            ElseIf str_potentialGeju = "食神" Then
                tempGJname = "食神格"
            ElseIf str_potentialGeju = "伤官" Then
                tempGJname = "伤官格"
            ElseIf str_potentialGeju = "七杀" Then
                tempGJname = "偏官格"
            ElseIf str_potentialGeju = "正官" Then '正官
                tempGJname = "正官格"
                If GJ_Shishen_TG(1) = "伤官" Then
                    NotGJreson = NotGJreson + "月干有伤官压制官星 "
                End If
                For i As Integer = 0 To 3
                    Dim str_wuhe1 As String = Module_Geju_Chonghe.GJ_TG_wuhe(GJ_DZ_Canggan(1, 1), GJ_TG(i))
                    If str_wuhe1 = "相合" And i <> 2 Then
                        NotGJreson = NotGJreson + "月令官星被其他天干合走(贪合忘官) "
                    End If
                Next
            Else
                Exit Sub
            End If
        End If

        '2、 羊刃     有格局
        If str_DZhengqi <> "比肩" Then
            If str_DZhengqi <> "劫财" Then
                If str_DZhengqi = "正财" Then        '正财
                    tempGJname = "正财格"
                    If GJ_Shishen_TG(1) = "比肩" Or GJ_Shishen_TG(1) = "劫财" Then
                        NotGJreson = NotGJreson + "月干有比劫将财星盖头劫夺 "
                    End If
                    '追加1.1财遇相合的原因，记为破格成格
                    For i As Integer = 0 To 3
                        '只需要判断三个天干，地支是不需要的，地支是不会相合的；月干除外，月令的干相合只能是食伤财官印。此处忽略空亡
                        Dim str_wuhe1 As String = Module_Geju_Chonghe.GJ_TG_wuhe(GJ_DZ_Canggan(1, 0), GJ_TG(i))
                        If str_wuhe1 = "相合" And i <> 2 Then
                            NotGJreson = NotGJreson + "月令财星被其他天干合走 "
                        End If
                    Next
                ElseIf str_DZhengqi = "偏财" Then   '偏财
                    tempGJname = "偏财格"
                    If GJ_Shishen_TG(1) = "比肩" Or GJ_Shishen_TG(1) = "劫财" Then
                        NotGJreson = NotGJreson + "月干有比劫将财星盖头劫夺 "
                    End If
                    '追加1.1财遇相合的原因，记为破格成格
                    For i As Integer = 0 To 3
                        '只需要判断三个天干，地支是不需要的，地支是不会相合的；月干除外，月令的干相合只能是食伤财官印。此处忽略空亡
                        Dim str_wuhe1 As String = Module_Geju_Chonghe.GJ_TG_wuhe(GJ_DZ_Canggan(1, 0), GJ_TG(i))
                        If str_wuhe1 = "相合" And i <> 2 Then
                            NotGJreson = NotGJreson + "月令财星被其他天干合走 "
                        End If
                    Next
                ElseIf str_DZhengqi = "正印" Then
                    tempGJname = "正印格"
                    If GJ_Shishen_TG(1) = "正财" Or GJ_Shishen_TG(1) = "偏财" Then
                        NotGJreson = NotGJreson + "月干财星显露坏印 "
                    End If
                ElseIf str_DZhengqi = "枭神" Then
                    tempGJname = "偏印格"
                    If InStr(All_TGss, "食神") > 0 Then
                        NotGJreson = NotGJreson + "天干有食神，形成倒食 "
                    End If
                ElseIf str_DZhengqi = "食神" Then
                    tempGJname = "食神格"
                ElseIf str_DZhengqi = "伤官" Then
                    tempGJname = "伤官格"
                ElseIf str_DZhengqi = "七杀" Then
                    tempGJname = "偏官格"
                ElseIf str_DZhengqi = "正官" Then '正官
                    tempGJname = "正官格"
                    If GJ_Shishen_TG(1) = "伤官" Then
                        NotGJreson = NotGJreson + "月干有伤官压制官星 "
                    End If
                    For i As Integer = 0 To 3
                        Dim str_wuhe1 As String = Module_Geju_Chonghe.GJ_TG_wuhe(GJ_DZ_Canggan(1, 0), GJ_TG(i))
                        If str_wuhe1 = "相合" And i <> 2 Then
                            NotGJreson = NotGJreson + "月令官星被其他天干合走(贪合忘官) "
                        End If
                    Next
                Else
                    ' An unlisted slot-0 label, such as 比肩 never reaching here, exits before any
                    ' output.
                    Exit Sub
                End If
            End If
        End If

        '所有的格局，必须都要判断是不是有地支的相冲、刑、破、害、空亡等，同时也要判断月干的神煞（比如月干与地支相冲为绝不入格，月干为枭神和食神一起出现为倒食则月令除食神格外不能入格，这些都是破格的大事，有时候人们喜欢破而后成）
        Dim StrNifferent As String = ""
        ' The month branch is checked for empty/void and for clash, punishment, break and harm
        ' under the label "月令", and then the stem-level checks are added.
        StrNifferent = Module_Geju_Chonghe.PDXiongkong(GejuPaipan_MonthDZ, "月令")
        NotGJreson = NotGJreson + StrNifferent

        StrNifferent = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_MonthDZ, "月令")
        NotGJreson = NotGJreson + StrNifferent

        StrNifferent = PDtouganshishen()
        NotGJreson = NotGJreson + StrNifferent

        ' Called once per pattern chosen above, after all reasons for it have been collected.
        GjPanduanshuchu()


    End Sub

    '杂气格，这里主要针对月柱地支是辰、戌、丑、未地支的格局，叫“四墓土格”
    Private Sub ZaqiGe()
        ' Handles only the four month branches that ZhengqiGe skips.
        If GejuPaipan_MonthDZ = "辰" Or GejuPaipan_MonthDZ = "戌" Or GejuPaipan_MonthDZ = "丑" Or GejuPaipan_MonthDZ = "未" Then
            Dim str_DZhengqi As String = GJ_Shishen_DZ_Canggan(1, 0)
            Dim str_potentialGeju As String = GJ_Shishen_DZ_Canggan(1, 1)
            '正财、偏财、正印、偏印、食神、伤官、正官、七杀        
            Dim str_OtherBensheng As String
            ' Scans the month branch's hidden stems in slot order. The first slot whose label is
            ' 正官/七杀, 财 or 印 and whose category also appears in All_TGss wins. Example: if slot 0
            ' is 正财 but no 财 label appears among the stems, while slot 1 is 正官 and 七杀 appears
            ' among the stems, the result is 杂气正官格.
            For i As Integer = 0 To 4
                If GJ_Shishen_DZ_Canggan(1, i) = "正官" And (InStr(All_TGss, "正官") > 0 Or InStr(All_TGss, "七杀") > 0) Then '杂气正官。

                    tempGJname = "杂气正官格"
                    str_OtherBensheng = GJ_Shishen_DZ_Canggan(1, i)
                    Exit For
                ElseIf GJ_Shishen_DZ_Canggan(1, i) = "七杀" And (InStr(All_TGss, "正官") > 0 Or InStr(All_TGss, "七杀") > 0) Then '杂气七杀。
                    tempGJname = "杂气七杀格"
                    str_OtherBensheng = GJ_Shishen_DZ_Canggan(1, i)
                    Exit For
                ElseIf GJ_Shishen_DZ_Canggan(1, i) = "正财" And (InStr(All_TGss, "正财") > 0 Or InStr(All_TGss, "偏财") > 0) Then '杂气正财。
                    tempGJname = "杂气正财格"
                    str_OtherBensheng = GJ_Shishen_DZ_Canggan(1, i)
                    Exit For
                ElseIf GJ_Shishen_DZ_Canggan(1, i) = "偏财" And (InStr(All_TGss, "正财") > 0 Or InStr(All_TGss, "偏财") > 0) Then '杂气偏财。
                    tempGJname = "杂气偏财格"
                    str_OtherBensheng = GJ_Shishen_DZ_Canggan(1, i)
                    Exit For
                ElseIf GJ_Shishen_DZ_Canggan(1, i) = "正印" And (InStr(All_TGss, "正印") > 0 Or InStr(All_TGss, "枭神") > 0) Then '杂气正印。
                    tempGJname = "杂气正印格"
                    str_OtherBensheng = GJ_Shishen_DZ_Canggan(1, i)
                    Exit For
                ElseIf GJ_Shishen_DZ_Canggan(1, i) = "枭神" And (InStr(All_TGss, "正印") > 0 Or InStr(All_TGss, "枭神") > 0) Then '杂气偏印。
                    tempGJname = "杂气偏印格"
                    ' For 枭神 the label passed to the checks is "偏印", not the slot's own text.
                    str_OtherBensheng = "偏印"
                    Exit For
                End If
            Next
            ' Stays Nothing when no slot matched, and no pattern is emitted.
            If str_OtherBensheng Is Nothing Then
                Exit Sub
            End If
            Dim StrNifferent As String = ""
            StrNifferent = Module_Geju_Chonghe.PDXiongkong(GejuPaipan_MonthDZ, str_OtherBensheng)
            NotGJreson = NotGJreson + StrNifferent
            StrNifferent = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_MonthDZ, str_OtherBensheng)
            NotGJreson = NotGJreson + StrNifferent
            StrNifferent = PDtouganshishen()
            NotGJreson = NotGJreson + StrNifferent
            GjPanduanshuchu()

        End If
    End Sub

    ''' <summary>
    ''' Requires exactly one 正官 among the stems.
    ''' </summary>
    Private Sub ZhengguanGe_Tianfuguiren()
        Dim NifferentSTR As String = ""
        If Number_TGShishen("正官") = 1 Then
            Dim guanxindizhi As String
            ' Checks year, month and hour in that order, and the day stem is never considered. The
            ' first pillar with a 正官 stem must have ZhangSheng return "临官" for that pillar;
            ' otherwise the sub exits even if a later pillar would qualify.
            If GJ_Shishen_TG(0) = "正官" Then
                If ZhangSheng(GejuPaipan_YearTG, GejuPaipan_YearDZ) = "临官" Then
                    guanxindizhi = GejuPaipan_YearDZ
                Else
                    Exit Sub
                End If
            ElseIf GJ_Shishen_TG(1) = "正官" Then
                If ZhangSheng(GejuPaipan_MonthTG, GejuPaipan_MonthDZ) = "临官" Then
                    guanxindizhi = GejuPaipan_MonthDZ
                Else
                    Exit Sub
                End If
            ElseIf GJ_Shishen_TG(3) = "正官" Then
                If ZhangSheng(GejuPaipan_TimeTG, GejuPaipan_TimeDZ) = "临官" Then
                    guanxindizhi = GejuPaipan_TimeDZ
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            ' The pillar found above supplies the branch for the 禄 checks.
            tempGJname = "正官变格·天福贵人"
            NifferentSTR = PDXiongkong(guanxindizhi, "禄")
            NotGJreson = NotGJreson + NifferentSTR
            NifferentSTR = PDxingchongpohai(guanxindizhi, "禄")
            NotGJreson = NotGJreson + NifferentSTR
            NifferentSTR = PDtouganshishen()
            NotGJreson = NotGJreson + NifferentSTR
            GjPanduanshuchu()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Emits 天元坐禄 when any hidden stem of the day branch is labelled 正官.
    ''' </summary>
    Private Sub ZhengguanGe_Tianyuanzuolu()
        Dim NifferentSTR As String = ""
        For i As Integer = 0 To 4
            If GJ_Shishen_DZ_Canggan(2, i) = "正官" Then
                tempGJname = "正官变格·天元坐禄"
                NifferentSTR = PDXiongkong(GejuPaipan_DayDZ, "官星")
                NotGJreson = NotGJreson + NifferentSTR
                NifferentSTR = PDxingchongpohai(GejuPaipan_DayDZ, "官星")
                NotGJreson = NotGJreson + NifferentSTR

                NifferentSTR = PDtouganshishen()
                NotGJreson = NotGJreson + NifferentSTR


                GjPanduanshuchu()

                ' Exit For keeps output to one per chart, even if several slots hold 正官.
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only hidden-stem slots 0 and 1 of the year branch, plus the year stem, are examined.
    ''' </summary>
    Private Sub ZhengguanGe_Suidezhengguan()
        Dim NifferentSTR As String = ""
        If GJ_Shishen_DZ_Canggan(0, 0) = "正官" Or GJ_Shishen_DZ_Canggan(0, 1) = "正官" Or GJ_Shishen_TG(0) = "正官" Then
            tempGJname = "正官变格·岁德正官"
            NifferentSTR = PDXiongkong(GejuPaipan_YearDZ, "官星")
            NotGJreson = NotGJreson + NifferentSTR
            ' The clash, punishment, break and harm check runs only when 正官 is hidden in the year
            ' branch. If it appears only on the year stem, just the empty/void and stem checks
            ' apply.
            If GJ_Shishen_DZ_Canggan(0, 0) = "正官" Or GJ_Shishen_DZ_Canggan(0, 1) = "正官" Then
                NifferentSTR = PDxingchongpohai(GejuPaipan_YearDZ, "官星")
                NotGJreson = NotGJreson + NifferentSTR

            End If
            NifferentSTR = PDtouganshishen()
            NotGJreson = NotGJreson + NifferentSTR
            ' A 伤官 in year slots 0 or 1 adds a same-pillar reason on top of any stem-level 伤官见官.
            If GJ_Shishen_DZ_Canggan(0, 0) = "伤官" Or GJ_Shishen_DZ_Canggan(0, 1) = "伤官" Then '同柱伤官见官。
                NifferentSTR = "同柱伤官见官 "
                NotGJreson = NotGJreson + NifferentSTR
            End If


            GjPanduanshuchu()

        End If
    End Sub
    ''' <summary>
    ''' Same rules as the year-pillar test, applied to the hour pillar.
    ''' </summary>
    Private Sub ZhengguanGe_Shishangzhengguan()
        Dim NifferentSTR As String = ""
        If GJ_Shishen_DZ_Canggan(3, 0) = "正官" Or GJ_Shishen_DZ_Canggan(3, 1) = "正官" Or GJ_Shishen_TG(3) = "正官" Then
            tempGJname = "正官变格·时上正官"
            NifferentSTR = PDXiongkong(GejuPaipan_TimeDZ, "官星")

            NotGJreson = NotGJreson + NifferentSTR
            If GJ_Shishen_DZ_Canggan(3, 0) = "正官" Or GJ_Shishen_DZ_Canggan(3, 1) = "正官" Then
                NifferentSTR = PDxingchongpohai(GejuPaipan_TimeDZ, "官星")
                NotGJreson = NotGJreson + NifferentSTR
            End If
            NifferentSTR = PDtouganshishen()
            NotGJreson = NotGJreson + NifferentSTR
            If GJ_Shishen_DZ_Canggan(3, 0) = "伤官" Or GJ_Shishen_DZ_Canggan(3, 1) = "伤官" Then '同柱伤官见官。
                NifferentSTR = "同柱伤官见官 "
                NotGJreson = NotGJreson + NifferentSTR
            End If

            GjPanduanshuchu()

        End If
    End Sub

    ''' <summary>
    ''' Looks for a pillar whose stem is labelled 正官 and also equals the first character of
    ''' Dunyuan_WuHU for the day stem and that pillar's branch.
    ''' </summary>
    Private Sub ZhengguanGe_Tiguanguiren()
        Dim NifferentSTR As String = ""
        Dim GuanDizhiGZ As Integer
        Dim found As Boolean = False
        For i As Integer = 0 To 3
            ' All four pillars are scanned, the day pillar included, and the first match in
            ' year-to-hour order is used.
            If Dunyuan_WuHU(GejuPaipan_DayTG, GJ_DZ(i), 0)(0).ToString = GJ_TG(i) And GJ_Shishen_TG(i) = "正官" Then
                GuanDizhiGZ = i
                found = True
                Exit For
            End If
        Next
        ' found is needed because GuanDizhiGZ defaults to 0 and could not tell a year-pillar match
        ' from no match.
        If Not found Then
            Exit Sub
        End If

        tempGJname = "正官变格·天官贵人"

        ' Only the clash, punishment, break and harm check and the stem checks are applied to the
        ' matched branch.
        NifferentSTR = PDxingchongpohai(GJ_DZ(GuanDizhiGZ), "官星")
        NotGJreson = NotGJreson + NifferentSTR
        NifferentSTR = PDtouganshishen()
        NotGJreson = NotGJreson + NifferentSTR
        GjPanduanshuchu()

    End Sub

End Module

End Namespace
