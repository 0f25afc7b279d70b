' These routines test one birth chart against a series of named patterns (格局). Each routine reads
' the module-level pillar values: the GejuPaipan_* stems and branches, the joined strings All_TG,
' All_DZ and All_TGss, the GJ_TG/GJ_DZ arrays and the nayin strings. When a pattern matches, the
' routine sets tempGJname. Most routines also append reasons that break the pattern to NotGJreson,
' and every match ends by calling GjPanduanshuchu. tempGJname and NotGJreson must therefore be set
' before that call. The reason texts are only ever appended here, and each one ends with a space.
Namespace telneria
Partial Module Module_Geju

    '==============格局==========================
    Private Sub allGongGe()    '判断是不是拱贵格（包括拱禄格）
        ' The gong patterns apply only when the day stem and the time stem are the same.
        If GejuPaipan_DayTG = GejuPaipan_TimeTG Then
            Dim sizhuQijuanshuC, gongDZ As String
            Dim DayQ As Integer
            '先测试日时地支之间的情况
            sizhuQijuanshuC = "子丑寅卯辰巳午未申酉戌亥子丑寅卯辰巳午未申酉戌亥"
            DayQ = InStr(sizhuQijuanshuC, GejuPaipan_DayDZ)
            If GejuPaipan_TimeDZ = sizhuQijuanshuC.Substring(DayQ + 1, 1) Then
                gongDZ = sizhuQijuanshuC.Substring(DayQ, 1)
            Else
                ' The reversed sequence catches a time branch two steps before the day branch. For
                ' day 子, InStr gives 12, index 12 is 亥 and index 13 is 戌, so time 戌 encloses 亥.
                sizhuQijuanshuC = "亥戌酉申未午巳辰卯寅丑子亥戌酉申未午巳辰卯寅丑子"
                DayQ = InStr(sizhuQijuanshuC, GejuPaipan_DayDZ)
                If GejuPaipan_TimeDZ <> sizhuQijuanshuC.Substring(DayQ + 1, 1) Then
                    GoTo label_last
                End If
                gongDZ = sizhuQijuanshuC.Substring(DayQ, 1)
            End If
            Dim staD, zhuyaoD, taiyuanD As String
            ' 临官 is tested first, so an enclosed 禄 branch is named 拱禄格 even if it also fits the
            ' lists below.
            If ZhangSheng(GejuPaipan_DayTG, gongDZ) = "临官" Then
                tempGJname = "拱禄格"
            ElseIf (GejuPaipan_DayTG = "甲" And gongDZ = "酉") Or
                (GejuPaipan_DayTG = "乙" And gongDZ = "申") Or
                (GejuPaipan_DayTG = "丙" And gongDZ = "子") Or
                (GejuPaipan_DayTG = "丁" And gongDZ = "亥") Or
                (GejuPaipan_DayTG = "戊" And gongDZ = "卯") Or
                (GejuPaipan_DayTG = "己" And gongDZ = "寅") Or
                (GejuPaipan_DayTG = "庚" And gongDZ = "午") Or
                (GejuPaipan_DayTG = "辛" And gongDZ = "巳") Or
                (GejuPaipan_DayTG = "壬" And gongDZ = "丑") Or
                (GejuPaipan_DayTG = "壬" And gongDZ = "未") Or
                (GejuPaipan_DayTG = "癸" And gongDZ = "辰") Or
                (GejuPaipan_DayTG = "癸" And gongDZ = "戌") Then
                tempGJname = "拱贵格·拱正官"
            Else
                '查所有“拱天乙贵人”
                staD = GJ_tianyiStars(GejuPaipan_DayTG)
                ' The first two characters returned by GJ_tianyiStars are taken as the two noble
                ' branches for the day stem. The enclosed branch must equal one of them.
                zhuyaoD = staD.Substring(0, 1) : taiyuanD = staD.Substring(1, 1)
                If gongDZ = zhuyaoD Or gongDZ = taiyuanD Then
                    tempGJname = "拱贵格·拱天乙贵人"
                Else
                    GoTo label_last
                End If
            End If
            '查出其拱地支后，要判断公式中的所有地支是否为主贵格
            Dim pand As String
            pand = ""
            ' The enclosed branch counts as filled if it already appears anywhere among the pillar
            ' branches.
            If InStr(All_DZ, gongDZ) > 0 Then
                NotGJreson = NotGJreson & "拱出地支" & gongDZ & "被填实 "
            End If
            NotGJreson = NotGJreson & PDXiongkong(gongDZ, "拱出地支" & gongDZ)
            pand = PDxingchongpohai(gongDZ, "拱出地支" & gongDZ)
            NotGJreson = NotGJreson & pand
            ' A 七杀 anywhere in the stem relations string adds this reason, whichever pillar it
            ' sits in.
            If InStr(All_TGss, "七杀") > 0 Then
                NotGJreson = NotGJreson & "七杀伤日时 "
            End If
            ' The 阳刃 test applies only to the five yang stems. It checks whether the year or the
            ' month branch is at the 帝旺 stage for the day stem.
            If InStr("甲丙戊庚壬", GejuPaipan_DayTG) > 0 And
                 (ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) = "帝旺" Or
                 ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) = "帝旺") Then
                NotGJreson = NotGJreson & "年月有阳刃伤日时 "
            End If
            ' The day branch and then the time branch are checked against the other pillars. Their
            ' reason texts are appended in that order.
            pand = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_DayDZ, "日支")
            NotGJreson = NotGJreson & pand
            pand = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_TimeDZ, "时支")
            NotGJreson = NotGJreson & pand
            pand = PDtouganshishen()
            NotGJreson = NotGJreson & pand
            ' GjPanduanshuchu reads the tempGJname and NotGJreson values built above.
            GjPanduanshuchu()
        End If
