' Detects a family of Four Pillars chart patterns from module-level chart state. Each Private Sub
' tests the day stem, day or time pillar, month branch and the branch string All_DZ; on a match it
' writes the pattern name into tempGJname and appends space-terminated reason texts to NotGJreson.
' Presence checks use InStr, so the order and repetition of branches in All_DZ matter only where
' the code counts by splitting on a character. The chart fields must be filled before any sub
' runs. NotGJreson is only appended to here, so the caller owns clearing it, and each matching sub
' ends by calling GjPanduanshuchu.
Namespace telneria
Partial Module Module_Geju

#Region "食伤生财"
    ''' <summary>
    ''' Each day-stem pair needs one of its listed branch groups fully present in All_DZ, or Exit
    ''' Sub leaves with tempGJname and NotGJreson untouched. Inside a matched group, extra branches
    ''' only add reason texts and never cancel the match. Example: day stem 甲 with All_DZ holding 寅,
    ''' 午, 戌 and 子 passes the first group and appends the 印 reason once.
    ''' </summary>
    Private Sub Shishang_Shangguanshengcaige()
        If (GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") Then
            ' Both alternatives are complete groups, 寅午戌 or 巳午未; a chart with 寅 and 午 but neither
            ' 戌 nor 未 exits.
            If (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0) Or (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0) Then
                If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "子") > 0 Then
                    NotGJreson = NotGJreson & "地支有印星克制伤官之气 "
                End If
            Else
                Exit Sub
            End If
        ElseIf (GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") Then
            ' The Then part is empty, so this branch adds no reasons: all four of 辰, 戌, 丑 and 未
            ' must appear to fall through to the shared tail.
            If (InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "戌") > 0 And InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "未") > 0) Then
            Else
                Exit Sub
            End If
        ElseIf (GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") Then
            ' 巳酉丑 is tested before 申酉戌, so a chart holding both groups gets only the first group's
            ' checks, where 巳 cannot count as a reason.
            If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0 Then
                If InStr(All_DZ, "午") > 0 Then
                    NotGJreson = NotGJreson & "地支有印星克制伤官之气 "
                End If
                If InStr(All_DZ, "卯") > 0 Then
                    NotGJreson = NotGJreson & "地支有卯冲酉 "
                End If
            ElseIf (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0) Then
                If InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Then
                    NotGJreson = NotGJreson & "地支有印星克制伤官之气 "
                End If
                If InStr(All_DZ, "卯") > 0 Then
                    NotGJreson = NotGJreson & "地支有卯冲酉 "
                End If
            Else
                Exit Sub
            End If
        ElseIf (GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") Then
            If (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0) Then
                ' The Or means one or more of 戌, 丑, 未 appends this text only once.
                If InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Or InStr(All_DZ, "未") > 0 Then
                    NotGJreson = NotGJreson & "地支有三合外印星克制伤官之气 "
                End If
                If InStr(All_DZ, "午") > 0 Then
                    NotGJreson = NotGJreson & "地支有午冲子 "
                End If
            ElseIf (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0) Then
                If InStr(All_DZ, "辰") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "未") > 0 Then
                    NotGJreson = NotGJreson & "地支有三合外印星克制伤官之气 "
                End If
                If InStr(All_DZ, "午") > 0 Then
                    NotGJreson = NotGJreson & "地支有午冲子 "
                End If
            Else
                Exit Sub
            End If
        ElseIf (GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") Then
            If (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0) Then
                If InStr(All_DZ, "子") > 0 Then
                    NotGJreson = NotGJreson & "地支有三合外印星克制伤官之气 "
                End If
                If InStr(All_DZ, "酉") > 0 Then
                    NotGJreson = NotGJreson & "地支有酉冲卯 "
                End If
            ElseIf (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0) Then
                If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "子") > 0 Then
                    NotGJreson = NotGJreson & "地支有印星克制伤官之气 "
                End If
                If InStr(All_DZ, "酉") > 0 Then
                    NotGJreson = NotGJreson & "地支有酉冲卯 "
                End If
            Else
                Exit Sub
            End If
        Else
            ' Any other day stem value produces no result.
            Exit Sub
        End If
        ' Reached only through a matched branch group; the stem check that follows is shared by
        ' all five stem pairs.
        tempGJname = "食伤变格·伤官生财"
        ' InStr on 印 matches any ten-god name in All_TGss that contains that character.
        If InStr(All_TGss, "印") > 0 Then
            NotGJreson = NotGJreson & "天干上有印星克制食伤 "
        End If
        ' Called only after every reason is appended, so it sees this pattern's final tempGJname
        ' and NotGJreson.
        Call GjPanduanshuchu()
    End Sub
#End Region

#Region "阳刃格"
    Private Sub Yangrenge()
        ' OrElse stops at the first of five exact pairs of day stem and month branch; the stems 乙,
        ' 丁, 己, 辛 and 癸 never match.
        If ((GejuPaipan_DayTG = "甲" And GejuPaipan_MonthDZ = "卯") OrElse (GejuPaipan_DayTG = "丙" And GejuPaipan_MonthDZ = "午") OrElse (GejuPaipan_DayTG = "戊" And GejuPaipan_MonthDZ = "午") OrElse (GejuPaipan_DayTG = "庚" And GejuPaipan_MonthDZ = "酉") OrElse (GejuPaipan_DayTG = "壬" And GejuPaipan_MonthDZ = "子")) Then
            tempGJname = "阳刃格"
            ' Whatever PDXiongkong returns for the month branch and the label 阳刃 is appended as
            ' is.
            NotGJreson = NotGJreson & PDXiongkong(GejuPaipan_MonthDZ, "阳刃")
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "日刃格"
    Private Sub Rirenge()
        ' And binds tighter than OrElse, so this reads as three day pillars: 丙午, 壬子, 戊午. It reads
        ' the day branch, not the month branch as Yangrenge does, and appends no reasons.
        If (GejuPaipan_DayTG = "丙" And GejuPaipan_DayDZ = "午" OrElse GejuPaipan_DayTG = "壬" And GejuPaipan_DayDZ = "子" OrElse GejuPaipan_DayTG = "戊" And GejuPaipan_DayDZ = "午") Then
            tempGJname = "日刃格"
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "建禄格"
    Private Sub Jianluge()
        Dim tempresult As String
        ' The pattern holds only when ZhangSheng, given day stem and month branch, returns exactly
        ' the string 临官.
        tempresult = Function_SizhuPaipan.ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ)
        If tempresult = "临官" Then
            tempGJname = "建禄格"
            ' The three helper results are appended in this order, so the month-branch texts come
            ' before the PDtouganshishen text.
            NotGJreson = NotGJreson & PDXiongkong(GejuPaipan_MonthDZ, "禄")
            NotGJreson = NotGJreson & PDxingchongpohai(GejuPaipan_MonthDZ, "禄")
            NotGJreson = NotGJreson & PDtouganshishen()
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "壬骑龙背格"
    Private Sub RenqilongbeiGe()
        ' & binds tighter than =, so stem and branch are joined first and compared as one
        ' two-character pillar.
        If GejuPaipan_DayTG & GejuPaipan_DayDZ = "壬辰" Then
            tempGJname = "壬骑龙背格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正财") > 0 Then NotGJreson = NotGJreson & "天干上有正财 "
            If InStr(All_TGss, "偏财") > 0 Then NotGJreson = NotGJreson & "天干上有偏财 "
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            ' Split(c).Length - 1 counts occurrences: one 辰 gives two parts, count 1. The text is
            ' added only when there are fewer than two 辰 and no 寅, so one 辰 plus one 寅 passes.
            If (All_DZ.Split("辰"c).Length - 1 < 2 AndAlso All_DZ.Split("寅"c).Length - 1 = 0) Then NotGJreson = NotGJreson & "地支上寅辰字太少 "
            If InStr(All_DZ, "酉") > 0 Then NotGJreson = NotGJreson & "酉羁绊辰 "
            If InStr(All_DZ, "戌") > 0 Then NotGJreson = NotGJreson & "戌字填实 "
            ' The shared PDtouganshishen check runs last, after all pattern-specific reasons.
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "子遥巳禄格"
    Private Sub ziyaosiluGe()
        ' Both the day pillar and the time pillar must be exactly 甲子.
        If GejuPaipan_DayTG & GejuPaipan_DayDZ = "甲子" And GejuPaipan_TimeTG & GejuPaipan_TimeDZ = "甲子" Then
            tempGJname = "子遥巳禄格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            If InStr(All_DZ, "丑") > 0 Then NotGJreson = NotGJreson & "丑羁绊子 "
            If InStr(All_DZ, "午") > 0 Then NotGJreson = NotGJreson & "午冲子 "
            If InStr(All_DZ, "巳") > 0 Then NotGJreson = NotGJreson & "巳字填实 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "丑遥巳禄格"
    Private Sub chouyaosiluGe()
        ' Either 辛丑 or 癸丑 as day pillar qualifies; the checks that follow are the same for both.
        If GejuPaipan_DayTG & GejuPaipan_DayDZ = "辛丑" Or GejuPaipan_DayTG & GejuPaipan_DayDZ = "癸丑" Then
            tempGJname = "丑遥巳禄格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            If InStr(All_DZ, "子") > 0 Then NotGJreson = NotGJreson & "子羁绊丑 "
            If InStr(All_DZ, "未") > 0 Then NotGJreson = NotGJreson & "未冲丑 "
            If InStr(All_DZ, "巳") > 0 Then NotGJreson = NotGJreson & "巳字填实 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "虎牛奔巳格"
    Private Sub HuniubensiGe()
        ' Needs day stem 辛 or 癸 plus both 丑 and 寅 in All_DZ; the parentheses keep the stem Or
        ' apart from the branch And.
        If (GejuPaipan_DayTG = "辛" Or GejuPaipan_DayTG = "癸") And (InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "寅") > 0) Then
            tempGJname = "虎牛奔巳格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            If InStr(All_DZ, "子") > 0 Then NotGJreson = NotGJreson & "子羁绊丑 "
            If InStr(All_DZ, "亥") > 0 Then NotGJreson = NotGJreson & "亥羁绊寅 "
            If InStr(All_DZ, "未") > 0 Then NotGJreson = NotGJreson & "未冲丑 "
            If InStr(All_DZ, "申") > 0 Then NotGJreson = NotGJreson & "申冲寅 "
            If InStr(All_DZ, "巳") > 0 Then NotGJreson = NotGJreson & "巳字填实 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "羊击猪蛇格"
    Private Sub YangjizhusheGe()
        If GejuPaipan_DayTG & GejuPaipan_DayDZ = "辛未" Or GejuPaipan_DayTG & GejuPaipan_DayDZ = "癸未" Then
            tempGJname = "羊击猪蛇格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            ' At least two 未 are required: with exactly one, Split yields two parts, the count is
            ' 1 and the text is appended.
            If All_DZ.Split("未"c).Length - 1 < 2 Then NotGJreson = NotGJreson & "地支未要多于一个 "
            If InStr(All_DZ, "午") > 0 Then NotGJreson = NotGJreson & "午羁绊未 "
            If InStr(All_DZ, "丑") > 0 Then NotGJreson = NotGJreson & "丑冲未 "
            If InStr(All_DZ, "亥") > 0 Then NotGJreson = NotGJreson & "亥字填实 "
            If InStr(All_DZ, "巳") > 0 Then NotGJreson = NotGJreson & "巳字填实 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "六阴朝阳格"
    Private Sub LiuyingchaoyangGe()
        ' Only the day stem is tested on the day side, while the time pillar must be exactly 戊子.
        If GejuPaipan_DayTG = "辛" And GejuPaipan_TimeTG & GejuPaipan_TimeDZ = "戊子" Then
            tempGJname = "六阴朝阳格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            ' This check flags excess rather than shortage: two or more 子 give a count above 1 and
            ' append the text.
            If All_DZ.Split("子"c).Length - 1 > 1 Then NotGJreson = NotGJreson & "子多于一个 "
            If InStr(All_DZ, "丑") > 0 Then NotGJreson = NotGJreson & "丑羁绊子 "
            If InStr(All_DZ, "午") > 0 Then NotGJreson = NotGJreson & "午冲子 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "六乙鼠贵格"
    Private Sub LiuyishuguiGe()
        ' Only day stem and time branch are compared, so the time stem can be any value.
        If GejuPaipan_DayTG = "乙" And GejuPaipan_TimeDZ = "子" Then
            tempGJname = "六乙鼠贵格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            If InStr(All_DZ, "丑") > 0 Then NotGJreson = NotGJreson & "丑羁绊子 "
            If InStr(All_DZ, "午") > 0 Then NotGJreson = NotGJreson & "午冲子 "
            If InStr(All_DZ, "卯") > 0 Then NotGJreson = NotGJreson & "卯刑子 "
            If InStr(All_DZ, "申") > 0 Then NotGJreson = NotGJreson & "地支有申 "
            If InStr(All_DZ, "酉") > 0 Then NotGJreson = NotGJreson & "地支有酉 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "六壬趋艮格"
    Private Sub LiurenqugenGe()
        If GejuPaipan_DayTG = "壬" And GejuPaipan_TimeDZ = "寅" Then
            tempGJname = "六壬趋艮格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            ' 申 and 亥 are each tested twice with different texts, so either branch being present
            ' adds two reasons.
            If InStr(All_DZ, "亥") > 0 Then NotGJreson = NotGJreson & "亥羁绊寅 "
            If InStr(All_DZ, "申") > 0 Then NotGJreson = NotGJreson & "申冲寅 "
            If InStr(All_DZ, "申") > 0 Then NotGJreson = NotGJreson & "地支有申 "
            If InStr(All_DZ, "酉") > 0 Then NotGJreson = NotGJreson & "地支有酉 "
            If InStr(All_DZ, "亥") > 0 Then NotGJreson = NotGJreson & "亥字填实 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

#Region "六甲趋乾格"
    Private Sub LiujiaquqianGe()
        If GejuPaipan_DayTG = "甲" And GejuPaipan_TimeDZ = "亥" Then
            tempGJname = "六甲趋乾格"
            Dim temp As String = ""
            '忌神
            If InStr(All_TGss, "正官") > 0 Then NotGJreson = NotGJreson & "天干上有正官 "
            If InStr(All_TGss, "七杀") > 0 Then NotGJreson = NotGJreson & "天干上有七杀 "
            ' 寅 and 申 are the only branches checked beyond the shared stem checks, and each
            ' appends one combined text.
            If InStr(All_DZ, "寅") > 0 Then NotGJreson = NotGJreson & "寅羁绊亥填实亥 "
            If InStr(All_DZ, "申") > 0 Then NotGJreson = NotGJreson & "申冲寅刑寅 "
            temp = PDtouganshishen()
            NotGJreson = NotGJreson & temp
            Call GjPanduanshuchu()
        End If
    End Sub
#End Region

End Module
End Namespace
