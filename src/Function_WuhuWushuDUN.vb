' Computes stems by the five-tiger and five-rat rules, where a stem picks a starting stem and a
' branch sets how far to count on from it. Each public function pairs the ten stems onto five
' starting stems and calls a private helper, which returns either one stem or twelve consecutive
' stem-branch pairs that begin at the input branch.
Namespace telneria
Module Function_WuhuWushuDUN
    '段首次五虎遁日干，求当前2段的天干
    '输入四柱名称(一个天干)和地支，输出和天干所在柱的地支的五虎遁对应天干，及之后的所有12个天干。
    Public Function Dunyuan_WuHU(ByVal InputTG As String, ByVal InputDZ As String, ByVal SingleORlist As Integer) As List(Of String)
        Dim D As New List(Of String)
        ' A stem outside these ten matches nothing, so the empty list created above is returned.
        If InputTG = "甲" Or InputTG = "己" Then
            D = Dunyuan_WuHU_Function(InputTG, InputDZ, "丙", SingleORlist)
        End If
        If InputTG = "乙" Or InputTG = "庚" Then
            D = Dunyuan_WuHU_Function(InputTG, InputDZ, "戊", SingleORlist)
        End If
        If InputTG = "丙" Or InputTG = "辛" Then
            D = Dunyuan_WuHU_Function(InputTG, InputDZ, "庚", SingleORlist)
        End If
        If InputTG = "丁" Or InputTG = "壬" Then
            D = Dunyuan_WuHU_Function(InputTG, InputDZ, "壬", SingleORlist)
        End If
        If InputTG = "戊" Or InputTG = "癸" Then
            D = Dunyuan_WuHU_Function(InputTG, InputDZ, "甲", SingleORlist)
        End If
        Return D
    End Function
    Private Function Dunyuan_WuHU_Function(ByVal InputTG As String, ByVal InputDZ As String, ByVal DunchuFirstTG As String, ByVal SingleORlist As Integer) As List(Of String)
        ' The ten stems repeat four times, so the largest index, 9 + 11 + 11 = 31, stays inside
        ' the string.
        Dim TGchart As String = "甲乙丙丁戊己庚辛壬癸甲乙丙丁戊己庚辛壬癸甲乙丙丁戊己庚辛壬癸甲乙丙丁戊己庚辛壬癸"
        Dim DZchart As String = "寅卯辰巳午未申酉戌亥子丑"
        Dim Res As New List(Of String)
        Dim BaseTG As String = DunchuFirstTG '获取初始天干
        Dim GZindex As Integer = InStr(DZchart, InputDZ) - 1 '获取地支索引
        ' The first occurrence (0-9) of the starting stem plus the branch offset; for example, 甲
        ' with 辰 gives 丙 at 2 plus 辰 at 2, so index 4, 戊.
        Dim BaseTGindex As Integer = InStr(TGchart, BaseTG) - 1 + GZindex '获取段首天干索引
        Dim res1 As String = TGchart.Substring(BaseTGindex, 1) '获得段首天干
        ' Mode 0 returns one stem, mode 1 returns twelve pairs, and any other value returns an
        ' empty list.
        If SingleORlist = 0 Then Res.Add(res1)
        If SingleORlist = 1 Then
            For i As Integer = 0 To 11
                ' Stems advance along the repeated chart while branches wrap with Mod 12, so the
                ' list ends on the branch just before the input one.
                Res.Add(TGchart.Substring(BaseTGindex + i, 1) & ((DZchart.Substring((GZindex + i) Mod 12, 1))))
            Next
        End If
        Return Res
    End Function

    '段首次五鼠遁日干，求当前2段的天干
    '输入四柱名称(一个天干)和地支，输出和天干所在柱的地支的五鼠遁所有12个天干。
    Public Function Dunyuan_WuSHU(ByVal InputTG As String, ByVal InputDZ As String, ByVal SingleORlist As Integer) As List(Of String)
        Dim D As New List(Of String)
        If InputTG = "甲" Or InputTG = "己" Then
            D = Dunyuan_WuSHU_Function(InputTG, InputDZ, "甲", SingleORlist)
        End If
        If InputTG = "乙" Or InputTG = "庚" Then
            D = Dunyuan_WuSHU_Function(InputTG, InputDZ, "丙", SingleORlist)
        End If
        If InputTG = "丙" Or InputTG = "辛" Then
            D = Dunyuan_WuSHU_Function(InputTG, InputDZ, "戊", SingleORlist)
        End If
        If InputTG = "丁" Or InputTG = "壬" Then
            D = Dunyuan_WuSHU_Function(InputTG, InputDZ, "庚", SingleORlist)
        End If
        If InputTG = "戊" Or InputTG = "癸" Then
            D = Dunyuan_WuSHU_Function(InputTG, InputDZ, "壬", SingleORlist)
        End If
        Return D
    End Function
    Private Function Dunyuan_WuSHU_Function(ByVal InputTG As String, ByVal InputDZ As String, ByVal DunchuFirstTG As String, ByVal SingleORlist As Integer) As List(Of String)
        Dim TGchart As String = "甲乙丙丁戊己庚辛壬癸甲乙丙丁戊己庚辛壬癸甲乙丙丁戊己庚辛壬癸甲乙丙丁戊己庚辛壬癸"
        ' Branches count from 子 here rather than from 寅.
        Dim DZchart As String = "子丑寅卯辰巳午未申酉戌亥"
        Dim Res As New List(Of String)
        Dim BaseTG As String = DunchuFirstTG '获取初始天干
        Dim GZindex As Integer = InStr(DZchart, InputDZ) - 1 '获取地支索引
        ' For example, 乙 with 卯 gives 丙 at 2 plus 卯 at 3, so index 5, 己.
        Dim BaseTGindex As Integer = InStr(TGchart, BaseTG) - 1 + GZindex '获取段首天干索引
        Dim res1 As String = TGchart.Substring(BaseTGindex, 1) '获得段首天干
        If SingleORlist = 0 Then Res.Add(res1)
        If SingleORlist = 1 Then
            For i As Integer = 0 To 11
                Res.Add(TGchart.Substring(BaseTGindex + i, 1) & (DZchart.Substring((GZindex + i) Mod 12, 1)))
            Next
        End If
        Return Res
    End Function
End Module
End Namespace