' Every non-matching path jumps here, so nothing is reported for them.
label_last:


    End Sub
    Private Sub JiaqiuGe()    '判断是不是夹丘（拱禄库）格=================
        If GejuPaipan_DayTG = GejuPaipan_TimeTG Then
            Dim sizhuQijuanshuC, gongDZ, yyss As String
            Dim DayQ As Integer
            '先测试日时地支之间的情况
            sizhuQijuanshuC = "子丑寅卯辰巳午未申酉戌亥子丑寅卯辰巳午未申酉戌亥"
            ' The enclosed branch is found with the same doubled-sequence lookup as in allGongGe.
            DayQ = InStr(sizhuQijuanshuC, GejuPaipan_DayDZ)
            If GejuPaipan_TimeDZ = sizhuQijuanshuC.Substring(DayQ + 1, 1) Then
                gongDZ = sizhuQijuanshuC.Substring(DayQ, 1)
            Else
                sizhuQijuanshuC = "亥戌酉申未午巳辰卯寅丑子亥戌酉申未午巳辰卯寅丑子"
                DayQ = InStr(sizhuQijuanshuC, GejuPaipan_DayDZ)
                If GejuPaipan_TimeDZ <> sizhuQijuanshuC.Substring(DayQ + 1, 1) Then
                    GoTo label_last
                End If
                gongDZ = sizhuQijuanshuC.Substring(DayQ, 1)
            End If
            '夹出四库必然要是偏财和正财，故要判断是不是其拱的dz是“偏财和正财”
            If InStr("辰戌丑未", gongDZ) Then
                For R = 0 To 2 '每个地支有三个藏干
                    ' CangGan is indexed 1 to 3 here. The first hidden stem that is 正财 or 偏财 to
                    ' the day stem is enough to continue.
                    yyss = TGshishen(GejuPaipan_DayTG, CangGan(R + 1, gongDZ))
                    If yyss = "正财" Or yyss = "偏财" Then
                        GoTo GoPandadaizhu
                    End If
                Next
                ' None of the three hidden stems is wealth, so the routine leaves without setting
                ' a pattern.
                Exit Sub
GoPandadaizhu:
                tempGJname = "夹丘（拱库）格"
                '查出其拱地支后，要判断公式中的所有地支是否为主贵格
                Dim pand As String
                pand = ""
                If InStr(All_DZ, gongDZ) > 0 Then
                    NotGJreson = NotGJreson & "拱出地支" & gongDZ & "被填实 "
                End If
                NotGJreson = NotGJreson & PDXiongkong(gongDZ, "拱出地支" & gongDZ)
                pand = PDxingchongpohai(gongDZ, "拱出地支" & gongDZ)
                NotGJreson = NotGJreson & pand
                If InStr(All_TGss, "七杀") > 0 Then
                    NotGJreson = NotGJreson & "七杀伤日时 "
                End If
                If InStr("甲丙戊庚壬", GejuPaipan_DayTG) > 0 And
                    (ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) = "帝旺" Or
                    ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) = "帝旺") Then
                    NotGJreson = NotGJreson & "年月有阳刃伤日时 "
                End If

                pand = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_DayDZ, "日支")
                NotGJreson = NotGJreson & pand
                pand = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_TimeDZ, "时支")

                NotGJreson = NotGJreson & pand
                pand = PDtouganshishen()
                NotGJreson = NotGJreson & pand

                GjPanduanshuchu()
            End If

        End If
