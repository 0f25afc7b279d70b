' Builds the information table for one pillar of a four-pillar chart from single Chinese stem and
' branch characters. SingleZhuPaipanList is the entry point: it takes one pillar's stem and branch
' plus the four chart stems, and fills a 14-by-2 string array by calling the lookup functions
' below. Each lookup rebuilds its own small table on every call and matches input either by exact
' string equality or by InStr position in a packed string. No state is shared, so the functions
' can be called in any order. Most lookups return an empty string for unrecognized input rather
' than raising an error.
Namespace telneria
Module Function_SizhuPaipan
    ''' <summary>
    ''' Returns a (13,1) array, so rows 0 to 13 and columns 0 and 1. Column 0 holds the main value
    ''' of each row, and column 1 is filled only for rows 1 to 7. riTG is the reference stem for
    ''' every ten-god lookup here, so an empty or unknown riTG leaves all ten-god cells empty.
    ''' </summary>
    Function SingleZhuPaipanList(BenzhuTG As String, BenzhuDZ As String, nianTG As String, yueTG As String, riTG As String, shiTG As String, YesRizhu As Integer, RizhuSex As String) As String(,)
        '单个柱子排盘
        Dim i As Integer
        Dim cg, RizhuSexChar As String
        ' Any value other than exactly "男" gets the 坤造 label, including an empty string.
        If RizhuSex = "男" Then
            RizhuSexChar = "乾造"
        Else
            RizhuSexChar = "坤造"
        End If

        Dim cangGanList(5) As String
        Dim cangGanshishen(5) As String
        Dim riZHU As String
        ' When YesRizhu is 1, this pillar is treated as the day pillar itself. Row 0 then carries
        ' the sex label instead of the ten god of its own stem, which would always be 比肩 against
        ' itself. Any other value gives the ten god of BenzhuTG relative to riTG.
        If YesRizhu = 1 Then
            riZHU = RizhuSexChar
        Else
            riZHU = TGshishen(riTG, BenzhuTG)
        End If
        Dim TGwuxingValue As String = TGwuxing(BenzhuTG)
        Dim DZwuxingValue As String = DZwuxing(BenzhuDZ)
        ' Collects up to five hidden stems of the branch into slots 1 to 5, leaving slot 0 unused.
        ' Empty slots come back from CangGan as "", and TGshishen("",…) also returns "", so both
        ' columns stay blank for them. For example, 子 yields only 癸 in slot 1.
        For i = 1 To 5
            cg = CangGan(i, BenzhuDZ)
            cangGanList(i) = cg
            cangGanshishen(i) = TGshishen(riTG, cg)
        Next
        Dim Xunkongzhi As String = ""
        Dim nianZhangshengzhi As String = ""
        Dim yueZhangshengzhi As String = ""
        Dim riZhangshengzhi As String = ""
        Dim shiZhangshengzhi As String = ""
        Xunkongzhi = XunKong(BenzhuTG, BenzhuDZ)  '旬空
        '长生
        If riTG <> "" Then
            riZhangshengzhi = ZhangSheng(riTG, BenzhuDZ)
        End If
        If nianTG <> "" Then
            nianZhangshengzhi = ZhangSheng(nianTG, BenzhuDZ)
        End If
        If yueTG <> "" Then
            yueZhangshengzhi = ZhangSheng(yueTG, BenzhuDZ)
        End If
        If shiTG <> "" Then
            shiZhangshengzhi = ZhangSheng(shiTG, BenzhuDZ)
        End If
        Dim NaYinZhi As String = NaYin(BenzhuTG, BenzhuDZ)

        ' Row layout: 0 label, 1 stem and its element, 2 branch and its element, 3 to 7 hidden
        ' stems and their ten gods, 8 void pair, 9 to 12 year, month, day and hour growth stages,
        ' 13 nayin.
        Dim singleZhuList(13, 1) As String     '一柱
        singleZhuList(0, 0) = riZHU         '日主
        singleZhuList(1, 0) = BenzhuTG : singleZhuList(1, 1) = TGwuxingValue
        singleZhuList(2, 0) = BenzhuDZ : singleZhuList(2, 1) = DZwuxingValue
        ' Hidden-stem slot i goes to row i+2, so slot 1 lands in row 3 and slot 5 in row 7.
        For i = 1 To 5
            singleZhuList(i + 2, 0) = cangGanList(i)
            singleZhuList(i + 2, 1) = cangGanshishen(i)
        Next
        singleZhuList(8, 0) = Xunkongzhi
        singleZhuList(9, 0) = nianZhangshengzhi
        singleZhuList(10, 0) = yueZhangshengzhi
        singleZhuList(11, 0) = riZhangshengzhi
        singleZhuList(12, 0) = shiZhangshengzhi
        singleZhuList(13, 0) = NaYinZhi

        Return singleZhuList        '单个起卦的所有信息表 
    End Function


    ''' <summary>
    ''' Gives the ten-god name of TianGan as seen from the day stem riZHU. Both are matched against
    ''' the ten stems in the order 甲 to 癸. ShishenBiao is indexed as (day-stem index, other-stem
    ''' index). Column 12 of the table is declared but never filled or read.
    ''' </summary>
    Function TGshishen(riZHU As String, TianGan As String) As String
        '天干取十神
        '取天干与天干的 生克
        Dim tempShinshen As String = ""
        Dim mainT As Integer
        Dim cgT As Integer
        Dim mainTgTemp(10) As String
        Dim cgTgTemp(10) As String
        Dim ShishenBiao(10, 12) As String
        mainTgTemp(1) = "甲"
        mainTgTemp(2) = "乙"
        mainTgTemp(3) = "丙"
        mainTgTemp(4) = "丁"
        mainTgTemp(5) = "戊"
        mainTgTemp(6) = "己"
        mainTgTemp(7) = "庚"
        mainTgTemp(8) = "辛"
        mainTgTemp(9) = "壬"
        mainTgTemp(10) = "癸"
        cgTgTemp(1) = "甲"
        cgTgTemp(2) = "乙"
        cgTgTemp(3) = "丙"
        cgTgTemp(4) = "丁"
        cgTgTemp(5) = "戊"
        cgTgTemp(6) = "己"
        cgTgTemp(7) = "庚"
        cgTgTemp(8) = "辛"
        cgTgTemp(9) = "壬"
        cgTgTemp(10) = "癸"
        ' Example: day stem 甲 (index 1) against 庚 (index 7) reads ShishenBiao(1,7) = 七杀. The same
        ' stem against itself always sits on the diagonal as 比肩.
        ShishenBiao(1, 1) = "比肩"
        ShishenBiao(2, 1) = "劫财"
        ShishenBiao(3, 1) = "枭神"
        ShishenBiao(4, 1) = "正印"
        ShishenBiao(5, 1) = "七杀"
        ShishenBiao(6, 1) = "正官"
        ShishenBiao(7, 1) = "偏财"
        ShishenBiao(8, 1) = "正财"
        ShishenBiao(9, 1) = "食神"
        ShishenBiao(10, 1) = "伤官"
        ShishenBiao(1, 2) = "劫财"
        ShishenBiao(2, 2) = "比肩"
        ShishenBiao(3, 2) = "正印"
        ShishenBiao(4, 2) = "枭神"
        ShishenBiao(5, 2) = "正官"
        ShishenBiao(6, 2) = "七杀"
        ShishenBiao(7, 2) = "正财"
        ShishenBiao(8, 2) = "偏财"
        ShishenBiao(9, 2) = "伤官"
        ShishenBiao(10, 2) = "食神"
        ShishenBiao(1, 3) = "食神"
        ShishenBiao(2, 3) = "伤官"
        ShishenBiao(3, 3) = "比肩"
        ShishenBiao(4, 3) = "劫财"
        ShishenBiao(5, 3) = "枭神"
        ShishenBiao(6, 3) = "正印"
        ShishenBiao(7, 3) = "七杀"
        ShishenBiao(8, 3) = "正官"
        ShishenBiao(9, 3) = "偏财"
        ShishenBiao(10, 3) = "正财"
        ShishenBiao(1, 4) = "伤官"
        ShishenBiao(2, 4) = "食神"
        ShishenBiao(3, 4) = "劫财"
        ShishenBiao(4, 4) = "比肩"
        ShishenBiao(5, 4) = "正印"
        ShishenBiao(6, 4) = "枭神"
        ShishenBiao(7, 4) = "正官"
        ShishenBiao(8, 4) = "七杀"
        ShishenBiao(9, 4) = "正财"
        ShishenBiao(10, 4) = "偏财"
        ShishenBiao(1, 5) = "偏财"
        ShishenBiao(2, 5) = "正财"
        ShishenBiao(3, 5) = "食神"
        ShishenBiao(4, 5) = "伤官"
        ShishenBiao(5, 5) = "比肩"
        ShishenBiao(6, 5) = "劫财"
        ShishenBiao(7, 5) = "枭神"
        ShishenBiao(8, 5) = "正印"
        ShishenBiao(9, 5) = "七杀"
        ShishenBiao(10, 5) = "正官"
        ShishenBiao(1, 6) = "正财"
        ShishenBiao(2, 6) = "偏财"
        ShishenBiao(3, 6) = "伤官"
        ShishenBiao(4, 6) = "食神"
        ShishenBiao(5, 6) = "劫财"
        ShishenBiao(6, 6) = "比肩"
        ShishenBiao(7, 6) = "正印"
        ShishenBiao(8, 6) = "枭神"
        ShishenBiao(9, 6) = "正官"
        ShishenBiao(10, 6) = "七杀"
        ShishenBiao(1, 7) = "七杀"
        ShishenBiao(2, 7) = "正官"
        ShishenBiao(3, 7) = "偏财"
        ShishenBiao(4, 7) = "正财"
        ShishenBiao(5, 7) = "食神"
        ShishenBiao(6, 7) = "伤官"
        ShishenBiao(7, 7) = "比肩"
        ShishenBiao(8, 7) = "劫财"
        ShishenBiao(9, 7) = "枭神"
        ShishenBiao(10, 7) = "正印"
        ShishenBiao(1, 8) = "正官"
        ShishenBiao(2, 8) = "七杀"
        ShishenBiao(3, 8) = "正财"
        ShishenBiao(4, 8) = "偏财"
        ShishenBiao(5, 8) = "伤官"
        ShishenBiao(6, 8) = "食神"
        ShishenBiao(7, 8) = "劫财"
        ShishenBiao(8, 8) = "比肩"
        ShishenBiao(9, 8) = "正印"
        ShishenBiao(10, 8) = "枭神"
        ShishenBiao(1, 9) = "枭神"
        ShishenBiao(2, 9) = "正印"
        ShishenBiao(3, 9) = "七杀"
        ShishenBiao(4, 9) = "正官"
        ShishenBiao(5, 9) = "偏财"
        ShishenBiao(6, 9) = "正财"
        ShishenBiao(7, 9) = "食神"
        ShishenBiao(8, 9) = "伤官"
        ShishenBiao(9, 9) = "比肩"
        ShishenBiao(10, 9) = "劫财"
        ShishenBiao(1, 10) = "正印"
        ShishenBiao(2, 10) = "枭神"
        ShishenBiao(3, 10) = "正官"
        ShishenBiao(4, 10) = "七杀"
        ShishenBiao(5, 10) = "正财"
        ShishenBiao(6, 10) = "偏财"
        ShishenBiao(7, 10) = "伤官"
        ShishenBiao(8, 10) = "食神"
        ShishenBiao(9, 10) = "劫财"
        ShishenBiao(10, 10) = "比肩"
        ' A full 10-by-10 scan that returns at the first match. If either argument is not one of
        ' the ten stems, nothing matches and the initial "" is returned.
        For mainT = 1 To 10
            For cgT = 1 To 10
                If mainTgTemp(mainT) = riZHU And cgTgTemp(cgT) = TianGan Then
                    tempShinshen = ShishenBiao(mainT, cgT)
                    Return tempShinshen
                End If
            Next
        Next
        Return tempShinshen     '十神信息
    End Function
    ''' <summary>
    ''' Finds the nayin name of a stem-branch pair by locating the pair in a packed table. An input
    ''' pair that is absent returns "". The 无此纳音 text is reached only if a runtime error jumps to
    ''' the handler.
    ''' </summary>
    Function NaYin(TianGan As String, DiZhi As String) As String
        On Error GoTo err_Handle
        Dim NaYinbiao As String, TempTGDZp, tempString As String
        Dim wz As Integer
        ' The table is one leading 无 followed by 60 records. Each record is a two-character
        ' stem-branch pair followed by its three-character nayin name, so every pair starts two
        ' characters after the previous name.
        NaYinbiao = "无甲子海中金乙丑海中金丙寅炉中火丁卯炉中火戊辰大林木己巳大林木庚午路旁土辛未路旁土壬申剑锋金癸酉剑锋金甲戌山头火乙亥山头火丙子涧下水丁丑涧下水戊寅城头土己卯城头土庚辰白蜡金辛巳白蜡金壬午杨柳木癸未杨柳木甲申井泉水乙酉井泉水丙戌屋上土丁亥屋上土戊子霹雷火己丑霹雷火庚寅松柏木辛卯松柏木壬辰长流水癸巳长流水甲午沙中金乙未沙中金丙申山下火丁酉山下火戊戌平地木己亥平地木庚子壁上土辛丑壁上土壬寅金箔金癸卯金箔金甲辰覆灯火乙巳覆灯火丙午天河水丁未天河水戊申大驿土己酉大驿土庚戌钗钏金辛亥钗钏金壬子桑柘木癸丑桑柘木甲寅大溪水乙卯大溪水丙辰沙中土丁巳沙中土戊午天上火己未天上火庚申石榴木辛酉石榴木壬戌大海水癸亥大海水"
        tempString = ""
        TempTGDZp = TianGan & DiZhi
        wz = InStr(NaYinbiao, TempTGDZp)
        If wz <> 0 Then
            ' wz points at the pair's stem, so wz+2 skips the pair and takes the three-character
            ' name. Example: 甲子 is found at position 2, and Mid(…, 4, 3) gives 海中金.
            tempString = Mid(NaYinbiao, wz + 2, 3)
        End If
        Return tempString
' The normal paths return before this label, so it runs only after an error raised above.
err_Handle:
        Return "无此纳音"
    End Function


    ''' <summary>
    ''' Gives the twelve-stage growth name of stem mainTG on branch bdDiZhi. ZhangshengBiao is
    ''' indexed as (stem index 1 to 10 in 甲 to 癸 order, branch index 1 to 12 in 子 to 亥 order).
    ''' </summary>
    Function ZhangSheng(mainTG As String, bdDiZhi As String) As String
        '取天地的 长生
        Dim tempShinshen As String = ""
        Dim mainT As Integer
        Dim DiZ As Integer
        Dim mainTgTemp(10) As String
        Dim DiZHITemp(12) As String
        Dim ZhangshengBiao(10, 12) As String
        mainTgTemp(1) = "甲"
        mainTgTemp(2) = "乙"
        mainTgTemp(3) = "丙"
        mainTgTemp(4) = "丁"
        mainTgTemp(5) = "戊"
        mainTgTemp(6) = "己"
        mainTgTemp(7) = "庚"
        mainTgTemp(8) = "辛"
        mainTgTemp(9) = "壬"
        mainTgTemp(10) = "癸"
        DiZHITemp(1) = "子"
        DiZHITemp(2) = "丑"
        DiZHITemp(3) = "寅"
        DiZHITemp(4) = "卯"
        DiZHITemp(5) = "辰"
        DiZHITemp(6) = "巳"
        DiZHITemp(7) = "午"
        DiZHITemp(8) = "未"
        DiZHITemp(9) = "申"
        DiZHITemp(10) = "酉"
        DiZHITemp(11) = "戌"
        DiZHITemp(12) = "亥"

        ' Example: 甲 (1) on 亥 (12) is 长生, and 丙 (3) on 寅 (3) is 长生. Note that 戊 and 己 repeat the
        ' rows of 丙 and 丁.
        ZhangshengBiao(1, 1) = "沐浴"
        ZhangshengBiao(2, 1) = "病"
        ZhangshengBiao(3, 1) = "胎"
        ZhangshengBiao(4, 1) = "绝"
        ZhangshengBiao(5, 1) = "胎"
        ZhangshengBiao(6, 1) = "绝"
        ZhangshengBiao(7, 1) = "死"
        ZhangshengBiao(8, 1) = "长生"
        ZhangshengBiao(9, 1) = "帝旺"
        ZhangshengBiao(10, 1) = "临官"
        ZhangshengBiao(1, 2) = "冠带"
        ZhangshengBiao(2, 2) = "衰"
        ZhangshengBiao(3, 2) = "养"
        ZhangshengBiao(4, 2) = "墓"
        ZhangshengBiao(5, 2) = "养"
        ZhangshengBiao(6, 2) = "墓"
        ZhangshengBiao(7, 2) = "墓"
        ZhangshengBiao(8, 2) = "养"
        ZhangshengBiao(9, 2) = "衰"
        ZhangshengBiao(10, 2) = "冠带"
        ZhangshengBiao(1, 3) = "临官"
        ZhangshengBiao(2, 3) = "帝旺"
        ZhangshengBiao(3, 3) = "长生"
        ZhangshengBiao(4, 3) = "死"
        ZhangshengBiao(5, 3) = "长生"
        ZhangshengBiao(6, 3) = "死"
        ZhangshengBiao(7, 3) = "绝"
        ZhangshengBiao(8, 3) = "胎"
        ZhangshengBiao(9, 3) = "病"
        ZhangshengBiao(10, 3) = "沐浴"
        ZhangshengBiao(1, 4) = "帝旺"
        ZhangshengBiao(2, 4) = "临官"
        ZhangshengBiao(3, 4) = "沐浴"
        ZhangshengBiao(4, 4) = "病"
        ZhangshengBiao(5, 4) = "沐浴"
        ZhangshengBiao(6, 4) = "病"
        ZhangshengBiao(7, 4) = "胎"
        ZhangshengBiao(8, 4) = "绝"
        ZhangshengBiao(9, 4) = "死"
        ZhangshengBiao(10, 4) = "长生"
        ZhangshengBiao(1, 5) = "衰"
        ZhangshengBiao(2, 5) = "冠带"
        ZhangshengBiao(3, 5) = "冠带"
        ZhangshengBiao(4, 5) = "衰"
        ZhangshengBiao(5, 5) = "冠带"
        ZhangshengBiao(6, 5) = "衰"
        ZhangshengBiao(7, 5) = "养"
        ZhangshengBiao(8, 5) = "墓"
        ZhangshengBiao(9, 5) = "墓"
        ZhangshengBiao(10, 5) = "养"
        ZhangshengBiao(1, 6) = "病"
        ZhangshengBiao(2, 6) = "沐浴"
        ZhangshengBiao(3, 6) = "临官"
        ZhangshengBiao(4, 6) = "帝旺"
        ZhangshengBiao(5, 6) = "临官"
        ZhangshengBiao(6, 6) = "帝旺"
        ZhangshengBiao(7, 6) = "长生"
        ZhangshengBiao(8, 6) = "死"
        ZhangshengBiao(9, 6) = "绝"
        ZhangshengBiao(10, 6) = "胎"
        ZhangshengBiao(1, 7) = "死"
        ZhangshengBiao(2, 7) = "长生"
        ZhangshengBiao(3, 7) = "帝旺"
        ZhangshengBiao(4, 7) = "临官"
        ZhangshengBiao(5, 7) = "帝旺"
        ZhangshengBiao(6, 7) = "临官"
        ZhangshengBiao(7, 7) = "沐浴"
        ZhangshengBiao(8, 7) = "病"
        ZhangshengBiao(9, 7) = "胎"
        ZhangshengBiao(10, 7) = "绝"
        ZhangshengBiao(1, 8) = "墓"
        ZhangshengBiao(2, 8) = "养"
        ZhangshengBiao(3, 8) = "衰"
        ZhangshengBiao(4, 8) = "冠带"
        ZhangshengBiao(5, 8) = "衰"
        ZhangshengBiao(6, 8) = "冠带"
        ZhangshengBiao(7, 8) = "冠带"
        ZhangshengBiao(8, 8) = "衰"
        ZhangshengBiao(9, 8) = "养"
        ZhangshengBiao(10, 8) = "墓"
        ZhangshengBiao(1, 9) = "绝"
        ZhangshengBiao(2, 9) = "胎"
        ZhangshengBiao(3, 9) = "病"
        ZhangshengBiao(4, 9) = "沐浴"
        ZhangshengBiao(5, 9) = "病"
        ZhangshengBiao(6, 9) = "沐浴"
        ZhangshengBiao(7, 9) = "临官"
        ZhangshengBiao(8, 9) = "帝旺"
        ZhangshengBiao(9, 9) = "长生"
        ZhangshengBiao(10, 9) = "死"
        ZhangshengBiao(1, 10) = "胎"
        ZhangshengBiao(2, 10) = "绝"
        ZhangshengBiao(3, 10) = "死"
        ZhangshengBiao(4, 10) = "长生"
        ZhangshengBiao(5, 10) = "死"
        ZhangshengBiao(6, 10) = "长生"
        ZhangshengBiao(7, 10) = "帝旺"
        ZhangshengBiao(8, 10) = "临官"
        ZhangshengBiao(9, 10) = "沐浴"
        ZhangshengBiao(10, 10) = "病"
        ZhangshengBiao(1, 11) = "养"
        ZhangshengBiao(2, 11) = "墓"
        ZhangshengBiao(3, 11) = "墓"
        ZhangshengBiao(4, 11) = "养"
        ZhangshengBiao(5, 11) = "墓"
        ZhangshengBiao(6, 11) = "养"
        ZhangshengBiao(7, 11) = "衰"
        ZhangshengBiao(8, 11) = "冠带"
        ZhangshengBiao(9, 11) = "冠带"
        ZhangshengBiao(10, 11) = "衰"
        ZhangshengBiao(1, 12) = "长生"
        ZhangshengBiao(2, 12) = "死"
        ZhangshengBiao(3, 12) = "绝"
        ZhangshengBiao(4, 12) = "胎"
        ZhangshengBiao(5, 12) = "绝"
        ZhangshengBiao(6, 12) = "胎"
        ZhangshengBiao(7, 12) = "病"
        ZhangshengBiao(8, 12) = "沐浴"
        ZhangshengBiao(9, 12) = "临官"
        ZhangshengBiao(10, 12) = "帝旺"
        ' Returns at the first stem-and-branch match. An unknown stem or branch leaves the result
        ' "", which is why SingleZhuPaipanList can pass through empty stems safely.
        For mainT = 1 To 10
            For DiZ = 1 To 12
                If mainTgTemp(mainT) = mainTG And DiZHITemp(DiZ) = bdDiZhi Then
                    tempShinshen = ZhangshengBiao(mainT, DiZ)
                    Return tempShinshen
                End If
            Next
        Next
        Return tempShinshen     '长生
    End Function
    ''' <summary>
    ''' Returns the two void branches for a stem-branch pair by locating the pair in a packed table.
    ''' Each record is the two-character pair followed by its two void branches, after one leading
    ''' 无.
    ''' </summary>
    Function XunKong(TianGan As String, DiZhi As String) As String
        '旬空副表 取出固定空亡
        On Error GoTo err_Handle
        Dim XunKongbiao, TempTGDZp As String
        Dim wz As Integer
        XunKongbiao = "无甲子戌亥乙丑戌亥丙寅戌亥丁卯戌亥戊辰戌亥己巳戌亥庚午戌亥辛未戌亥壬申戌亥癸酉戌亥甲戌申酉乙亥申酉丙子申酉丁丑申酉戊寅申酉己卯申酉庚辰申酉辛巳申酉壬午申酉癸未申酉甲申午未乙酉午未丙戌午未丁亥午未戊子午未己丑午未庚寅午未辛卯午未壬辰午未癸巳午未甲午辰巳乙未辰巳丙申辰巳丁酉辰巳戊戌辰巳己亥辰巳庚子辰巳辛丑辰巳壬寅辰巳癸卯辰巳甲辰寅卯乙巳寅卯丙午寅卯丁未寅卯戊申寅卯己酉寅卯庚戌寅卯辛亥寅卯壬子寅卯癸丑寅卯甲寅子丑乙卯子丑丙辰子丑丁巳子丑戊午子丑己未子丑庚申子丑辛酉子丑壬戌子丑癸亥子丑"
        TempTGDZp = TianGan & DiZhi '日干支排列式
        wz = InStr(XunKongbiao, TempTGDZp)
        If wz <> 0 Then
            ' wz points at the pair, so wz+2 skips it and takes two characters. Example: 甲子 yields
            ' 戌亥, and 甲戌 yields 申酉.
            XunKong = Mid(XunKongbiao, wz + 2, 2)
            Exit Function
        End If
' A pair that is not found falls through to this label, as does any runtime error, so both cases
' return "".
err_Handle:
        XunKong = ""

    End Function
    ''' <summary>
    ''' Returns hidden-stem slot CGsx (meant to be 1 to 5) of a branch, or "" for an empty slot.
    ''' Each record is "branch:" followed by five characters. The stored slots contain only stems or
    ''' 无, so the first InStr match of a branch is always its own key.
    ''' </summary>
    Function CangGan(CGsx As Integer, DiZhi As String) As String
        '取地支 藏干
        Dim cgbiao, cgbiaowz As String
        Dim wz As Integer
        cgbiao = "子:癸无无无无,丑:己无辛无癸,寅:甲无丙戊无,卯:乙无无无无,辰:戊无癸无乙,巳:丙戊庚无无,午:丁己无无无,未:己无乙无丁,申:庚无壬戊无,酉:辛无无无无,戌:戊无丁无辛,亥:壬无甲无无"
        wz = InStr(cgbiao, DiZhi)
        ' wz is the branch position, wz+1 is the colon, and slot CGsx sits at wz+CGsx+1. Example:
        ' for 寅 at slot 3, the table yields 丙.
        cgbiaowz = Mid(cgbiao, wz + CGsx + 1, 1)
        ' 无 marks an empty slot and becomes "". This lets SingleZhuPaipanList and TGshishen treat
        ' missing hidden stems as blanks.
        If cgbiaowz = "无" Then
            cgbiaowz = ""
        End If

        Return cgbiaowz
    End Function
    ''' <summary>
    ''' Maps a branch to its yin/yang element label, which also separates wet earth (丑, 辰) from dry
    ''' earth (未, 戌). Anything outside the twelve branches returns "". It is private and used only
    ''' by SingleZhuPaipanList in this module.
    ''' </summary>
    Private Function DZwuxing(bdDiZhi As String) As String
        '地支取五行
        Dim tempShinshen As String = ""
        Dim DiZ As Integer
        Dim DiZHITemp(12) As String
        Dim wuxingTemp(12) As String
        DiZHITemp(1) = "子"
        DiZHITemp(2) = "丑"
        DiZHITemp(3) = "寅"
        DiZHITemp(4) = "卯"
        DiZHITemp(5) = "辰"
        DiZHITemp(6) = "巳"
        DiZHITemp(7) = "午"
        DiZHITemp(8) = "未"
        DiZHITemp(9) = "申"
        DiZHITemp(10) = "酉"
        DiZHITemp(11) = "戌"
        DiZHITemp(12) = "亥"
        wuxingTemp(1) = "阳水"
        wuxingTemp(2) = "阴湿土"
        wuxingTemp(3) = "阳木"
        wuxingTemp(4) = "阴木"
        wuxingTemp(5) = "阳湿土"
        wuxingTemp(6) = "阴火"
        wuxingTemp(7) = "阳火"
        wuxingTemp(8) = "阴燥土"
        wuxingTemp(9) = "阳金"
        wuxingTemp(10) = "阴金"
        wuxingTemp(11) = "阳燥土"
        wuxingTemp(12) = "阴水"
        For DiZ = 1 To 12
            If bdDiZhi = DiZHITemp(DiZ) Then
                tempShinshen = wuxingTemp(DiZ)
                Exit For
            End If
        Next
        Return tempShinshen     '地支五行
    End Function
    ''' <summary>
    ''' Maps a stem to its yin/yang element label, from 阳木 for 甲 through 阴水 for 癸, or "" for any
    ''' other input. The arrays reuse the branch-style names but hold stems.
    ''' </summary>
    Function TGwuxing(bdTianGan As String) As String
        '天干取五行
        Dim tempShinshen As String = ""
        Dim DiZ As Integer
        Dim DiZHITemp(10) As String
        Dim wuxingTemp(10) As String
        DiZHITemp(1) = "甲"
        DiZHITemp(2) = "乙"
        DiZHITemp(3) = "丙"
        DiZHITemp(4) = "丁"
        DiZHITemp(5) = "戊"
        DiZHITemp(6) = "己"
        DiZHITemp(7) = "庚"
        DiZHITemp(8) = "辛"
        DiZHITemp(9) = "壬"
        DiZHITemp(10) = "癸"
        wuxingTemp(1) = "阳木"
        wuxingTemp(2) = "阴木"
        wuxingTemp(3) = "阳火"
        wuxingTemp(4) = "阴火"
        wuxingTemp(5) = "阳土"
        wuxingTemp(6) = "阴土"
        wuxingTemp(7) = "阳金"
        wuxingTemp(8) = "阴金"
        wuxingTemp(9) = "阳水"
        wuxingTemp(10) = "阴水"
        For DiZ = 1 To 10
            If bdTianGan = DiZHITemp(DiZ) Then
                tempShinshen = wuxingTemp(DiZ)
                Exit For
            End If
        Next
        Return tempShinshen
    End Function
    ''' <summary>
    ''' Returns only the polarity of a stem. Odd positions in the 甲 to 癸 order (甲, 丙, 戊, 庚, 壬) are 阳
    ''' and even positions are 阴, and unknown input gives "". SingleZhuPaipanList does not call it.
    ''' </summary>
    Function TGYY(bdTianGan As String) As String
        '取阴阳
        Dim tempYY As String = ""
        Dim DiZ As Integer
        Dim DiZHITemp(10) As String
        Dim wuxingTemp(10) As String
        DiZHITemp(1) = "甲"
        DiZHITemp(2) = "乙"
        DiZHITemp(3) = "丙"
        DiZHITemp(4) = "丁"
        DiZHITemp(5) = "戊"
        DiZHITemp(6) = "己"
        DiZHITemp(7) = "庚"
        DiZHITemp(8) = "辛"
        DiZHITemp(9) = "壬"
        DiZHITemp(10) = "癸"
        wuxingTemp(1) = "阳"
        wuxingTemp(2) = "阴"
        wuxingTemp(3) = "阳"
        wuxingTemp(4) = "阴"
        wuxingTemp(5) = "阳"
        wuxingTemp(6) = "阴"
        wuxingTemp(7) = "阳"
        wuxingTemp(8) = "阴"
        wuxingTemp(9) = "阳"
        wuxingTemp(10) = "阴"
        For DiZ = 1 To 10
            If bdTianGan = DiZHITemp(DiZ) Then
                tempYY = wuxingTemp(DiZ)
                Exit For
            End If
        Next
        Return tempYY
    End Function
End Module
End Namespace
