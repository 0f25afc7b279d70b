' Tests a chart against a series of named patterns (格). Each method reads shared pillar fields
' such as the GejuPaipan_* values, taiyuanTG/taiyuanDZ, All_TG, All_DZ, All_TGss, GJ_TG, GJ_DZ and
' GJ_Shishen_DZ_Canggan. When a method's trigger holds, it sets tempGJname, appends reason text to
' NotGJreson, and then calls GjPanduanshuchu. That order matters because GjPanduanshuchu runs with
' whatever those two fields hold at that moment, and these methods only append to NotGJreson and
' never reset it. Helpers from Module_Geju_Chonghe and Function_SizhuPaipan supply growth stages,
' 旬空, 合 partners, clash text and PDtouganshishen text.
Namespace telneria
Partial Module Module_Geju

    ''' <summary>
    ''' Fires when six stems (four pillars, taiyuanTG and the 命宫 stem), each paired with its 五合
    ''' partner, cover all ten stems. It also fires when eight branch-position values (four pillars,
    ''' taiyuanDZ, the 命宫 branch, the day pillar's ZhangSheng result and the day branch's 驿马), each
    ''' paired with its 六合 partner, cover all twelve branches.
    ''' </summary>
    Private Sub LiuweixiangchengGe()
        '=========================================六位相乘

        Dim Mi, Miwx As String
        ' MinggongFunction must return at least two characters: the first is used as the 命宫 stem
        ' and the second as its branch; a shorter result makes Substring throw.
        Mi = Function_TaiyuanJisuan.MinggongFunction(GejuPaipan_YearTG, GejuPaipan_MonthDZ, GejuPaipan_TimeDZ)

        Miwx = Mi.Substring(0, 1)
        ' Miwx must be read before Mi is overwritten with its own second character.
        Mi = Mi.Substring(1, 1)

        '甲己牛羊巳尾狗，乙庚龙鼠马猪宫，
        '丙辛虎兔蛇鸡地，丁壬兔猴辰戌中，
        '戊癸犬龙逢羝鼠，壬乙亥虎寅马同。
        '此地支合地支,天干合地支.

        Dim Yiw, Sw As String
        Yiw = Module_Geju_Chonghe.Yima(GejuPaipan_DayDZ)

        Sw = Function_SizhuPaipan.ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ)

        '甲己丙庚壬，
        '乙丁己丙寅，
        '四柱天干合相连, 六位相乘格凶方!

        Dim dtg(), ddz() As String
        ' Index 0 is Nothing so every loop below can run from 1; dtg holds 6 entries and ddz holds
        ' 8.
        dtg = {Nothing, GejuPaipan_YearTG, GejuPaipan_MonthTG, GejuPaipan_DayTG, GejuPaipan_TimeTG, taiyuanTG, Miwx}
        ddz = {Nothing, GejuPaipan_YearDZ, GejuPaipan_MonthDZ, GejuPaipan_DayDZ, GejuPaipan_TimeDZ, taiyuanDZ, Mi, Sw, Yiw}

        Dim tg() As String
        ReDim tg(6)

        Dim i As Integer
        For i = 1 To 6
            ' Each partner is stored at the same index as its source, so the concatenation below
            ' keeps source and partner side by side.
            tg(i) = Module_Geju_Chonghe.TG_SearchWuhe(dtg(i))
        Next

        Dim dz() As String
        ReDim dz(8)

        For i = 1 To 8
            dz(i) = Module_Geju_Chonghe.GJ_Determine_DZ_liuhe(ddz(i))
        Next

        Dim tgstr, dzstr As String

        tgstr = ""
        For i = 1 To 6
            tgstr += dtg(i) & tg(i)
        Next

        dzstr = ""
        For i = 1 To 8
            dzstr += ddz(i) & dz(i)
        Next

        Dim str(), str_() As String
        ' Both tables are sized 12: str uses only indices 1 to 10, and index 0 is unused in both.
        ReDim str(12), str_(12)
        str(1) = "甲"
        str(2) = "乙"
        str(3) = "丙"
        str(4) = "丁"
        str(5) = "戊"
        str(6) = "己"
        str(7) = "庚"
        str(8) = "辛"
        str(9) = "壬"
        str(10) = "癸"

        str_(1) = "子"
        str_(2) = "丑"
        str_(3) = "寅"
        str_(4) = "卯"
        str_(5) = "辰"
        str_(6) = "巳"
        str_(7) = "午"
        str_(8) = "未"
        str_(9) = "申"
        str_(10) = "酉"
        str_(11) = "戌"
        str_(12) = "亥"
        For i = 1 To 10
            ' Split length minus one counts occurrences. The first stem with zero occurrences ends
            ' the loop, so reaching i = 10 with 癸 present means all ten stems occur in tgstr.
            If tgstr.Split(str(i)).Length - 1 = 0 Then Exit For

            ' Example: if tgstr lacks only 丁, the loop exits at i = 4 and the branch test below
            ' still runs.
            If i = 10 Then
                tempGJname = "六位相乘格"
                GjPanduanshuchu()
                Exit Sub
            End If
        Next

        ' The same completeness test runs over the twelve branches. It is reached only when the
        ' stem test did not fire, because that path exits the Sub, so the pattern is reported at
        ' most once.
        For i = 1 To 12
            If dzstr.Split(str_(i)).Length - 1 = 0 Then Exit For
            If i = 12 Then
                tempGJname = "六位相乘格"
                GjPanduanshuchu()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts must be exactly 1. A chart with two 甲 fails the first group, even with 庚, 丙 and 壬
    ''' present, because the 甲 count is 2.
    ''' </summary>
    Private Sub ShencangshamoGe()
        '=========================================神藏杀没
        If (All_TG.Split("甲").Length - 1 = 1 And All_TG.Split("庚").Length - 1 = 1 And All_TG.Split("丙").Length - 1 = 1 And All_TG.Split("壬").Length - 1 = 1) Or (All_TG.Split("乙").Length - 1 = 1 And All_TG.Split("辛").Length - 1 = 1 And All_TG.Split("丁").Length - 1 = 1 And All_TG.Split("癸").Length - 1 = 1) Then
            tempGJname = "神藏杀没格"
            GjPanduanshuchu()
        End If
    End Sub

    ''' <summary>
    ''' Compares the XunKong results of five pillars, the four plus taiyuanTG/taiyuanDZ, and fires
    ''' only when all are equal.
    ''' </summary>
    Private Sub Wuxingyixun()
        '=========================================五行一旬
        Dim a, b, c, d, e As String
        a = Function_SizhuPaipan.XunKong(GejuPaipan_YearTG, GejuPaipan_YearDZ)
        b = Function_SizhuPaipan.XunKong(GejuPaipan_MonthTG, GejuPaipan_MonthDZ)
        c = Function_SizhuPaipan.XunKong(GejuPaipan_DayTG, GejuPaipan_DayDZ)
        d = Function_SizhuPaipan.XunKong(GejuPaipan_TimeTG, GejuPaipan_TimeDZ)
        e = Function_SizhuPaipan.XunKong(taiyuanTG, taiyuanDZ)

        If a = b And b = c And c = d And d = e Then
            tempGJname = "五行一旬格"
            GjPanduanshuchu()
        End If
    End Sub
    ''' <summary>
    ''' This is the opposite test to Wuxingyixun: all five XunKong results must differ.
    ''' </summary>
    Private Sub Wufujixiangxun()
        '=========================================五福集祥旬
        Dim a, b, c, d, e As String
        Dim xunkongzhu() As String
        Dim i, j As Integer
        a = Function_SizhuPaipan.XunKong(GejuPaipan_YearTG, GejuPaipan_YearDZ)
        b = Function_SizhuPaipan.XunKong(GejuPaipan_MonthTG, GejuPaipan_MonthDZ)
        c = Function_SizhuPaipan.XunKong(GejuPaipan_DayTG, GejuPaipan_DayDZ)
        d = Function_SizhuPaipan.XunKong(GejuPaipan_TimeTG, GejuPaipan_TimeDZ)
        e = Function_SizhuPaipan.XunKong(taiyuanTG, taiyuanDZ)


        xunkongzhu = {a, b, c, d, e}
        ' Checks all ten pairs of the five values; the first equal pair leaves before tempGJname
        ' is set.
        For i = 0 To 4
            For j = i + 1 To 4
                If xunkongzhu(i) = xunkongzhu(j) Then Exit Sub
            Next
        Next

        tempGJname = "五福集祥格"
        GjPanduanshuchu()
    End Sub

    ''' <summary>
    ''' Fires when All_TGss contains 正官, 正财 and 正印. Only the year, month and time branches go to
    ''' PDXiongkong, not the day branch, and the PDtouganshishen text is appended last.
    ''' </summary>
    Private Sub Sanqizhenguige()
        '年月时干见三奇+八字无冲年月时。
        '--用《周易八字绝真一定贵》里的名字
        If InStr(All_TGss, "正官") > 0 And InStr(All_TGss, "正财") > 0 And InStr(All_TGss, "正印") > 0 Then
            tempGJname = "三奇真贵格"
            Dim reson As String = ""
            NotGJreson += Module_Geju_Chonghe.PDXiongkong(GejuPaipan_YearDZ, "年柱")

            NotGJreson += Module_Geju_Chonghe.PDXiongkong(GejuPaipan_MonthDZ, "月柱")

            NotGJreson += Module_Geju_Chonghe.PDXiongkong(GejuPaipan_TimeDZ, "时柱")

            reson = PDtouganshishen()
            NotGJreson += reson

            GjPanduanshuchu()
        End If

    End Sub

    ''' <summary>
    ''' Maps a yin day stem to the yang stem of the same element; only the five yin stems get a
    ''' counterpart. It then searches GJ_DZ(0..3) for a branch among 寅申巳亥 where that yang stem is at
    ''' 长生.
    ''' </summary>
    Private Sub Yinjieyangsheng()
        Dim sheng(3) As String
        Dim ch As String = ""
        If GejuPaipan_DayTG = "乙" Then
            ch = "甲"
        ElseIf GejuPaipan_DayTG = "丁" Then
            ch = "丙"
        ElseIf GejuPaipan_DayTG = "己" Then
            ch = "戊"
        ElseIf GejuPaipan_DayTG = "辛" Then
            ch = "庚"
        ElseIf GejuPaipan_DayTG = "癸" Then
            ch = "壬"
        End If
        ' Stops at the first qualifying branch, and only that branch is passed to PDXiongkong.
        ' Example: if GJ_DZ(1) qualifies, GJ_DZ(2) and GJ_DZ(3) are never examined.
        For i As Integer = 0 To 3
            sheng(i) = Function_SizhuPaipan.ZhangSheng(ch, GJ_DZ(i))
            If sheng(i) = "长生" And InStr("寅申巳亥", GJ_DZ(i)) > 0 Then
                NotGJreson += Module_Geju_Chonghe.PDXiongkong(GJ_DZ(i), "阳干长生处")
                GoTo yinjieyangsheng_
            End If

        Next
        ' No qualifying branch was found, so the method leaves without naming a pattern.
        Exit Sub
