Namespace telneria
''' <summary>
''' 大运 and 小运 pillars of a chart.
''' </summary>
Module Module_Xiaoyun
    ''' <summary>
    ''' The sixty pillars are stored back to back, two characters each, so the pillar with index n
    ''' (0 to 59) starts at character 2n+1 in the 1-based terms of InStr and Mid.
    ''' </summary>
    Private Const LiushiJiazi As String = "甲子乙丑丙寅丁卯戊辰己巳庚午辛未壬申癸酉甲戌乙亥丙子丁丑戊寅己卯庚辰辛巳壬午癸未甲申乙酉丙戌丁亥戊子己丑庚寅辛卯壬辰癸巳甲午乙未丙申丁酉戊戌己亥庚子辛丑壬寅癸卯甲辰乙巳丙午丁未戊申己酉庚戌辛亥壬子癸丑甲寅乙卯丙辰丁巳戊午己未庚申辛酉壬戌癸亥"

    '大运：从月柱起，阳男阴女顺排，阴男阳女逆排，共10步
    Public Function Calculate_Dayun(MonthTG As String, MonthDZ As String, NannvYingyang As String) As String()
        ' The month pillar itself is not a step. The first 大运 is the pillar after it (forward) or
        ' before it (backward).
        Return ShunniPai(MonthTG & MonthDZ, NannvYingyang, 10)
    End Function

    '小运，一岁一步，共100步。醉醒子法（Setting_Xiaoyun = 2）：从时柱起，顺逆同大运；
    '珞琭子法（Setting_Xiaoyun = 1）：男以丙寅顺行，女以壬申逆行，首步即丙寅、壬申
    Public Function Ganzhi_Xiaoyun(TimeGZ As String, NannvYingyang As String) As String()
        If Setting_Xiaoyun = 1 Then
            If NannvYingyang.EndsWith("男") Then Return ShunniPai("乙丑", "阳男", 100)   '乙丑的下一柱为丙寅，顺行
            Return ShunniPai("癸酉", "阳女", 100)   '癸酉的上一柱为壬申，逆行
        End If
        Return ShunniPai(TimeGZ, NannvYingyang, 100)
    End Function

    '从起始干支的下一柱（顺）或上一柱（逆）开始，排出Count个干支
    Private Function ShunniPai(StartGZ As String, NannvYingyang As String, Count As Integer) As String()
        Dim result(Count - 1) As String
        ' InStr gives the 1-based character position, so 乙丑 found at 3 gives (3 - 1) / 2 = 1.
        Dim loc As Integer = (InStr(LiushiJiazi, StartGZ) - 1) / 2   '起始干支在六十甲子中的序号
        Dim fx As Integer = -1
        ' Any other value, including 阴男 and 阳女, steps backward.
        If NannvYingyang = "阳男" Or NannvYingyang = "阴女" Then fx = 1
        For i = 0 To Count - 1
            ' The step comes before the first write, so StartGZ never appears in the result.
            ' Adding 60 keeps a backward step from 0 in range: (0 - 1 + 60) Mod 60 = 59, which is
            ' 癸亥.
            loc = (loc + fx + 60) Mod 60
            result(i) = Mid(LiushiJiazi, loc * 2 + 1, 2)
        Next
        Return result
    End Function
End Module
End Namespace
