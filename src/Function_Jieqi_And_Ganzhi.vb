' Computes the instants of the 24 solar terms for a given Gregorian year from an orbital
' approximation, then uses them to find the four pillars of a birth time and the start time of a
' luck period. Date_YMD first fills Delta_t through utCalculate, then fills Erfen_T, then calls
' Erfen_pianyi_TZ to fill ErfenPYTZ_sum, and finally writes text timestamps into JieqiShuchu.
' JieqiBuquan runs Date_YMD for the previous year and for the current year, and copies the
' even-numbered terms into jieqiSZ. The public functions call JieqiBuquan, directly or through
' ALLjieqi, and then read jieqiSZ, so every call overwrites these module-level arrays.
' QiyunShijian and QiyunGaishu hand back values that the shared routine leaves in Time_qiyun and
' Gaishu.
Namespace telneria
Module Function_Jieqi_And_Ganzhi
    ''' <summary>
    ''' Index 0 is not written; 1 to 16 hold term instants. Going by the labels in JieqiBuquan, 1 to
    ''' 4 are 大雪 of the previous year through 惊蛰 of the given year, and 5 to 16 are 清明 through the
    ''' next year's 惊蛰. Interval aa runs from jieqiSZ(aa) to jieqiSZ(aa+1) and covers one solar
    ''' month.
    ''' </summary>
    Private jieqiSZ(0 To 16) As Date
    ''' <summary>
    ''' Entries 1 to 24 hold each term's instant in centuries counted from Julian day 2451545.
    ''' Date_YMD writes them and Erfen_pianyi_TZ reads them, so they must be filled before that sum
    ''' runs.
    ''' </summary>
    Private Erfen_T(0 To 42) As Double
    ''' <summary>
    ''' Per-term sum of periodic terms; Date_YMD scales it by 0.00001 and a distance factor before
    ''' adding it as days.
    ''' </summary>
    Private ErfenPYTZ_sum(0 To 24) As Double

    ''' <summary>
    ''' ΔT in seconds for each of the 24 terms, written by utCalculate; Date_YMD divides it by 86400
    ''' to get days.
    ''' </summary>
    Private Delta_t(0 To 24) As Double

    ''' <summary>
    ''' Text timestamps of the 24 terms from the latest Date_YMD run. Index 1 is the term at the
    ''' starting longitude, and each later index lies 15 degrees further on.
    ''' </summary>
    Private JieqiShuchu(0 To 24) As String

    ''' <summary>
    ''' Written by Qiyun_ShijianGaishu and read back by QiyunShijian right after the call.
    ''' </summary>
    Private Time_qiyun As Date
    ''' <summary>
    ''' Set at the top of Date_YMD; Erfen_pianyi_TZ is called only from there, so Pi is already set
    ''' when it uses it.
    ''' </summary>
    Private Pi As Double
    '==============================================================================
    '函数名: QiyunShijian(ByVal PersonBirthday As Date, ByVal NVandYY As String) As Date
    '功能: 根据出生时间 PersonBirthday 和 性别与年月 NVandYY，
    '      返回起运时间。
    '输入: 1.PersonBirthday as Date——出生时间，为Date型，精确到分钟:
    '           举例: CDate("1961-01-11 19:22")   
    '       2. NVandYY as string——性别和年份的阴阳，
    '           举例 "阳男" "阳女" "阴男" ,"阴女"
    '输出: 起运时间。
    '==============================================================================
    Public Function QiyunShijian(ByVal PersonBirthday As Date, ByVal NVandYY As String) As Date
        ' The shared routine computes both the time and the text; this function returns only the
        ' time.
        Qiyun_ShijianGaishu(PersonBirthday, NVandYY)
        Return Time_qiyun
    End Function
    '==============================================================================
    '函数名: QiyunGaishu(ByVal PersonBirthday As Date, ByVal NVandYY As String) As String
    '功能: 根据出生时间 PersonBirthday 和 性别与年月 NVandYY，返回三行字符串：一行为起运时间，两行为前后两个节的时刻。
    '输入: 1.PersonBirthday as Date——出生时间，为Date型，精确到分钟:
    '           举例: CDate("1961-01-11 19:22")   
    '       2. NVandYY as string——性别和年份的阴阳，
    '           举例 "阳男" "阳女" "阴男" ,"阴女"
    '输出: String,  三行字符串，
    '      第一行: 起运时间，
    '      第二、三行: 出生前后的两个节。
    '==============================================================================
    Public Function QiyunGaishu(ByVal PersonBirthday As Date, ByVal NVandYY As String) As String
        ' Same computation as QiyunShijian; the three-line text is read back from Gaishu.
        Qiyun_ShijianGaishu(PersonBirthday, NVandYY)
        Return Gaishu
    End Function

    ''' <summary>
    ''' Rebuilt by each call to Qiyun_ShijianGaishu, so it reflects only the latest birth time.
    ''' </summary>
    Private Gaishu As String
    ''' <summary>
    ''' Finds the two terms that enclose the birth time, then projects the distance to one of them
    ''' onto a larger time scale to get the luck start time. Results go to the module fields
    ''' Time_qiyun and Gaishu.
    ''' </summary>
    Private Sub Qiyun_ShijianGaishu(ByVal PersonBirthday As Date, ByVal NVandYY As String)
        Dim chang As Double, duan As Double
        Dim aa As Integer
        Dim bb As Date, cc As Date
        ' Must run before the loop, because the loop reads jieqiSZ for the birth year.
        JieqiBuquan(PersonBirthday.Year)   ' JieqiShuchu(), jieqiSZ() 都被重新赋值。
        Dim the_jie As String
        Dim the_next_jie As String
        Dim jie24 As String
        ' The names follow the order of jieqiSZ(1..16). Each entry is two characters plus a comma,
        ' so the name for index aa starts at 3*aa-2: aa=3 gives position 7, which is 立春.
        jie24 = "大雪,小寒,立春,惊蛰,清明,立夏,芒种,小暑,立秋,白露,寒露,立冬,大雪,小寒,立春,惊蛰,"
        '上一节，这一节
        For aa = 1 To 16
            ' The interval is half-open, so a birth exactly at a term instant belongs to the month
            ' that this term opens.
            If PersonBirthday >= jieqiSZ(aa) And PersonBirthday < jieqiSZ(aa + 1) Then
                bb = jieqiSZ(aa)
                cc = jieqiSZ(aa + 1)
                Exit For
            End If
        Next
        the_jie = Mid(jie24, 3 * aa - 2, 2)
        ' Position 3*aa+1 is the entry after index aa, which names the term at jieqiSZ(aa+1).
        the_next_jie = Mid(jie24, 3 * aa + 1, 2)

        ' Minute counts are multiplied by 120, so three days before or after a term become 360
        ' days: 4320 minutes × 120 = 518400 minutes.
        chang = DateDiff("n", bb, PersonBirthday)
        chang = chang * 120
        duan = DateDiff("n", PersonBirthday, cc)
        duan = duan * 120
        ' Only 阳男 and 阴女 count forward to the next term. Every other string, including text not in
        ' the documented set, uses the distance back to the previous term.
        If NVandYY = "阳男" Or NVandYY = "阴女" Then
            Time_qiyun = DateAdd("n", duan, PersonBirthday)
        Else
            Time_qiyun = DateAdd("n", chang, PersonBirthday)
        End If
        ' The first line is the luck start time; the next two give the enclosing terms with their
        ' names.
        Gaishu = "命主约于  " & Format(Time_qiyun, "yyyy/MM/dd HH:mm") & " 起运" & vbNewLine _
               & the_jie & "（约）" & Format(bb, "yyyy/MM/dd  H:mm") & vbNewLine _
               & the_next_jie & "（约）" & Format(cc, "yyyy/MM/dd  H:mm")
    End Sub

    '==============================================================================
    '函数名: EveryYearTrueLichunTime(ByVal Riqi As Date) As Date()
    '功能: 根据日期函数：返回一个13项的数组，是从输入日期所在的立春年开始往后，
    '			一直到往后12年的立春交接时间。作为后面排干
    '           支的基础数据
    '输入: Riqi as Date——出生时间，为Date型，精确到分钟:
    '           举例: CDate("1961-01-11 19:22")   

    '输出: Date()，13项数组，是这13年内的立春交接时间。
    '排干支最紧凑的情况: 
    '		一个人1980年1月1日出生，假如其时间处于1980年立春交接之前，
    '			算法需要: 全部的1980年干支取1979
    '		假如其时间处于1980年立春交接之后,则: 全部的1980年干支取1980
    '			但如果这个人的时间处于：当年流月的1980的节日之前，必须取1979.
    '			而其间在计算各个月的起止时间的时候，需要根据1980和1981年立春时间计算
    '			两年内的流月起止时间，一共13个节，才能给出第12个月的起止时间。
    '==============================================================================
    Public Function EveryYearTrueLichunTime(ByVal Riqi As Date) As Date()
        ' Takes the 立春 instants of 13 consecutive 立春 years, starting with the year that contains
        ' Riqi.
        Dim two_jie(0 To 12) As Date
        Dim aa As Integer       '年份偏移
        Dim year_Li_chun As Integer
        Dim alljie As Date
        '找出立春年份
        alljie = ALLjieqi(Riqi.Year)(3)
        ' Before 立春 of its calendar year, a date belongs to the previous 立春 year; for example, a
        ' January date uses Year-1.
        If Riqi < alljie Then
            year_Li_chun = Riqi.Year - 1
        Else
            year_Li_chun = Riqi.Year
        End If
        Dim stepjieqi(0 To 12) As Date
        Dim Trueljtime(0 To 12) As Date
        ' Each ALLjieqi call recomputes two years and returns the same shared array, so element 3
        ' is copied out before the next call overwrites it. Date is a value type, so Trueljtime
        ' keeps its own values.
        For aa = 0 To 12 ' 用 ALLjieqi()里面13年的立春时间
            stepjieqi = ALLjieqi(year_Li_chun + aa)
            Trueljtime(aa) = stepjieqi(3)
        Next
        ' Element 0 is 立春 of year_Li_chun and element 12 is 立春 twelve years later.
        Return Trueljtime
    End Function


    '==============================================================================
    '函数名: SizhuGanzhi(ByVal PersonBirthday As Date) As String
    '功能: 根据出生时间， 返回8个字的字符串，分别为四个柱的干支
    '      注意：要根据跨年、跨月、跨日的交接节气时刻，倒推一年。
    '输入: PersonBirthday as Date——出生时间，为Date型，精确到分钟:
    '           举例: CDate("1961-01-11 19:22")   
    '
    '输出: String. 共8个字，四柱的干支，中间无空格。
    '==============================================================================
    Public Function SizhuGanzhi(ByVal PersonBirthday As Date) As String

        ' Any runtime error jumps to L2. The function then shows a message and returns Nothing,
        ' the default for String.
        On Error GoTo L2
        Dim date_24jie_year As Integer, aa As Integer, bb As Integer
        Dim found_lichun_year As Integer, wei As Integer
        Dim b1 As String = ""               '年柱干支
        Dim b3 As String = ""               '月干
        Dim sihua_yue2 As String = ""       '月支
        Dim sixi_wei3 As String = ""        '日柱干支
        Dim juedig As String = ""           '时干
        Dim diANzhi As String = ""          '时支
        '1984年立春是2月5日。所以当输入时间是1984年1月1日至立春之前，年份倒推一年
        Dim MonthGanzhi(0 To 12, 0 To 10) As String       '流月关系表----12个月
        Dim shigan(0 To 10) As String, year_di_zhi(0 To 12) As String   '天干，月地支
        Dim difrence_days As Long
        Dim jieqiji As Integer, shichen_year2 As Integer '日序，时辰
        Dim day_gan_di_zhi(0 To 12, 0 To 10) As String                  '时干关系表
        Dim day_gan(0 To 10) As String, day_di_zhi(0 To 12) As String   '日干，时地支

        ' Fills jieqiSZ for the birth year; both the year pillar and the month pillar below depend
        ' on it.
        JieqiBuquan(PersonBirthday.Year)
        date_24jie_year = Year(PersonBirthday)
        '(注意：年份以立春为界，超过就属于新的一年)
        If PersonBirthday >= jieqiSZ(3) Then           '3代表立春
            found_lichun_year = date_24jie_year                     '输入时间处于立春，或之后；
        Else
            found_lichun_year = date_24jie_year - 1                 '输入时间处于立春之前；
        End If


        Dim year_gan_zhi_str As String

        ' The list has 60 pairs, each followed by a full-width comma, so pair n starts at 3n-2.
        ' The last pair has no comma, so Right(...,2) picks it up.
        year_gan_zhi_str = "甲子，乙丑，丙寅，丁卯，戊辰，己巳，庚午，辛未，壬申，癸酉，甲戌，乙亥，" _
                         & "丙子，丁丑，戊寅，己卯，庚辰，辛巳，壬午，癸未，甲申，乙酉，丙戌，丁亥，" _
                         & "戊子，己丑，庚寅，辛卯，壬辰，癸巳，甲午，乙未，丙申，丁酉，戊戌，己亥，" _
                         & "庚子，辛丑，壬寅，癸卯，甲辰，乙巳，丙午，丁未，戊申，己酉，庚戌，辛亥，" _
                         & "壬子，癸丑，甲寅，乙卯，丙辰，丁巳，戊午，己未，庚申，辛酉，壬戌，癸亥"    '这个顺序不能乱

        ' Worked case: 1984 gives 1981 Mod 60 = 1, which is 甲子. 2043 gives 2040 Mod 60 = 0, which
        ' falls to the last pair.
        wei = (found_lichun_year - 3) Mod 60
        If wei <> 0 Then
            b1 = Mid(year_gan_zhi_str, wei * 3 - 2, 2)
        Else
            b1 = Right(year_gan_zhi_str, 2)
        End If
        '--------以上找年干支--------------

        Dim fai_str As String
        Dim sihua_nian2 As String
        Dim fei_year2 As String
        ' Lookup table of 12 rows of 10 stems. The row is chosen by month branch in fei_year2
        ' order, starting at 寅; the column by year stem in sihua_nian2 order.
        fai_str = "丙戊庚壬甲丙戊庚壬甲丁己辛癸乙丁己辛癸乙戊庚壬甲丙戊庚壬甲丙己辛癸乙丁己辛癸乙丁庚壬甲丙戊庚壬甲丙戊辛癸乙丁己辛癸乙丁己壬甲丙戊庚壬甲丙戊庚癸乙丁己辛癸乙丁己辛甲丙戊庚壬甲丙戊庚壬乙丁己辛癸乙丁己辛癸丙戊庚壬甲丙戊庚壬甲丁己辛癸乙丁己辛癸乙"
        sihua_nian2 = "甲乙丙丁戊己庚辛壬癸"
        fei_year2 = "寅卯辰巳午未申酉戌亥子丑"
        '----------------------------------
        Dim year_di_jiqi As String
        '每月的地支对应的是节气

        year_di_jiqi = "子,丑,寅,卯,辰,巳,午,未,申,酉,戌,亥,子,丑,寅,卯,"
        '上一节，这一节

        For aa = 1 To 16
            ' If no interval matches, sihua_yue2 stays empty; the month-stem search below then
            ' never matches, and b3 stays empty too.
            If PersonBirthday >= jieqiSZ(aa) And PersonBirthday < jieqiSZ(aa + 1) Then
                sihua_yue2 = Mid(year_di_jiqi, aa * 2 - 1, 1)
                Exit For
            End If
        Next

        ' Splits the stem and branch strings into 1-based arrays, so the loop indexes line up with
        ' the table rows and columns.
        For aa = 1 To 10
            shigan(aa) = Mid(sihua_nian2, aa, 1)
        Next

        For aa = 1 To 12
            year_di_zhi(aa) = Mid(fei_year2, aa, 1)
        Next

        For aa = 1 To 12
            For bb = 1 To 10
                ' Flattening: row aa, column bb is character 10(aa-1)+bb. For example, branch 卯
                ' (aa=2) with stem 乙 (bb=2) reads character 12.
                MonthGanzhi(aa, bb) = Mid(fai_str, 10 * (aa - 1) + bb, 1)                            '月干
            Next
        Next

        For aa = 1 To 12                                                                                            '流月天干地支给确定了
            For bb = 1 To 10
                ' Matches on the year stem and the month branch; GoTo 20 leaves both loops at the
                ' first hit.
                If shigan(bb) = Left(b1, 1) And year_di_zhi(aa) = sihua_yue2 Then         '月份的天干查找在这里完成
                    b3 = MonthGanzhi(aa, bb)                                                                '流月干
                    GoTo 20
                End If
            Next
        Next
