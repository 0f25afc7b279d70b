' Finds the combinations, clashes, harms, breaks and punishments among the Heavenly Stems and
' Earthly Branches of a chart and formats them as Chinese text. It also tests two single pillars
' for clashing stems with clashing branches, or for combining stems with combining branches.
' GZhechong splits a twelve-character string into six stems and six branches and passes them to
' the eleven Determine_* checks. Each check tests fixed pairs or trios by presence anywhere in its
' input and returns the matching labels. Every routine traps errors with On Error GoTo, shows a
' message box and then ends returning its type's default value.
Namespace telneria
Module Function_GanzhiHeChong
    ''' <summary>
    ''' Returns two lines: '天干：' with the stem combinations, then CRLF and '地支：' followed by every
    ''' branch relation found, in the fixed order of the ResultStr slots.
    ''' </summary>
    Function GZhechong(ByVal AllGZ As String) As String
        ' Any exception, for example AllGZ shorter than twelve characters making Substring throw,
        ' jumps to DefErr. After the message box the function ends without a Return, so the caller
        ' gets Nothing.
        On Error GoTo DefErr

        '修改为分行显示，可能更加美观，也为后面修改更多条件提供基础;
        Dim AllTG As String = AllGZ.Substring(0, 1) & AllGZ.Substring(2, 1) & AllGZ.Substring(4, 1) & AllGZ.Substring(6, 1) & AllGZ.Substring(8, 1) & AllGZ.Substring(10, 1)
        ' Stems sit at even indices 0–10 and branches at odd indices 1–11, so "甲子乙丑…" gives stems
        ' 甲乙… and branches 子丑…; characters after index 11 are ignored.
        Dim AllDZ As String = AllGZ.Substring(1, 1) & AllGZ.Substring(3, 1) & AllGZ.Substring(5, 1) & AllGZ.Substring(7, 1) & AllGZ.Substring(9, 1) & AllGZ.Substring(11, 1)

        Dim ResultStr() As String

        ' ReDim (10) gives eleven slots, 0 through 10, one per relation kind in the order of the
        ' comment below; slot 0 holds the stem result and the rest hold branch results.
        ReDim ResultStr(10)
        '干支合冲:1、天干相合，2、地支六合，3、地支三合，4、地支半合，5、地支三会，6、地支半会，7、地支相拱，8、地支相冲，9、地支相害，10、地支相破，11、地支相刑
        ResultStr(0) = Determine_TG_wuhe(AllTG)
        ResultStr(1) = Determine_DZ_liuhe(AllDZ)
        ResultStr(2) = Determine_DZ_sanhe(AllDZ)
        ResultStr(3) = Determine_DZ_banhe(AllDZ)
        ResultStr(4) = Determine_DZ_sanhui(AllDZ)
        ResultStr(5) = Determine_DZ_banhui(AllDZ)
        ResultStr(6) = Determine_DZ_gonghe(AllDZ)
        ResultStr(7) = Determine_DZ_liuchong(AllDZ)
        ResultStr(8) = Determine_DZ_liuhai(AllDZ)
        ResultStr(9) = Determine_DZ_liupo(AllDZ)
        ResultStr(10) = Determine_DZ_xiangxing(AllDZ)

        Dim i As Int32
        ' The stem result already arrives without a trailing comma, so it needs no trimming; if no
        ' stem pair matches, nothing follows '天干：'.
        Dim StartStr As String = "天干：" & ResultStr(0) & vbCrLf & "地支："
        ' Each branch result is either empty or a run of labels that each end in '，', so plain
        ' concatenation already separates them and only the final comma is left over.
        For i = 1 To 10
            StartStr = StartStr & ResultStr(i)
        Next
        ' Strips that single trailing comma. When no branch relation matched, the string ends in
        ' '地支：', which is not '，', so it is returned unchanged.
        If StartStr.EndsWith("，") Then
            Return StartStr.Remove(StartStr.Length - 1, 1)
        Else
            Return StartStr
        End If
