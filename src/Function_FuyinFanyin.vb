' Builds remark text by comparing the year and luck-period stems and branches with the natal year,
' day and hour pillars. Two strings accumulate independently, one for year findings and one for
' luck-period findings, and each entry begins with a line break. DyOrLn then picks which one is
' returned.
Namespace telneria
Module Function_FuyinFanyin

    '根据流年和大运干支，以及生年干支日干时干所在月支月令特征，返回复吟反吟输出
    Public Function Remark_Function(ByVal nGan As String, ByVal nZhi As String, ByVal yGan As String, ByVal yZhi As String, ByVal rGan As String, ByVal rZhi As String, ByVal sGan As String,
                                     ByVal sZhi As String, ByVal dyGan As String, ByVal dyZhi As String, ByVal lnGan As String, ByVal lnZhi As String, ByVal DyOrLn As String) As String
        '复吟反吟叠加处理模块
        Dim ln_fyfy As String = ""
        Dim dy_fyfy As String = ""


        '流年大运 干支相同
        If lnGan = dyGan And lnZhi = dyZhi Then
            ' This is the first year check, so it assigns; every later check appends, so a
            ' non-empty result always starts with vbCrLf.
            ln_fyfy = vbCrLf & "岁运并临"
        End If

        '甲子单元
        If lnGan = nGan And lnZhi = nZhi Then
            ln_fyfy = ln_fyfy & vbCrLf & "转趾煞（流年与生年干支相同）"
        End If
        '复吟单元
        '流年 日支
        If lnZhi = rZhi Then
            ln_fyfy = ln_fyfy & vbCrLf & "伏吟（流年与日支相同）"
        End If
        '流年 年支
        If lnZhi = nZhi Then
            ln_fyfy = ln_fyfy & vbCrLf & "伏吟（流年与年支相同）"
        End If
        '大运 日支
        If dyZhi = rZhi Then
            ' This is the first luck-period check, so it starts dy_fyfy; the following checks
            ' append to it.
            dy_fyfy = vbCrLf & "伏吟（大运与日支相同）"
        End If
        '大运 年支
        If nZhi = dyZhi Then
            dy_fyfy = dy_fyfy & vbCrLf & "伏吟（大运/小运与年支相同）"
        End If

        Dim Gan As String = "甲乙丙丁戊己庚辛壬癸"
        ' Hegan is Gan shifted by five, so matching 1-based positions pair a stem with its
        ' partner; 甲 is at 1 in Gan and 己 at 1 in Hegan.
        Dim Hegan As String = "己庚辛壬癸甲乙丙丁戊"
        Dim p1 As Integer = 0
        Dim p2 As Integer = 0


        '流年日干
        p1 = InStr(Gan, lnGan)
        p2 = InStr(Hegan, rGan)
        If p1 = p2 Then
            ln_fyfy = ln_fyfy & vbCrLf & "晦气煞（流年与日干相合）"
        End If

        '流年时干
        p2 = InStr(Hegan, sGan)
        If p1 = p2 Then
            ln_fyfy = ln_fyfy & vbCrLf & "晦气煞（流年与时干相合）"
        End If

        '反吟单元
        Dim Zhi As String = "子丑寅卯辰巳午未申酉戌亥"
        ' Hezhi is Zhi shifted by six, pairing opposite branches; rZhi 子 (1 in Zhi) against lnZhi
        ' 午 (1 in Hezhi) adds the clash remark.
        Dim Hezhi As String = "午未申酉戌亥子丑寅卯辰巳"
        Dim q1 As Integer = 0
        Dim q2 As Integer = 0

        '流年日支
        q1 = InStr(Zhi, rZhi)
        q2 = InStr(Hezhi, lnZhi)
        If q1 = q2 Then
            ln_fyfy = ln_fyfy & vbCrLf & "反吟（流年与日支相冲）"
        End If

        '流年年支
        If InStr(Zhi, nZhi) = q2 Then
            ln_fyfy = ln_fyfy & vbCrLf & "反吟（流年与年支相冲）"
        End If

        '大运日支
        q1 = InStr(Zhi, rZhi)
        ' q2 now holds the luck-period branch's position and is reused for the natal year test
        ' below.
        q2 = InStr(Hezhi, dyZhi)
        If q1 = q2 Then
            dy_fyfy = dy_fyfy & vbCrLf & "反吟（大运/小运与日支相冲）"
        End If

        '大运年支
        If InStr(Zhi, nZhi) = q2 Then
            dy_fyfy = dy_fyfy & vbCrLf & "反吟（大运/小运与年支相冲）"
        End If

        '这里分大运和流年求出本函数的返回值
        Dim FunctionReturn As String = ""
        ' Only exactly "Ln" or "Dy" select a result; any other value returns an empty string.
        If DyOrLn = "Ln" Then
            FunctionReturn = ln_fyfy
        End If
        If DyOrLn = "Dy" Then
            FunctionReturn = dy_fyfy
        End If

        Remark_Function = FunctionReturn
    End Function

End Module
End Namespace