label_last:

    End Sub
    Private Sub JialuxiangGe()    '判断是不是夹禄乡格=================
        ' Unlike the two routines above, this test does not require equal day and time stems.
        Dim sizhuQijuanshuC, gongDZ As String
        Dim DayQ As Integer

        '先测试日时地支之间的情况
        sizhuQijuanshuC = "子丑寅卯辰巳午未申酉戌亥子丑寅卯辰巳午未申酉戌亥"
        DayQ = InStr(sizhuQijuanshuC, GejuPaipan_DayDZ)

        If GejuPaipan_TimeDZ = sizhuQijuanshuC.Substring(DayQ + 1, 1) Then
            gongDZ = sizhuQijuanshuC.Substring(DayQ, 1)
        Else
            sizhuQijuanshuC = "亥戌酉申未午巳辰卯寅丑子亥戌酉申未午巳辰卯寅丑子"
            DayQ = InStr(sizhuQijuanshuC, GejuPaipan_DayDZ)
            If GejuPaipan_TimeDZ <> sizhuQijuanshuC.Substring(DayQ + 1, 1) Then
                ' The day and time branches are not two steps apart in either direction, so
                ' nothing is enclosed.
                Exit Sub
            End If
            gongDZ = sizhuQijuanshuC.Substring(DayQ, 1)
        End If
        ' Only an enclosed branch at the 临官 stage of the day stem qualifies.
        If ZhangSheng(GejuPaipan_DayTG, gongDZ) = "临官" Then
            tempGJname = "夹禄格·夹禄乡"
            '查出其拱地支后，要判断公式中的所有地支是否为主贵格
            Dim pand As String
            pand = ""
            If InStr(All_DZ, gongDZ) > 0 Then
                NotGJreson = NotGJreson & "夹出地支" & gongDZ & "被填实 "
            End If
            NotGJreson = NotGJreson & PDXiongkong(gongDZ, "夹出地支" & gongDZ)
            pand = PDxingchongpohai(gongDZ, "夹出地支" & gongDZ)
            NotGJreson = NotGJreson & pand
            If InStr(All_TGss, "七杀") > 0 Then
                NotGJreson = NotGJreson & "七杀伤日时 "
            End If
            If InStr("甲丙戊庚壬", GejuPaipan_DayTG) > 0 And
              (ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) = "帝旺" Or
               ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) = "帝旺") Then
                NotGJreson = NotGJreson & "年月有阳刃伤日时 "
            End If

            pand = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_DayDZ, "日支")
            NotGJreson = NotGJreson & pand
            pand = PDxingchongpohai_RemoveBetweenDayTime(GejuPaipan_AllSizhuGZ, GejuPaipan_TimeDZ, "时支")

            NotGJreson = NotGJreson & pand
            pand = PDtouganshishen()
            NotGJreson = NotGJreson & pand

            GjPanduanshuchu()
        End If
    End Sub
    Private Sub JialukeGe()    '判断是不是夹禄窠（禄被埋没不出之）格=================
        '查此窠禄所在的地支
        Dim ZL As String
        ' The stem pairs are tested anywhere in the four stems, and the first pair found in this
        ' order decides ZL. For example, stems holding both 丁 and 庚 give 未, even if 甲 and 癸 are
        ' also present.
        If InStr(All_TG, "丁") > 0 And InStr(All_TG, "庚") > 0 Then
            ZL = "未"
        ElseIf InStr(All_TG, "己") > 0 And InStr(All_TG, "庚") > 0 Then
            ZL = "未"
        ElseIf InStr(All_TG, "丙") > 0 And InStr(All_TG, "乙") > 0 Then
            ZL = "辰"
        ElseIf InStr(All_TG, "戊") > 0 And InStr(All_TG, "乙") > 0 Then
            ZL = "辰"
        ElseIf InStr(All_TG, "甲") > 0 And InStr(All_TG, "癸") > 0 Then
            ZL = "丑"
        ElseIf InStr(All_TG, "辛") > 0 And InStr(All_TG, "壬") > 0 Then
            ZL = "戌"
        Else
            GoTo l05
        End If
        ' Unlike the 夹禄乡 test, no 七杀, 阳刃 or day and time branch checks are made here.
        tempGJname = "夹禄格·夹禄窠"

        '查出其拱地支后，要判断公式中的所有地支是否为主贵格
        Dim pand As String
        pand = ""
        ' ZL counts as filled when that branch already stands among the pillar branches.
        If InStr(All_DZ, ZL) > 0 Then
            NotGJreson = NotGJreson & "禄" & ZL & "被填实 "
        End If
        NotGJreson = NotGJreson & PDXiongkong(ZL, "禄" & ZL)
        pand = PDxingchongpohai(ZL, "禄" & ZL)
        NotGJreson = NotGJreson & pand
        pand = PDtouganshishen()
        NotGJreson = NotGJreson & pand

        GjPanduanshuchu()
