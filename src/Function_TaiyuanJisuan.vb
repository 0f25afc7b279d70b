' Derives five auxiliary pillars from an eight-character four-pillar string. TaiyuanMinggong
' splits the string into single characters, hands each helper the stem and branch characters it
' needs, and joins the results into one labelled line. The helpers use fixed character tables:
' arithmetic over branch positions, cyclic stem shifts and fixed branch pairings. Two of them take
' their stem from Dunyuan_WuHU. The helpers share no state, so the order of the calls does not
' matter.
Namespace telneria
Module Function_TaiyuanJisuan

    ' 胎 历法网 有些日期也差一天胎息

    Public Function TaiyuanMinggong(ByVal All_SizhuGZ As String) As String
        Dim i As Integer
        Dim sizhu As String()
        ReDim sizhu(7)

        ' Characters are read in pairs as year, month, day and hour: stem at the even index,
        ' branch at the odd one. An input shorter than eight characters makes Substring throw
        ' here, and this function has no handler for it.
        For i = 0 To 7
            sizhu(i) = All_SizhuGZ.Substring(i, 1)
        Next

        Dim Minggongstr1 As String
        Dim TaiyuanStr2 As String
        Dim TaixiStr3 As String
        Dim TaibianStr4 As String
        Dim TaitongStr5 As String

        ' Each helper receives only the characters it uses. The hour-based ones take index 6 or 7,
        ' the day one takes 4 and 5, and the stem from index 2 goes to the month-based helper.
        Minggongstr1 = MinggongFunction(sizhu(0), sizhu(3), sizhu(7))
        TaiyuanStr2 = TaiyuanFunction(sizhu(2), sizhu(3))
        TaixiStr3 = TaixiFunction(sizhu(4), sizhu(5))
        TaibianStr4 = TaiBianFunction(sizhu(6), sizhu(7))
        TaitongStr5 = TaiTongFunction(sizhu(0), sizhu(7))

        Return "胎:" & TaiyuanStr2 & " 命:" & Minggongstr1 & " 息:" & TaixiStr3 & " 变:" & TaibianStr4 & " 通:" & TaitongStr5

    End Function


    Public Function MinggongFunction(ByVal InputYearTG As String, ByVal InputMonthDZ As String, ByVal InputTimeDZ As String) As String
        On Error GoTo L0

        Dim IntegerMinggongSum As Integer
        ' InStr gives 1-based positions in a list that starts at 寅, or 0 if the character is
        ' absent. A valid sum is therefore between 2 and 24.
        IntegerMinggongSum = InStr("寅卯辰巳午未申酉戌亥子丑", InputMonthDZ) + InStr("寅卯辰巳午未申酉戌亥子丑", InputTimeDZ)
        If IntegerMinggongSum < 14 Then
            '若两地支序数相加小于14，则用14减相加之得
            IntegerMinggongSum = 14 - IntegerMinggongSum
        Else
            '如果两地支序数相加等于大于14，则用26减相加之得
            IntegerMinggongSum = 26 - IntegerMinggongSum
        End If

        '求得月亮的對應地支
        Dim YueliangDZ As String
        ' Both branches produce a position from 1 to 12. For example, 寅(1) plus 子(11) gives 12,
        ' and 14 - 12 = 2 selects 卯. 丑(12) plus 丑(12) gives 24, and 26 - 24 = 2 also selects 卯. An
        ' unknown branch can push the position past 12, and Substring then throws into L0.
        YueliangDZ = "寅卯辰巳午未申酉戌亥子丑".Substring(IntegerMinggongSum - 1, 1)
        ' The first element of Dunyuan_WuHU's result for the year stem and this branch is prefixed
        ' as the stem.
        Return Dunyuan_WuHU(InputYearTG, YueliangDZ, 0)(0).ToString() & YueliangDZ