20:

        ' Day serial, counted so that the reference day itself is day 1.
        difrence_days = DateDiff("d", CDate("1800 / 1 / 1"), PersonBirthday) + 1                                           '输入正常日期，输出天数序列

        shichen_year2 = Hour(PersonBirthday)                                                                '输入小时

        ' From 23:00 on, the day count moves to the next day, so the day pillar changes at 23:00.
        ' This matches hour 23 mapping to 子 below.
        If shichen_year2 < 23 Then
            difrence_days = difrence_days
        Else
            difrence_days = difrence_days + 1
        End If

        ' Uses the same 60-pair list as the year pillar. A birth 34 days after the reference day
        ' gives 35, and (35-34) Mod 60 = 1, which is 甲子. A remainder of 0 takes the last pair.
        jieqiji = (difrence_days - 34) Mod 60
        If jieqiji <> 0 Then
            sixi_wei3 = Mid(year_gan_zhi_str, jieqiji * 3 - 2, 2)
        Else
            sixi_wei3 = Right(year_gan_zhi_str, 2)
        End If

        '=================+++++++++++++++++++++++++++============================
        Dim shi_zhi_str As String
        ' Two characters per branch, one for each hour that branch covers.
        shi_zhi_str = "子子丑丑寅寅卯卯辰辰巳巳午午未未申申酉酉戌戌亥亥"

        Dim posiTION As Integer
        Dim shu As String

        ' Hour h from 0 to 22 is found at position 6+3h, and 23 at position 3, so posiTION/3 is
        ' exact. Hour 0 gives 6/3 = 2 (子), hour 1 gives 9/3 = 3 (丑), hour 23 gives 1 (子), and hour
        ' 22 gives 72/3 = 24 (亥).
        shu = ",,23,00,01,02,03,04,05,06,07,08,09,10,11,12,13,14,15,16,17,18,19,20,21,22"        '对应于上面时地支的逻辑判断！
        ' Hours below 10 are padded to two digits, because the search text stores them as 00 to
        ' 09.
        If shichen_year2 < 10 Then
            posiTION = InStr(shu, "0" & shichen_year2)
        Else
            posiTION = InStr(shu, shichen_year2.ToString)
        End If
        diANzhi = Mid(shi_zhi_str, posiTION / 3, 1)

        '==================================================

        Dim shi_gan_str As String
        Dim tiangan_str As String
        Dim dizhi_str As String

        ' Same layout as fai_str, but rows follow hour branches in dizhi_str order (子 first) and
        ' columns follow the day stem.
        shi_gan_str = "甲丙戊庚壬甲丙戊庚壬乙丁己辛癸乙丁己辛癸丙戊庚壬甲丙戊庚壬甲丁己辛癸乙丁己辛癸乙戊庚壬甲丙戊庚壬甲丙己辛癸乙丁己辛癸乙丁庚壬甲丙戊庚壬甲丙戊辛癸乙丁己辛癸乙丁己壬甲丙戊庚壬甲丙戊庚癸乙丁己辛癸乙丁己辛甲丙戊庚壬甲丙戊庚壬乙丁己辛癸乙丁己辛癸"
        tiangan_str = "甲乙丙丁戊己庚辛壬癸"
        dizhi_str = "子丑寅卯辰巳午未申酉戌亥"

        For aa = 1 To 10
            day_gan(aa) = Mid(tiangan_str, aa, 1)
        Next

        For aa = 1 To 12
            day_di_zhi(aa) = Mid(dizhi_str, aa, 1)
        Next

        For aa = 1 To 12
            For bb = 1 To 10
                day_gan_di_zhi(aa, bb) = Mid(shi_gan_str, 10 * (aa - 1) + bb, 1)                            '时干
            Next
        Next

        ' Finds the hour stem from the day stem and the hour branch; GoTo 22 ends the search at
        ' the first match.
        For aa = 1 To 12                                                                                            '由日柱的天干进一步查找时柱的天干
            For bb = 1 To 10
                If day_gan(bb) = Left(sixi_wei3, 1) And day_di_zhi(aa) = diANzhi Then
                    juedig = day_gan_di_zhi(aa, bb)                                                                '时干
                    GoTo 22
                End If
            Next
        Next