' Reached only through On Error, because both branches above Return first.
DefErr:
        MessageBox.Show("干支合冲列表计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    '干支合冲部分：1、天干相合，2、地支六合，3、地支三合，4、地支半合，5、地支三会，6、地支半会，7、地支相拱，8、地支相冲，9、地支相害，10、地支相破，11、地支相刑

    Function Determine_TG_wuhe(ByVal AllTG As String) As String
        'TG:Tiangan
        On Error GoTo DefErr
        ' Five slots, one per stem pair. A slot stays Nothing when its pair is absent, and since
        ' Nothing <> "" is False for VB strings, the joining loop skips it.
        Dim StrArr(4) As String

        ' A pair matches when both stems occur anywhere among the inputs, whatever pillars hold
        ' them and however often. For example, stems 甲乙丙己庚辛 match 甲己, 乙庚 and 丙辛, giving
        ' "甲己中正合土，乙庚仁义合金，丙辛威制合水".
        If InStr(AllTG, "甲") > 0 And InStr(AllTG, "己") > 0 Then
            StrArr(0) = "甲己中正合土"
        End If
        If InStr(AllTG, "乙") > 0 And InStr(AllTG, "庚") > 0 Then
            StrArr(1) = "乙庚仁义合金"
        End If
        If InStr(AllTG, "丙") > 0 And InStr(AllTG, "辛") > 0 Then
            StrArr(2) = "丙辛威制合水"
        End If
        If InStr(AllTG, "丁") > 0 And InStr(AllTG, "壬") > 0 Then
            StrArr(3) = "丁壬淫慝合木"
        End If
        If InStr(AllTG, "戊") > 0 And InStr(AllTG, "癸") > 0 Then
            StrArr(4) = "戊癸无情合火"
        End If
        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 4
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        ' Unlike the branch checks, this one removes its own trailing comma, and GZhechong relies
        ' on that because it never trims the stem line.
        If StartStr.Length > 0 Then
            Determine_TG_wuhe = StartStr.Remove(StartStr.Length - 1, 1)
        Else
            Determine_TG_wuhe = ""
        End If

        Exit Function
DefErr:
        MessageBox.Show("天干相合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' Maps each of the two stems to its element and returns '相克' when the two elements form one of
    ''' the five pairs tested below, otherwise ''.
    ''' </summary>
    Function Determine_TG_XiangKe(ByVal TG1 As String, ByVal TG2 As String) As String
        On Error GoTo DefErr
        Dim TGwux1 As String = ""
        Dim TGwux2 As String = ""
        Dim TGwux As String
        ' A character outside the ten stems matches no Case and leaves its element empty. That
        ' side can then never complete a pair, so the result is ''.
        Select Case TG1
            Case "甲"
                TGwux1 = "木"
            Case "乙"
                TGwux1 = "木"
            Case "丙"
                TGwux1 = "火"
            Case "丁"
                TGwux1 = "火"
            Case "戊"
                TGwux1 = "土"
            Case "己"
                TGwux1 = "土"
            Case "庚"
                TGwux1 = "金"
            Case "辛"
                TGwux1 = "金"
            Case "壬"
                TGwux1 = "水"
            Case "癸"
                TGwux1 = "水"
        End Select
        Select Case TG2
            Case "甲"
                TGwux2 = "木"
            Case "乙"
                TGwux2 = "木"
            Case "丙"
                TGwux2 = "火"
            Case "丁"
                TGwux2 = "火"
            Case "戊"
                TGwux2 = "土"
            Case "己"
                TGwux2 = "土"
            Case "庚"
                TGwux2 = "金"
            Case "辛"
                TGwux2 = "金"
            Case "壬"
                TGwux2 = "水"
            Case "癸"
                TGwux2 = "水"
        End Select
        ' Concatenating the two elements makes the test order-independent: 甲 (木) with 庚 (金) and 庚
        ' with 甲 both give a string holding 金 and 木, and the result does not say which side
        ' overcomes the other. Two stems of one element, such as 甲 and 乙 giving '木木', match no
        ' pair.
        TGwux = TGwux1 & TGwux2
        ' The five pairs are 金木, 木土, 土水, 水火 and 火金; other pairings such as 木火 or 金水 return ''.
        If (InStr(TGwux, "金") > 0 And InStr(TGwux, "木") > 0) Or (InStr(TGwux, "木") > 0 And InStr(TGwux, "土") > 0) Or (InStr(TGwux, "土") > 0 And InStr(TGwux, "水") > 0) Or (InStr(TGwux, "水") > 0 And InStr(TGwux, "火") > 0) Or (InStr(TGwux, "火") > 0 And InStr(TGwux, "金") > 0) Then
            Return "相克"
        End If
        ' Returning here keeps normal flow from falling into DefErr.
        Return ""
DefErr:
        MessageBox.Show("天干相合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' Tests the six branch pairs by presence anywhere in the input, so with six branches several
    ''' pairs can match at once. Each label is followed by '，', and the caller trims it.
    ''' IF_GZ_TidndiXianghe also calls this with only two branches.
    ''' </summary>
    Function Determine_DZ_liuhe(ByVal All_DZ As String) As String
        On Error GoTo DefErr

        Dim StrArr(5) As String

        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(0) = "子丑合"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "亥") > 0 Then
            StrArr(1) = "寅亥合"
        End If
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(2) = "卯戌合"
        End If
        If InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "酉") > 0 Then
            StrArr(3) = "辰酉合"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "申") > 0 Then
            StrArr(4) = "巳申合"
        End If
        If InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(5) = "午未合"
        End If
        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 5
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_liuhe = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支合冲列表计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' Each pair holds the middle branch of one trio from Determine_DZ_sanhe (子, 卯, 午, 酉) plus one
    ''' outer member. A full trio such as 申子辰 therefore also yields 申子半合 and 子辰半合 alongside its 三合
    ''' entry.
    ''' </summary>
    Function Determine_DZ_banhe(ByVal All_DZ As String) As String
        On Error GoTo DefErr
        Dim StrArr(7) As String

        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 Then
            StrArr(0) = "申子半合"
        End If
        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(1) = "子辰半合"
        End If
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 Then
            StrArr(2) = "亥卯半合"
        End If
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(3) = "卯未半合"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 Then
            StrArr(4) = "寅午半合"
        End If
        If InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(5) = "午戌半合"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 Then
            StrArr(6) = "巳酉半合"
        End If
        If InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(7) = "酉丑半合"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 7
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_banhe = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' Applies the same pattern to the directional trios of Determine_DZ_sanhui, pairing each
    ''' middle branch with one neighbour. Some pairs overlap other checks: 子 with 丑 gives both 子丑半会
    ''' here and 子丑合 in Determine_DZ_liuhe, and 午 with 未 does the same.
    ''' </summary>
    Function Determine_DZ_banhui(ByVal All_DZ As String) As String
        On Error GoTo DefErr
        Dim StrArr(7) As String
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 Then
            StrArr(0) = "亥子半会"
        End If
        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(1) = "子丑半会"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "卯") > 0 Then
            StrArr(2) = "寅卯半会"
        End If
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(3) = "卯辰半会"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 Then
            StrArr(4) = "巳午半会"
        End If
        If InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(5) = "午未半会"
        End If
        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "酉") > 0 Then
            StrArr(6) = "申酉半会"
        End If
        If InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(7) = "酉戌半会"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 7
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_banhui = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支半会计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' Pairs the two outer members of a trio and names the missing middle: 申辰 from 申子辰 names 子, and
    ''' 亥丑 from 亥子丑 also names 子. The middle branch is not checked for absence, so a chart holding
    ''' all of 申子辰 still reports 申辰拱子.
    ''' </summary>
    Function Determine_DZ_gonghe(ByVal All_DZ As String) As String
        On Error GoTo DefErr

        Dim StrArr(7) As String

        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(0) = "申辰拱子"
        End If
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(1) = "亥未拱卯"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(2) = "寅戌拱午"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(3) = "巳丑拱酉"
        End If
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(4) = "亥丑拱子"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(5) = "寅辰拱卯"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(6) = "巳未拱午"
        End If
        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(7) = "申戌拱酉"
        End If
        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 7
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_gonghe = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function


    '三合局：申子辰合水，亥卯未合木，寅午戌合火，巳酉丑合金
    Function Determine_DZ_sanhe(ByVal All_DZ As String) As String
        On Error GoTo DefErr

        Dim StrArr(3) As String

        ' All three branches of a trio must appear. The four trios share no branch, so six
        ' branches can complete at most two of them.
        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(0) = "申子辰三合"
        End If
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(1) = "亥卯未三合"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(2) = "寅午戌三合"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(3) = "巳酉丑三合"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 3
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_sanhe = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支三合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function
    '三会局：亥子丑会北方水，寅卯辰会东方木，巳午未会南方火，申酉戌会西方金
    Function Determine_DZ_sanhui(ByVal All_DZ As String) As String
        On Error GoTo DefErr

        Dim StrArr(3) As String

        ' The same all-three rule applies to the directional trios, which also split the twelve
        ' branches with no overlap, so six branches can complete at most two.
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "子") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(0) = "亥子丑三会"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(1) = "寅卯辰三会"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "午") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(2) = "巳午未三会"
        End If
        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(3) = "申酉戌三会"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 3
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_sanhui = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支三会计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' IF_GZ_TiankeDichong also calls this with just two branches, where a non-empty result means
    ''' the pillars' branches clash; for example '子午' returns '子午冲，'.
    ''' </summary>
    Function Determine_DZ_liuchong(ByVal All_DZ As String) As String
        On Error GoTo DefErr
        Dim StrArr(5) As String

        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "午") > 0 Then
            StrArr(0) = "子午冲"
        End If
        If InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(1) = "丑未冲"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "申") > 0 Then
            StrArr(2) = "寅申冲"
        End If
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "酉") > 0 Then
            StrArr(3) = "卯酉冲"
        End If
        If InStr(All_DZ, "辰") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(4) = "辰戌冲"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "亥") > 0 Then
            StrArr(5) = "巳亥冲"
        End If
        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 5
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_liuchong = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支相冲计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function

    ''' <summary>
    ''' Tests the six harm pairs by presence only; as in the other pair checks, a repeated branch
    ''' counts once.
    ''' </summary>
    Function Determine_DZ_liuhai(ByVal All_DZ As String) As String
        On Error GoTo DefErr
        Dim StrArr(5) As String
        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(0) = "子未害"
        End If
        If InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "午") > 0 Then
            StrArr(1) = "丑午害"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "巳") > 0 Then
            StrArr(2) = "寅巳害"
        End If
        If InStr(All_DZ, "亥") > 0 And InStr(All_DZ, "申") > 0 Then
            StrArr(3) = "亥申害"
        End If
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(4) = "卯辰害"
        End If
        If InStr(All_DZ, "酉") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(5) = "酉戌害"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 5
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_liuhai = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支六害计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function
    ''' <summary>
    ''' 寅亥 and 巳申 are also six-combination pairs, so those branches appear both as 合 and as 破 in
    ''' GZhechong's output.
    ''' </summary>
    Function Determine_DZ_liupo(ByVal All_DZ As String) As String
        On Error GoTo DefErr
        Dim StrArr(5) As String
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "午") > 0 Then
            StrArr(0) = "卯午破"
        End If
        If InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "辰") > 0 Then
            StrArr(1) = "丑辰破"
        End If
        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "酉") > 0 Then
            StrArr(2) = "子酉破"
        End If
        If InStr(All_DZ, "未") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(3) = "未戌破"
        End If
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "亥") > 0 Then
            StrArr(4) = "寅亥破"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "申") > 0 Then
            StrArr(5) = "巳申破"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 5
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_liupo = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支相破计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function


    '刑：寅巳申恃势，丑戌未无恩，子卯无理，辰午酉亥自刑
    Function Determine_DZ_xiangxing(ByVal All_DZ As String) As String
        On Error GoTo DefErr

        ' Twelve slots: directed pairs within 寅巳申 and within 丑戌未, four self-punishment checks,
        ' then 子卯 in both directions.
        Dim StrArr(11) As String

        ' Each directed pair fires on presence alone, so when 寅, 巳 and 申 all appear, all three of
        ' 寅刑巳, 巳刑申 and 申刑寅 are listed.
        If InStr(All_DZ, "寅") > 0 And InStr(All_DZ, "巳") > 0 Then
            StrArr(0) = "寅刑巳(恃势)"
        End If
        If InStr(All_DZ, "巳") > 0 And InStr(All_DZ, "申") > 0 Then
            StrArr(1) = "巳刑申(恃势)"
        End If
        If InStr(All_DZ, "申") > 0 And InStr(All_DZ, "寅") > 0 Then
            StrArr(2) = "申刑寅(恃势)"
        End If
        If InStr(All_DZ, "丑") > 0 And InStr(All_DZ, "戌") > 0 Then
            StrArr(3) = "丑刑戌(无恩)"
        End If
        If InStr(All_DZ, "戌") > 0 And InStr(All_DZ, "未") > 0 Then
            StrArr(4) = "戌刑未(无恩)"
        End If
        If InStr(All_DZ, "未") > 0 And InStr(All_DZ, "丑") > 0 Then
            StrArr(5) = "未刑丑(无恩)"
        End If
        ' Self-punishment needs the same branch at least twice, so this counts occurrences.
        ' Splitting on a character yields one more piece than there are occurrences: '辰午辰子卯酉'
        ' splits on 辰 into '', '午' and '子卯酉', three pieces, which is a count of 2.
        If All_DZ.Split(New Char() {"辰"c}).Length - 1 >= 2 Then
            StrArr(6) = "辰刑辰(自刑)"
        End If
        If All_DZ.Split(New Char() {"午"c}).Length - 1 >= 2 Then
            StrArr(7) = "午刑午(自刑)"
        End If
        If All_DZ.Split(New Char() {"酉"c}).Length - 1 >= 2 Then
            StrArr(8) = "酉刑酉(自刑)"
        End If
        If All_DZ.Split(New Char() {"亥"c}).Length - 1 >= 2 Then
            StrArr(9) = "亥刑亥(自刑)"
        End If
        ' Slots 10 and 11 test the same condition, so whenever 子 and 卯 both appear, the result
        ' lists both 子刑卯 and 卯刑子.
        If InStr(All_DZ, "子") > 0 And InStr(All_DZ, "卯") > 0 Then
            StrArr(10) = "子刑卯(无理)"
        End If
        If InStr(All_DZ, "卯") > 0 And InStr(All_DZ, "子") > 0 Then
            StrArr(11) = "卯刑子(无理)"
        End If

        Dim i As Int32
        Dim StartStr As String = ""
        For i = 0 To 11
            If StrArr(i) <> "" Then
                StartStr = StartStr & StrArr(i) & "，"
            End If
        Next
        Determine_DZ_xiangxing = StartStr
        Exit Function
