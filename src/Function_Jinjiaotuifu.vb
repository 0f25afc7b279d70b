' Builds a three-line summary of an eight-character four-pillar string, with stems at even
' positions and branches at odd ones. WX_JJTF passes the third pair to JinJiaoTuiFu for its decade
' label, the second branch to WangXiangXiuQiu for seasonal strength, and the whole string to
' WuxingShuliang for element counts. The three lines are joined with CRLF, and a lookup that
' matches nothing yields an empty line.
Imports telneria.Function_SizhuPaipan
Namespace telneria
Module Function_Jinjiaotuifu
    Public Function WX_JJTF(SizhuGZ As String) As String
        ' The input needs at least eight characters or Substring throws; anything after the eighth
        ' is ignored.
        Dim gzlist(7) As String
        For i As Integer = 0 To 7
            gzlist(i) = SizhuGZ.Substring(i, 1)
        Next
        ' Whatever the variable name says, index 4 is the third pair's stem, which is joined with
        ' index 5.
        Dim shiDZ As String = gzlist(4)
        Dim riDZ As String = gzlist(5)                            '从干支中获取日地支
        Dim result1 As String = JinJiaoTuiFu(shiDZ, riDZ)            '进神，交神，退神计算
        Dim result2 As String = WangXiangXiuQiu(gzlist(3))  '月令旺相休囚死计算
        Dim result3 As String = WuxingShuliang(SizhuGZ)           '四柱中的五行数量统计
        Return result1 & vbCrLf & result2 & vbCrLf & result3

    End Function

    '进神退神计算
    Private Function JinJiaoTuiFu(riTG As String, riDZ As String) As String
        Dim jntf As String = riTG + riDZ
        Dim result As String = ""
        ' Each list alternates stem then branch, so a stem-branch search string can only match on
        ' a pair boundary, never across two pairs.
        Dim jinshen_1 As String = "甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉甲戌乙亥"
        Dim jinshen_2 As String = "己卯庚辰辛巳壬午癸未甲申乙酉丙戌丁亥戊子己丑庚寅"
        Dim jinshen_3 As String = "甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯甲辰乙巳"
        Dim jinshen_4 As String = "己酉庚戌辛亥壬子癸丑甲寅乙卯丙辰丁巳戊午己未庚申"

        ' The four 12-pair lists and the twelve exact matches below cover all 60 pairs once, so a
        ' valid pair gets exactly one label and any other input returns an empty string; for
        ' example, 丙子 falls just after list 1 and is the first crossing pair.
        If InStr(jinshen_1, jntf) > 0 Then result = "日柱位于第一进神旬；"
        If InStr(jinshen_2, jntf) > 0 Then result = "日柱位于第二进神旬；"
        If InStr(jinshen_3, jntf) > 0 Then result = "日柱位于第三进神旬；"
        If InStr(jinshen_4, jntf) > 0 Then result = "日柱位于第四进神旬；"

        If jntf = "丙子" Then result = "日柱位于第一交神旬；"
        If jntf = "辛卯" Then result = "日柱位于第二交神旬；"
        If jntf = "丙午" Then result = "日柱位于第三交神旬；"
        If jntf = "辛酉" Then result = "日柱位于第四交神旬；"

        If jntf = "丁丑" Then result = "日柱位于第一退神旬；"
        If jntf = "壬辰" Then result = "日柱位于第二退神旬；"
        If jntf = "丁未" Then result = "日柱位于第三退神旬；"
        If jntf = "壬戌" Then result = "日柱位于第四退神旬；"

        If jntf = "戊寅" Then result = "日柱位于第一伏神旬；"
        If jntf = "癸巳" Then result = "日柱位于第二伏神旬；"
        If jntf = "戊申" Then result = "日柱位于第三伏神旬；"
        If jntf = "癸亥" Then result = "日柱位于第四伏神旬；"
        Return result
    End Function

    '月令旺相休囚死的计算
    Private Function WangXiangXiuQiu(yueDZ As String) As String
        Dim result As String = ""
        ' Each of the twelve branches is in exactly one group; anything else returns an empty
        ' string.
        If yueDZ = "寅" Or yueDZ = "卯" Then result = "春天，木旺，火相，水休，金囚，土死；"
        If yueDZ = "巳" Or yueDZ = "午" Then result = "夏天，火旺，土相，木休，水囚，金死；"
        If yueDZ = "申" Or yueDZ = "酉" Then result = "秋天，金旺，水相，土休，火囚，木死；"
        If yueDZ = "亥" Or yueDZ = "子" Then result = "冬天，水旺，木相，金休，土囚，火死；"
        If yueDZ = "辰" Or yueDZ = "戌" Or yueDZ = "丑" Or yueDZ = "未" Then result = "四季月，土旺，金相，火休，木囚，水死；"
        Return result
    End Function

    ' 五行数量统计
    Public Function WuxingShuliang(ByVal Tongji_AllGZ As String) As String
        Dim jinNum As Integer
        Dim muNum As Integer
        Dim shuiNum As Integer
        Dim huoNum As Integer
        Dim tongNum As Integer
        Dim hangshu As Integer
        Dim hangshuxuhao As Integer
        hangshu = Tongji_AllGZ.Length '获取字符串的长度
        ' Each stem and branch becomes one element character, giving an eight-character element
        ' string; an unknown branch maps to an empty string and adds nothing.
        Dim strGZ2WX As String = TGwuxing(Tongji_AllGZ.Substring(0, 1)) & DZwx(Tongji_AllGZ.Substring(1, 1)) _
                                & TGwuxing(Tongji_AllGZ.Substring(2, 1)) & DZwx(Tongji_AllGZ.Substring(3, 1)) _
                                & TGwuxing(Tongji_AllGZ.Substring(4, 1)) & DZwx(Tongji_AllGZ.Substring(5, 1)) _
                                & TGwuxing(Tongji_AllGZ.Substring(6, 1)) & DZwx(Tongji_AllGZ.Substring(7, 1))

        For hangshuxuhao = 0 To hangshu - 1
            strGZ2WX = strGZ2WX & Tongji_AllGZ.Substring(0, 1)
        Next

        ' Splitting gives one more piece than there are occurrences, so 金木金 splits into three
        ' pieces and counts 2.
        jinNum = strGZ2WX.Split("金"c).Length - 1
        muNum = strGZ2WX.Split("木"c).Length - 1
        shuiNum = strGZ2WX.Split("水"c).Length - 1
        huoNum = strGZ2WX.Split("火"c).Length - 1
        tongNum = strGZ2WX.Split("土"c).Length - 1

        Return "四柱干支含有 " & jinNum & "金," & muNum & "木," & shuiNum & "水," & huoNum & "火," & tongNum & "土。"

    End Function


    '地支转五行
    Private Function DZwx(ByVal bdDiZhi As String) As String
        Dim result As String = ""
        Dim i As Integer
        ' The two arrays are parallel: position i in uudizhi maps to position i in uuwuxing, and
        ' index 0 is unused.
        Dim uudizhi(12) As String
        Dim uuwuxing(12) As String
        uudizhi(1) = "子"
        uudizhi(2) = "丑"
        uudizhi(3) = "寅"
        uudizhi(4) = "卯"
        uudizhi(5) = "辰"
        uudizhi(6) = "巳"
        uudizhi(7) = "午"
        uudizhi(8) = "未"
        uudizhi(9) = "申"
        uudizhi(10) = "酉"
        uudizhi(11) = "戌"
        uudizhi(12) = "亥"

        uuwuxing(1) = "水"
        uuwuxing(2) = "土"
        uuwuxing(3) = "木"
        uuwuxing(4) = "木"
        uuwuxing(5) = "土"
        uuwuxing(6) = "火"
        uuwuxing(7) = "火"
        uuwuxing(8) = "土"
        uuwuxing(9) = "金"
        uuwuxing(10) = "金"
        uuwuxing(11) = "土"
        uuwuxing(12) = "水"

        ' The search stops at the first match, and a non-branch input leaves the result empty.
        For i = 1 To 12
            If bdDiZhi = uudizhi(i) Then
                result = uuwuxing(i)
                Exit For
            End If
        Next
        Return result
    End Function
End Module
End Namespace