yinjieyangsheng_:

        tempGJname = "阴借阳生格"

        Dim reson As String = ""
        reson = PDtouganshishen()

        NotGJreson += reson

        GjPanduanshuchu()
    End Sub
    ''' <summary>
    ''' Fires when the day stem is at 临官 on its own day branch; RiluguishiGe tests the time branch
    ''' instead.
    ''' </summary>
    Private Sub Bazhuanluwang()
        If Function_SizhuPaipan.ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ) = "临官" Then
            tempGJname = "八专禄旺格"

            Dim reson As String = ""
            reson = PDtouganshishen()

            NotGJreson += reson

            GjPanduanshuchu()

        End If

    End Sub

    Private Sub ShunshiGe()
        '=========================================
        '顺食
        For i As Integer = 0 To 2
            If Function_SizhuPaipan.TGshishen(GJ_TG(i), GJ_TG(i + 1)) = "食神" Then

            Else
                Exit Sub
            End If
        Next
        tempGJname = "顺食格"
        ' Scans the first two hidden-stem slots of all four branches. Each 枭神 found appends the
        ' same note, so it can appear up to eight times. Unlike most methods here, no
        ' PDtouganshishen text is added.
        For i As Integer = 0 To 3
            For j As Integer = 0 To 1
                If GJ_Shishen_DZ_Canggan(i, j) = "枭神" Then
                    NotGJreson += "地支藏干本气有枭神倒食 "

                End If
            Next
        Next
        GjPanduanshuchu()
    End Sub

    Private Sub LumajiaochiGe()
        Dim yima, yima2, las As String
        yima = Module_Geju_Chonghe.Yima(GejuPaipan_DayDZ)
        yima2 = Module_Geju_Chonghe.Yima(GejuPaipan_TimeDZ)
        ' This is a cross test. The day stem must be at 临官 on the time branch's 驿马, and the time
        ' stem must be at 临官 on the day branch's 驿马; one direction alone is not enough.
        If Function_SizhuPaipan.ZhangSheng(GejuPaipan_DayTG, yima2) = "临官" And Function_SizhuPaipan.ZhangSheng(GejuPaipan_TimeTG, yima) = "临官" Then
            tempGJname = "禄马交驰格"
            Dim reson As String
            NotGJreson += Module_Geju_Chonghe.PDXiongkong(GejuPaipan_DayDZ, "日支")

            NotGJreson += Module_Geju_Chonghe.PDXiongkong(GejuPaipan_TimeDZ, "时支")

            ' Both the day and time branches are checked against GejuPaipan_AllSizhuGZ through the
            ' RemoveBetweenDayTime variant, and the two results are joined before being appended.
            las = Module_Geju_Chonghe.PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_DayDZ, "日支")
            las += Module_Geju_Chonghe.PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_TimeDZ, "时支")
            NotGJreson += las

            reson = PDtouganshishen()
            NotGJreson += reson

            GjPanduanshuchu()
        End If

    End Sub

    Private Sub JinshenGe()
        '=========================================
        If GejuPaipan_DayTG = "甲" And InStr("癸酉辛巳乙丑己巳", GejuPaipan_TimeTG + GejuPaipan_TimeDZ) > 0 Then
            tempGJname = "金神格"
            Dim reson As String = ""
            ' The water and fire checks below only add notes; none of them stops the pattern from
            ' being reported.
            If GejuPaipan_MonthDZ = "子" Or GejuPaipan_MonthDZ = "亥" Or InStr(All_TG, "壬") > 0 Or InStr(All_TG, "癸") > 0 Then
                NotGJreson += "月支为水或天干有水 "
            End If
            If (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0) Or (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0) Then
                NotGJreson += "地支水局 "
            End If
            ' Either 寅午戌 or 巳午未 must be complete among All_DZ; otherwise the missing-fire note is
            ' added.
            If Not ((InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0) Or (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0)) Then
                NotGJreson += "四柱地支未形成火局 "
            End If

            NotGJreson += reson
            GjPanduanshuchu()
        End If

    End Sub

    Private Sub KuigangGe()
        ' The day pillar must be 庚辰, 壬辰, 戊戌 or 庚戌, matched with the same stem-branch pairing as in
        ' JinshenGe.
        If InStr("庚辰壬辰戊戌庚戌", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            tempGJname = "魁罡格"
            Dim reson As String = ""
            If InStr(All_TGss, "正财") > 0 Then

                NotGJreson += "天干上有正财 "
            End If
            If InStr(All_TGss, "偏财") > 0 Then

                NotGJreson += "天干上有偏财 "
            End If
            If InStr(All_TGss, "正官") > 0 Then

                NotGJreson += "天干上有正官 "
            End If
            If InStr(All_TGss, "七杀") > 0 Then

                NotGJreson += "天干上有七杀 "
            End If
            Dim sstr As String
            ' Row 1 is read as the month branch. Its first two hidden-stem slots are joined so
            ' that one InStr covers both.
            sstr = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(sstr, "正官") > 0 Or InStr(sstr, "七杀") > 0 Then

                NotGJreson += "月令本气藏官杀 "
            End If
            reson = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "日支")

            NotGJreson += reson
            GjPanduanshuchu()
        End If
    End Sub

    Private Sub RiguiGe()
        ' Only the day branch is checked by PDxingchongpohai, under the label 天乙贵人.
        If InStr("丁酉丁亥癸巳癸卯", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            tempGJname = "日贵格"
            Dim reson As String = ""

            reson = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "天乙贵人")

            NotGJreson += reson
            GjPanduanshuchu()
        End If

    End Sub

    Private Sub RideGe()
        ' The 、 separators do not disturb matching, because the day pillar is two characters and
        ' never contains 、.
        If InStr("甲寅、丙辰、戊辰、庚辰、壬戌", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            tempGJname = "日德格"
            Dim reson As String = ""
            If InStr(All_TGss, "正财") > 0 Then
                NotGJreson += "天干上有正财 "
            End If
            If InStr(All_TGss, "偏财") > 0 Then
                NotGJreson += "天干上有偏财 "
            End If
            If InStr(All_TGss, "正官") > 0 Then
                NotGJreson += "天干上有正官 "
            End If
            If InStr(All_TGss, "七杀") > 0 Then
                NotGJreson += "天干上有七杀 "
            End If
            Dim sstr As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(sstr, "正官") > 0 Or InStr(sstr, "七杀") > 0 Then
                NotGJreson += "月令本气藏官杀 "
            End If
            ' Any other pillar that also falls in the 魁罡 list adds a note.
            If InStr("庚辰壬辰戊戌庚戌", GejuPaipan_YearTG + GejuPaipan_YearDZ) > 0 Or InStr("庚辰壬辰戊戌庚戌", GejuPaipan_MonthTG + GejuPaipan_MonthDZ) > 0 Or InStr("庚辰壬辰戊戌庚戌", GejuPaipan_TimeTG + GejuPaipan_TimeDZ) > 0 Then
                NotGJreson += "除日柱外还有魁罡 "
            End If
            reson = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "日德")

            NotGJreson += reson
            GjPanduanshuchu()
        End If
    End Sub

    Private Sub JinglanchaGe()
        If InStr("庚申、庚子、庚辰", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            ' Requires both a day pillar among 庚申, 庚子 and 庚辰 and a complete 亥子丑 or 申子辰 set among
            ' All_DZ; otherwise nothing is recorded.
            If (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0) Or (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0) Then
                tempGJname = "井栏叉格"
                If InStr(All_TGss, "正官") > 0 Then
                    NotGJreson += "天干上有正官 "
                End If
                If InStr(All_TGss, "七杀") > 0 Then
                    NotGJreson += "天干上有七杀 "
                End If
                Dim sstr As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
                If InStr(sstr, "正官") > 0 Or InStr(sstr, "七杀") > 0 Then
                    NotGJreson += "月令本气藏官杀 "
                End If
                ' A 午 triggers both this note and the 午填实 note below, so both texts are appended.
                If InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "戌") > 0 Then
                    NotGJreson += "地支有寅、午、戌之一 "
                End If
                If InStr(All_DZ, "巳") > 0 Then
                    NotGJreson += "巳填实 "

                End If
                If InStr(All_DZ, "午") > 0 Then
                    NotGJreson += "午填实 "

                End If
                GjPanduanshuchu()
            End If
        End If

    End Sub


    Private Sub CaiguanshuangmeiGe()
        If InStr("壬午、癸巳", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            tempGJname = "财官双美（禄马同乡）格"
            Dim reson As String = ""

            ' The day-branch clash text comes first, then the PDtouganshishen text.
            reson = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "日支")

            NotGJreson += reson

            reson = PDtouganshishen()
            NotGJreson += reson

            GjPanduanshuchu()
        End If
    End Sub

    Private Sub FudexiuqiGe()
        '=========================================
        If InStr("乙巳、乙酉、乙丑", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            If GejuPaipan_MonthDZ = "未" Then

                NotGJreson += "不能生在未月 "
            End If
            If GejuPaipan_MonthDZ = "酉" Then

                NotGJreson += "不能生在酉月 "
            End If
        ElseIf InStr("丁巳、丁酉、丁丑", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            If GejuPaipan_MonthDZ = "酉" Then

                NotGJreson += "不能生在酉月 "
            End If
            If GejuPaipan_MonthDZ = "子" Then

                NotGJreson += "不能生在子月 "
            End If
        ElseIf InStr("己巳、己酉、己丑", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            If GejuPaipan_MonthDZ = "巳" Then

                NotGJreson += "不能生在巳月 "
            End If
            If InStr(All_TG, "丙") > 0 Or InStr(All_TG, "丁") > 0 Then

                NotGJreson += "天干不能透丙丁 "
            End If
            If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 Then

                NotGJreson += "地支不能同见寅午戌 "
            End If
        ElseIf InStr("癸巳、癸酉、癸丑", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            If GejuPaipan_MonthDZ = "巳" Then

                NotGJreson += "不能生在巳月 "
            End If
        ElseIf InStr("辛巳、辛酉、辛丑", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            If InStr(All_TG, "丁") > 0 Then

                NotGJreson += "天干不能透丁 "
            End If
            If InStr(All_DZ, "午") > 0 Then

                NotGJreson += "地支不能见午 "
            End If
        Else
            ' A day pillar in none of the five groups exits before tempGJname is set.
            Exit Sub
        End If

        ' Common tail shared by all five groups: day-branch clash text, then PDtouganshishen.
        tempGJname = "福德秀气格"
        Dim reson As String = ""
        reson = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "日支")
        NotGJreson += reson
        reson = PDtouganshishen()
        NotGJreson += reson

        GjPanduanshuchu()
    End Sub

    Private Sub TianyuananluGe()
        If InStr("庚寅、乙巳、丙申、己亥", GejuPaipan_DayTG + GejuPaipan_DayDZ) > 0 Then
            tempGJname = "天元暗禄格"
            Dim reson As String = ""
            reson = Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "日支")

            NotGJreson += reson
            reson = PDtouganshishen()

            NotGJreson += reson
            GjPanduanshuchu()
        End If
    End Sub

    Private Sub WuzhuanwangGe()
        '=========================================五种专旺格：曲直、炎上、稼穑、从革、润下
        '日干五行当令（月支在本方），地支成本方（三会）或本局（三合），稼穑为辰戌丑未见三支以上
        Dim gjName, fang, ju As String
        ' Picks the element's 方 and 局 from the day stem. For 戊 and 己 both are the four earth
        ' branches, so three of those four are needed.
        Select Case GejuPaipan_DayTG
            Case "甲", "乙"
                gjName = "曲直格" : fang = "寅卯辰" : ju = "亥卯未"
            Case "丙", "丁"
                gjName = "炎上格" : fang = "巳午未" : ju = "寅午戌"
            Case "戊", "己"
                gjName = "稼穑格" : fang = "辰戌丑未" : ju = "辰戌丑未"
            Case "庚", "辛"
                gjName = "从革格" : fang = "申酉戌" : ju = "巳酉丑"
            Case "壬", "癸"
                gjName = "润下格" : fang = "亥子丑" : ju = "申子辰"
            Case Else
                Exit Sub
        End Select
        ' The month branch must belong to the 方; in the 稼穑 case that means one of 辰戌丑未.
        If InStr(fang, GejuPaipan_MonthDZ) = 0 Then Exit Sub
        Dim nFang As Integer = 0, nJu As Integer = 0
        ' Counts the distinct characters of fang and ju found in All_DZ, not repeats. Example: a 甲
        ' day, 卯 month and branches 亥卯未子 give nFang = 1 and nJu = 3, so the next test passes on
        ' the 局.
        For Each c As Char In fang
            If InStr(All_DZ, c) > 0 Then nFang += 1
        Next
        For Each c As Char In ju
            If InStr(All_DZ, c) > 0 Then nJu += 1
        Next
        ' The method continues if either count reaches three.
        If nFang < 3 And nJu < 3 Then Exit Sub

        tempGJname = gjName
        '专旺忌官杀
        If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
        If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "
        For i As Integer = 0 To 3
            ' Branches inside the element's own 方 or 局 are exempt. Only an outside branch whose
            ' first hidden stem is 正官 or 七杀 adds a note naming that branch.
            If InStr(fang & ju, GJ_DZ(i)) = 0 And (GJ_Shishen_DZ_Canggan(i, 0) = "正官" Or GJ_Shishen_DZ_Canggan(i, 0) = "七杀") Then
                NotGJreson &= "地支" & GJ_DZ(i) & "本气为官杀 "
            End If
        Next
        NotGJreson &= PDtouganshishen()
        GjPanduanshuchu()
    End Sub

    Private Sub WuxingcaiguanzhuanwangGe()
        '=========================================财官专旺：月令为财官，地支成财官之方或局，日主有根能任财官
        Dim fangju() As String = {"申子辰", "亥子丑", "亥卯未", "寅卯辰", "寅午戌", "巳午未", "巳酉丑", "申酉戌"}
        ' fangju and fangjuTG are parallel arrays: each three-branch set is paired with a single
        ' stem at the same index.
        Dim fangjuTG() As String = {"壬", "壬", "甲", "甲", "丙", "丙", "庚", "庚"}
        Dim shishenJu As String = ""
        For i As Integer = 0 To 7
            ' A set qualifies only if it holds the month branch and all three of its branches
            ' appear in All_DZ. Its stem's relation to the day stem must then be a wealth or
            ' officer star. The first such set in array order wins; otherwise shishenJu is reset
            ' and the search continues.
            If InStr(fangju(i), GejuPaipan_MonthDZ) > 0 And InStr(All_DZ, fangju(i).Substring(0, 1)) > 0 And InStr(All_DZ, fangju(i).Substring(1, 1)) > 0 And InStr(All_DZ, fangju(i).Substring(2, 1)) > 0 Then
                shishenJu = TGshishen(GejuPaipan_DayTG, fangjuTG(i))
                If InStr("正财偏财正官七杀", shishenJu) > 0 Then Exit For
                shishenJu = ""
            End If
        Next
        If shishenJu = "" Then Exit Sub

        tempGJname = "财官专旺格"
        '日主须在地支有长生、临官或帝旺之根
        Dim genStr As String = ""
        For i As Integer = 0 To 3
            ' Joins the day stem's growth stage on each of the four branches, so one InStr per
            ' stage name covers every branch.
            genStr &= ZhangSheng(GejuPaipan_DayTG, GJ_DZ(i))
        Next
        If InStr(genStr, "长生") = 0 And InStr(genStr, "临官") = 0 And InStr(genStr, "帝旺") = 0 Then
            NotGJreson &= "日主无根，身弱难任财官 "
        End If
        ' The 比劫 note applies only when the chosen relation is a 财 type, not an officer type.
        If InStr(shishenJu, "财") > 0 And (InStr(All_TGss, "比肩") > 0 Or InStr(All_TGss, "劫财") > 0) Then
            NotGJreson &= "天干比劫争财 "
        End If
        NotGJreson &= PDtouganshishen()
        GjPanduanshuchu()
    End Sub

    Private Sub TujurunxiaGe()
        '=========================================土局润下：戊己日主，地支申子辰或亥子丑水势全
        If GejuPaipan_DayTG <> "戊" And GejuPaipan_DayTG <> "己" Then Exit Sub
        ' Only a 戊 or 己 day stem with a complete 申子辰 or 亥子丑 set continues; every later check only
        ' adds notes.
        If Not ((InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0) Or (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0)) Then Exit Sub

        tempGJname = "土局润下格"
        If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
        If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "
        If InStr(All_TGss, "比肩") > 0 Or InStr(All_TGss, "劫财") > 0 Then NotGJreson &= "天干比劫争财 "
        If InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "未") > 0 Or InStr(All_DZ, "戌") > 0 Then NotGJreson &= "地支有燥土火地阻水 "
        NotGJreson &= Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_DayDZ, "日支")
        NotGJreson &= PDtouganshishen()
        GjPanduanshuchu()
    End Sub

    Private Sub RiluguishiGe()
        '=========================================日禄归时：时支为日干临官之地
        If ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ) <> "临官" Then Exit Sub

        tempGJname = "日禄归时格"
        '归禄忌官星
        If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
        If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "
        Dim MonthLing As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
        If InStr(MonthLing, "正官") > 0 Or InStr(MonthLing, "七杀") > 0 Then NotGJreson &= "月令本气藏官杀 "
        NotGJreson &= Module_Geju_Chonghe.PDXiongkong(GejuPaipan_TimeDZ, "时禄")
        NotGJreson &= Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_TimeDZ, "时禄")
        NotGJreson &= PDtouganshishen()
        GjPanduanshuchu()
    End Sub

    Private Sub RiluguishiGe_Qingyundelu()
        '=========================================日禄归时没官星，号曰青云得路
        If ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ) <> "临官" Then Exit Sub
        '四柱天干及地支藏干都不见官杀
        If InStr(Geju_AllShishen, "正官") > 0 Or InStr(Geju_AllShishen, "七杀") > 0 Then Exit Sub

        tempGJname = "青云得路格"
        NotGJreson &= Module_Geju_Chonghe.PDXiongkong(GejuPaipan_TimeDZ, "时禄")
        NotGJreson &= Module_Geju_Chonghe.PDxingchongpohai(GejuPaipan_TimeDZ, "时禄")
        NotGJreson &= PDtouganshishen()
        GjPanduanshuchu()
    End Sub

End Module
End Namespace