DefErr:
        MessageBox.Show("地支相刑计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function
    ''' <summary>
    ''' Zhu1 and Zhu2 are two-character pillars, stem first. Returns True when the stems' elements
    ''' clash and the branches form a six-clash pair; for example 甲子 with 庚午 gives 相克 from 木 and 金,
    ''' and 子午冲 from the branches. A pillar shorter than two characters makes Substring throw, and
    ''' after the message box the function returns False.
    ''' </summary>
    Function IF_GZ_TiankeDichong(ByVal Zhu1 As String, ByVal Zhu2 As String) As Boolean
        On Error GoTo DefErr
        Dim TG1 As String = Zhu1.Substring(0, 1)
        Dim DZ1 As String = Zhu1.Substring(1, 1)
        Dim TG2 As String = Zhu2.Substring(0, 1)
        Dim DZ2 As String = Zhu2.Substring(1, 1)
        ' Determine_DZ_liuchong's result keeps its trailing comma, but only emptiness is tested
        ' here. VB's And evaluates both calls even when the first result is empty.
        If Determine_TG_XiangKe(TG1, TG2) <> "" And Determine_DZ_liuchong(DZ1 & DZ2) <> "" Then
            Return True
        End If
        Return False
DefErr:
        MessageBox.Show("天克地冲计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function
    ''' <summary>
    ''' Uses the same split as above. Returns True when the two stems form one of the five stem
    ''' combinations and the two branches form a six-combination pair; for example 甲子 with 己丑 gives
    ''' 甲己中正合土 and 子丑合.
    ''' </summary>
    Function IF_GZ_TidndiXianghe(ByVal Zhu1 As String, ByVal Zhu2 As String) As Boolean
        On Error GoTo DefErr
        Dim TG1 As String = Zhu1.Substring(0, 1)
        Dim DZ1 As String = Zhu1.Substring(1, 1)
        Dim TG2 As String = Zhu2.Substring(0, 1)
        Dim DZ2 As String = Zhu2.Substring(1, 1)
        ' Two identical pillars never match, since each check needs two different characters to be
        ' present.
        If Determine_TG_wuhe(TG1 & TG2) <> "" And Determine_DZ_liuhe(DZ1 & DZ2) <> "" Then
            Return True
        End If
        Return False
DefErr:
        MessageBox.Show("天克地冲计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号demo_account反馈BUG")
    End Function
End Module
End Namespace