22:
        ' Eight characters in this order: year stem and branch, month stem and branch, day stem
        ' and branch, hour stem and branch. An unmatched lookup leaves its character out.
        SizhuGanzhi = Left(b1, 1) & Right(b1, 1) & b3 & sihua_yue2 & Left(sixi_wei3, 1) & Right(sixi_wei3, 1) & juedig & diANzhi
        Exit Function
L2:
        MessageBox.Show("程序计算四柱干支出错，请检查输入。")
    End Function

    ''' <summary>
    ''' Returns the module array jieqiSZ itself, not a copy, because arrays are reference types. Any
    ''' later call into this module overwrites what the caller holds.
    ''' </summary>
    Public Function ALLjieqi(ByVal PersonBirthdayYear As Integer) As Date()
        JieqiBuquan(PersonBirthdayYear)   ' JieqiShuchu(), jieqiSZ() 都被重新赋值。
        Return jieqiSZ
    End Function

    ''' <summary>
    ''' Runs Date_YMD twice, and the order matters: each run overwrites JieqiShuchu, so the previous
    ''' year's terms are copied before the current year is computed.
    ''' </summary>
    Private Sub JieqiBuquan(ByVal PersonBirthdayYear As Integer)
        Dim shuchu As String, bb As Integer
        Dim the_jie As String
        Dim the_next_jie As String
        Dim jie24 As String
        jie24 = "大雪,小寒,立春,惊蛰,"
        ' Even indexes 18 to 24 of the previous year fill jieqiSZ(1..4).
        Date_YMD(PersonBirthdayYear - 1)
        shuchu = ""
        For bb = 9 To 12
            the_jie = Mid(jie24, (bb - 9) * 3 + 1, 3)
            shuchu = shuchu & the_jie & JieqiShuchu(2 * bb) & "；"
            ' Assigning the String to a Date parses the text, so the timestamp format written by
            ' Date_YMD must be one that converts to a date.
            jieqiSZ(bb - 8) = JieqiShuchu(2 * bb)
        Next

        '今年的
        jie24 = "清明,立夏,芒种,小暑,立秋,白露,寒露,立冬,大雪,小寒,立春,惊蛰,"
        ' Even indexes 2 to 24 of the current year fill jieqiSZ(5..16).
        Date_YMD(PersonBirthdayYear)
        For bb = 1 To 12
            the_next_jie = Mid(jie24, (bb - 1) * 3 + 1, 3)
            shuchu = shuchu & the_next_jie & JieqiShuchu(2 * bb) & "；"
            jieqiSZ(bb + 4) = JieqiShuchu(2 * bb)
        Next
    End Sub
    ''' <summary>
    ''' Finds the 24 term instants as Julian days, then converts each to a calendar date and time of
    ''' day. Each instant is an orbital-time offset from the first term, adjusted by a periodic sum,
    ''' ΔT and the time zone.
    ''' </summary>
    Private Sub Date_YMD(ByVal currentYear As Integer)
        '推算该年的二十四节气时刻，并把儒略日转换为年、月、日，结果写入 JieqiShuchu()
        Pi = 3.141592653589793

        Dim i As Integer
        Dim ti As Double
        Dim j2 As Double
        Dim j1 As Double
        Dim AO As Double, BO As Double
        Dim day_zhiwu_guiqiu(0 To 24) As Double
        Dim XIUZHENG_ZHIWEN_GUIQIU(0 To 42) As Double
        Dim DatafOR_JIANIAN(0 To 24) As Double
        Dim pi_TIAN_ZHIWEN_GUIQIU(0 To 24) As Double
        Dim TIAN_ZHIWEN_GUIQIU(0 To 24) As Double
        Dim Erfen_g2(0 To 24) As Double
        Dim Days_TIANzhiwuguiqiu(0 To 24) As Date
        Dim Days(0 To 24) As Date
        Dim Erfen_g(0 To 24) As Double
        Dim Julian(0 To 24) As Double
        Dim yu_tian_High(0 To 24) As Double
        Dim Yu_tian_Wei(0 To 24) As Double
        Dim Year_zheng(0 To 24) As Double
        Dim Di_q_JieQi(0 To 24) As Double
        Dim jingdu(0 To 24) As Double
        Dim UTC_time_zone(0 To 24) As Double
        Dim Julian_TXT(0 To 24) As Double        '儒略日取整
        Dim JieQi_RI(0 To 24) As Double
        Dim JieQi_Month(0 To 24) As Double
        Dim JieQi_YEAR(0 To 24) As Double
        Dim juliRI As Double

        Dim CHAABORE_fir_jie_qi As Double
        Dim Zhong_you_Greg As Double
        Dim BEARTHMEANANOMANY As Double
        Dim eccentricity As Double
        '*****************************************************
        Dim Greg_gest As Double                  '第一个节气时刻地球太阳经度（度）
        Dim Julian_first_jie_qi As Double        '第一个节气时刻儒略日数
        Dim tempSAITA(0 To 24) As Double
        Dim SAITA(0 To 24) As Double

        ' Delta_t must be filled before the time-zone step, which subtracts it.
        utCalculate(currentYear)

        ' ti and ti2 are the year and the following year in thousands; j2 and j1 are thousands of
        ' years counted from 2000 and from 1999.
        ti = currentYear / 1000

        Dim ti2 As Double
        ti2 = (currentYear + 1) / 1000                                         ' 两个 ti 分别用于两个节气时刻的计算
        j2 = (currentYear - 2000) / 1000
        j1 = (currentYear - 1999) / 1000


        ' 求得第一个节气时刻的经度与儒略日数
        Greg_gest = 111.25586939 - 17.0119934518333 * ti - 0.044091890166673 * ti ^ 2 - 0.000437356166661345 * ti ^ 3 + 0.00000816716666602386 * ti ^ 4                ' 以度为单位
        ' Two polynomial sets, split at year 1000.
        If currentYear >= 1000 Then
            Julian_first_jie_qi = 2451623.80984 + 365242.37404 * j2 + 0.05169 * j2 ^ 2 - 0.00411 * j2 ^ 3 - 0.00057 * j2 ^ 4            '2451623.80984为公元2000年春分点时刻的儒略日
        Else
            Julian_first_jie_qi = 1721139.29189 + 365242.1374 * ti + 0.06134 * ti ^ 2 + 0.00111 * ti ^ 3 - 0.00071 * ti ^ 4                   ' 公元1000年前
        End If
        ' Thousands of Julian years from day 2451545; used only by the eccentricity polynomial.
        Zhong_you_Greg = (Julian_first_jie_qi - 2451545) / 365250
        eccentricity = 0.0167086342 - 0.0004203654 * Zhong_you_Greg - 0.00001267340000000000 * Zhong_you_Greg ^ 2 + 0.000000144400000000000 * Zhong_you_Greg ^ 3 - 0.0000000002 * Zhong_you_Greg ^ 4 + 0.0000000003 * Zhong_you_Greg ^ 5        ' 地球轨道离心率计算公式

        If currentYear >= 1000 Then
            ' The same polynomial taken one year later, minus this year's value, gives the year
            ' length in days.
            CHAABORE_fir_jie_qi = 2451623.80984 + 365242.37404 * j1 + 0.05169 * j1 ^ 2 - 0.00411 * j1 ^ 3 - 0.00057 * j1 ^ 4 - Julian_first_jie_qi            ' 回归年长度
        Else
            CHAABORE_fir_jie_qi = 1721139.29189 + 365242.1374 * ti2 + 0.06134 * ti2 ^ 2 + 0.00111 * ti2 ^ 3 - 0.00071 * ti2 ^ 4 - Julian_first_jie_qi
        End If
        ' Year length divided by 2π gives days per radian of anomaly.
        BEARTHMEANANOMANY = CHAABORE_fir_jie_qi / 2 / Pi                         '每弧度的日数

        ' i=1 sits at Greg_gest, i=2 at 15 degrees more, and i=24 at 345 degrees more.
        For i = 1 To 24
            tempSAITA(i) = Greg_gest * Pi / 180 + (i - 1) * Pi / 12                    ' 节气时刻地球太阳经度（以弧度为单位），每个节气自加15度
        Next
        Dim reaChabore(0 To 24) As Double              ' 方向标志，取值： 0, 1, 2
        ' Folds each angle into [0, π] and records how. For example, 1.5π becomes 0.5π with flag
        ' 1, and 3.2π becomes 0.8π with flag 2.
        For i = 1 To 24                                        ' 把经度折算到 [0, pi] 内
            If tempSAITA(i) > Pi And tempSAITA(i) <= 3 * Pi Then
                SAITA(i) = 2 * Pi - tempSAITA(i)
                reaChabore(i) = 1
            ElseIf tempSAITA(i) > 3 * Pi Then
                SAITA(i) = 4 * Pi - tempSAITA(i)
                reaChabore(i) = 2
            Else
                SAITA(i) = tempSAITA(i)
                reaChabore(i) = 0
            End If
        Next
        For i = 1 To 24
            ' Turns the folded angle into elapsed days through AO and BO, scaled by days per
            ' radian.
            AO = 2 * Math.Atan(Math.Sqrt((1 - eccentricity) / (1 + eccentricity)) * Math.Tan(SAITA(i) / 2))        ' 求偏近点角
            BO = eccentricity * Math.Sqrt(1 - eccentricity ^ 2) * Math.Sin(SAITA(i)) / (1 + eccentricity * Math.Cos(SAITA(i)))
            day_zhiwu_guiqiu(i) = (AO - BO) * BEARTHMEANANOMANY                        ' 求所经过的日数
        Next
        ' Undoes the fold: flag 1 gives year minus t, and flag 2 gives two years minus t. This
        ' keeps the days increasing with i.
        For i = 1 To 24
            If reaChabore(i) = 1 Then
                XIUZHENG_ZHIWEN_GUIQIU(i) = CHAABORE_fir_jie_qi - day_zhiwu_guiqiu(i)
            ElseIf reaChabore(i) = 2 Then
                XIUZHENG_ZHIWEN_GUIQIU(i) = 2 * CHAABORE_fir_jie_qi - day_zhiwu_guiqiu(i)
            Else
                XIUZHENG_ZHIWEN_GUIQIU(i) = day_zhiwu_guiqiu(i)
            End If
        Next

        For i = 1 To 24
            Erfen_T(i) = 0
        Next
        For i = 1 To 24
            ' Offsets are taken from term 1, so term 1 falls exactly on Julian_first_jie_qi.
            ' Erfen_T must be set here, before Erfen_pianyi_TZ reads it.
            DatafOR_JIANIAN(i) = Julian_first_jie_qi + XIUZHENG_ZHIWEN_GUIQIU(i) - XIUZHENG_ZHIWEN_GUIQIU(1)      ' 儒略日时间刻度的定气一列
            Erfen_T(i) = (DatafOR_JIANIAN(i) - 2451545) / 36525      ' 儒略世纪数表达的定气时刻
            pi_TIAN_ZHIWEN_GUIQIU(i) = (35999.373 * Erfen_T(i) - 2.47) * Pi / 180
            ' Factor close to 1 that divides the periodic sum below.
            TIAN_ZHIWEN_GUIQIU(i) = 1 + 0.0334 * Math.Cos(pi_TIAN_ZHIWEN_GUIQIU(i)) + 0.0007 * Math.Cos(2 * pi_TIAN_ZHIWEN_GUIQIU(i))           ' 只考虑了太阳到地球距离对地球运动速度影响；
        Next

        Erfen_pianyi_TZ()                                                                ' 周期项求和

        For i = 1 To 24
            ' The periodic sum is scaled by 0.00001 and divided by the factor, then added as days.
            Erfen_g2(i) = 0.00001 * ErfenPYTZ_sum(i) / TIAN_ZHIWEN_GUIQIU(i)
        Next

        For i = 1 To 24                                       ' 修正后的节气时刻（儒略日），减去 ΔT，+1/3 是时区（东八区）
            ' ΔT in seconds becomes days through /86400; adding 1/3 day shifts the time by 8
            ' hours.
            Erfen_g(i) = DatafOR_JIANIAN(i) + Erfen_g2(i) - Delta_t(i) / 86400 + 1 / 3
        Next

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++以下是儒略日转年月日
        For i = 1 To 24
            ' The integer day comes from Int(JD+0.5); the fraction of the day is kept separately
            ' in UTC_time_zone.
            Julian_TXT(i) = Int(Erfen_g(i) + 0.5)
            juliRI = (Julian_TXT(i) - 1867216.25) / 36524.25
            yu_tian_High(i) = Int(juliRI)

            ' Day numbers below 2299161 pass unchanged; larger ones get the century correction
            ' taken from yu_tian_High.
            If Julian_TXT(i) < 2299161 Then
                Julian(i) = Julian_TXT(i)
            Else
                Julian(i) = Julian_TXT(i) + 1 + yu_tian_High(i) - Int(yu_tian_High(i) / 4)
            End If
            Yu_tian_Wei(i) = Julian(i) + 1524
            Year_zheng(i) = Int((Yu_tian_Wei(i) - 122.1) / 365.25)
            Di_q_JieQi(i) = Int(365.25 * Year_zheng(i))
            jingdu(i) = Int((Yu_tian_Wei(i) - Di_q_JieQi(i)) / 30.6001)
            ' Fractional part of JD+0.5, which is the time of day added to JieQi_RI.
            UTC_time_zone(i) = (Erfen_g(i) + 0.5) - 1 * Int((Erfen_g(i) + 0.5) / 1)                                                        '一日内的小数部分
            JieQi_RI(i) = Yu_tian_Wei(i) - Di_q_JieQi(i) - Int(30.6001 * jingdu(i)) + UTC_time_zone(i)  '取整加小数

            ' jingdu 14 gives month 1, 15 gives month 2, and 13 gives month 12.
            If jingdu(i) < 14 Then
                JieQi_Month(i) = jingdu(i) - 1
            Else
                JieQi_Month(i) = jingdu(i) - 13
            End If
            ' The year offset depends on the month, because months 1 and 2 belong to the following
            ' year in this scheme.
            If JieQi_Month(i) > 2 Then
                JieQi_YEAR(i) = Year_zheng(i) - 4716
            Else
                JieQi_YEAR(i) = Year_zheng(i) - 4715
            End If

        Next
        '-----------------------------------
        For i = 1 To 24
            JieqiShuchu(i) = ""
        Next

        For i = 1 To 24
            ' Years from 1800 on give unpadded "Y/M/D  H:M:S"; earlier years give zero-padded
            ' "Y-MM-DD  HH:mm:ss". FromOADate is fed only the day fraction, so only its time of
            ' day is used.
            If JieQi_YEAR(i) >= 1800 Then
                Days(i) = Date.FromOADate(JieQi_RI(i) - 1 * Int(JieQi_RI(i) / 1))
                JieqiShuchu(i) = CInt(JieQi_YEAR(i)) & "/" & CInt(JieQi_Month(i)) & "/" & CInt(Int(JieQi_RI(i))) _
                                & "  " & Days(i).Hour & ":" _
                                & Days(i).Minute & ":" _
                                & Days(i).Second
            Else
                JieqiShuchu(i) = JieQi_YEAR(i) & "-" & Format(JieQi_Month(i), "00") & "-" & Format(Int(JieQi_RI(i)), "00") _
                                & "  " & Format(Date.FromOADate(JieQi_RI(i) - 1 * Int(JieQi_RI(i) / 1)), "HH:mm:ss")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Estimates ΔT in seconds for each term with a piecewise polynomial. The piece is chosen by
    ''' integer year, and each polynomial is evaluated at a fractional sample year.
    ''' </summary>
    Private Sub utCalculate(ByVal currentYear_from As Integer)
        '推算 ΔT（秒），结果写入 Delta_t()
        Dim i As Integer
        Dim year_qian2000(0 To 15, 0 To 24) As Double
        Dim nianfen_xiaoshu(0 To 24) As Double
        Dim nianfen_xiaoshu2(0 To 24) As Double
        Dim year_qiu_To_2100(0 To 15, 0 To 24) As Double
        Dim sai(0 To 24) As Double
        Dim CHAABORE_ri_shuju(0 To 24) As Double

        For i = 1 To 24
            ' Sample years: i=1 gives year+2.5/12, i=2 and i=3 give year+3.5/12, and i=24 gives
            ' year+14.5/12. Adjacent terms therefore share one sample.
            nianfen_xiaoshu(i) = currentYear_from + (Int(i / 2) + 2.5) / 12
            nianfen_xiaoshu2(i) = currentYear_from + (Int(i / 2) + 2.5) / 12
        Next

        ' Row k holds the argument for polynomial k, each measured from its own base year or
        ' scaled to centuries.
        For i = 1 To 24
            year_qian2000(1, i) = (nianfen_xiaoshu(i) - 1820) / 100
            year_qian2000(2, i) = nianfen_xiaoshu(i) / 100
            year_qian2000(3, i) = (nianfen_xiaoshu(i) - 1000) / 100
            year_qian2000(4, i) = nianfen_xiaoshu(i) - 1600
            year_qian2000(5, i) = nianfen_xiaoshu(i) - 1700
            year_qian2000(6, i) = nianfen_xiaoshu(i) - 1800
            year_qian2000(7, i) = nianfen_xiaoshu(i) - 1860
            year_qian2000(8, i) = nianfen_xiaoshu(i) - 1900
            year_qian2000(9, i) = nianfen_xiaoshu(i) - 1920
            year_qian2000(10, i) = nianfen_xiaoshu(i) - 1950
            year_qian2000(11, i) = nianfen_xiaoshu(i) - 1975
            year_qian2000(12, i) = nianfen_xiaoshu(i) - 2000
            year_qian2000(13, i) = nianfen_xiaoshu(i) - 2000
            year_qian2000(14, i) = 0
            year_qian2000(15, i) = (nianfen_xiaoshu(i) - 1820) / 100
        Next

        For i = 1 To 24
            year_qiu_To_2100(1, i) = -20 + 32 * (year_qian2000(1, i) ^ 2)
            year_qiu_To_2100(2, i) = 10583.6 - 1014.41 * year_qian2000(2, i) + 33.78311 * year_qian2000(2, i) ^ 2 - 5.952053 * year_qian2000(2, i) ^ 3 - 0.1798452 * year_qian2000(2, i) ^ 4 + 0.022174192 * year_qian2000(2, i) ^ 5 + 0.0090316521 * year_qian2000(2, i) ^ 6
            year_qiu_To_2100(3, i) = 1574.2 - 556.01 * year_qian2000(3, i) + 71.23472 * year_qian2000(3, i) ^ 2 + 0.319781 * year_qian2000(3, i) ^ 3 - 0.8503463 * year_qian2000(3, i) ^ 4 - 0.005050998 * year_qian2000(3, i) ^ 5 + 0.00835720731 * year_qian2000(3, i) ^ 6
            year_qiu_To_2100(4, i) = 120 - 0.9808 * year_qian2000(4, i) - 0.01532 * year_qian2000(4, i) ^ 2 + year_qian2000(4, i) ^ 3 / 7129
            year_qiu_To_2100(5, i) = 8.83 + 0.1603 * year_qian2000(5, i) - 0.0059285 * year_qian2000(5, i) ^ 2 + 0.00013336 * year_qian2000(5, i) ^ 3 - year_qian2000(5, i) ^ 4 / 1174000
            year_qiu_To_2100(6, i) = 13.72 - 0.332447 * year_qian2000(6, i) + 0.0068612 * year_qian2000(6, i) ^ 2 + 0.0041116 * year_qian2000(6, i) ^ 3 - 0.00037436 * year_qian2000(6, i) ^ 4 + 0.0000121272 * year_qian2000(6, i) ^ 5 - 0.0000001699 * year_qian2000(6, i) ^ 6 + 0.000000000875 * year_qian2000(6, i) ^ 7
            year_qiu_To_2100(7, i) = 7.62 + 0.5737 * year_qian2000(7, i) - 0.251754 * year_qian2000(7, i) ^ 2 + 0.01680668 * year_qian2000(7, i) ^ 3 - 0.0004473624 * year_qian2000(7, i) ^ 4 + year_qian2000(7, i) ^ 5 / 233174
            year_qiu_To_2100(8, i) = -2.79 + 1.494119 * year_qian2000(8, i) - 0.0598939 * year_qian2000(8, i) ^ 2 + 0.0061966 * year_qian2000(8, i) ^ 3 - 0.000197 * year_qian2000(8, i) ^ 4
            year_qiu_To_2100(9, i) = 21.2 + 0.84493 * year_qian2000(9, i) - 0.0761 * year_qian2000(9, i) ^ 2 + 0.0020936 * year_qian2000(9, i) ^ 3
            year_qiu_To_2100(10, i) = 29.07 + 0.407 * year_qian2000(10, i) - (year_qian2000(10, i) ^ 2) / 260 - (year_qian2000(10, i) ^ 3) / 718
            year_qiu_To_2100(11, i) = 45.45 + 1.067 * year_qian2000(11, i) - year_qian2000(11, i) ^ 2 / 260 - year_qian2000(11, i) ^ 3 / 718
            year_qiu_To_2100(12, i) = 63.86 + 0.3345 * year_qian2000(12, i) - 0.060374 * year_qian2000(12, i) ^ 2 + 0.0017275 * year_qian2000(12, i) ^ 3 + 0.000651814 * year_qian2000(12, i) ^ 4 + 0.00002373599 * year_qian2000(12, i) ^ 5
            year_qiu_To_2100(13, i) = 62.92 + 0.32217 * year_qian2000(13, i) + 0.005589 * year_qian2000(13, i) ^ 2
            ' Row 14 uses the integer year, not the sample, so all 24 values are equal in that
            ' range.
            year_qiu_To_2100(14, i) = -20 + 32 * ((currentYear_from - 1820) / 100) ^ 2 - 0.5628 * (2150 - currentYear_from)
            year_qiu_To_2100(15, i) = -20 + 32 * (year_qian2000(15, i) ^ 2)
        Next

        For i = 1 To 24
            ' Correction added to ΔT in most year ranges.
            sai(i) = (-0.00001293200000000000) * (nianfen_xiaoshu2(i) - 1955) ^ 2
        Next

        For i = 1 To 24
            Delta_t(i) = 0
        Next
        ' The year ranges do not overlap, so at most one branch writes Delta_t(i). The branches
        ' for 1955 to 2004 add no sai term.
        For i = 1 To 24
            If currentYear_from < -500 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(1, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= -500 And currentYear_from < 500 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(2, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 500 And currentYear_from < 1600 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(3, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1600 And currentYear_from < 1700 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(4, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1700 And currentYear_from < 1800 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(5, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1800 And currentYear_from < 1860 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(6, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1860 And currentYear_from < 1900 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(7, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1900 And currentYear_from < 1920 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(8, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1920 And currentYear_from < 1941 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(9, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1941 And currentYear_from < 1955 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(10, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 1955 And currentYear_from < 1961 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(10, i)
                Delta_t(i) = CHAABORE_ri_shuju(i)
            End If
            If currentYear_from >= 1961 And currentYear_from < 1986 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(11, i)
                Delta_t(i) = CHAABORE_ri_shuju(i)
            End If
            If currentYear_from >= 1986 And currentYear_from < 2005 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(12, i)
                Delta_t(i) = CHAABORE_ri_shuju(i)
            End If
            If currentYear_from >= 2005 And currentYear_from < 2050 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(13, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from >= 2050 And currentYear_from < 2150 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(14, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
            If currentYear_from > 2150 Then
                CHAABORE_ri_shuju(i) = year_qiu_To_2100(15, i)
                Delta_t(i) = CHAABORE_ri_shuju(i) + sai(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Periodic correction for each term: a sum of 24 cosine terms whose argument grows linearly
    ''' with Erfen_T(i).
    ''' </summary>
    Private Sub Erfen_pianyi_TZ()           '周期项求和，结果写入 ErfenPYTZ_sum()
        Dim ErfenPianyiRiqi(0 To 24) As Double
        Dim i As Integer, zhengShu As Integer
        Dim zhenfu_xishu(0 To 24) As Double           '振幅
        Dim xiuzheng(0 To 24) As Double               '相位（度）
        Dim AIXINTHATTERN(0 To 24) As Double          '频率（度/世纪）
        '--------------------------------------------------------------------
        ErfenPianyiRiqi(1) = 1
        ErfenPianyiRiqi(2) = 2
        ErfenPianyiRiqi(3) = 3
        ErfenPianyiRiqi(4) = 4
        ErfenPianyiRiqi(5) = 5
        ErfenPianyiRiqi(6) = 6
        ErfenPianyiRiqi(7) = 7
        ErfenPianyiRiqi(8) = 8
        ErfenPianyiRiqi(9) = 9
        ErfenPianyiRiqi(10) = 10
        ErfenPianyiRiqi(11) = 11
        ErfenPianyiRiqi(12) = 12
        ErfenPianyiRiqi(13) = 13
        ErfenPianyiRiqi(14) = 14
        ErfenPianyiRiqi(15) = 15
        ErfenPianyiRiqi(16) = 16
        ErfenPianyiRiqi(17) = 17
        ErfenPianyiRiqi(18) = 18
        ErfenPianyiRiqi(19) = 19
        ErfenPianyiRiqi(20) = 20
        ErfenPianyiRiqi(21) = 21
        ErfenPianyiRiqi(22) = 22
        ErfenPianyiRiqi(23) = 23
        ErfenPianyiRiqi(24) = 24
        ' Amplitudes are in the units scaled by 0.00001 in Date_YMD; phases are in degrees; rates
        ' are in degrees per century.
        zhenfu_xishu(1) = 485
        zhenfu_xishu(2) = 203
        zhenfu_xishu(3) = 199
        zhenfu_xishu(4) = 182
        zhenfu_xishu(5) = 156
        zhenfu_xishu(6) = 136
        zhenfu_xishu(7) = 77
        zhenfu_xishu(8) = 74
        zhenfu_xishu(9) = 70
        zhenfu_xishu(10) = 58
        zhenfu_xishu(11) = 52
        zhenfu_xishu(12) = 50
        zhenfu_xishu(13) = 45
        zhenfu_xishu(14) = 44
        zhenfu_xishu(15) = 29
        zhenfu_xishu(16) = 18
        zhenfu_xishu(17) = 17
        zhenfu_xishu(18) = 16
        zhenfu_xishu(19) = 14
        zhenfu_xishu(20) = 12
        zhenfu_xishu(21) = 12
        zhenfu_xishu(22) = 12
        zhenfu_xishu(23) = 9
        zhenfu_xishu(24) = 8
        '以上项
        xiuzheng(1) = 324.96
        xiuzheng(2) = 337.23
        xiuzheng(3) = 342.08
        xiuzheng(4) = 27.85
        xiuzheng(5) = 73.14
        xiuzheng(6) = 171.52
        xiuzheng(7) = 222.54
        xiuzheng(8) = 296.72
        xiuzheng(9) = 243.58
        xiuzheng(10) = 119.81
        xiuzheng(11) = 297.17
        xiuzheng(12) = 21.02
        xiuzheng(13) = 247.54
        xiuzheng(14) = 325.15
        xiuzheng(15) = 60.93
        xiuzheng(16) = 155.12
        xiuzheng(17) = 288.79
        xiuzheng(18) = 198.04
        xiuzheng(19) = 199.76
        xiuzheng(20) = 95.39
        xiuzheng(21) = 287.11
        xiuzheng(22) = 320.81
        xiuzheng(23) = 227.73
        xiuzheng(24) = 15.45

        AIXINTHATTERN(1) = 1934.136
        AIXINTHATTERN(2) = 32964.467
        AIXINTHATTERN(3) = 20.186
        AIXINTHATTERN(4) = 445267.112
        AIXINTHATTERN(5) = 45036.886
        AIXINTHATTERN(6) = 22518.443
        AIXINTHATTERN(7) = 65928.934
        AIXINTHATTERN(8) = 3034.906
        AIXINTHATTERN(9) = 9037.513
        AIXINTHATTERN(10) = 33718.147
        AIXINTHATTERN(11) = 150.678
        AIXINTHATTERN(12) = 2281.226
        AIXINTHATTERN(13) = 29929.562
        AIXINTHATTERN(14) = 31555.956
        AIXINTHATTERN(15) = 4443.417
        AIXINTHATTERN(16) = 67555.328
        AIXINTHATTERN(17) = 4562.452
        AIXINTHATTERN(18) = 62894.029
        AIXINTHATTERN(19) = 31436.921
        AIXINTHATTERN(20) = 14577.848
        AIXINTHATTERN(21) = 31931.756
        AIXINTHATTERN(22) = 34777.259
        AIXINTHATTERN(23) = 1222.114
        AIXINTHATTERN(24) = 16859.074
        Dim PYTZ_SJLXXX(0 To 24) As Double
        ' Cleared first, because the loop below adds onto the existing value.
        For i = 1 To 24
            ErfenPYTZ_sum(i) = 0
        Next

        For i = 1 To 24

            For zhengShu = 1 To 24
                ' Term k is amplitude times cos((phase + rate·T)·π/180), with T = Erfen_T(i); it
                ' relies on Pi already being set by Date_YMD.
                PYTZ_SJLXXX(zhengShu) = zhenfu_xishu(zhengShu) * Math.Cos((xiuzheng(zhengShu) + AIXINTHATTERN(zhengShu) * Erfen_T(i)) * Pi / 180)
                ErfenPYTZ_sum(i) = ErfenPYTZ_sum(i) + PYTZ_SJLXXX(zhengShu)
            Next
        Next

    End Sub


End Module
End Namespace
