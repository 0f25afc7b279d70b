' Detects variant chart patterns (格局) from shared chart state: the day stem, the joined branch and
' stem-label strings, and per-pillar arrays of stems, hidden stems and their ten-god labels. Each
' routine tests its own entry condition and returns quietly when it fails. On success it sets
' tempGJname, appends reasons against the pattern to NotGJreson, and then calls GjPanduanshuchu,
' so the name and reasons must be in place before that call. None of these routines clears
' NotGJreson; they only append to it. Pillar index 0 is the year, 3 is the time, and index 2 gets
' special treatment when stems combine.
Namespace telneria
Partial Module Module_Geju

#Region "偏官变格"

    '---------------------------------------------------------偏官变格·弃命从杀--------------------------------------------------
    '弃命从杀:地支成三方局
    Private Sub PianguanGe_Qimingcongsha()
        ' InStr only tests whether a branch appears somewhere in All_DZ; position and repeats are
        ' ignored. The ElseIf chain stops at the first match. A 甲 chart holding both 巳酉丑 and 申酉戌
        ' takes only the first branch. A match falls through to the naming and shared checks below;
        ' only the Else exits.
        If (GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") And (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0) Then
            ' Each matched trio checks only its middle branch (here 酉) through PDliuchong and
            ' PDXiongkong, tagged 将星, and appends whatever text they return unchanged.
            NotGJreson = NotGJreson & PDliuchong("酉", "将星")
            NotGJreson = NotGJreson & PDXiongkong("酉", "将星")
            ' One reason is added if any of these branches appears anywhere in All_DZ, however
            ' many of them are present.
            If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "子") > 0 Or InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "卯") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "甲" Or GejuPaipan_DayTG = "乙") And (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("酉", "将星")
            NotGJreson = NotGJreson & PDXiongkong("酉", "将星")
            If InStr(All_DZ, "亥") > 0 Or InStr(All_DZ, "子") > 0 Or InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "卯") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") And (InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("子", "将星")
            NotGJreson = NotGJreson & PDXiongkong("子", "将星")
            If InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "卯") > 0 Or InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "丙" Or GejuPaipan_DayTG = "丁") And (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("子", "将星")
            NotGJreson = NotGJreson & PDXiongkong("子", "将星")
            If InStr(All_DZ, "寅") > 0 Or InStr(All_DZ, "卯") > 0 Or InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") And (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("午", "将星")
            NotGJreson = NotGJreson & PDXiongkong("午", "将星")
            If InStr(All_DZ, "辰") > 0 Or InStr(All_DZ, "丑") > 0 Or InStr(All_DZ, "未") > 0 Or InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "酉") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "庚" Or GejuPaipan_DayTG = "辛") And (InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("午", "将星")
            NotGJreson = NotGJreson & PDXiongkong("午", "将星")
            If InStr(All_DZ, "辰") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Or InStr(All_DZ, "申") > 0 Or InStr(All_DZ, "酉") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") And (InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("卯", "将星")
            NotGJreson = NotGJreson & PDXiongkong("卯", "将星")
            If InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "辰") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "戊" Or GejuPaipan_DayTG = "己") And (InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0) Then
            NotGJreson = NotGJreson & PDliuchong("卯", "将星")
            NotGJreson = NotGJreson & PDXiongkong("卯", "将星")
            If InStr(All_DZ, "巳") > 0 Or InStr(All_DZ, "午") > 0 Or InStr(All_DZ, "戌") > 0 Or InStr(All_DZ, "丑") > 0 Or InStr(All_DZ, "未") > 0 Then
                NotGJreson = NotGJreson & "四柱地支有印星比肩帮扶 "
            End If
        ElseIf (GejuPaipan_DayTG = "壬" Or GejuPaipan_DayTG = "癸") And (InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "戌") > 0 And InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "未") > 0) Then
        Else
            ' Reaching this line means no case matched. The 壬/癸 case above has an empty body, so a
            ' match on all four of 辰戌丑未 skips the branch-level checks and goes straight to the
            ' shared checks below.
            Exit Sub
        End If
        ' Every matched case ends here: the name is set first, then stem-level and strength
        ' reasons are appended before output.
        tempGJname = "偏官变格·弃命从杀"
        ' Tests the joined stem ten-god text. Any one of the four labels adds the same single
        ' reason.
        If InStr(All_TGss, "正印") > 0 Or InStr(All_TGss, "枭神") > 0 Or InStr(All_TGss, "比肩") > 0 Or InStr(All_TGss, "劫财") > 0 Then
            NotGJreson = NotGJreson & "四柱天干有印星比肩帮扶"
        End If
        If InStr(All_TGss, "食神") > 0 Or InStr(All_TGss, "伤官") > 0 Then
            NotGJreson = NotGJreson & "四柱天干有食神伤官克制七杀"
        End If
        Dim chunzhang_zichu_result As String
        ' Runs ZhangSheng for the day stem against each of the four branches and joins the
        ' results, so that one InStr per stage can test all pillars at once.
        chunzhang_zichu_result = ZhangSheng(GejuPaipan_DayTG, GejuPaipan_YearDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_MonthDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_DayDZ) & ZhangSheng(GejuPaipan_DayTG, GejuPaipan_TimeDZ)
        If InStr(chunzhang_zichu_result, "帝旺") > 0 Or InStr(chunzhang_zichu_result, "临官") > 0 Or InStr(chunzhang_zichu_result, "长生") > 0 Or InStr(chunzhang_zichu_result, "冠带") > 0 Then
            NotGJreson = NotGJreson & "命主在四柱地支并非无气，或身旺"
        End If
        NotGJreson = NotGJreson & PDtouganshishen()
        ' The output call comes last, after every reason for this pattern has been appended.
        Call GjPanduanshuchu()
    End Sub

