' Each routine tests the chart held in shared module-level state for one variant pattern of the
' 正印, 伤官 or 食神 families. It reads stems, branches, hidden stems, ten-god labels and their joined
' strings (GejuPaipan_*, GJ_*, All_TG, All_TGss, All_DZ), which must be filled before any of them
' runs. On a match it sets tempGJname to the pattern label and appends space-terminated reasons to
' NotGJreson. It then calls GjPanduanshuchu. NotGJreson is appended to and never cleared here, and
' an added reason never stops the call to GjPanduanshuchu.
Namespace telneria
Partial Module Module_Geju
    Private Sub ZhengyinGe_Baotaifengyinshou()
        ' Maps the day stem to a partner stem, for example 甲 to 癸 and 丙 to 乙. Any other value
        ' leaves the empty string, which is then passed to ZhangSheng.
        Dim DayTG_jiechuqi As String = ""
        Select Case GejuPaipan_DayTG
            Case Is = "甲"
                DayTG_jiechuqi = "癸"
            Case Is = "乙"
                DayTG_jiechuqi = "壬"
            Case Is = "丙"
                DayTG_jiechuqi = "乙"
            Case Is = "丁"
                DayTG_jiechuqi = "甲"
            Case Is = "戊"
                DayTG_jiechuqi = "丁"
            Case Is = "己"
                DayTG_jiechuqi = "丙"
            Case Is = "庚"
                DayTG_jiechuqi = "己"
            Case Is = "辛"
                DayTG_jiechuqi = "戊"
            Case Is = "壬"
                DayTG_jiechuqi = "辛"
            Case Is = "癸"
                DayTG_jiechuqi = "庚"
        End Select

        ' 正印 counts only in month hidden-stem slots 0 and 1 or in stems 0, 1 and 3. The 胎 stage is
        ' looked up for the mapped stem against the day branch or the time branch.
        If (GJ_Shishen_DZ_Canggan(1, 0) = "正印" Or GJ_Shishen_DZ_Canggan(1, 1) = "正印" Or GJ_Shishen_TG(0) = "正印" Or GJ_Shishen_TG(1) = "正印" Or GJ_Shishen_TG(3) = "正印") AndAlso (Function_SizhuPaipan.ZhangSheng(DayTG_jiechuqi, GejuPaipan_DayDZ) = "胎" Or Function_SizhuPaipan.ZhangSheng(DayTG_jiechuqi, GejuPaipan_TimeDZ) = "胎") Then
            tempGJname = "正印变格·胞胎逢印绶"
            If GJ_Shishen_TG(1) = "正财" Or GJ_Shishen_TG(1) = "偏财" Then
                NotGJreson = NotGJreson & "月干财星显露坏印 "
            End If
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShanguanGe_Shangguanshangjin()
        Dim tempr As String = ""
        ' There must be no 正官 or 七杀 anywhere. In VB And binds tighter than Or, so the 比肩/劫财 test
        ' on slot 0 applies only to the last alternative, 伤官 in slot 1.
        If (InStr(Geju_AllShishen, "正官") = 0 And InStr(Geju_AllShishen, "七杀") = 0) AndAlso (GJ_Shishen_DZ_Canggan(1, 0) = "伤官" Or GJ_Shishen_TG(1) = "伤官" Or GJ_Shishen_TG(3) = "伤官" Or GJ_Shishen_DZ_Canggan(1, 1) = "伤官" And InStr("比肩劫财", GJ_Shishen_DZ_Canggan(1, 0)) > 0) Then
            tempGJname = "伤官变格·伤官伤尽"
            If GJ_Shishen_DZ_Canggan(1, 0) = "伤官" Or GJ_Shishen_DZ_Canggan(1, 1) = "伤官" Then
                ' The void and clash checks run only when 伤官 sits in the month hidden stems, not
                ' when it only shows in a stem.
                tempr = PDXiongkong(GejuPaipan_MonthDZ, "伤官")
                NotGJreson += tempr
                tempr = PDxingchongpohai(GejuPaipan_MonthDZ, "伤官")
                NotGJreson += tempr
            End If
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShanguanGe_Shangguanjianguan()
        ' This matches 伤官 and 正官 both among the stems, or either one in month hidden slot 0 or 1
        ' with the other on the month stem.
        If (InStr(All_TGss, "伤官") > 0 And InStr(All_TGss, "正官") > 0) Or (GJ_Shishen_DZ_Canggan(1, 0) = "伤官" And GJ_Shishen_TG(1) = "正官") Or (GJ_Shishen_DZ_Canggan(1, 1) = "伤官" And GJ_Shishen_TG(1) = "正官") Or (GJ_Shishen_DZ_Canggan(1, 0) = "正官" And GJ_Shishen_TG(1) = "伤官") Or (GJ_Shishen_DZ_Canggan(1, 1) = "正官" And GJ_Shishen_TG(1) = "伤官") Then
            tempGJname = "伤官变格·伤官见官"
            If InStr(All_TGss, "正财") > 0 Or InStr(All_TGss, "偏财") > 0 Then
                NotGJreson = NotGJreson & "财星通关 "
            End If

            If InStr(All_TGss, "正印") > 0 Or InStr(All_TGss, "偏印") > 0 Then
                NotGJreson = NotGJreson & "有印星制服伤官 "
            End If
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShanguanGe_Shangguanhesha()
        '干或地支暗藏有与伤官相合的七杀
        For i As Integer = 0 To 3
            For j As Integer = (i + 1) To 3
                If GJ_TG_wuhe(GJ_TG(i), GJ_TG(j)) = "相合" Then
                    If (GJ_Shishen_TG(i) = "伤官" And GJ_Shishen_TG(j) = "七杀") Or (GJ_Shishen_TG(i) = "七杀" And GJ_Shishen_TG(j) = "伤官") Then
                        GoTo yes
                    End If
                End If
            Next
        Next


        ' Second route: a month hidden stem in slot 0 or 1 and the month stem carry 伤官 and 七杀 in
        ' either order and combine per GJ_TG_wuhe. If neither route holds, no pattern is reported.
        If Not ((((GJ_Shishen_DZ_Canggan(1, 0) = "伤官" And GJ_Shishen_TG(1) = "七杀") Or (GJ_Shishen_DZ_Canggan(1, 0) = "七杀" And GJ_Shishen_TG(1) = "伤官")) AndAlso (GJ_TG_wuhe(GJ_DZ_Canggan(1, 0), GJ_TG(1)) = "相合")) OrElse (((GJ_Shishen_DZ_Canggan(1, 1) = "伤官" And GJ_Shishen_TG(1) = "七杀") Or (GJ_Shishen_DZ_Canggan(1, 1) = "七杀" And GJ_Shishen_TG(1) = "伤官")) AndAlso (GJ_TG_wuhe(GJ_DZ_Canggan(1, 1), GJ_TG(1)) = "相合"))) Then Exit Sub