l05:
        Exit Sub
    End Sub
    Private Sub ZiwushuangbaoGe()    '子午双包格=================
        ' Split(x).Length - 1 counts how often x occurs. For example, "子午午子".Split("子") gives
        ' three parts, a count of 2. The first two cases need matching year and time branches with
        ' the opposite branch in the month or day. The third case needs exactly two of each.
        If (GejuPaipan_YearDZ = "子" And GejuPaipan_TimeDZ = "子" And InStr(GejuPaipan_MonthDZ + GejuPaipan_DayDZ, "午") > 0) Or
            (GejuPaipan_YearDZ = "午" And GejuPaipan_TimeDZ = "午" And InStr(GejuPaipan_MonthDZ + GejuPaipan_DayDZ, "子") > 0) Or
             ((All_DZ.Split("子").Length - 1) = 2 And (All_DZ.Split("午").Length - 1) = 2) Then
            tempGJname = "子午双包格"
            Dim pand As String
            pand = ""
            pand = PDtouganshishen()
            NotGJreson = NotGJreson & pand
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub SiweichunquanGe()    '判断是不是四位纯全格
        '先判断是否有"子午卯酉","寅申巳亥","辰戌丑未"
        If (InStr(All_DZ, "子") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "酉") > 0) Or
           (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "申") > 0 And InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "亥") > 0) Or
           (InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "戌") > 0 And InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "未") > 0) Then
            GoTo label_1
        End If

        Dim pand As String
        Dim stat As String
        ' Each pillar's stem and branch pair must appear in the table. R reaches 3 only after all
        ' four pillars have been found, and Exit For on the first miss moves on to the next table.
        stat = "甲寅，丙辰，戊辰，庚辰，壬戌"
        For R = 0 To 3
            If InStr(stat, GJ_TG(R) & GJ_DZ(R)) = 0 Then '没有表中的干支
                Exit For
            End If
            If R = 3 Then
                GoTo label_1
            End If
        Next

        '250部，“庚辰、壬辰、戊戌、庚戌”四柱
        stat = "庚辰、壬辰、戊戌、庚戌"
        For R = 0 To 3
            If InStr(stat, GJ_TG(R) & GJ_DZ(R)) = 0 Then '没有表中的干支
                Exit For
            End If
            If R = 3 Then
                GoTo label_1
            End If
        Next

        '1024部，第一“丁亥、癸巳、丁酉、癸......”四柱
        stat = "丁酉、丁亥、癸巳、癸卯"
        ' A miss in this last table leaves through l04, so the pattern is not set.
        For R = 0 To 3
            If InStr(stat, GJ_TG(R) & GJ_DZ(R)) = 0 Then '没有表中的干支
                GoTo l04
            End If
            If R = 3 Then
                GoTo label_1
            End If
        Next
        Exit Sub
label_1:
        tempGJname = "四位纯全格"
        pand = ""
        pand = PDtouganshishen()
        NotGJreson = NotGJreson & pand
        GjPanduanshuchu()