#End Region

#Region "官杀混杂"

    '官杀混杂
    Private Sub Guanshahunza()
        ' Only presence matters: one 正官 and one 七杀 anywhere in the stem labels are enough. No
        ' reasons are added before output.
        If InStr(All_TGss, "正官") > 0 And InStr(All_TGss, "七杀") > 0 Then
            tempGJname = "官杀混杂"
            Call GjPanduanshuchu()
        End If
    End Sub

    '---------------------------------------------------------------------------------------------------
    '官杀混杂·去官留杀
    Private Sub Guanshahunza_Quguanliusha()
        If InStr(All_TGss, "正官") > 0 And InStr(All_TGss, "七杀") > 0 Then
            ' Visits each of the six stem pairs (0,1), (0,2), (0,3), (1,2), (1,3), (2,3) exactly
            ' once.
            For tgi As Integer = 0 To 3
                For tgj As Integer = tgi + 1 To 3
                    Dim tempGJ_TGi As String = GJ_TG(tgi)
                    Dim tempGJ_TGj As String = GJ_TG(tgj)
                    If GJ_TG_wuhe(tempGJ_TGi, tempGJ_TGj) = "相合" Then
                        ' And binds tighter than Or, so the test reads: a 正官 combined with a stem
                        ' other than index 2, or a 七杀 combined with the index 2 stem. Example:
                        ' stems 0 and 1 combine and GJ_Shishen_TG(0) is 正官; tgj is 1, not 2, so
                        ' the pattern fires.
                        If ((GJ_Shishen_TG(tgi) = "正官" And tgj <> 2) _
                            Or (GJ_Shishen_TG(tgj) = "正官" And tgi <> 2)) _
                            OrElse ((GJ_Shishen_TG(tgi) = "七杀" And tgj = 2) _
                            Or (GJ_Shishen_TG(tgj) = "七杀" And tgi = 2)) Then
                            tempGJname = "官杀混杂·去官留杀"
                            Call GjPanduanshuchu()
                            ' Stops at the first qualifying pair, so the pattern is output at most
                            ' once per call.
                            Exit Sub
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    '官杀混杂·去杀留官
    Private Sub Guanshahunza_Qushaliuguan()
        If InStr(All_TGss, "正官") > 0 And InStr(All_TGss, "七杀") > 0 Then
            For tgi As Integer = 0 To 3
                For tgj As Integer = tgi + 1 To 3
                    Dim tempGJ_TGi As String = GJ_TG(tgi)
                    Dim tempGJ_TGj As String = GJ_TG(tgj)
                    If GJ_TG_wuhe(tempGJ_TGi, tempGJ_TGj) = "相合" Then
                        ' Mirrors 去官留杀 with the roles swapped: a 七杀 combined with a stem other
                        ' than index 2, or a 正官 combined with index 2. If stems 0 and 2 combine
                        ' and stem 0 is 正官, this routine fires and 去官留杀 does not for that pair.
                        If ((GJ_Shishen_TG(tgi) = "七杀" And tgj <> 2) _
                            Or (GJ_Shishen_TG(tgj) = "七杀" And tgi <> 2)) _
                            OrElse ((GJ_Shishen_TG(tgi) = "正官" And tgj = 2) _
                            Or (GJ_Shishen_TG(tgj) = "正官" And tgi = 2)) Then
                            tempGJname = "官杀混杂·去杀留官"
                            Call GjPanduanshuchu()
                            ' Stops at the first qualifying pair, so the pattern is output at most
                            ' once per call.
                            Exit Sub
                        End If
                    End If
                Next
            Next
        End If
    End Sub

