' Checks a chart against a set of special day-pillar patterns. Each routine first tests an entry
' condition on the day stem and branch. Only if that holds does it set tempGJname to the pattern's
' name and append a space-terminated reason string to NotGJreson for each disqualifying stem,
' branch or hidden ten-god it finds. All routines read shared module state (the GejuPaipan_ pillar
' fields, All_TG, All_TGss, All_DZ, Geju_AllShishen and GJ_Shishen_DZ_Canggan), so that state must
' be filled before any routine is called. A qualifying routine then appends PDtouganshishen's text
' and calls GjPanduanshuchu, which sees the name and full reason list; NotGJreson is only appended
' to here, never cleared.
Imports telneria.Function_SizhuPaipan
Namespace telneria
Partial Module Module_Geju

    Private Sub FeitianlumaGe()
        ' The 、 separators stop a two-character stem-plus-branch from matching across two entries,
        ' so this passes only for the four listed day pillars.
        If InStr("庚子、壬子、辛亥、癸亥", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
            tempGJname = "飞天禄马格"
            Dim resonTG As String = ""
            ' All_TGss is searched as plain text, so each ten-god name found anywhere adds its own
            ' reason; for example, 正财 and 七杀 both present give two entries.
            If InStr(All_TGss, "正财") > 0 Then NotGJreson &= "天干上有正财 "
            If InStr(All_TGss, "偏财") > 0 Then NotGJreson &= "天干上有偏财 "
            If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "

            ' Row 1, entries 0 and 1, of the hidden-stem ten-god table are joined into one string,
            ' which the reason text treats as the month branch's main qi.
            Dim MonthLing As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(MonthLing, "正官") > 0 Or InStr(MonthLing, "七杀") > 0 Then NotGJreson &= "月令本气藏官杀 "
            ' Searching for the single character 财 catches both 正财 and 偏财 in one check.
            If InStr(MonthLing, "财") > 0 Then NotGJreson &= "月令本气藏财星 "

            If InStr("庚子、壬子", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
                ' Counts 子 by splitting: the branch string 子午子亥 splits into three pieces, giving a
                ' count of 2, so no reason is added; a single 子 gives 1 and adds the reason.
                Dim count_zi As Integer = All_DZ.Split("子").Length - 1
                If count_zi < 2 Then NotGJreson &= "地支子太少 "
                If InStr(All_DZ, "丑") > 0 Then NotGJreson &= "丑羁绊子 "
                If InStr(All_DZ, "午") > 0 Then NotGJreson &= "午字填实 "
            End If

            ' Kept separate from the 子 block above, so exactly one of the two branch checks runs
            ' for any day pillar that passed the entry test.
            If InStr("辛亥、癸亥", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
                Dim count_zi As Integer = All_DZ.Split("亥").Length - 1
                If count_zi < 2 Then NotGJreson &= "地支亥太少 "
                If InStr(All_DZ, "寅") > 0 Then NotGJreson &= "寅羁绊亥 "
                If InStr(All_DZ, "巳") > 0 Then NotGJreson &= "巳字填实 "
            End If

            ' Stem-level reasons from PDtouganshishen come last, after all branch reasons, so they
            ' appear in that order in NotGJreson.
            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub DaochongluGe()
        '日主为丙丁，地支有午巳（年月日），无未申辰亥
        If InStr("丙午、丁巳", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
            tempGJname = "倒冲禄格"
            Dim resonTG As String = ""
            If InStr(All_TGss, "正财") > 0 Then NotGJreson &= "天干上有正财 "
            If InStr(All_TGss, "偏财") > 0 Then NotGJreson &= "天干上有偏财 "
            If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "

            Dim MonthLing As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(MonthLing, "正官") > 0 Or InStr(MonthLing, "七杀") > 0 Then NotGJreson &= "月令本气藏官杀 "
            If InStr(MonthLing, "财") > 0 Then NotGJreson &= "月令本气藏财星 "
            If InStr("丙午", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
                ' Only the year and month branches are counted here, not the whole chart; for
                ' example, year 午 with month 寅 gives 1 and passes.
                Dim count_wu As Integer = (GejuPaipan_YearDZ & GejuPaipan_MonthDZ).Split("午").Length - 1
                If count_wu < 1 Then NotGJreson &= "年月地支无午 "
                If InStr(All_DZ, "未") > 0 Then NotGJreson &= "未羁绊午 "
                If InStr(All_DZ, "子") > 0 Then NotGJreson &= "子字填实 "
            End If
            ' The 丁巳 case checks three blocking branches (申, 辰, 亥), while 丙午 checks only two.
            If InStr("丁巳", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
                Dim count_si As Integer = (GejuPaipan_YearDZ & GejuPaipan_MonthDZ).Split("巳").Length - 1
                If count_si < 1 Then NotGJreson &= "年月地支无巳 "
                If InStr(All_DZ, "申") > 0 Then NotGJreson &= "申羁绊巳 "
                If InStr(All_DZ, "辰") > 0 Then NotGJreson &= "辰羁绊巳 "
                If InStr(All_DZ, "亥") > 0 Then NotGJreson &= "亥字填实 "
            End If

            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub XingheGe()
        '日主为癸，地支有寅（时支），无亥、午、戌、申
        If GejuPaipan_DayTG = "癸" And GejuPaipan_TimeDZ = "寅" Then
            tempGJname = "刑合得禄格"
            Dim resonTG As String = ""
            ' Unlike the first two patterns, wealth stems are not checked; only 正官 and 七杀
            ' disqualify.
            If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "

            Dim MonthLing As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(MonthLing, "正官") > 0 Or InStr(MonthLing, "七杀") > 0 Then NotGJreson &= "月令本气藏官杀 "
            If InStr(All_DZ, "亥") > 0 Then NotGJreson &= "亥羁绊寅 "
            If InStr(All_DZ, "午") > 0 Then NotGJreson &= "午羁绊寅 "
            If InStr(All_DZ, "戌") > 0 Then NotGJreson &= "戌羁绊寅 "
            If InStr(All_DZ, "申") > 0 Then NotGJreson &= "申冲寅 "
            If InStr(All_DZ, "巳") > 0 Then NotGJreson &= "巳字填实 "

            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub ChonghelumaGe()
        '日主为甲乙戊己且干中有透无合，支中有冲无合
        If (GejuPaipan_DayTG = "甲" AndAlso (InStr(All_TG, "辛") = 0 And InStr(All_DZ, "酉") = 0 And (All_DZ.Split("卯").Length - 1) > 1)) Or
            (GejuPaipan_DayTG = "乙" AndAlso (InStr(All_TG, "庚") = 0 And InStr(All_DZ, "申") = 0 And (All_DZ.Split("寅").Length - 1) > 1)) Or
            (GejuPaipan_DayTG = "戊" AndAlso (InStr(All_TG, "乙") = 0 And InStr(All_DZ, "卯") = 0 And (All_DZ.Split("酉").Length - 1) > 1)) Or
            (GejuPaipan_DayTG = "己" AndAlso (InStr(All_TG, "甲") = 0 And InStr(All_DZ, "寅") = 0 And (All_DZ.Split("申").Length - 1) > 1)) Then

            tempGJname = "冲合禄马格"
            Dim resonTG As String = ""
            ' Only one extra blocking branch is checked, chosen by the day stem. The entry test
            ' admits only these four stems, so no Case Else is reached.
            Select Case GejuPaipan_DayTG
                Case "甲"
                    If InStr(All_DZ, "戌") > 0 Then NotGJreson &= "戌羁绊卯 "
                Case "乙"
                    If InStr(All_DZ, "亥") > 0 Then NotGJreson &= "亥羁绊寅 "
                Case "戊"
                    If InStr(All_DZ, "辰") > 0 Then NotGJreson &= "辰羁绊酉 "
                Case "己"
                    If InStr(All_DZ, "巳") > 0 Then NotGJreson &= "巳羁绊申 "
            End Select

            If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "

            Dim MonthLing As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(MonthLing, "正官") > 0 Or InStr(MonthLing, "七杀") > 0 Then NotGJreson &= "月令本气藏官杀 "
            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub Maoweiyaosi()
        If InStr("辛卯、癸卯、辛未、癸未", GejuPaipan_DayTG & GejuPaipan_DayDZ) > 0 Then
            tempGJname = "卯未遥巳格"
            Dim resonTG As String = ""

            ' 卯 days need at least three 卯 among the branches, counted by the same split method; 未
            ' days have no count requirement.
            Select Case (GejuPaipan_DayDZ)
                Case "卯"
                    Dim count_mao As Integer = All_DZ.Split("卯").Length - 1
                    If count_mao < 3 Then NotGJreson &= "地支至少要三个卯 "
                    If InStr(All_DZ, "戌") > 0 Then NotGJreson &= "戌羁绊卯 "
                    If InStr(All_DZ, "酉") > 0 Then NotGJreson &= "酉字填实 "
                    If InStr(All_DZ, "巳") > 0 Then NotGJreson &= "巳字填实 "
                Case "未"
                    If InStr(All_DZ, "午") > 0 Then NotGJreson &= "午羁绊未 "
                    If InStr(All_DZ, "丑") > 0 Then NotGJreson &= "丑字填实 "
                    If InStr(All_DZ, "巳") > 0 Then NotGJreson &= "巳字填实 "
            End Select

            If InStr(All_TGss, "正官") > 0 Then NotGJreson &= "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "天干上有七杀 "

            Dim MonthLing As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1)
            If InStr(MonthLing, "正官") > 0 Or InStr(MonthLing, "七杀") > 0 Then NotGJreson &= "月令本气藏官杀 "

            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub PoguanGe()
        ' The entry test takes the branch GJ_Determine_DZ_liupo returns for the day branch. It
        ' fetches two of that branch's hidden stems through CangGan(1, …) and CangGan(2, …), then
        ' classifies each against the day stem.
        Dim ChongDZ As String = GJ_Determine_DZ_liupo(GejuPaipan_DayDZ)
        Dim ChongDZ_Canggan_Qi As String = CangGan(1, ChongDZ)
        Dim ChongDZ_Canggan_Zhong As String = CangGan(2, ChongDZ)
        Dim ChongDZ_CangGan_Qi_Shishen As String = TGshishen(GejuPaipan_DayTG, ChongDZ_Canggan_Qi)
        Dim ChongDZ_CangGan_Zhong_Shishen As String = TGshishen(GejuPaipan_DayTG, ChongDZ_Canggan_Zhong)

        ' The pattern applies if either of the two hidden stems classifies as 正官 or 七杀.
        If ChongDZ_CangGan_Qi_Shishen = "正官" Or ChongDZ_CangGan_Qi_Shishen = "七杀" Or ChongDZ_CangGan_Zhong_Shishen = "正官" Or ChongDZ_CangGan_Zhong_Shishen = "七杀" Then
            tempGJname = "破官格"
            Dim resonTG As String = ""
            ' Geju_AllShishen is searched as a whole, so one or more officer ten-gods anywhere add
            ' this single reason.
            If InStr(Geju_AllShishen, "正官") > 0 Or InStr(Geju_AllShishen, "七杀") > 0 Then NotGJreson &= "此格局四柱中不能有任何官杀 "
            Dim ChongDZ_hehua As String = GJ_Determine_DZ_liuhe(GejuPaipan_DayDZ)
            ' The reason text is assembled from the actual branches: the helper's branch, then 羁绊,
            ' then the day branch.
            If InStr(All_DZ, ChongDZ_hehua) > 0 Then NotGJreson &= ChongDZ_hehua & "羁绊" & GejuPaipan_DayDZ & " "
            ' Finding that branch itself anywhere in All_DZ adds a 填实 reason.
            If InStr(All_DZ, ChongDZ) > 0 Then NotGJreson &= ChongDZ & "字填实 "

            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub PocaiGe()
        Dim ChongDZ As String = GJ_Determine_DZ_liupo(GejuPaipan_DayDZ)
        Dim ChongDZ_Canggan_Qi As String = CangGan(1, ChongDZ)
        Dim ChongDZ_Canggan_Zhong As String = CangGan(2, ChongDZ)
        Dim ChongDZ_CangGan_Qi_Shishen As String = TGshishen(GejuPaipan_DayTG, ChongDZ_Canggan_Qi)
        Dim ChongDZ_CangGan_Zhong_Shishen As String = TGshishen(GejuPaipan_DayTG, ChongDZ_Canggan_Zhong)

        ' Same setup as 破官格, but entry requires 正财 or 偏财 among the two hidden stems.
        If ChongDZ_CangGan_Qi_Shishen = "正财" Or ChongDZ_CangGan_Qi_Shishen = "偏财" Or ChongDZ_CangGan_Zhong_Shishen = "正财" Or ChongDZ_CangGan_Zhong_Shishen = "偏财" Then
            tempGJname = "破财格"
            Dim resonTG As String = ""
            ' Stricter than 破官格: any wealth or officer ten-god in Geju_AllShishen adds this
            ' reason.
            If InStr(Geju_AllShishen, "正官") > 0 Or InStr(Geju_AllShishen, "七杀") > 0 Or InStr(Geju_AllShishen, "正财") > 0 Or InStr(Geju_AllShishen, "偏财") > 0 Then NotGJreson &= "此格局四柱中不能有任何财星和官杀 "
            Dim ChongDZ_hehua As String = GJ_Determine_DZ_liuhe(GejuPaipan_DayDZ)
            If InStr(All_DZ, ChongDZ_hehua) > 0 Then NotGJreson &= ChongDZ_hehua & "羁绊" & GejuPaipan_DayDZ & " "
            If InStr(All_DZ, ChongDZ) > 0 Then NotGJreson &= ChongDZ & "字填实 "

            ' ZhangSheng rates the day stem on its own day branch; only 帝旺 or 临官 avoid the reason.
            Dim GJ_Zhangsheng_RZ_Diwang As String = Function_SizhuPaipan.ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ)
            If Not (GJ_Zhangsheng_RZ_Diwang = "帝旺" Or GJ_Zhangsheng_RZ_Diwang = "临官") Then NotGJreson &= "日主要自旺（自坐临官帝旺） "

            resonTG = PDtouganshishen()
            NotGJreson &= resonTG
            Call GjPanduanshuchu()
        End If
    End Sub

    Private Sub ChongluGe()
        ' Here the opposing branch comes from GJ_Determine_DZ_liuchong, and the pattern applies
        ' only when the day stem rates 临官 on that branch.
        Dim chongDZ As String = GJ_Determine_DZ_liuchong(GejuPaipan_DayDZ)
        Dim chongDZ_zhangsheng As String = Function_SizhuPaipan.ZhangSheng(GejuPaipan_DayTG, chongDZ)
        If chongDZ_zhangsheng = "临官" Then '冲禄格成立
            tempGJname = "冲禄格"
            Dim reasonTG As String = ""
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson &= "透干的七杀伤日主 "
            ' Counts copies of the day branch in All_DZ. For example, 寅午午戌 with day branch 午 gives
            ' 2 and passes; one copy adds the reason.
            Dim count As Integer = All_DZ.Split(GejuPaipan_DayDZ).Length - 1
            If count < 2 Then NotGJreson &= "地支" & GejuPaipan_DayDZ & "少于2个 "
            Dim ChongDZ_hehua As String = GJ_Determine_DZ_liuhe(GejuPaipan_DayDZ)
            If InStr(All_DZ, ChongDZ_hehua) > 0 Then NotGJreson &= ChongDZ_hehua & "羁绊" & GejuPaipan_DayDZ & " "
            If InStr(All_DZ, chongDZ) > 0 Then NotGJreson &= chongDZ & "字填实 "
            ' These module-qualified calls reach the same routines that the other patterns call
            ' unqualified.
            reasonTG = Module_Geju.PDtouganshishen()
            NotGJreson &= reasonTG
            Call Module_Geju.GjPanduanshuchu()
        End If
    End Sub

End Module
End Namespace
