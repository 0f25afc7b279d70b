' Detects wealth-star variant patterns and one direct-seal variant for a chart held in
' module-level fields. Those fields are the stems and branches GejuPaipan_*, the ten-god arrays
' GJ_Shishen_TG and GJ_Shishen_DZ_Canggan, and joined strings such as All_DZ and All_TGss. Each
' Sub tests its own entry condition and returns without output when that test fails. When it
' holds, the Sub sets tempGJname and appends disqualifying reasons to NotGJreson through helpers
' such as PDXiongkong and PDxingchongpohai. It then calls GjPanduanshuchu, so both shared fields
' must be set before that call. These Subs only append to NotGJreson and never clear it.
Namespace telneria
Partial Module Module_Geju


#Region "格局"

#Region "财格"
    Private Sub CaiGe_Caiwangshengguan()
        If GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙" Then
            ' Because & binds tighter than =, month stem and branch are joined before the
            ' comparison. For example, month 戊 and 辰 give "戊辰", which matches.
            If (GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "戊辰" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "戊戌" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "己丑" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "己未") Then
                ' Passes only when Geju_AllShishen holds neither 正官 nor 七杀, and the stem ten-gods
                ' do not contain both 食神 and 伤官. Having one of the two is still allowed.
                If InStr(Geju_AllShishen, "正官") = 0 And InStr(Geju_AllShishen, "七杀") = 0 And (InStr(All_TGss, "食神") = 0 Or InStr(All_TGss, "伤官") = 0) Then
                    ' All five day-stem branches jump to the same label, so the naming and checks
                    ' below are written once.
                    GoTo Goucheng
                End If
            End If
        ElseIf GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁" Then
            If (GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "庚申" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "辛酉") Then
                If InStr(Geju_AllShishen, "正官") = 0 And InStr(Geju_AllShishen, "七杀") = 0 And (InStr(All_TGss, "食神") = 0 Or InStr(All_TGss, "伤官") = 0) Then
                    GoTo Goucheng
                End If
            End If
        ElseIf GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己" Then
            If (GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "壬子" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "癸亥") Then
                If InStr(Geju_AllShishen, "正官") = 0 And InStr(Geju_AllShishen, "七杀") = 0 And (InStr(All_TGss, "食神") = 0 Or InStr(All_TGss, "伤官") = 0) Then
                    GoTo Goucheng
                End If
            End If
        ElseIf GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛" Then
            If (GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "甲寅" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "乙卯") Then
                If InStr(Geju_AllShishen, "正官") = 0 And InStr(Geju_AllShishen, "七杀") = 0 And (InStr(All_TGss, "食神") = 0 Or InStr(All_TGss, "伤官") = 0) Then
                    GoTo Goucheng
                End If
            End If
        ElseIf GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸" Then
            If (GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "丙午" Or GejuPaipan_MonthTG & GejuPaipan_MonthDZ = "丁巳") Then
                If InStr(Geju_AllShishen, "正官") = 0 And InStr(Geju_AllShishen, "七杀") = 0 And (InStr(All_TGss, "食神") = 0 Or InStr(All_TGss, "伤官") = 0) Then
                    GoTo Goucheng
                End If
            End If
        End If
        ' Without this exit, every chart that matched no branch would fall into Goucheng and be
        ' reported as this pattern.
        Exit Sub
