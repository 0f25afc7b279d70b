' Maps earthly branches and heavenly stems to their partners under fixed pairing tables
' (combination, clash, harm, break, punishment, half-combination, stem combination) and builds on
' those tables to test a whole chart. The single-branch lookups are plain Select Case or If tables
' that return the empty string for input they do not list. The PD functions call a lookup, then
' count how often the partner branch occurs in the shared All_DZ string or in two characters of a
' passed SizhuGZ string, and return short labelled text. PDxingchongpohai and its
' RemoveBetweenDayTime counterpart concatenate those texts. PDXiongkong reads global day-pillar
' values, and GJ_Determine_DZ_sanhe and GJ_Determine_DZ_sanhui read GJ_DZ_Canggan, so those must
' be filled before they are called.
Namespace telneria
Module Module_Geju_Chonghe


    ''' <summary>
    ''' Returns the partner of SourceDZ from a symmetric table, so 寅 gives 亥 and 亥 gives 寅, and
    ''' applying it twice returns the input. Any input outside the twelve listed branches, including
    ''' an empty string or two characters, matches no Case and returns the empty string assigned
    ''' before the Select.
    ''' </summary>
    Function GJ_Determine_DZ_liuhe(ByVal SourceDZ As String) As String
        ' A runtime error jumps to the label at the end, which shows a message box and then
        ' returns whatever result had been assigned so far; every lookup in this module that has
        ' an error label follows this pattern.
        On Error GoTo Err_liuhe

        ' Assigned first so that unmatched input returns an empty string instead of the String
        ' default Nothing.
        GJ_Determine_DZ_liuhe = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_liuhe = "丑"

            Case Is = "丑"
                GJ_Determine_DZ_liuhe = "子"

            Case Is = "寅"
                GJ_Determine_DZ_liuhe = "亥"

            Case Is = "卯"
                GJ_Determine_DZ_liuhe = "戌"

            Case Is = "辰"
                GJ_Determine_DZ_liuhe = "酉"

            Case Is = "巳"
                GJ_Determine_DZ_liuhe = "申"

            Case Is = "午"
                GJ_Determine_DZ_liuhe = "未"

            Case Is = "未"
                GJ_Determine_DZ_liuhe = "午"

            Case Is = "申"
                GJ_Determine_DZ_liuhe = "巳"

            Case Is = "酉"
                GJ_Determine_DZ_liuhe = "辰"

            Case Is = "戌"
                GJ_Determine_DZ_liuhe = "卯"

            Case Is = "亥"
                GJ_Determine_DZ_liuhe = "寅"
        End Select


        ' Needed on the normal path; without it execution would fall through into the error label
        ' and show the message box.
        Exit Function
