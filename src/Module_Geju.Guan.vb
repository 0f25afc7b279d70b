' Tests a chart for several variants of the official and seven-killings patterns. Each routine
' reads shared module state: the stem and branch strings All_TGss and All_DZ, the four pillars'
' GejuPaipan_ fields, and the ten-god tables GJ_Shishen_TG and GJ_Shishen_DZ_Canggan, whose first
' index is the pillar. When its condition holds, a routine sets tempGJname, appends any
' disqualifying reasons to NotGJreson through helpers such as PDXiongkong, PDliuchong and
' PDxingchongpohai, and then calls GjPanduanshuchu, so the name and reasons must be in place
' before that call. When the condition fails, a routine changes neither tempGJname nor NotGJreson
' and makes no call.
Namespace telneria
Partial Module Module_Geju

    Private Sub ZhengguanGe_Guanyinlushajuquan()
        '官印禄杀俱全:年干或年支，月干或月支，日干或日支，时干或时支分别出现正官、七杀、正印，并且年、月、日、时任意一柱为禄旺，为官印禄杀俱全 
        If InStr(All_TGss, "正官") > 0 And InStr(All_TGss, "七杀") > 0 And InStr(All_TGss, "正印") > 0 And _
        (ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) = "临官" Or ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) = "临官" Or ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ) = "临官" Or ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ) = "临官") Then
            tempGJname = "正官变格·官印禄杀俱全"
            ' Only the day branch is checked for emptiness and clash, even when the 临官 found above
            ' is on another pillar's branch.
            NotGJreson += PDXiongkong(GejuPaipan_DayDZ, "禄")
            NotGJreson += PDliuchong(GejuPaipan_DayDZ, "禄")

            GjPanduanshuchu()
        End If
    End Sub
    Private Sub XiangxingyuguiGe()
        '命局有两个贵人星，并且相刑。
        Dim TianyiStar = GJ_tianyiStars(GejuPaipan_YearTG) & GJ_tianyiStars(GejuPaipan_DayTG)
        ' Needs the day and time branches to punish each other in either direction, as
        ' GJ_Determine_DZ_xiangxing reports, and at least one of those two branches to be a noble
        ' star.
        If (GJ_Determine_DZ_xiangxing(GejuPaipan_DayDZ) = GejuPaipan_TimeDZ Or GJ_Determine_DZ_xiangxing(GejuPaipan_TimeDZ) = GejuPaipan_DayDZ) And (InStr(TianyiStar, GejuPaipan_DayDZ) > 0 Or InStr(TianyiStar, GejuPaipan_TimeDZ) > 0) Then
            tempGJname = "相刑遇贵"
            ' When both branches are noble stars, only the day branch is checked for clash and
            ' emptiness.
            If InStr(TianyiStar, GejuPaipan_DayDZ) > 0 Then
                NotGJreson += PDliuchong(GejuPaipan_DayDZ, "天乙贵人")
                NotGJreson += PDXiongkong(GejuPaipan_DayDZ, "天乙贵人")
            ElseIf InStr(TianyiStar, GejuPaipan_TimeDZ) > 0 Then
                NotGJreson += PDliuchong(GejuPaipan_TimeDZ, "天乙贵人")
                NotGJreson += PDXiongkong(GejuPaipan_TimeDZ, "天乙贵人")
            Else
                Exit Sub
            End If
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ZhengguanGe_Sanheyugui()
        '三合贵人,为巳、酉、丑全。申、子、辰全。寅、午、戌全。亥、卯、未全。
        If Not (InStr(All_TGss, "正官") > 0 Or InStr(All_TGss, "七杀") > 0) Then
            ' Each day stem is paired with one full three-harmony set, and the middle branch of
            ' that set is the one tested; for example, day stem 甲 with 巳, 酉 and 丑 all in All_DZ
            ' tests 酉.
            If GejuPaipan_DayTG = "甲" And InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0 Then
                NotGJreson += PDliuchong("酉", "官星")
                NotGJreson += PDXiongkong("酉", "官星")
            ElseIf GejuPaipan_DayTG = "丙" And InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0 Then
                NotGJreson += PDliuchong("子", "官星")
                NotGJreson += PDXiongkong("子", "官星")
            ElseIf GejuPaipan_DayTG = "庚" And InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 Then
                NotGJreson += PDliuchong("午", "官星")
                NotGJreson += PDXiongkong("午", "官星")
            ElseIf GejuPaipan_DayTG = "戊" And InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0 Then
                NotGJreson += PDliuchong("卯", "官星")
                NotGJreson += PDXiongkong("卯", "官星")
            Else
                ' Any other day stem, or an incomplete set, leaves without naming the pattern.
                Exit Sub
            End If
            tempGJname = "正官变格·三合遇贵"
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ZhengguanGe_Wuguanhuiju()
        '天干正官、七杀俱全，并且地支三合局全。
        If InStr(All_TGss, "正官") > 0 And InStr(All_TGss, "七杀") > 0 Then
            ' And binds tighter than OrElse, so each line is one complete triple and any one full
            ' set is enough.
            If (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0 _
            OrElse InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0 _
            OrElse InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 _
            OrElse InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0) Then
                tempGJname = "正官变格·五官会聚"
                GjPanduanshuchu()
            End If
        End If
    End Sub
    Private Sub ZhengguanGe_Jinmujiange()
        '金木间隔:日干为甲乙木，月干、时干均为庚辛金
        If (GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") AndAlso ((GejuPaipan_MonthTG = "庚" Or GejuPaipan_MonthTG = "辛") And (GejuPaipan_TimeTG = "庚" Or GejuPaipan_TimeTG = "辛")) Then
            tempGJname = "正官变格·金木间隔"
            ' The four life-stage names are concatenated so that one InStr finds a stage on any
            ' branch.
            Dim temp = ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ)
            ' The day master counts as rooted when one of these stages appears, or when either of
            ' the first two hidden-stem ten gods of the month branch is a companion or a seal;
            ' otherwise 日主无气 is added.
            If InStr(temp, "冠带") > 0 Or InStr(temp, "长生") > 0 Or InStr(temp, "临官") > 0 Or InStr(temp, "帝旺") > 0 _
                Or GJ_Shishen_DZ_Canggan(1, 0) = "比肩" Or GJ_Shishen_DZ_Canggan(1, 0) = "劫财" Or GJ_Shishen_DZ_Canggan(1, 0) = "正印" Or GJ_Shishen_DZ_Canggan(1, 0) = "偏印" _
                Or GJ_Shishen_DZ_Canggan(1, 1) = "比肩" Or GJ_Shishen_DZ_Canggan(1, 1) = "劫财" Or GJ_Shishen_DZ_Canggan(1, 1) = "正印" Or GJ_Shishen_DZ_Canggan(1, 1) = "偏印" Then
            Else
                NotGJreson += "日主无气"
            End If
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub PianguanGe_Tianyuanzuosha()
        '偏官变格:天元坐杀
        Dim r As String = ""
        ' Scans the five hidden-stem slots of the day branch; the first 七杀 triggers the checks,
        ' and Exit For keeps the output to a single call.
        For i = 0 To 4
            If GJ_Shishen_DZ_Canggan(2, i) = "七杀" Then
                tempGJname = "偏官变格·天元坐杀"
                r = PDXiongkong(GejuPaipan_DayDZ, "七杀")
                NotGJreson += r
                r = PDxingchongpohai(GejuPaipan_DayDZ, "七杀")
                NotGJreson += r
                r = PDtouganshishen()
                NotGJreson += r
                GjPanduanshuchu()
                Exit For
            End If
        Next
    End Sub
    Private Sub PianguanGe_Shishangyiweigui()
        '时上一位贵
        Dim r As String = ""
        If GJ_Shishen_DZ_Canggan(3, 0) = "七杀" Or GJ_Shishen_DZ_Canggan(3, 1) = "七杀" Or GJ_Shishen_TG(3) = "七杀" Then
            tempGJname = "偏官变格·时上一位贵"
            Dim tempstr As String = ""
            ' Collects the ten gods of the first three pillars' hidden stems and stems, so that a
            ' 七杀 outside the time pillar can be flagged.
            For i = 0 To 2
                For j = 0 To 4
                    tempstr += GJ_Shishen_DZ_Canggan(i, j)
                Next
            Next
            tempstr += GJ_Shishen_TG(0) & GJ_Shishen_TG(1) & GJ_Shishen_TG(2)
            If InStr(tempstr, "七杀") > 0 Then NotGJreson += "除时柱外，其他干支有七杀"
            r = PDXiongkong(GejuPaipan_TimeDZ, "七杀")
            NotGJreson += r
            ' Punishment and clash are checked only when the 七杀 sits in the time branch's hidden
            ' stems, not when it is only the time stem.
            If GJ_Shishen_DZ_Canggan(3, 0) = "七杀" Or GJ_Shishen_DZ_Canggan(3, 1) = "七杀" Then
                r = PDxingchongpohai(GejuPaipan_TimeDZ, "七杀")
                NotGJreson += r
            End If
            r = PDtouganshishen()
            NotGJreson += r
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub PianguanGe_Shishaguiku()
        '时杀归库
        Dim r As String = ""
        ' Only day stem 乙 with time branch 丑, or day stem 辛 with time branch 戌, qualifies; the
        ' checks that follow mirror 时上一位贵.
        If (GejuPaipan_DayTG = "乙" And GejuPaipan_TimeDZ = "丑") Or (GejuPaipan_DayTG = "辛" And GejuPaipan_TimeDZ = "戌") Then
            tempGJname = "偏官变格·时杀归库"
            Dim tempstr As String = ""
            For i = 0 To 2
                For j = 0 To 4
                    tempstr += GJ_Shishen_DZ_Canggan(i, j)
                Next
            Next
            tempstr += GJ_Shishen_TG(0) & GJ_Shishen_TG(1) & GJ_Shishen_TG(2)
            If InStr(tempstr, "七杀") > 0 Then NotGJreson += "除时柱外，其他干支有七杀"
            r = PDXiongkong(GejuPaipan_TimeDZ, "七杀")
            NotGJreson += r
            If GJ_Shishen_DZ_Canggan(3, 0) = "七杀" Or GJ_Shishen_DZ_Canggan(3, 1) = "七杀" Then
                r = PDxingchongpohai(GejuPaipan_TimeDZ, "七杀")
                NotGJreson += r
            End If
            r = PDtouganshishen()
            NotGJreson += r
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub PianguanGe_Nianshangqisha()
        '年上七杀：年干为七杀，其他天干无七杀，否则不入格
        Dim r As String = ""
        If GJ_Shishen_TG(0) = "七杀" Then
            tempGJname = "偏官变格·年上七杀"
            ' Only the month and time stems are searched for another 七杀.
            If InStr(GJ_Shishen_TG(1) & GJ_Shishen_TG(3), "七杀") > 0 Then NotGJreson += "除年干外，其他天干还有七杀"
            r = PDXiongkong(GejuPaipan_YearDZ, "官星")
            NotGJreson += r
            r = PDtouganshishen()
            NotGJreson += r
            GjPanduanshuchu()
        End If
    End Sub
End Module
End Namespace