l04:
    End Sub
    Private Sub YiqishengchengGe()    '判断是不是一气生成格
        ' The day stem must occur four times among the stems and the day branch four times among
        ' the branches.
        If (All_TG.Split(GejuPaipan_DayTG).Length - 1 = 4) And (All_DZ.Split(GejuPaipan_DayDZ).Length - 1 = 4) Then
            tempGJname = "一气生成格"
            Dim pand As String
            pand = ""
            pand = PDtouganshishen()
            NotGJreson = NotGJreson & pand
            GjPanduanshuchu()
        End If

    End Sub
    Private Sub TianyuanyiqiGe()    '判断是不是天元一气格
        ' Only the stems are counted here. A chart that passes the 一气生成格 test also passes this
        ' one.
        If (All_TG.Split(GejuPaipan_DayTG).Length - 1 = 4) Then
            tempGJname = "天元一气格"
            Dim pand As String
            pand = ""
            pand = PDtouganshishen()
            NotGJreson = NotGJreson & pand
            GjPanduanshuchu()
        End If

    End Sub
    Private Sub ZhichenyiziGe()    '判断是不是支辰一字格
        ' Only the branches are counted here, matching the branch half of 一气生成格.
        If (All_DZ.Split(GejuPaipan_DayDZ).Length - 1 = 4) Then
            tempGJname = "支辰一字格"
            Dim pand As String
            pand = ""
            pand = PDtouganshishen()
            NotGJreson = NotGJreson & pand
            GjPanduanshuchu()
        End If

    End Sub
    Private Sub WuxingjuzuGe()    '判断是不是五行俱足格：五行全
        Dim naying As String
        ' The 胎元 nayin is included, so five nayin texts are joined. Each of the five element
        ' characters must occur exactly once in the joined text.
        naying = yearNayin + monthNayin + dayNayin + timeNayin + taiyuanNayin
        '五行均一个
        If (naying.Split("金").Length - 1 = 1 And
                naying.Split("木").Length - 1 = 1 And
                naying.Split("水").Length - 1 = 1 And
                naying.Split("火").Length - 1 = 1 And
                naying.Split("土").Length - 1 = 1) Then
            tempGJname = "五行俱足格"
            GjPanduanshuchu()
        End If

    End Sub
    Private Sub YiqiweigenGe()    '判断是不是一气为根格：五行至少五个之一
        Dim naying As String
        naying = yearNayin + monthNayin + dayNayin + timeNayin + taiyuanNayin
        ' One element character must occur five times in the five joined nayin texts.
        If (naying.Split("金").Length - 1 = 5 Or
                naying.Split("木").Length - 1 = 5 Or
                naying.Split("水").Length - 1 = 5 Or
                naying.Split("火").Length - 1 = 5 Or
                naying.Split("土").Length - 1 = 5) Then
            tempGJname = "一气为根格"
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub XingzhongdaiheGe()    '判断是不是刑中带合格'合中带刑格
        '也可以合中带刑，即如年月合年月“相刑”
        '必须是“刑但不破格”，因此要用到“GJ_Determine_DZ_xiangxing”测地支是不是相刑
        Dim ta1, ta2 As String '测试天干
        Dim td1, td2 As String '测试地支
        ' Every pair of the four pillars is tried once (A < B). For a match, the two stems must
        ' combine as 相合 and the branch returned by GJ_Determine_DZ_xiangxing for either branch
        ' must equal the other branch. The first such pair ends the search.
        For A = 0 To 3
            For B = A + 1 To 3
                ta1 = GJ_TG(A)
                ta2 = GJ_TG(B)
                If GJ_TG_wuhe(ta1, ta2) = "相合" Then
                    td1 = GJ_DZ(A)
                    td2 = GJ_DZ(B)
                    If GJ_Determine_DZ_xiangxing(td1) = td2 Or
                        GJ_Determine_DZ_xiangxing(td2) = td1 Then
                        tempGJname = "刑中带合格"
                        GoTo label_last01
                    End If
                End If
            Next
        Next
        Exit Sub