yes:    tempGJname = "伤官变格·伤官合杀"
        If InStr(All_TGss, "正官") > 0 Then NotGJreson += "伤官见官 "
        GjPanduanshuchu()
    End Sub

    Private Sub ShanguanGe_Shangguandaisha()
        ' InStr returns a position, and any nonzero position is taken as True.
        If InStr(All_TGss, "七杀") Then
            ' The branch set depends on the day-stem pair. For example, a 甲 or 乙 day needs all of
            ' 寅午戌 or all of 巳午未, and 丙 or 丁 needs all four of 辰戌丑未. Each branch is found by InStr
            ' on All_DZ, so the order of the pillars does not matter.
            If (((GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") And (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0)) OrElse ((GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") And (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0)) OrElse ((GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") And (InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "戌") > 0 And InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "未") > 0)) OrElse ((GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") And (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0)) OrElse ((GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") And (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0)) OrElse ((GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") And (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0)) OrElse ((GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") And (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0)) OrElse ((GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") And (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0)) OrElse ((GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") And (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0))) Then
                tempGJname = "伤官变格·伤官带杀"
                If InStr(All_TGss, "正官") > 0 Then NotGJreson += "伤官见官 "
                If (InStr(All_TGss, "正财") > 0 Or InStr(All_TGss, "偏财") > 0) Then NotGJreson += "天干透财 "
                GjPanduanshuchu()
            End If
        End If
    End Sub
    Private Sub ShishenGe_Daoshi()
        ' Joins both month hidden-stem labels with the stem labels, so 枭神 and 食神 can come from
        ' either source.
        Dim tempstr As String = GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1) & All_TGss

        If InStr(tempstr, "枭神") > 0 And InStr(tempstr, "食神") > 0 Then
            tempGJname = "食神变格·倒食"
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShishenGe_Tianchushilu()
        Dim tianchushilu As String = ""
        Dim DayTG As String = "甲乙丙丁戊己庚辛壬癸"
        Dim Tianchushilu_ZHI As String = "巳午巳午申酉亥子寅卯"
        Dim tempstr As String '用于储存天厨食禄的地支

        ' InStr is 1-based and matches Mid. For example, 丙 is at position 3, and the third
        ' character of Tianchushilu_ZHI is 巳.
        Dim temp1 As Integer = InStr(DayTG, GejuPaipan_DayTG)
        tempstr = Mid(Tianchushilu_ZHI, temp1, 1)

        For i As Integer = 0 To 3
            If GJ_DZ(i) = tempstr Then
                ' Splitting on 食 gives one more part than there are occurrences. For example,
                ' "食神正官" splits into 2 parts, meaning exactly one 食.
                If (All_TGss.Split("食"c).Length - 1) = 1 Then
                    tianchushilu = PDXiongkong(GJ_DZ(i), "天厨")
                    NotGJreson += tianchushilu
                    tianchushilu = PDxingchongpohai(GJ_DZ(i), "天厨")
                    NotGJreson += tianchushilu
                    If InStr(All_TGss, "枭神") > 0 Then NotGJreson += "倒食 "
                    GoTo yes
                End If
            End If
        Next
        ' Reached only when no pillar branch both equals the target and passes the single-食 test.
        Exit Sub
yes:    tempGJname = "食神变格·天厨食禄"
        GjPanduanshuchu()
    End Sub
    Private Sub ShishenGe_Shishentongke()

        For i As Integer = 0 To 3

            If GJ_Shishen_TG(i) = "食神" Then
                ' Any stem labelled 食神 whose own branch equals the day branch triggers the
                ' pattern.
                If GJ_DZ(i) = GejuPaipan_DayDZ Then GoTo yes
            End If
        Next
        Exit Sub
yes:    tempGJname = "食神变格·食神同窠"
        If InStr(All_TGss, "枭神") Then NotGJreson += "倒食 "
        GjPanduanshuchu()
    End Sub
    Private Sub ShishenGe_Shishendaihe()
        Dim temptext As String = "，甲丙辛，乙丁壬，丙戊癸，丁己甲，戊庚乙，己辛丙，庚壬丁，辛癸戊，壬甲己，癸乙庚"
        ' InStr is 1-based but Substring is 0-based. For 乙, InStr gives 5, and Substring(6) and
        ' Substring(7) return 丁 and 壬, the two stems after the comma.
        Dim TempFind As Integer = InStr(temptext, "，" & GejuPaipan_DayTG)
        Dim defhuhe1 As String = temptext.Substring(TempFind + 1, 1)
        Dim defhuhe2 As String = temptext.Substring(TempFind + 2, 1)
        ' Both stems only need to appear somewhere in All_TG, in any pillars.
        If InStr(All_TG, defhuhe1) > 0 And InStr(All_TG, defhuhe2) > 0 Then
            tempGJname = "食神变格·食神带合"
            If InStr(All_TGss, "枭神") Then NotGJreson += "倒食 "
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShishenGe_Zhuanshihelu()
        Dim tempstr As String = ""

        If GejuPaipan_DayTG = "戊" And GejuPaipan_TimeDZ = "申" Then
            tempGJname = "食神变格·专食合禄"
            If InStr(All_DZ, "卯") > 0 Then NotGJreson += "卯字填实 "
            ' The month-branch requirement only adds a reason and does not block GjPanduanshuchu.
            If InStr("申酉戌亥子丑", GejuPaipan_MonthDZ) = 0 Then NotGJreson += "必须生在秋天和冬天 "
            If InStr(All_TGss & GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1), "正官") > 0 Then NotGJreson += "天干或月令本气有正官 "
            If InStr(All_TGss & GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1), "七杀") > 0 Then NotGJreson += "天干或月令本气有七杀 "

            NotGJreson += PDXiongkong(GejuPaipan_TimeDZ, "时支")
            NotGJreson += PDliuchong(GejuPaipan_TimeDZ, "时支")
            tempstr = PDtouganshishen()
            NotGJreson += tempstr
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShishenGe_Hongluantianyin()
        Dim tempstr As String = ""
        ' Only 丙, 辛, 壬 and 乙 days qualify. For 辛, InStr gives 5, so the time pillar must be 癸 over
        ' 丑.
        Dim temptext As String = "，丙戊戌，辛癸丑，壬甲辰，乙丁未"
        Dim TempFind As Integer = InStr(temptext, "，" & GejuPaipan_DayTG)
        If TempFind = 0 Then Exit Sub
        Dim defhuhe1 As String = temptext.Substring(TempFind + 1, 1)
        Dim defhuhe2 As String = temptext.Substring(TempFind + 2, 1)
        If GejuPaipan_TimeTG = defhuhe1 And GejuPaipan_TimeDZ = defhuhe2 Then
            tempGJname = "食神变格·红鸾天印"
            NotGJreson += PDXiongkong(GejuPaipan_TimeDZ, "时支")
            NotGJreson += PDliuchong(GejuPaipan_TimeDZ, "时支")
            tempstr = PDtouganshishen()
            NotGJreson += tempstr
            GjPanduanshuchu()
        End If
    End Sub
    Private Sub ShishenGe_Mochiyongquan()
        Dim tempstr As String = ""
        ' Each entry holds the day stem, the required day branch, then a pillar's stem and branch.
        ' For 丙, the day branch must be 寅 and some pillar must be 戊寅.
        Dim temptext As String = ",丙寅戊寅,戊申庚申,己巳辛亥,庚午壬申,甲戌丙寅,壬辰甲申"
        Dim TempFind As Integer = InStr(temptext, "," & GejuPaipan_DayTG)
        ' The extra offset means daytg holds the day branch. For a stem absent from the table,
        ' TempFind is 0 and daytg becomes 丙, which equals no branch, so the loop cannot match.
        Dim daytg As String = temptext.Substring(TempFind + 1, 1)
        Dim defhuhe1 As String = temptext.Substring(TempFind + 2, 1)
        Dim defhuhe2 As String = temptext.Substring(TempFind + 3, 1)
        Dim tempstr3 As String
        For i As Integer = 0 To 3
            If GejuPaipan_DayDZ = daytg And GJ_TG(i) = defhuhe1 And GJ_DZ(i) = defhuhe2 Then
                tempstr3 = GJ_DZ(i)
                GoTo yes
            End If
        Next
        ' 辛巳 days are handled separately: any pillar 癸巳 or 癸亥 qualifies.
        If GejuPaipan_DayTG = "辛" And GejuPaipan_DayDZ = "巳" Then
            For i As Integer = 0 To 3
                If (GJ_TG(i) & GJ_DZ(i)) = "癸巳" Or (GJ_TG(i) & GJ_DZ(i)) = "癸亥" Then
                    tempstr3 = GJ_DZ(i)
                    GoTo yes
                End If
            Next
        End If
        Exit Sub