' Reached only on an error, because the normal path returns above. After the message box the
' function ends and returns Nothing.
L0:

        MessageBox.Show("命宫计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample1234反馈BUG")

    End Function

    Public Function TaiyuanFunction(ByVal MonthTG As String, ByVal MonthDZ As String) As String
        On Error GoTo L0
        ' Index 0 of both arrays is unused, so table positions match the 1-based counting below.
        Dim TG(10) As String, DZ(12) As String
        TG(1) = "甲"
        TG(2) = "乙"
        TG(3) = "丙"
        TG(4) = "丁"
        TG(5) = "戊"
        TG(6) = "己"
        TG(7) = "庚"
        TG(8) = "辛"
        TG(9) = "壬"
        TG(10) = "癸"
        DZ(1) = "子"
        DZ(2) = "丑"
        DZ(3) = "寅"
        DZ(4) = "卯"
        DZ(5) = "辰"
        DZ(6) = "巳"
        DZ(7) = "午"
        DZ(8) = "未"
        DZ(9) = "申"
        DZ(10) = "酉"
        DZ(11) = "戌"
        DZ(12) = "亥"

        Dim TaiyuanTG As String, TaiyuanDZ As String
        TaiyuanTG = "" : TaiyuanDZ = ""
        Dim i As Integer
        ' The stem moves one step forward and wraps from 癸(10) back to 甲(1). An unmatched stem
        ' leaves this part empty.
        For i = 1 To 10
            If MonthTG = TG(i) Then
                If i + 1 <= 10 Then
                    TaiyuanTG = TG(i + 1)
                Else
                    TaiyuanTG = TG(i - 10 + 1)
                End If
                Exit For
            End If
        Next

        For i = 1 To 12
            If MonthDZ = DZ(i) Then
                ' The branch moves three steps forward. For example, 寅(3) becomes 巳(6), and 戌(11)
                ' wraps through 11 - 12 + 3 = 2 to 丑.
                If i <= 9 Then
                    TaiyuanDZ = DZ(i + 3)
                Else
                    TaiyuanDZ = DZ(i - 12 + 3)
                End If
                Exit For
            End If
        Next

        Return TaiyuanTG & TaiyuanDZ