Goucheng:
        tempGJname = "财星变格·财旺生官"
        ' Both checks target the month branch, the pillar that supplied the wealth star in the
        ' test above.
        NotGJreson = NotGJreson & PDxingchongpohai(GejuPaipan_MonthDZ, "财星")  '月支冲破
        NotGJreson = NotGJreson & PDXiongkong(GejuPaipan_MonthDZ, "财星")  '月支空亡
        GjPanduanshuchu()
    End Sub
    Private Sub CaiGe_Cailinkumu()
        ' The third test uses InStr on a string of single branch characters as a set-membership
        ' check. For example, day stem 丙, day branch 丑 and month 午 give InStr("巳午申酉","午") = 2 > 0,
        ' so this branch is taken.
        If (GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") _
            And (GejuPaipan_DayDZ = "丑" Or GejuPaipan_TimeDZ = "丑") _
            And InStr("巳午申酉", GejuPaipan_MonthDZ) > 0 Then
            ' Only the treasury branch is checked for void here; no clash check is made in this
            ' Sub.
            NotGJreson = NotGJreson & PDXiongkong("丑", "财库")  '财库空亡
        ElseIf (GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") _
            And (GejuPaipan_DayDZ = "辰" Or GejuPaipan_TimeDZ = "辰") _
            And InStr("申酉亥子", GejuPaipan_MonthDZ) > 0 Then
            NotGJreson = NotGJreson & PDXiongkong("辰", "财库")
        ElseIf (GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") _
            And (GejuPaipan_DayDZ = "未" Or GejuPaipan_TimeDZ = "未") _
            And InStr("亥子寅卯", GejuPaipan_MonthDZ) > 0 Then
            NotGJreson = NotGJreson & PDXiongkong("未", "财库")
        ElseIf (GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") _
            And (GejuPaipan_DayDZ = "戌" Or GejuPaipan_TimeDZ = "戌") _
            And InStr("寅卯巳午", GejuPaipan_MonthDZ) > 0 Then
            NotGJreson = NotGJreson & PDXiongkong("戌", "财库")
        Else
            ' A chart matching none of the four stem groups gets no name and no output.
            Exit Sub
        End If
        ' The reason has already been appended above, before the name is set; GjPanduanshuchu
        ' still sees both.
        tempGJname = "财星变格·财临库墓"
        GjPanduanshuchu()
    End Sub
    Private Sub CaiGe_Tianyuanzuocai()
        Dim whanghe As String = ""
        '月令藏干须有财星
        For i As Integer = 0 To 4
            ' Scans the five hidden-stem ten-god slots at first index 2. The first 正财 or 偏财 found
            ' jumps to Youcai, and any later slots are not checked.
            If GJ_Shishen_DZ_Canggan(2, i) = "正财" Or GJ_Shishen_DZ_Canggan(2, i) = "偏财" Then GoTo Youcai
        Next
        Exit Sub
Youcai:
        tempGJname = "财星变格·天元坐财"
        whanghe = PDxingchongpohai(GejuPaipan_DayDZ, "财星")  '日支冲破
        NotGJreson = NotGJreson & whanghe
        GjPanduanshuchu()
    End Sub
    Private Sub CaiGe_Rizuotiancai()
        Dim whanghe As String = ""
        ' Matches only when the day branch equals the branch WuxingCaiKu returns for the year
        ' stem.
        If GejuPaipan_DayDZ = WuxingCaiKu(GejuPaipan_YearTG) Then
            tempGJname = "财星变格·日坐天财"
            whanghe = PDxingchongpohai(GejuPaipan_DayDZ, "日支")  '日支冲破
            NotGJreson = NotGJreson & whanghe
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub Suidefucaige()
        '年干财星成格
        Dim whanghe As String = ""
        ' Index 0 is the year stem. Further down, indexes 1 and 3 are treated as the other stems,
        ' and index 2 is excluded as the day stem.
        If GJ_Shishen_TG(0) = "正财" Or GJ_Shishen_TG(0) = "偏财" Then
            tempGJname = "岁德扶财格"
            Dim qt_tg As String = GJ_Shishen_TG(1) & GJ_Shishen_TG(3)  '月干、时干
            ' Joining the month and time ten-gods lets a single InStr check both stems at once.
            If InStr(qt_tg, "比肩") > 0 Or InStr(qt_tg, "劫财") > 0 Then NotGJreson = NotGJreson & "其他天干有劫财比肩分夺财星 " '有劫财比肩分夺财星
            For i As Integer = 1 To 3
                '日干除外
                If GJ_TG_wuhe(GJ_TG(0), GJ_TG(i)) = "相合" And Not (i = 2) Then NotGJreson = NotGJreson & "年干财星被其他天干合走 " '有相合
            Next
            ' Every year-branch hidden stem that combines with the year stem adds its own copy of
            ' the message, so the text can repeat.
            For i As Integer = 0 To 4
                If GJ_TG_wuhe(GJ_TG(0), GJ_DZ_Canggan(0, i)) = "相合" Then NotGJreson = NotGJreson & "年干财星被同柱地支藏干合走 " '藏干有相合
            Next
            whanghe = PDXiongkong(GejuPaipan_YearDZ, "财星")  '年支空亡
            NotGJreson = NotGJreson & whanghe
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub CaiGe_Qimingcongcai()
        ' The ElseIf chain stops at the first match. A 丙 chart holding both 巳酉丑 and 申酉戌 therefore
        ' runs only the 巳酉丑 checks.
        If (GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") And (InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "戌") > 0 And InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "未") > 0) Then
        ElseIf (GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") And (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0) Then
            ' For example, day stem 丙 with 巳, 酉 and 丑 in All_DZ lands here. 酉 is checked for clash
            ' and void, and any 午, 寅 or 卯 appends the support message.
            NotGJreson = NotGJreson & PDliuchong("酉", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("酉", "财星")  '地支空亡
            If InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "卯") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") And (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("酉", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("酉", "财星")  '地支空亡
            If InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "卯") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") And (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("子", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("子", "财星")  '地支空亡
            If InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Or InStr(All_DZ, "未") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") And (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("子", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("子", "财星")  '地支空亡
            If InStr(All_DZ, "辰") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "未") > 0 Or InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") And (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("卯", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("卯", "财星")  '地支空亡
            If InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "酉") > 0 Or InStr(All_DZ, "辰") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") And (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("卯", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("卯", "财星")  '地支空亡
            If InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "酉") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Or InStr(All_DZ, "未") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") And (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("午", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("午", "财星")  '地支空亡
            If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "子") > 0 Or InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "酉") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        ElseIf (GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") And (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("午", "财星")  '地支六冲
            NotGJreson = NotGJreson & PDXiongkong("午", "财星")  '地支空亡
            If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "子") > 0 Or InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "酉") > 0 Then NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 " '无印无比
        Else
            ' A chart matching no branch set leaves before the name is set or anything is output.
            Exit Sub
        End If
        tempGJname = "财星变格·弃命从财"
        ' These checks run for every matched branch set and look at the stems, while the
        ' per-branch checks above look at the branches.
        If InStr(All_TGss, "正印") > 0 Or InStr(All_TGss, "枭神") > 0 Or InStr(All_TGss, "比肩") > 0 Or InStr(All_TGss, "劫财") > 0 Then NotGJreson = NotGJreson & "四柱天干有印星比肩帮扶"
        ' Joins the ZhangSheng stage of the day stem in each of the four branches, so one InStr
        ' per stage covers all pillars.
        Dim temp As String = ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ)
        If InStr(temp, "帝旺") > 0 Or InStr(temp, "临官") > 0 Or InStr(temp, "长生") > 0 Or InStr(temp, "冠带") > 0 Then NotGJreson = NotGJreson & "命主在四柱地支并非无气，或身旺"
        ' Whatever PDtouganshishen returns is appended unconditionally, as the last reason before
        ' output.
        NotGJreson = NotGJreson & PDtouganshishen()
        GjPanduanshuchu()
    End Sub