label_last01:
        GjPanduanshuchu()
    End Sub
    Private Sub LiangganbuzaGe()    '判断是不是两干不杂格
        '年干同日干、月干同时干，...
        If GejuPaipan_YearTG = GejuPaipan_DayTG And GejuPaipan_MonthTG = GejuPaipan_TimeTG And GejuPaipan_YearTG <> GejuPaipan_MonthTG Then
            tempGJname = "两干不杂格"
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub SantaijuhuiGe()    '判断是不是三台聚会（龙凤三台格）格
        ' The 胎元 stem, branch and nayin are added as a fifth pillar.
        Dim tg_str, dz_str, nayin_str As String '定义包含年柱、月柱、日柱、时柱、胎元的天干、地支、纳音
        tg_str = All_TG + taiyuanTG
        dz_str = All_DZ + taiyuanDZ
        nayin_str = yearNayin + monthNayin + dayNayin + timeNayin + taiyuanNayin
        ' The arrays are used from index 1, and index 0 stays empty. tg(11) and tg(12) are never
        ' filled, so the stem loops stop at 10.
        Dim tg(12), dz(12) As String
        Dim nayin(5) As String

        tg(1) = "甲" : dz(1) = "子" : nayin(1) = "金"
        tg(2) = "乙" : dz(2) = "丑" : nayin(2) = "木"
        tg(3) = "丙" : dz(3) = "寅" : nayin(3) = "水"
        tg(4) = "丁" : dz(4) = "卯" : nayin(4) = "火"
        tg(5) = "戊" : dz(5) = "辰" : nayin(5) = "土"
        tg(6) = "己" : dz(6) = "巳"
        tg(7) = "庚" : dz(7) = "午"
        tg(8) = "辛" : dz(8) = "未"
        tg(9) = "壬" : dz(9) = "申"
        tg(10) = "癸" : dz(10) = "酉"
        dz(11) = "戌"
        dz(12) = "亥"
        For N = 1 To 10
            ' This needs one stem occurring three times plus any stem occurring exactly once. For
            ' example, 甲甲甲乙丙 has 甲 three times and 乙 once, so it matches. 甲甲甲乙乙 has no stem
            ' occurring once, so the test falls through to the branches.
            If (tg_str.Split(tg(N)).Length - 1) = 3 Then '有三个相同的
                '查另一个只出现一次的
                For NN = 1 To 10
                    If (tg_str.Split(tg(NN)).Length - 1) = 1 Then
                        GoTo label_geju
                    End If
                Next
            End If


        Next
        '第二个，如是相同的“地支”有三个
        For N = 1 To 12
            ' The branch test uses the same three-plus-one rule over all twelve branches.
            If (dz_str.Split(dz(N)).Length - 1) = 3 Then '有三个相同的
                '查另一个只出现一次的
                For NN = 1 To 12
                    If (dz_str.Split(dz(NN)).Length - 1) = 1 Then
                        GoTo label_geju
                    End If
                Next
            End If


        Next
        '第三个，如是相同的“五行”有三个
        For N = 1 To 5
            ' The same three-plus-one rule is applied to the five nayin elements.
            If (nayin_str.Split(nayin(N)).Length - 1) = 3 Then '有三个相同的
                '查另一个只出现一次的
                For NN = 1 To 5
                    If (nayin_str.Split(nayin(NN)).Length - 1) = 1 Then
                        GoTo label_geju
                    End If
                Next
            End If


        Next
        ' None of the three tests matched.
        Exit Sub
label_geju:
        '126部，
        tempGJname = "三台聚会（龙凤三台格）"
        GjPanduanshuchu()

    End Sub
    Private Sub DielianfangGe()    '判断是不是棣萼联芳格=========
        ' OrElse stops at the first true case. The cases are: year pillar equals day pillar and
        ' month pillar equals time pillar with different stems; year equals month and day equals
        ' time; year and month nayin equal with day and time nayin equal but different from the
        ' first pair; or year pillar equals time pillar with a year stem unlike the month and day
        ' stems.
        If (GejuPaipan_YearTG = GejuPaipan_DayTG And GejuPaipan_MonthTG = GejuPaipan_TimeTG And
            (GejuPaipan_YearDZ = GejuPaipan_DayDZ And GejuPaipan_MonthDZ = GejuPaipan_TimeDZ) And GejuPaipan_YearTG <> GejuPaipan_MonthTG) OrElse
            (GejuPaipan_YearTG = GejuPaipan_MonthTG And GejuPaipan_DayTG = GejuPaipan_TimeTG And
            (GejuPaipan_YearDZ = GejuPaipan_MonthDZ And GejuPaipan_DayDZ = GejuPaipan_TimeDZ) And GejuPaipan_YearTG <> GejuPaipan_DayTG) OrElse
            (yearNayin = monthNayin And dayNayin = timeNayin And yearNayin <> dayNayin) OrElse
            (GejuPaipan_YearTG = GejuPaipan_TimeTG And GejuPaipan_YearDZ = GejuPaipan_TimeDZ And GejuPaipan_YearTG <> GejuPaipan_MonthTG And GejuPaipan_YearTG <> GejuPaipan_DayTG) Then
            tempGJname = "棣萼联芳格"
            GjPanduanshuchu()
        End If
    End Sub

End Module
End Namespace