#End Region

#Region "正财变格"

    '------------------------------------------------正财格详细判断--------------------------------------------
    ''正财变格·岁带正马
    Private Sub ZhengcaiGe_Suidezhengma()
        Dim PDXingchong_temp, PDXiongkong_temp As String
        PDXingchong_temp = ""
        PDXiongkong_temp = ""
        '年支带财有正马
        If (GejuPaipan_DayTG = "甲" And GejuPaipan_YearDZ = "午") Or (GejuPaipan_DayTG = "乙" And GejuPaipan_YearDZ = "巳") Then
            tempGJname = "正财变格·岁带正马"
            PDXiongkong_temp = PDXiongkong(GejuPaipan_YearDZ, "财星")
            NotGJreson = NotGJreson & PDXiongkong_temp
            PDXingchong_temp = PDxingchongpohai(GejuPaipan_YearDZ, "财星")
            NotGJreson = NotGJreson & PDXingchong_temp
            ' Index 0 is the year stem, which sits directly above the year branch being tested.
            If GJ_Shishen_TG(0) = "比肩" Or GJ_Shishen_TG(0) = "劫财" Then
                NotGJreson = NotGJreson & "年支财星被年干比劫分夺 "
            End If
            For i As Integer = 0 To 3
                ' Pairs hidden-stem slot 1 of the year branch with each stem except index 2. And
                ' evaluates both sides, so GJ_TG_wuhe is still called when i is 2. Each combining
                ' stem appends the reason again, so two combining stems produce it twice.
                If GJ_TG_wuhe(GJ_DZ_Canggan(0, 1), GJ_TG(i)) = "相合" And i <> 2 Then  '年支合去正财
                    NotGJreson = NotGJreson & "年支财星被其他天干合走 "
                End If
            Next
            Call GjPanduanshuchu()
        End If
    End Sub

    ''正财变格·时带正马
    Private Sub ZhengcaiGe_Shidezhengma()
        Dim PDXingchong_temp, PDXiongkong_temp As String
        PDXingchong_temp = ""
        PDXiongkong_temp = ""
        ' Same entry rule as the year version, but applied to the time branch: 甲 with 午 or 乙 with
        ' 巳.
        If (GejuPaipan_DayTG = "甲" And GejuPaipan_TimeDZ = "午") Or (GejuPaipan_DayTG = "乙" And GejuPaipan_TimeDZ = "巳") Then
            tempGJname = "正财变格·时带正马"
            PDXiongkong_temp = PDXiongkong(GejuPaipan_TimeDZ, "财星")
            NotGJreson = NotGJreson & PDXiongkong_temp
            PDXingchong_temp = PDxingchongpohai(GejuPaipan_TimeDZ, "财星")
            NotGJreson = NotGJreson & PDXingchong_temp
            ' Index 3 is the time stem, directly above the time branch.
            If GJ_Shishen_TG(3) = "比肩" Or GJ_Shishen_TG(3) = "劫财" Then
                NotGJreson = NotGJreson & "日支财星被日干比劫分夺 "
            End If
            For i As Integer = 0 To 3
                ' Same combination scan as the year version, using hidden-stem slot 1 of row 3,
                ' the time branch.
                If GJ_TG_wuhe(GJ_DZ_Canggan(3, 1), GJ_TG(i)) = "相合" And i <> 2 Then  '时支合去正财
                    NotGJreson = NotGJreson & "日支财星被其他天干合走 "
                End If
            Next
            Call GjPanduanshuchu()
        End If
    End Sub