yes:    tempGJname = "食神变格·墨池涌泉"
        ' tempstr3 is set on both routes before jumping here, so the void and clash checks use the
        ' matched pillar's branch.
        NotGJreson += PDXiongkong(tempstr3, "墨池")
        NotGJreson += PDliuchong(tempstr3, "墨池")
        tempstr = PDtouganshishen()
        NotGJreson += tempstr
        GjPanduanshuchu()

    End Sub
    Private Sub ShishenGe_Zhuanyinhelu()
        Dim tempstr As String = ""

        ' Mirrors the 戊-day 申-hour test, but for a 癸 day, with 巳 as the filled-in branch.
        If GejuPaipan_DayTG = "癸" And GejuPaipan_TimeDZ = "申" Then
            tempGJname = "食神变格·专印合禄"
            If InStr(All_DZ, "巳") > 0 Then NotGJreson += "巳字填实 "
            If InStr("申酉戌亥子丑", GejuPaipan_MonthDZ) = 0 Then NotGJreson += "必须生在秋天和冬天 "
            If InStr(All_TGss & GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1), "正官") > 0 Then NotGJreson += "天干或月令本气有正官 "
            If InStr(All_TGss & GJ_Shishen_DZ_Canggan(1, 0) & GJ_Shishen_DZ_Canggan(1, 1), "七杀") > 0 Then NotGJreson += "天干或月令本气有七杀 "

            NotGJreson += PDXiongkong(GejuPaipan_TimeDZ, "时支")
            NotGJreson += PDliuchong(GejuPaipan_TimeDZ, "时支")
            tempstr = PDtouganshishen()
            NotGJreson += tempstr
            GjPanduanshuchu()
        End If
    End Sub
End Module
End Namespace
