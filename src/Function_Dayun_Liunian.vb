' Looks up a year's stem-branch pair in a 60-entry table using the remainder left after
' subtracting 3.
Namespace telneria
Module Function_Dayun_Liunian
    Public Function yearGanzhi(ByVal inputYear As Integer) As String
        Dim yearMod As Integer
        Dim tmpResult As String '存储当前年份的干支数据
        Dim ganzhiStr As String = "甲子，乙丑，丙寅，丁卯，戊辰，己巳，庚午，辛未，壬申，癸酉，甲戌，乙亥，丙子，丁丑，戊寅，己卯，庚辰，辛巳，壬午，癸未，甲申，乙酉，丙戌，丁亥，戊子，己丑，庚寅，辛卯，壬辰，癸巳，甲午，乙未，丙申，丁酉，戊戌，己亥，庚子，辛丑，壬寅，癸卯，甲辰，乙巳，丙午，丁未，戊申，己酉，庚戌，辛亥，壬子，癸丑，甲寅，乙卯，丙辰，丁巳，戊午，己未，庚申，辛酉，壬戌，癸亥"
        yearMod = (inputYear - 3) Mod 60 '获得年份余数
        If yearMod <> 0 Then '如果余数不为0
            ' Each entry is two characters plus a comma, so entry n starts at 3n-2; for example,
            ' 1984 gives remainder 1, start 1, and so 甲子.
            tmpResult = Mid(ganzhiStr, yearMod * 3 - 2, 2) '按年份的余数计算年份的干支
        Else '如果余数为0
            ' A remainder of 0 means the 60th entry.
            tmpResult = Right(ganzhiStr, 2) '获取干支的最后两个字符
        End If
        Return tmpResult
    End Function
End Module
End Namespace
