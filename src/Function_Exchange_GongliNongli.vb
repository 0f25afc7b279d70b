' Converts between Gregorian dates and Chinese lunar dates for lunar years 1899 to 2100, using a
' packed table with one seven-character hex record per lunar year. H2B expands a record into a
' flat string with one 0/1 flag per month plus fields for the leap month and the Gregorian start
' date of the lunar year. NLErYue_days, date_GLtoNL and date_NLtoGL each locate their record,
' expand it through H2B and walk the month flags. date_GLtoNL also fills the shared daList and
' ganzhi arrays while it runs. On failure these methods show a message box and return the type's
' default value.
Namespace telneria
    Friend Module Function_Exchange_GongliNongli

        ''' <summary>
        ''' Records are eight characters apart: seven hex digits plus a comma. Year Y starts at
        ''' offset (Y - 1899) * 8 + 1, so 1899 is at 1 and 1900 is at 9.
        ''' </summary>
        Private Const ylData As String = "AB500D2,4BD0883,4AE00DB,A5700D0,54D0581,D2600D8,D9500CC,655147D,56A00D5,9AD00CA,55D027A,4AE00D2,A5B0682,A4D00DA,D2500CE,D25157E,B5400D6,D6A00CB,ADA027B,95B00D3,49717C9,49700DC,A4B00D0,B4B0580,6A500D8,6D400CD,AB5147C,2B600D5,95700CA,52F027B,49700D2,6560682,D4A00D9,EA500CE,6A9157E,5AD00D6,2B600CC,86E137C,92E00D3,C8D1783,C9500DB,D4A00D0,D8A167F,B5500D7,56A00CD,A5B147D,25D00D5,92D00CA,D2B027A,A9500D2,B550781,6CA00D9,B5500CE,535157F,4DA00D6,A5B00CB,457137C,52B00D4,A9A0883,E9500DA,6AA00D0,AEA0680,AB500D7,4B600CD,AAE047D,A5700D5,52600CA,F260379,D9500D1,5B50782,56A00D9,96D00CE,4DD057F,4AD00D7,A4D00CB,D4D047B,D2500D3,D550883,B5400DA,B6A00CF,95A1680,95B00D8,49B00CD,A97047D,A4B00D5,B270ACA,6A500DC,6D400D1,AF40681,AB600D9,95700CE,4AF057F,49700D7,64B00CC,74A037B,EA500D2,6B50883,5AC00DB,AB600CF,96D0580,92E00D8,C9600CD,D95047C,D4A00D4,DA500C9,755027A,56A00D1,ABB0781,25D00DA,92D00CF,CAB057E,A9500D6,B4A00CB,BAA047B,AD500D2,55D0983,4BA00DB,A5B00D0,5171680,52B00D8,A9300CD,795047D,6AA00D4,AD500C9,5B5027A,4B600D2,A6E0681,A4E00D9,D2600CE,EA6057E,D5300D5,5AA00CB,76A037B,96D00D3,4AF0B83,4AD00DB,A4D00D0,D0B1680,D2500D7,D5200CC,DD4057C,B5A00D4,56D00C9,55B027A,49B00D2,A570782,A4B00D9,AA500CE,B25157E,6D200D6,ADA00CA,4B6137B,93700D3,49F08C9,49700DB,64B00D0,68A1680,EA500D7,6AA00CC,A6C147C,AAE00D4,92E00CA,D2E0379,C9600D1,D550781,D4A00D9,DA500CD,5D5057E,56A00D6,A6D00CB,55D047B,52D00D3,A9B0883,A9500DB,B4A00CF,B6A067F,AD500D7,55A00CD,ABA047C,A5B00D4,52B00CA,B27037A,69300D1,7330781,6AA00D9,AD500CE,4B5157E,4B600D6,A5700CB,54E047C,D1600D2,E960882,D5200DA,DAA00CF,6AA167F,56D00D7,4AE00CD,A9D047D,A2D00D4,D1500C9,F250279,D5200D1"
        ''' <summary>
        ''' Each day name is two characters, and day d starts at (d - 1) * 2 + 1.
        ''' </summary>
        Private Const ylMd0 As String = "初一初二初三初四初五初六初七初八初九初十十一十二十三十四十五十六十七十八十九二十廿一廿二廿三廿四廿五廿六廿七廿八廿九三十 "
        Private Const ylMn0 As String = "正二三四五六七八九十冬腊"
        Private Const ylTianGan0 As String = "甲乙丙丁戊己庚辛壬癸"
        Private Const ylDiZhi0 As String = "子丑寅卯辰巳午未申酉戌亥"
        Private Const ylShu0 As String = "鼠牛虎兔龙蛇马羊猴鸡狗猪"
        '----------------------------------------------------------
        <VBFixedString(8)> Public daList() As String '每年的农历数据
        ''' <summary>
        ''' Rebuilt on each date_GLtoNL call so that index i pairs stem i Mod 10 with branch i Mod
        ''' 12.
        ''' </summary>
        <VBFixedString(2)> Public ganzhi(59) As String '六十甲子表
        '------------------------------------
        Public Function GLErYue_days(ByVal nian As Integer, ByVal yue As Integer) As Integer
            Dim xiayue, dangyue As Date
            dangyue = CDate(nian & "/" & yue & "/1")
            xiayue = DateAdd("m", 1, dangyue)
            '============返回公历nian年yue月的天数=============
            GLErYue_days = DateDiff("d", dangyue, xiayue)
        End Function
        '返回农历tYear年tMonth月的天数
        Public Function NLErYue_days(ByVal tYear As Integer, ByVal tMonth As Integer, Optional ByVal secondMonth As Boolean = False) As Integer
            On Error GoTo err1
            If tYear > 2100 Or tYear < 1899 Then Exit Function
            If tMonth > 12 Or tMonth < 1 Then Exit Function
            Dim ldate As Date, tDate As String
            Dim m_str As String, foo As Integer
            ' Jumps to the lunar year's record, for example 1900 gives offset 9.
            foo = (tYear - 1899) * 8 + 1
            tDate = H2B(Mid(ylData, foo, 7))
            ldate = DateSerial(tYear, CInt(Mid(tDate, 15, 2)), CInt(Mid(tDate, 17, 2)))
            tDate = Left(tDate, 14) '去掉后两位数，仅剩14个

            Dim runMonth As Integer

            '判断该农历年是否有闰月
            runMonth = CInt(Val("&H" + Right(tDate, 1)))
            If runMonth > 0 And secondMonth = True Then
                m_str = Mid(tDate, 13, 1)
            Else
                m_str = Mid(tDate, tMonth, 1)
            End If
            NLErYue_days = CInt(m_str) + 29

            Exit Function
err1:
            MessageBox.Show("程序无法计算农历月份天数。")
        End Function
        '返回公历日期strDate对应的农历日期文字
        Public Function date_GLtoNL(ByVal strDate As Date) As String
            On Error GoTo err1
            If Not IsDate(strDate) Then Exit Function
            Dim solar_year As Integer, solar_month As Integer, solar_day As Integer
            solar_year = strDate.Year
            solar_month = strDate.Month
            solar_day = strDate.Day
            '处理过程：最大可能减少运算中的循环次数
            Dim ldate As Date, days_count As Integer, tDate As String, foo As Integer
            Dim runMonth As Boolean, count_runMonth As Integer, check_runMonth As Integer, month_days As Integer
            If solar_year < 1900 Or solar_year > 2100 Then Exit Function '如果指定年份超出此范围(大于2100或小于1900),则返回
            ' Only the previous year and the current year are loaded, so the search below can step
            ' back at most one year without going past the filled slots.
            ReDim daList(solar_year) '开辟数组
            daList(solar_year - 1) = H2B(Mid(ylData, (solar_year - 1900) * 8 + 1, 7)) '取出前一年/当年数据
            daList(solar_year) = H2B(Mid(ylData, (solar_year - 1900 + 1) * 8 + 1, 7))
            foo = solar_year
            Do
                solar_month = CInt(Mid(daList(foo), 15, 2))
                solar_day = CInt(Mid(daList(foo), 17, 2))
                ldate = DateSerial(foo, solar_month, solar_day) '求出农历年开始日期的公历值，下式可求出到指定公历日期的总天数
                ' The count is 1-based, so the lunar new year itself gives 1, and a negative count
                ' means the date falls in the previous lunar year.
                days_count = CInt(DateDiff("d", ldate, strDate) + 1)
                If days_count >= 1 Then Exit Do
                foo = foo - 1
            Loop
            tDate = Left(daList(foo), 14) '去掉后两位数，仅剩14个
            '这时tDate中就有每个月的天数信息了(29天则相应位为0，30则为1)
            '处理闰月
            check_runMonth = CInt(Val("&H" + Right(tDate, 1)))
            If check_runMonth > 0 Then
                ' Inserts the leap month's flag right after regular month check_runMonth, which
                ' gives 13 months in calendar order. The trailing characters are cut off on the
                ' next line.
                tDate = Left(tDate, check_runMonth) & Mid(tDate, 13, 1) _
                 & Mid(tDate, check_runMonth + 1)
            End If
            tDate = Left(tDate, 13)
            '求出农历月份，天  0-12的二进制法的实际农历月份
            For count_runMonth = 1 To 13
                month_days = 29 + CInt(Mid(tDate, count_runMonth, 1)) '依次为每月的天数
                If days_count > month_days Then
                    days_count = days_count - month_days
                Else
                    If check_runMonth > 0 Then
                        ' With a leap month after month 4, index 5 is the leap fourth month and
                        ' index 6 becomes month 5, so every index after the leap month is shifted
                        ' back by one.
                        If count_runMonth = check_runMonth + 1 Then runMonth = True
                        If count_runMonth > check_runMonth Then count_runMonth = count_runMonth - 1
                    End If
                    solar_month = count_runMonth
                    solar_day = days_count
                    Exit For
                End If
            Next
            '生成返回值
            Dim m_str As String, d_str As String, mn_str As String, n1_str As String
            ' Requires solar_day to be between 1 and 30, which the month loop ensures.
            m_str = Mid(ylMd0, (solar_day - 1) * 2 + 1, 2)
            mn_str = Mid(ylMn0, solar_month, 1) & "月"
            For count_runMonth = 0 To 59 '生成干支
                ganzhi(count_runMonth) = Mid(ylTianGan0, count_runMonth Mod 10 + 1, 1) & Mid(ylDiZhi0, count_runMonth Mod 12 + 1, 1)
            Next
            ' Offsets the year by 4 so that 1984 maps to index 0, the first stem-branch pair. The
            ' same offset picks the zodiac animal on the next line.
            d_str = ganzhi((foo - 4) Mod 60)
            n1_str = Mid(ylShu0, (foo - 4) Mod 12 + 1, 1)
            '生成闰月
            If runMonth Then mn_str = "闰" & mn_str
            date_GLtoNL = "农历" & d_str & "(" & n1_str & ")年" & mn_str & m_str

            Exit Function

err1:
            MessageBox.Show("程序无法计算农历日期，请检查您输入的公历日期是否正确。")
        End Function

        '返回农历tYear年tMonth月tDay日的公历信息
        Public Function date_NLtoGL(ByVal tYear As Integer, ByVal tMonth As Integer, _
            ByVal tDay As Integer, Optional ByVal secondMonth As Boolean = False) As Date
            ' Returns the lunar new year's Gregorian date plus the lengths of all earlier lunar
            ' months plus tDay - 1. Invalid input returns the default Date.
            On Error GoTo err1
            If tYear > 2100 Or tYear < 1899 Then Exit Function '年范围
            If tMonth > 12 Or tMonth < 1 Then Exit Function '月范围
            If tDay > 30 Or tDay < 1 Then Exit Function '日范围
            Dim ldate As Date, tDate As String, foo As Integer
            Dim runMonth As Integer, m_str As String, count_runMonth As Integer, months_before As Integer
            foo = (tYear - 1899) * 8 + 1
            tDate = H2B(Mid(ylData, foo, 7))
            ldate = DateSerial(tYear, CInt(Mid(tDate, 15, 2)), CInt(Mid(tDate, 17, 2)))
            tDate = Left(tDate, 14) '去掉后两位数，仅剩14个
            '判断该农历年是否有闰月
            runMonth = CInt(Val("&H" + Right(tDate, 1)))
            If runMonth > 0 And secondMonth = True Then
                m_str = Mid(tDate, 13, 1)
            Else
                m_str = Mid(tDate, tMonth, 1)
            End If
            '农历日是否超出该月天数
            If tDay > 29 + CInt(m_str) Then Exit Function
            '规整月份前的月份天数
            months_before = tMonth - 1 '从农历第一月份到要转换的月份前一个月份的月数
            If runMonth > 0 Then
                tDate = Left(tDate, runMonth) & Mid(tDate, 13, 1) _
                & Mid(tDate, runMonth + 1) '把闰月插到闰月号之后，其后的月份向后移动一位
                ' After the leap month is inserted, months later than the leap month move up one
                ' slot. Asking for the leap month itself also has to count the regular month with
                ' the same number. For example, with a leap month after month 4, month 6 sums six
                ' months: months 1 to 4, the leap fourth month and month 5.
                If tMonth > runMonth Or (secondMonth And tMonth = runMonth) Then months_before = tMonth '如果指定月份晚于闰月或需要求出指定闰月的准确信息
            End If
            tDate = Left(tDate, 13)
            count_runMonth = 0
            For foo = 1 To months_before
                count_runMonth = count_runMonth + 29 + CInt(Mid(tDate, foo, 1))
            Next
            count_runMonth = count_runMonth + tDay
            '结果
            date_NLtoGL = DateAdd(DateInterval.Day, count_runMonth - 1, ldate)
            date_NLtoGL = Format(date_NLtoGL, "yyyy/MM/dd H:mm")
            Exit Function
err1:
            MessageBox.Show("程序无法计算公历日期，请检查您输入的农历日期是否正确。")
        End Function
        '----------------------------------------------------------
        Private Function H2B(ByVal strHex As String) As String '转换函数
            Dim strB As String, foo As Integer, m_str As String, t As Integer
            Dim strA As String, strC As String
            strA = "0123456789ABCDEF"
            strB = "0000000100100011010001010110011110001001101010111100110111101111"
            strC = UCase(Left(strHex, 3))
            m_str = ""
            For foo = 1 To Len(strC)
                ' t is the 1-based position of the hex digit, so "A" gives t = 11, which selects
                ' bits 41 to 44, "1010".
                t = InStr(strA, Mid(strC, foo, 1), CompareMethod.Binary)
                m_str = m_str & Mid(strB, (t - 1) * 4 + 1, 4)
            Next
            m_str = m_str & Mid(strHex, 4, 2) '完成16->2转换
            m_str = m_str & "0" & CStr(Val("&H" & Right(strHex, 2))) '完成16->10转换
            H2B = m_str
        End Function

    End Module

End Namespace