L0:
        MessageBox.Show("胎元计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号sample1234反馈BUG")
    End Function

    ''' <summary>
    ''' Applies two tables to the day pillar. Each stem maps to the stem five places away (甲↔己, 乙↔庚
    ''' and so on). Each branch maps to a fixed partner: 子丑, 寅亥, 卯戌, 辰酉, 巳申, 午未. An unrecognised
    ''' character yields an empty part.
    ''' </summary>
    Private Function TaixiFunction(ByVal dayTG As String, ByVal dayDZ As String) As String

        Dim TaixiTG As String, TaixiDZ As String
        TaixiTG = "" : TaixiDZ = ""

        If dayTG = "甲" Then
            TaixiTG = "己"
        ElseIf dayTG = "乙" Then
            TaixiTG = "庚"
        ElseIf dayTG = "丙" Then
            TaixiTG = "辛"
        ElseIf dayTG = "丁" Then
            TaixiTG = "壬"
        ElseIf dayTG = "戊" Then
            TaixiTG = "癸"
        ElseIf dayTG = "己" Then
            TaixiTG = "甲"
        ElseIf dayTG = "庚" Then
            TaixiTG = "乙"
        ElseIf dayTG = "辛" Then
            TaixiTG = "丙"
        ElseIf dayTG = "壬" Then
            TaixiTG = "丁"
        ElseIf dayTG = "癸" Then
            TaixiTG = "戊"
        End If


        If dayDZ = "子" Then
            TaixiDZ = "丑"
        ElseIf dayDZ = "丑" Then
            TaixiDZ = "子"
        ElseIf dayDZ = "寅" Then
            TaixiDZ = "亥"
        ElseIf dayDZ = "卯" Then
            TaixiDZ = "戌"
        ElseIf dayDZ = "辰" Then
            TaixiDZ = "酉"
        ElseIf dayDZ = "巳" Then
            TaixiDZ = "申"
        ElseIf dayDZ = "午" Then
            TaixiDZ = "未"
        ElseIf dayDZ = "未" Then
            TaixiDZ = "午"
        ElseIf dayDZ = "申" Then
            TaixiDZ = "巳"
        ElseIf dayDZ = "酉" Then
            TaixiDZ = "辰"
        ElseIf dayDZ = "戌" Then
            TaixiDZ = "卯"
        ElseIf dayDZ = "亥" Then
            TaixiDZ = "寅"
        End If


        Return TaixiTG & TaixiDZ
    End Function

    ''' <summary>
    ''' Uses the same stem and branch tables as TaixiFunction, applied to the hour pillar instead of
    ''' the day pillar.
    ''' </summary>
    Private Function TaiBianFunction(ByVal timeTG As String, ByVal timeDZ As String) As String

        Dim TaiBianTG As String, TaiBianDZ As String
        TaiBianTG = "" : TaiBianDZ = ""

        If timeTG = "甲" Then
            TaiBianTG = "己"
        ElseIf timeTG = "乙" Then
            TaiBianTG = "庚"
        ElseIf timeTG = "丙" Then
            TaiBianTG = "辛"
        ElseIf timeTG = "丁" Then
            TaiBianTG = "壬"
        ElseIf timeTG = "戊" Then
            TaiBianTG = "癸"
        ElseIf timeTG = "己" Then
            TaiBianTG = "甲"
        ElseIf timeTG = "庚" Then
            TaiBianTG = "乙"
        ElseIf timeTG = "辛" Then
            TaiBianTG = "丙"
        ElseIf timeTG = "壬" Then
            TaiBianTG = "丁"
        ElseIf timeTG = "癸" Then
            TaiBianTG = "戊"
        End If

        If timeDZ = "子" Then
            TaiBianDZ = "丑"
        ElseIf timeDZ = "丑" Then
            TaiBianDZ = "子"
        ElseIf timeDZ = "寅" Then
            TaiBianDZ = "亥"
        ElseIf timeDZ = "卯" Then
            TaiBianDZ = "戌"
        ElseIf timeDZ = "辰" Then
            TaiBianDZ = "酉"
        ElseIf timeDZ = "巳" Then
            TaiBianDZ = "申"
        ElseIf timeDZ = "午" Then
            TaiBianDZ = "未"
        ElseIf timeDZ = "未" Then
            TaiBianDZ = "午"
        ElseIf timeDZ = "申" Then
            TaiBianDZ = "巳"
        ElseIf timeDZ = "酉" Then
            TaiBianDZ = "辰"
        ElseIf timeDZ = "戌" Then
            TaiBianDZ = "卯"
        ElseIf timeDZ = "亥" Then
            TaiBianDZ = "寅"
        End If

        Return TaiBianTG & TaiBianDZ
    End Function

    ''' <summary>
    ''' Swaps the hour branch with its neighbour in the pairs 子丑, 寅卯, 辰巳, 午未, 申酉, 戌亥. The year stem
    ''' is used only to look up the prefixed stem.
    ''' </summary>
    Private Function TaiTongFunction(ByVal yearTG As String, ByVal timeDZ As String) As String

        Dim TaiTongDZ As String
        TaiTongDZ = ""

        If timeDZ = "子" Then
            TaiTongDZ = "丑"
        ElseIf timeDZ = "丑" Then
            TaiTongDZ = "子"
        ElseIf timeDZ = "寅" Then
            TaiTongDZ = "卯"
        ElseIf timeDZ = "卯" Then
            TaiTongDZ = "寅"
        ElseIf timeDZ = "辰" Then
            TaiTongDZ = "巳"
        ElseIf timeDZ = "巳" Then
            TaiTongDZ = "辰"
        ElseIf timeDZ = "午" Then
            TaiTongDZ = "未"
        ElseIf timeDZ = "未" Then
            TaiTongDZ = "午"
        ElseIf timeDZ = "申" Then
            TaiTongDZ = "酉"
        ElseIf timeDZ = "酉" Then
            TaiTongDZ = "申"
        ElseIf timeDZ = "戌" Then
            TaiTongDZ = "亥"
        ElseIf timeDZ = "亥" Then
            TaiTongDZ = "戌"
        End If

        ' If the hour branch is unrecognised, an empty branch is passed to Dunyuan_WuHU. This
        ' function has no error handler.
        Return Dunyuan_WuHU(yearTG, TaiTongDZ, 0)(0).ToString() & TaiTongDZ

    End Function
End Module
End Namespace