#End Region

#Region "偏财变格"

    '------------------------------------------------偏财格详细判断--------------------------------------
    ''偏财变格·时上偏财
    Private Sub PiancaiGe_Shidezhengma()
        Dim PDXingchong_temp, PDXiongkong_temp As String
        PDXingchong_temp = ""
        PDXiongkong_temp = ""

        ' Enters when slot 0 or slot 1 of the time branch's hidden-stem labels is 偏财. Deeper slots
        ' are not checked for entry.
        If GJ_Shishen_DZ_Canggan(3, 0) = "偏财" Or GJ_Shishen_DZ_Canggan(3, 1) = "偏财" Then
            tempGJname = "偏财变格·时上偏财"
            Dim tempss As String = ""
            ' Joins all five label slots of the year, month and day branches, then adds the three
            ' non-time stem labels. One InStr therefore finds 偏财 anywhere outside the time pillar,
            ' and any hit, even in a minor slot, adds the same single reason.
            For i As Integer = 0 To 2
                For j As Integer = 0 To 4
                    tempss = tempss & GJ_Shishen_DZ_Canggan(i, j)
                Next
            Next
            tempss = tempss & GJ_Shishen_TG(0) & GJ_Shishen_TG(1) & GJ_Shishen_TG(2)
            If InStr(tempss, "偏财") > 0 Then
                NotGJreson = NotGJreson & "除时柱外，其他干支有偏财（如为中气余气无妨，财库不可） "
            End If

            ' Unlike the other routines in this module, the tag passed here is 偏财 rather than 财星.
            PDXiongkong_temp = PDXiongkong(GejuPaipan_TimeDZ, "偏财")
            NotGJreson = NotGJreson & PDXiongkong_temp
            PDXingchong_temp = PDxingchongpohai(GejuPaipan_TimeDZ, "偏财")
            NotGJreson = NotGJreson & PDXingchong_temp

            Call GjPanduanshuchu()
        End If
    End Sub

    ''偏财变格·专财
    Private Sub PiancaiGe_Suidezhengma()
        Dim PDXingchong_temp, PDXiongkong_temp As String
        PDXingchong_temp = ""
        PDXiongkong_temp = ""
        ' Only 丙 with a 申 time branch or 甲 with a 巳 time branch enters. Only the time-branch
        ' checks follow, with no stem or combination tests.
        If (GejuPaipan_DayTG = "丙" And GejuPaipan_TimeDZ = "申") Or (GejuPaipan_DayTG = "甲" And GejuPaipan_TimeDZ = "巳") Then
            tempGJname = "偏财变格·专财"
            PDXiongkong_temp = PDXiongkong(GejuPaipan_TimeDZ, "财星")
            NotGJreson = NotGJreson & PDXiongkong_temp
            PDXingchong_temp = PDxingchongpohai(GejuPaipan_TimeDZ, "财星")
            NotGJreson = NotGJreson & PDXingchong_temp
            Call GjPanduanshuchu()
        End If
    End Sub

#End Region

End Module
End Namespace