Err_liuhe:
        MessageBox.Show("地支合冲列表计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' The partner always lies six places along the cycle 子丑寅卯辰巳午未申酉戌亥. For example, 子 at position
    ''' 0 gives 午 at position 6, and 丑 at 1 gives 未 at 7. The table is therefore symmetric, and
    ''' unlisted input returns the empty string.
    ''' </summary>
    Function GJ_Determine_DZ_liuchong(ByVal SourceDZ As String) As String
        On Error GoTo Err_liuchong

        GJ_Determine_DZ_liuchong = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_liuchong = "午"

            Case Is = "丑"
                GJ_Determine_DZ_liuchong = "未"

            Case Is = "寅"
                GJ_Determine_DZ_liuchong = "申"

            Case Is = "卯"
                GJ_Determine_DZ_liuchong = "酉"

            Case Is = "辰"
                GJ_Determine_DZ_liuchong = "戌"

            Case Is = "巳"
                GJ_Determine_DZ_liuchong = "亥"

            Case Is = "午"
                GJ_Determine_DZ_liuchong = "子"

            Case Is = "未"
                GJ_Determine_DZ_liuchong = "丑"

            Case Is = "申"
                GJ_Determine_DZ_liuchong = "寅"

            Case Is = "酉"
                GJ_Determine_DZ_liuchong = "卯"

            Case Is = "戌"
                GJ_Determine_DZ_liuchong = "辰"

            Case Is = "亥"
                GJ_Determine_DZ_liuchong = "巳"
        End Select

        Exit Function
Err_liuchong:
        MessageBox.Show("地支相冲计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Pairs branches whose cycle positions add to 7 modulo 12: 子 0 with 未 7, 寅 2 with 巳 5, and 申 8
    ''' with 亥 11, since 19 mod 12 is 7. Each pair maps both ways, and unlisted input returns the
    ''' empty string.
    ''' </summary>
    Function GJ_Determine_DZ_liuhai(ByVal SourceDZ As String) As String
        On Error GoTo Err_liuhai

        GJ_Determine_DZ_liuhai = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_liuhai = "未"

            Case Is = "丑"
                GJ_Determine_DZ_liuhai = "午"

            Case Is = "寅"
                GJ_Determine_DZ_liuhai = "巳"

            Case Is = "卯"
                GJ_Determine_DZ_liuhai = "辰"

            Case Is = "辰"
                GJ_Determine_DZ_liuhai = "卯"

            Case Is = "巳"
                GJ_Determine_DZ_liuhai = "寅"

            Case Is = "午"
                GJ_Determine_DZ_liuhai = "丑"

            Case Is = "未"
                GJ_Determine_DZ_liuhai = "子"

            Case Is = "申"
                GJ_Determine_DZ_liuhai = "亥"

            Case Is = "酉"
                GJ_Determine_DZ_liuhai = "戌"

            Case Is = "戌"
                GJ_Determine_DZ_liuhai = "酉"

            Case Is = "亥"
                GJ_Determine_DZ_liuhai = "申"
        End Select

        Exit Function
Err_liuhai:
        MessageBox.Show("地支六害计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Symmetric table, so 丑 gives 辰 and 辰 gives 丑. Callers such as LiangDZzongduan still test both
    ''' directions, and unlisted input returns the empty string.
    ''' </summary>
    Function GJ_Determine_DZ_liupo(ByVal SourceDZ As String) As String
        On Error GoTo Err_liupo

        GJ_Determine_DZ_liupo = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_liupo = "酉"

            Case Is = "丑"
                GJ_Determine_DZ_liupo = "辰"

            Case Is = "寅"
                GJ_Determine_DZ_liupo = "亥"

            Case Is = "卯"
                GJ_Determine_DZ_liupo = "午"

            Case Is = "辰"
                GJ_Determine_DZ_liupo = "丑"

            Case Is = "巳"
                GJ_Determine_DZ_liupo = "申"

            Case Is = "午"
                GJ_Determine_DZ_liupo = "卯"

            Case Is = "未"
                GJ_Determine_DZ_liupo = "戌"

            Case Is = "申"
                GJ_Determine_DZ_liupo = "巳"

            Case Is = "酉"
                GJ_Determine_DZ_liupo = "子"

            Case Is = "戌"
                GJ_Determine_DZ_liupo = "未"

            Case Is = "亥"
                GJ_Determine_DZ_liupo = "寅"
        End Select
        Exit Function
Err_liupo:
        MessageBox.Show("地支相破计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function


    ''' <summary>
    ''' Not symmetric. 子 and 卯 map to each other, while 辰, 午, 酉 and 亥 map to themselves. The rest
    ''' form two one-way cycles, 寅→申→巳→寅 and 丑→未→戌→丑. This is why LiangDZzongduan checks both
    ''' directions and why PDSanxing treats the four self-mapping branches separately.
    ''' </summary>
    Function GJ_Determine_DZ_xiangxing(ByVal SourceDZ As String) As String

        On Error GoTo Err_xiangxing
        GJ_Determine_DZ_xiangxing = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_xiangxing = "卯"

            Case Is = "卯"
                GJ_Determine_DZ_xiangxing = "子"

            Case Is = "辰"
                GJ_Determine_DZ_xiangxing = "辰"

            Case Is = "午"
                GJ_Determine_DZ_xiangxing = "午"

            Case Is = "亥"
                GJ_Determine_DZ_xiangxing = "亥"

            Case Is = "酉"
                GJ_Determine_DZ_xiangxing = "酉"

            Case Is = "巳"
                GJ_Determine_DZ_xiangxing = "寅"

            Case Is = "申"
                GJ_Determine_DZ_xiangxing = "巳"

            Case Is = "寅"
                GJ_Determine_DZ_xiangxing = "申"

            Case Is = "戌"
                GJ_Determine_DZ_xiangxing = "丑"

            Case Is = "未"
                GJ_Determine_DZ_xiangxing = "戌"

            Case Is = "丑"
                GJ_Determine_DZ_xiangxing = "未"
        End Select
        Exit Function
Err_xiangxing:
        MessageBox.Show("地支相刑计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function


    ''' <summary>
    ''' Covers all twelve branches within the trios 申子辰, 亥卯未, 寅午戌 and 巳酉丑. In each trio the middle
    ''' and first branch point to each other, and the third points to the middle, so 子 and 申 are
    ''' mutual while 辰 gives 子.
    ''' </summary>
    Function GJ_Determine_DZ_banhe(ByVal SourceDZ As String) As String
        On Error GoTo Err_banhe
        GJ_Determine_DZ_banhe = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_banhe = "申"

            Case Is = "申"
                GJ_Determine_DZ_banhe = "子"

            Case Is = "辰"
                GJ_Determine_DZ_banhe = "子"

            Case Is = "亥"
                GJ_Determine_DZ_banhe = "卯"

            Case Is = "卯"
                GJ_Determine_DZ_banhe = "亥"

            Case Is = "未"
                GJ_Determine_DZ_banhe = "卯"

            Case Is = "寅"
                GJ_Determine_DZ_banhe = "午"

            Case Is = "午"
                GJ_Determine_DZ_banhe = "寅"

            Case Is = "戌"
                GJ_Determine_DZ_banhe = "午"

            Case Is = "巳"
                GJ_Determine_DZ_banhe = "酉"

            Case Is = "酉"
                GJ_Determine_DZ_banhe = "巳"

            Case Is = "丑"
                GJ_Determine_DZ_banhe = "酉"
        End Select
        Exit Function
Err_banhe:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Pairs the outer two branches of each trio in both directions, such as 申 and 辰. The middle
    ''' branches 子, 卯, 午 and 酉 are not listed and return the empty string.
    ''' </summary>
    Function GJ_Determine_DZ_banhe1(ByVal SourceDZ As String) As String
        On Error GoTo Err_banhe1
        GJ_Determine_DZ_banhe1 = ""
        Select Case SourceDZ

            Case Is = "申"
                GJ_Determine_DZ_banhe1 = "辰"

            Case Is = "辰"
                GJ_Determine_DZ_banhe1 = "申"

            Case Is = "亥"
                GJ_Determine_DZ_banhe1 = "未"

            Case Is = "未"
                GJ_Determine_DZ_banhe1 = "亥"

            Case Is = "寅"
                GJ_Determine_DZ_banhe1 = "戌"

            Case Is = "戌"
                GJ_Determine_DZ_banhe1 = "寅"

            Case Is = "巳"
                GJ_Determine_DZ_banhe1 = "丑"

            Case Is = "丑"
                GJ_Determine_DZ_banhe1 = "巳"
        End Select
        Exit Function
Err_banhe1:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Maps each branch within its seasonal group 亥子丑, 寅卯辰, 巳午未 or 申酉戌. The middle branch and one
    ''' neighbour map to each other, and the other outer branch maps to the middle, for example 子↔丑
    ''' with 亥→子, but 寅↔卯 with 辰→卯.
    ''' </summary>
    Function GJ_Determine_DZ_banhui(ByVal SourceDZ As String) As String
        On Error GoTo Err_banhui
        GJ_Determine_DZ_banhui = ""
        Select Case SourceDZ
            Case Is = "子"
                GJ_Determine_DZ_banhui = "丑"

            Case Is = "丑"
                GJ_Determine_DZ_banhui = "子"

            Case Is = "亥"
                GJ_Determine_DZ_banhui = "子"


            Case Is = "寅"
                GJ_Determine_DZ_banhui = "卯"

            Case Is = "卯"
                GJ_Determine_DZ_banhui = "寅"

            Case Is = "辰"
                GJ_Determine_DZ_banhui = "卯"


            Case Is = "巳"
                GJ_Determine_DZ_banhui = "午"

            Case Is = "午"
                GJ_Determine_DZ_banhui = "巳"

            Case Is = "未"
                GJ_Determine_DZ_banhui = "午"


            Case Is = "申"
                GJ_Determine_DZ_banhui = "酉"

            Case Is = "酉"
                GJ_Determine_DZ_banhui = "申"

            Case Is = "戌"
                GJ_Determine_DZ_banhui = "酉"
        End Select
        Exit Function
Err_banhui:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Pairs the outer two branches of each seasonal group in both directions, the same pairs
    ''' GJ_Determine_DZ_RSgonghui tests. The middle branches 子, 卯, 午 and 酉 return the empty string.
    ''' </summary>
    Function GJ_Determine_DZ_banhui1(ByVal SourceDZ As String) As String
        On Error GoTo Err_banhui1
        GJ_Determine_DZ_banhui1 = ""
        Select Case SourceDZ

            Case Is = "亥"
                GJ_Determine_DZ_banhui1 = "丑"

            Case Is = "丑"
                GJ_Determine_DZ_banhui1 = "亥"

            Case Is = "寅"
                GJ_Determine_DZ_banhui1 = "辰"

            Case Is = "辰"
                GJ_Determine_DZ_banhui1 = "寅"

            Case Is = "巳"
                GJ_Determine_DZ_banhui1 = "未"

            Case Is = "未"
                GJ_Determine_DZ_banhui1 = "巳"

            Case Is = "申"
                GJ_Determine_DZ_banhui1 = "戌"

            Case Is = "戌"
                GJ_Determine_DZ_banhui1 = "申"
        End Select
        Exit Function
Err_banhui1:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    '' 计算 日时拱合 地支
    Function GJ_Determine_DZ_RSgonghe(ByVal riDZ As String, ByVal shiDZ As String) As String
        ' Uses the same outer pairs as GJ_Determine_DZ_banhe1 and returns the middle of that trio.
        ' Any other pair, including two equal branches, keeps the empty string set below.
        On Error GoTo Err_RSgonghe
        GJ_Determine_DZ_RSgonghe = ""
        ' A line matches the pair in either order: day 申 with hour 辰 and day 辰 with hour 申 both
        ' give 子. The pairs do not overlap, so at most one line sets the result.
        If (riDZ = "申" And shiDZ = "辰") Or (riDZ = "辰" And shiDZ = "申") Then GJ_Determine_DZ_RSgonghe = "子"
        If (riDZ = "亥" And shiDZ = "未") Or (riDZ = "未" And shiDZ = "亥") Then GJ_Determine_DZ_RSgonghe = "卯"
        If (riDZ = "寅" And shiDZ = "戌") Or (riDZ = "戌" And shiDZ = "寅") Then GJ_Determine_DZ_RSgonghe = "午"
        If (riDZ = "巳" And shiDZ = "丑") Or (riDZ = "丑" And shiDZ = "巳") Then GJ_Determine_DZ_RSgonghe = "酉"
        Exit Function
Err_RSgonghe:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    '' 计算 日时拱会 地支
    Function GJ_Determine_DZ_RSgonghui(ByVal riDZ As String, ByVal shiDZ As String) As String
        ' A pair outside the four listed, including any pair containing 子, 卯, 午 or 酉, keeps the
        ' empty string.
        On Error GoTo Err_RSgonghui
        GJ_Determine_DZ_RSgonghui = ""
        ' Either order, as in GJ_Determine_DZ_RSgonghe. The result is the middle of the seasonal
        ' group whose outer two branches sit on day and hour.
        If (riDZ = "亥" And shiDZ = "丑") Or (riDZ = "丑" And shiDZ = "亥") Then GJ_Determine_DZ_RSgonghui = "子"
        If (riDZ = "寅" And shiDZ = "辰") Or (riDZ = "辰" And shiDZ = "寅") Then GJ_Determine_DZ_RSgonghui = "卯"
        If (riDZ = "巳" And shiDZ = "未") Or (riDZ = "未" And shiDZ = "巳") Then GJ_Determine_DZ_RSgonghui = "午"
        If (riDZ = "申" And shiDZ = "戌") Or (riDZ = "戌" And shiDZ = "申") Then GJ_Determine_DZ_RSgonghui = "酉"
        Exit Function
Err_RSgonghui:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function
    Function GJ_Determine_DZ_RSgonghe1(ByVal riDZ As String, ByVal shiDZ As String) As String
        On Error GoTo Err_RSgonghe1
        GJ_Determine_DZ_RSgonghe1 = ""
        ' A day and hour branch two steps apart, in either order, yield the branch between them; for
        ' example, day 子 with hour 寅 gives 丑. The last two lines wrap round the twelve, so 戌 with
        ' 子 gives 亥. Where a pair also appears in GJ_Determine_DZ_RSgonghui, such as 寅/辰, both
        ' give the same branch.
        If (riDZ = "子" And shiDZ = "寅") Or (riDZ = "寅" And shiDZ = "子") Then GJ_Determine_DZ_RSgonghe1 = "丑"
        If (riDZ = "丑" And shiDZ = "卯") Or (riDZ = "卯" And shiDZ = "丑") Then GJ_Determine_DZ_RSgonghe1 = "寅"
        If (riDZ = "寅" And shiDZ = "辰") Or (riDZ = "辰" And shiDZ = "寅") Then GJ_Determine_DZ_RSgonghe1 = "卯"
        If (riDZ = "卯" And shiDZ = "巳") Or (riDZ = "巳" And shiDZ = "卯") Then GJ_Determine_DZ_RSgonghe1 = "辰"
        If (riDZ = "辰" And shiDZ = "午") Or (riDZ = "午" And shiDZ = "辰") Then GJ_Determine_DZ_RSgonghe1 = "巳"
        If (riDZ = "巳" And shiDZ = "未") Or (riDZ = "未" And shiDZ = "巳") Then GJ_Determine_DZ_RSgonghe1 = "午"
        If (riDZ = "午" And shiDZ = "申") Or (riDZ = "申" And shiDZ = "午") Then GJ_Determine_DZ_RSgonghe1 = "未"
        If (riDZ = "未" And shiDZ = "酉") Or (riDZ = "酉" And shiDZ = "未") Then GJ_Determine_DZ_RSgonghe1 = "申"
        If (riDZ = "申" And shiDZ = "戌") Or (riDZ = "戌" And shiDZ = "申") Then GJ_Determine_DZ_RSgonghe1 = "酉"
        If (riDZ = "酉" And shiDZ = "亥") Or (riDZ = "亥" And shiDZ = "酉") Then GJ_Determine_DZ_RSgonghe1 = "戌"
        If (riDZ = "戌" And shiDZ = "子") Or (riDZ = "子" And shiDZ = "戌") Then GJ_Determine_DZ_RSgonghe1 = "亥"
        If (riDZ = "亥" And shiDZ = "丑") Or (riDZ = "丑" And shiDZ = "亥") Then GJ_Determine_DZ_RSgonghe1 = "子"
        Exit Function
Err_RSgonghe1:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' NZ, YZ, RZ and SZ are each one branch character and are joined so that InStr can test
    ''' membership. Only presence is checked, so repeats do no harm; for example, 申申子辰 still matches
    ''' the first trio.
    ''' </summary>
    Function GJ_Determine_DZ_sanhe(ByVal NZ As String, ByVal YZ As String, ByVal RZ As String, ByVal SZ As String) As String
        On Error GoTo Err_sanhe
        Dim allDZ As String
        allDZ = NZ + YZ + RZ + SZ
        '若没有三合 直接返回""
        If InStr(allDZ, "申") > 0 And InStr(allDZ, "子") > 0 And InStr(allDZ, "辰") > 0 Then
        ElseIf InStr(allDZ, "亥") > 0 And InStr(allDZ, "卯") > 0 And InStr(allDZ, "未") > 0 Then
        ElseIf InStr(allDZ, "寅") > 0 And InStr(allDZ, "午") > 0 And InStr(allDZ, "戌") > 0 Then
        ElseIf InStr(allDZ, "巳") > 0 And InStr(allDZ, "酉") > 0 And InStr(allDZ, "丑") > 0 Then

        Else : Exit Function
        End If
        ' Reached only when some trio was found. The empty If and ElseIf bodies exist just to
        ' route everything else to the Else, which leaves with the result unassigned, the String
        ' default Nothing.
        Dim canggan As String
        canggan = ""
        '三个地支中 一个在年支 多个在月支：申子辰
        If NZ = "子" Or NZ = "午" Or NZ = "卯" Or NZ = "酉" Then
            ' Pillars are tried in parameter order, NZ to SZ mapping to rows 0 to 3, and the first
            ' whose branch is any of 子, 午, 卯 or 酉 wins, whether or not it belongs to the trio. For
            ' 午申子辰 the NZ slot 午 is taken and row 0 is used. Every trio holds one of these four
            ' branches, so one of the four branches here always runs.
            canggan = GJ_DZ_Canggan(0, 0) + GJ_DZ_Canggan(0, 1)
        ElseIf YZ = "子" Or YZ = "午" Or YZ = "卯" Or YZ = "酉" Then
            canggan = GJ_DZ_Canggan(1, 0) + GJ_DZ_Canggan(1, 1)
        ElseIf RZ = "子" Or RZ = "午" Or RZ = "卯" Or RZ = "酉" Then
            canggan = GJ_DZ_Canggan(2, 0) + GJ_DZ_Canggan(2, 1)
        ElseIf SZ = "子" Or SZ = "午" Or SZ = "卯" Or SZ = "酉" Then
            canggan = GJ_DZ_Canggan(3, 0) + GJ_DZ_Canggan(3, 1)
        End If

        ' The result is GJ_DZ_Canggan(i, 0) followed by GJ_DZ_Canggan(i, 1) for the row i chosen
        ' above.
        GJ_Determine_DZ_sanhe = canggan
        Exit Function
Err_sanhe:
        MessageBox.Show("地支三合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Same flow as GJ_Determine_DZ_sanhe, with the seasonal groups as the trios. Each group holds
    ''' one of 子, 午, 卯 or 酉, so the pillar choice below always succeeds. For 亥, 卯, 子, 丑 in NZ to SZ,
    ''' YZ's 卯 is chosen and row 1 is used, although 卯 is outside the matched group 亥子丑.
    ''' </summary>
    Function GJ_Determine_DZ_sanhui(ByVal NZ As String, ByVal YZ As String, ByVal RZ As String, ByVal SZ As String) As String
        On Error GoTo Err_sanhui
        Dim allDZ As String
        allDZ = NZ + YZ + RZ + SZ
        '若没有三会 直接返回""
        If InStr(allDZ, "亥") > 0 And InStr(allDZ, "子") > 0 And InStr(allDZ, "丑") > 0 Then
        ElseIf InStr(allDZ, "寅") > 0 And InStr(allDZ, "卯") > 0 And InStr(allDZ, "辰") > 0 Then
        ElseIf InStr(allDZ, "巳") > 0 And InStr(allDZ, "午") > 0 And InStr(allDZ, "未") > 0 Then
        ElseIf InStr(allDZ, "申") > 0 And InStr(allDZ, "酉") > 0 And InStr(allDZ, "戌") > 0 Then

        Else : Exit Function
        End If
        Dim canggan As String
        canggan = ""
        '三个地支中 一个在年支 多个在月支：亥子丑
        If NZ = "子" Or NZ = "午" Or NZ = "卯" Or NZ = "酉" Then
            canggan = GJ_DZ_Canggan(0, 0) + GJ_DZ_Canggan(0, 1)
        ElseIf YZ = "子" Or YZ = "午" Or YZ = "卯" Or YZ = "酉" Then
            canggan = GJ_DZ_Canggan(1, 0) + GJ_DZ_Canggan(1, 1)
        ElseIf RZ = "子" Or RZ = "午" Or RZ = "卯" Or RZ = "酉" Then
            canggan = GJ_DZ_Canggan(2, 0) + GJ_DZ_Canggan(2, 1)
        ElseIf SZ = "子" Or SZ = "午" Or SZ = "卯" Or SZ = "酉" Then
            canggan = GJ_DZ_Canggan(3, 0) + GJ_DZ_Canggan(3, 1)
        End If

        GJ_Determine_DZ_sanhui = canggan
        Exit Function
Err_sanhui:
        MessageBox.Show("地支三合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''简单的天乙 只判断有没有 不判断位置
    Function GJ_tianyiStars(ByVal nianriTG As String) As String

        '甲戊庚丑未 + 乙己子申 + 丙丁亥酉 + 壬癸巳卯 + 辛寅午
        Dim tianyistar As String = "甲丑未戊丑未庚丑未乙子申己子申丙亥酉丁亥酉壬巳卯癸巳卯辛寅午"
        ' Each stem in tianyistar is followed by its two branches, so the two characters after the
        ' stem's 1-based position form the result. 乙 sits at 10, giving 子 at 11 and 申 at 12. No
        ' branch character equals a stem, so InStr can only land on a stem entry.
        Dim index As Integer = InStr(tianyistar, nianriTG)
        Dim star1, star2 As String
        ' If nianriTG is absent, InStr returns 0 and Mid reads positions 1 and 2, so the result is
        ' the first two characters of the table.
        star1 = Mid(tianyistar, index + 1, 1)
        star2 = Mid(tianyistar, index + 2, 1)
        Return star1 + star2
    End Function

    ''' <summary>
    ''' Tests the five stem pairs in both orders and returns 相合 on a match. No default is assigned,
    ''' so a non-pair returns Nothing, which VB's = operator treats as equal to the empty string.
    ''' </summary>
    Function GJ_TG_wuhe(ByVal TG1 As String, ByVal TG2 As String) As String
        On Error GoTo Err_wuhe
        If TG1 = "甲" And TG2 = "己" Then GJ_TG_wuhe = "相合"
        If TG1 = "己" And TG2 = "甲" Then GJ_TG_wuhe = "相合"
        If TG1 = "乙" And TG2 = "庚" Then GJ_TG_wuhe = "相合"
        If TG1 = "庚" And TG2 = "乙" Then GJ_TG_wuhe = "相合"
        If TG1 = "丙" And TG2 = "辛" Then GJ_TG_wuhe = "相合"
        If TG1 = "辛" And TG2 = "丙" Then GJ_TG_wuhe = "相合"
        If TG1 = "丁" And TG2 = "壬" Then GJ_TG_wuhe = "相合"
        If TG1 = "壬" And TG2 = "丁" Then GJ_TG_wuhe = "相合"
        If TG1 = "戊" And TG2 = "癸" Then GJ_TG_wuhe = "相合"
        If TG1 = "癸" And TG2 = "戊" Then GJ_TG_wuhe = "相合"
        Exit Function
Err_wuhe:
        MessageBox.Show("天干相合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample0000反馈BUG")
        Exit Function
    End Function

    ''' <summary>
    ''' Each trio 申子辰, 亥卯未, 寅午戌 or 巳酉丑 maps to one branch, which is the GJ_Determine_DZ_liuchong
    ''' partner of the trio's first member; for example, 申 gives 寅. The conditions are disjoint, so
    ''' at most one line assigns, and unlisted input returns the empty string.
    ''' </summary>
    Function Yima(ByVal YoRdizhi As String) As String
        Yima = ""
        If YoRdizhi = "申" Or YoRdizhi = "子" Or YoRdizhi = "辰" Then Yima = "寅"
        If YoRdizhi = "亥" Or YoRdizhi = "卯" Or YoRdizhi = "未" Then Yima = "巳"
        If YoRdizhi = "寅" Or YoRdizhi = "午" Or YoRdizhi = "戌" Then Yima = "申"
        If YoRdizhi = "巳" Or YoRdizhi = "酉" Or YoRdizhi = "丑" Then Yima = "亥"
    End Function

    ''' <summary>
    ''' Returns the partner for the same five pairs GJ_TG_wuhe tests. In the order 甲乙丙丁戊己庚辛壬癸
    ''' partners are five places apart, so 甲 at 0 pairs with 己 at 5. Input outside the ten stems
    ''' returns the empty string.
    ''' </summary>
    Function TG_SearchWuhe(ByVal TG As String) As String
        TG_SearchWuhe = ""
        If TG = "甲" Then TG_SearchWuhe = "己"
        If TG = "己" Then TG_SearchWuhe = "甲"
        If TG = "乙" Then TG_SearchWuhe = "庚"
        If TG = "庚" Then TG_SearchWuhe = "乙"
        If TG = "丙" Then TG_SearchWuhe = "辛"
        If TG = "辛" Then TG_SearchWuhe = "丙"
        If TG = "丁" Then TG_SearchWuhe = "壬"
        If TG = "壬" Then TG_SearchWuhe = "丁"
        If TG = "戊" Then TG_SearchWuhe = "癸"
        If TG = "癸" Then TG_SearchWuhe = "戊"
    End Function

    ''' <summary>
    ''' 十神为财,日主可以找到财库
    ''' </summary>
    ''' <param name="TG"></param>
    ''' <returns></returns>
    Function WuxingCaiKu(ByVal TG As String) As String
        ' Two stems share each result. 甲 and 乙 are not listed, so they and any other input return
        ' the empty string.
        WuxingCaiKu = ""
        If (TG = "丙" Or TG = "丁") Then WuxingCaiKu = "丑"
        If (TG = "戊" Or TG = "己") Then WuxingCaiKu = "辰"
        If (TG = "庚" Or TG = "辛") Then WuxingCaiKu = "未"
        If (TG = "壬" Or TG = "癸") Then WuxingCaiKu = "戌"
    End Function
    ''' <summary>
    ''' Returns DZname followed by 坐空 and a space when DZ occurs in the text XunKong returns for the
    ''' day pillar, and the empty string otherwise. Global_ifChunGZPaipan selects which pair of
    ''' global day stem and branch values is passed.
    ''' </summary>
    Function PDXiongkong(ByVal DZ As String, ByVal DZname As String) As String
        PDXiongkong = ""
        Dim xunkongAll As String
        If Global_ifChunGZPaipan = False Then
            xunkongAll = XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ)
        Else
            xunkongAll = XunKong(Global_ChunGZ_DayTG, Global_ChunGZ_DayDZ)
        End If

        Dim xiongkongArr() As String
        ' Splitting on a single character gives one more piece than it has occurrences, so a
        ' Length minus 1 above zero means DZ appears at least once. Every PD function in this
        ' module uses this counting pattern.
        xiongkongArr = xunkongAll.Split(DZ)
        If xiongkongArr.Length - 1 > 0 Then
            PDXiongkong = DZname + "坐空 "
        End If
    End Function

    ''' <summary>
    ''' Looks up DZ's clash partner and reports it when that partner occurs anywhere in All_DZ. The
    ''' text names the partner before DZname, so DZ 子 with 午 present yields 地支午冲 followed by DZname
    ''' and a space.
    ''' </summary>
    Function PDliuchong(ByVal DZ As String, ByVal DZname As String) As String
        PDliuchong = ""
        Dim DZ_liuchong As String
        DZ_liuchong = GJ_Determine_DZ_liuchong(DZ)
        Dim AllDZarr() As String
        AllDZarr = All_DZ.Split(DZ_liuchong)
        If AllDZarr.Length - 1 > 0 Then
            PDliuchong = "地支" + DZ_liuchong + "冲" + DZname + " "
        End If

    End Function

    ''' <summary>
    ''' Same pattern as PDliuchong, using the harm table and the label 害.
    ''' </summary>
    Private Function PDliuhai(ByVal DZ As String, ByVal DZname As String) As String
        PDliuhai = ""
        Dim DZ_liuhai As String
        DZ_liuhai = GJ_Determine_DZ_liuhai(DZ)
        Dim AllDZarr() As String
        AllDZarr = All_DZ.Split(DZ_liuhai)
        If AllDZarr.Length - 1 > 0 Then
            PDliuhai = "地支" + DZ_liuhai + "害" + DZname + " "
        End If
    End Function
    ''' <summary>
    ''' Same pattern as PDliuchong, using the combination table and the label 合. PDxingchongpohai
    ''' does not call it.
    ''' </summary>
    Private Function PDliuhe(ByVal DZ As String, ByVal DZname As String) As String
        PDliuhe = ""
        Dim DZ_liuhe As String
        DZ_liuhe = GJ_Determine_DZ_liuhe(DZ)
        Dim AllDZarr() As String
        AllDZarr = All_DZ.Split(DZ_liuhe)
        If AllDZarr.Length - 1 > 0 Then
            PDliuhe = "地支" + DZ_liuhe + "合" + DZname + " "
        End If

    End Function
    ''' <summary>
    ''' Same pattern as PDliuchong, using the break table and the label 破.
    ''' </summary>
    Private Function PDliupo(ByVal DZ As String, ByVal DZname As String) As String
        PDliupo = ""
        Dim DZ_liupo As String
        DZ_liupo = GJ_Determine_DZ_liupo(DZ)
        Dim AllDZarr() As String
        AllDZarr = All_DZ.Split(DZ_liupo)
        If AllDZarr.Length - 1 > 0 Then
            PDliupo = "地支" + DZ_liupo + "破" + DZname + " "
        End If

    End Function
    ''' <summary>
    ''' For 辰, 午, 酉 and 亥 the punishment lookup returns DZ itself, so two occurrences in All_DZ are
    ''' required. For any other branch one occurrence of the looked-up branch is enough.
    ''' </summary>
    Private Function PDSanxing(ByVal DZ As String, ByVal DZname As String) As String
        PDSanxing = ""
        Dim DZ_xiangxing As String
        DZ_xiangxing = GJ_Determine_DZ_xiangxing(DZ)

        Dim AllDZarr() As String
        If DZ_xiangxing = "辰" Or DZ_xiangxing = "午" Or DZ_xiangxing = "酉" Or DZ_xiangxing = "亥" Then
            AllDZarr = All_DZ.Split(DZ_xiangxing)
            ' A Length minus 1 above one means at least two copies, so a single copy of a
            ' self-punishing branch is not reported.
            If AllDZarr.Length - 1 > 1 Then
                PDSanxing = "地支" + DZ_xiangxing + "刑" + DZname + " "
            End If
        Else
            AllDZarr = All_DZ.Split(DZ_xiangxing)
            If AllDZarr.Length - 1 > 0 Then
                PDSanxing = "地支" + DZ_xiangxing + "刑" + DZname + " "
            End If
        End If

    End Function
    ''' <summary>
    ''' Concatenates the clash, harm, break and punishment texts in that order, each ending in a
    ''' space, and returns the empty string when none apply. result_liuhai carries every partial
    ''' result, while result_liuchong only ever holds the empty string. Combination is not included.
    ''' </summary>
    Function PDxingchongpohai(ByVal DZ As String, ByVal DZname As String) As String
        Dim result_liuchong, result_String, result_liuhai As String
        result_liuchong = ""
        result_String = ""
        result_liuhai = PDliuchong(DZ, DZname)
        result_String = result_liuchong + result_liuhai
        result_liuhai = PDliuhai(DZ, DZname)
        result_String = result_String + result_liuhai
        result_liuhai = PDliupo(DZ, DZname)
        result_String = result_String + result_liuhai
        result_liuhai = PDSanxing(DZ, DZname)
        result_String = result_String + result_liuhai
        Return result_String
    End Function

    ''' <summary>
    ''' Returns True when DZ1 and DZ2 are related by clash, harm, break or punishment in either
    ''' direction. Both directions matter for punishment, where 寅 gives 申 but 申 gives 巳. Two equal
    ''' self-punishing branches, such as 午 and 午, also return True, while combinations are never
    ''' tested.
    ''' </summary>
    Function LiangDZzongduan(ByVal DZ1 As String, ByVal DZ2 As String) As Boolean
        LiangDZzongduan = False
        If GJ_Determine_DZ_liuchong(DZ1) = DZ2 Or GJ_Determine_DZ_liuchong(DZ2) = DZ1 Then LiangDZzongduan = True
        If GJ_Determine_DZ_liuhai(DZ1) = DZ2 Or GJ_Determine_DZ_liuhai(DZ2) = DZ1 Then LiangDZzongduan = True
        If GJ_Determine_DZ_liupo(DZ1) = DZ2 Or GJ_Determine_DZ_liupo(DZ2) = DZ1 Then LiangDZzongduan = True
        If GJ_Determine_DZ_xiangxing(DZ1) = DZ2 Or GJ_Determine_DZ_xiangxing(DZ2) = DZ1 Then LiangDZzongduan = True
    End Function
    ''' <summary>
    ''' Works like PDliuchong but searches only two characters taken from SizhuGZ instead of All_DZ.
    ''' </summary>
    Function PDliuchong_RemoveBetweenDayTime(ByVal SizhuGZ As String, ByVal DZ As String, ByVal DZname As String) As String
        PDliuchong_RemoveBetweenDayTime = ""
        Dim DZ_liuchong As String
        Dim SizhuMonthYear_DZ As String  ' 头两个地支

        ' Takes the characters at indices 0 and 3. SizhuGZ must therefore hold at least four
        ' characters, or Substring throws, and this function has no On Error to catch that.
        SizhuMonthYear_DZ = SizhuGZ.Substring(0, 1) + SizhuGZ.Substring(3, 1)
        DZ_liuchong = GJ_Determine_DZ_liuchong(DZ)
        If SizhuMonthYear_DZ.Split(DZ_liuchong).Length - 1 > 0 Then
            PDliuchong_RemoveBetweenDayTime = "地支" + DZ_liuchong + "冲" + DZname + " "
        End If

    End Function
    Private Function PDliuhai_RemoveBetweenDayTime(ByVal SizhuGZ As String, ByVal DZ As String, ByVal DZname As String) As String
        PDliuhai_RemoveBetweenDayTime = ""
        Dim DZ_liuhai As String

        DZ_liuhai = GJ_Determine_DZ_liuhai(DZ)
        ' Searches the same two characters of SizhuGZ as PDliuchong_RemoveBetweenDayTime.
        If (SizhuGZ.Substring(0, 1) + SizhuGZ.Substring(3, 1)).Split(DZ_liuhai).Length - 1 > 0 Then
            PDliuhai_RemoveBetweenDayTime = "地支" + DZ_liuhai + "害" + DZname + " "
        End If

    End Function
    Private Function PDliupo_RemoveBetweenDayTime(ByVal SizhuGZ As String, ByVal DZ As String, ByVal DZname As String) As String
        PDliupo_RemoveBetweenDayTime = ""
        Dim DZ_liupo As String

        DZ_liupo = GJ_Determine_DZ_liupo(DZ)

        ' Searches the same two characters, at indices 0 and 3, used by the other
        ' RemoveBetweenDayTime checks.
        If (SizhuGZ.Substring(0, 1) + SizhuGZ.Substring(3, 1)).Split(DZ_liupo).Length - 1 > 0 Then
            PDliupo_RemoveBetweenDayTime = "地支" + DZ_liupo + "破" + DZname + " "
        End If

    End Function
    Private Function PDSanxing_RemoveBetweenDayTime(ByVal SizhuGZ As String, ByVal DZ As String, ByVal DZname As String) As String
        PDSanxing_RemoveBetweenDayTime = ""
        Dim DZ_xiangxing As String
        DZ_xiangxing = GJ_Determine_DZ_xiangxing(DZ)
        Dim SizhuGZ_DZ As String
        SizhuGZ_DZ = SizhuGZ.Substring(0, 1) + SizhuGZ.Substring(3, 1)
        If DZ_xiangxing = "辰" Or DZ_xiangxing = "午" Or DZ_xiangxing = "酉" Or DZ_xiangxing = "亥" Then
            ' With only two characters searched, a count above one means both must equal the
            ' self-punishing branch.
            If SizhuGZ_DZ.Split(DZ_xiangxing).Length - 1 > 1 Then
                PDSanxing_RemoveBetweenDayTime = "地支" + DZ_xiangxing + "刑" + DZname + " "
            End If
        Else
            If SizhuGZ_DZ.Split(DZ_xiangxing).Length - 1 > 0 Then
                PDSanxing_RemoveBetweenDayTime = "地支" + DZ_xiangxing + "刑" + DZname + " "
            End If
        End If

    End Function

    ''' <summary>
    ''' Same order and composition as PDxingchongpohai, with every check limited to the characters
    ''' at indices 0 and 3 of SizhuGZ.
    ''' </summary>
    Function PDxingchongpohai_RemoveBetweenDayTime(ByVal SizhuGZ As String, ByVal DZ As String, ByVal DZname As String) As String
        Dim result_liuchong, result_String, result_liuhai As String
        result_liuchong = ""
        result_String = ""
        result_liuhai = PDliuchong_RemoveBetweenDayTime(SizhuGZ, DZ, DZname)
        result_String = result_liuchong + result_liuhai
        result_liuhai = PDliuhai_RemoveBetweenDayTime(SizhuGZ, DZ, DZname)
        result_String = result_String + result_liuhai
        result_liuhai = PDliupo_RemoveBetweenDayTime(SizhuGZ, DZ, DZname)
        result_String = result_String + result_liuhai
        result_liuhai = PDSanxing_RemoveBetweenDayTime(SizhuGZ, DZ, DZname)
        result_String = result_String + result_liuhai
        Return result_String
    End Function
End Module
End Namespace