#End Region

#Region "正印格"
    Private Sub ZhengyinGe_Shifengshengyin()
        Dim whanghe As String = ""
        ' Only the first two hidden-stem slots at index 3 are tested, the time pillar in this
        ' Sub's own comments. A 正印 in a later slot does not qualify.
        If GJ_Shishen_DZ_Canggan(3, 0) = "正印" Or GJ_Shishen_DZ_Canggan(3, 1) = "正印" Then
            tempGJname = "正印变格·时逢生印"
            Dim qt_dz As String = "" '除时外其他地支藏干 
            Dim qt_tg As String = "" '除时外其他天干
            ' Gathers all fifteen hidden-stem ten-gods at indexes 0 to 2. Together with stems 0 to
            ' 2, this lets one InStr detect 正印 anywhere outside the time pillar.
            For i1 As Integer = 0 To 2
                For i2 As Integer = 0 To 4
                    qt_dz = qt_dz & GJ_Shishen_DZ_Canggan(i1, i2)
                Next
            Next
            qt_tg = qt_dz & GJ_Shishen_TG(0) & GJ_Shishen_TG(1) & GJ_Shishen_TG(2)
            If InStr(qt_tg, "正印") > 0 Then NotGJreson = NotGJreson & "除时柱外，其他干支有正印（如为中气余气无妨，财库不可） "

            whanghe = PDXiongkong(GejuPaipan_TimeDZ, "正印")  '时支空亡
            NotGJreson = NotGJreson & whanghe
            whanghe = PDxingchongpohai(GejuPaipan_TimeDZ, "正印")  '时支冲破
            NotGJreson = NotGJreson & whanghe
            ' A wealth star on the time stem sits in the same pillar as the seal, so it is
            ' recorded as a reason against the pattern.
            If GJ_Shishen_TG(3) = "正财" Or GJ_Shishen_TG(3) = "偏财" Then NotGJreson = NotGJreson & "时干透财星坏印"
            GjPanduanshuchu()
        End If
    End Sub
#End Region

#End Region
End Module
End Namespace
