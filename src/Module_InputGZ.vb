' Turns a typed eight-character stem-branch chart into a normalized string and checks it before
' charting. ShuruGZclean runs first: it maps misspelled or look-alike characters onto valid ones,
' drops everything else, and puts stem forms back at stem positions. Paipan_KeyTypeGZ then splits
' the result into four pairs. It rejects the chart unless the month stem matches Dunyuan_WuHU for
' the year stem and month branch, and the hour stem matches Dunyuan_WuSHU for the day stem and
' hour branch. Every rejection shows a message and returns Nothing.
Namespace telneria
Module Module_InputGZ
    '输入法3，此方法应用于五虎五鼠遁元法，仅仅是验证了干支纪月和纪日的正确性，确保排盘的正确，不涉及年上起月、月上起时等。对于那些直接输入年月日干支来排盘的，啥都不用管，只要输入的年月日干支符合规则即可，此处只验证月日。
    Public Function Paipan_KeyTypeGZ(Texbox_txt As String) As String
        ' Input that cleans to fewer than eight characters makes Substring throw, which jumps to
        ' error_handle and returns Nothing.
        On Error GoTo error_handle
        ' Empty input returns Nothing without calling the cleaner.
        If Texbox_txt = "" Then MessageBox.Show("请输入干支后再排盘。") : Exit Function
        Dim tempshuruGZ As String = ShuruGZclean(Texbox_txt)
        Dim year_gan As String = tempshuruGZ.Substring(0, 1) '年干
        Dim year_zhi As String = tempshuruGZ.Substring(1, 1) '年支
        Dim month_gan As String = tempshuruGZ.Substring(2, 1) '月干
        Dim month_zhi As String = tempshuruGZ.Substring(3, 1) '月支
        Dim day_gan As String = tempshuruGZ.Substring(4, 1) '日干
        Dim day_zhi As String = tempshuruGZ.Substring(5, 1) '日支
        Dim hour_gan As String = tempshuruGZ.Substring(6, 1) '时干
        Dim hour_zhi As String = tempshuruGZ.Substring(7, 1) '时支
        ' Only the first character of the Dunyuan result is compared with the typed stem.
        If Dunyuan_WuHU(year_gan, month_zhi, 0)(0) <> month_gan Then
            MessageBox.Show("您输入的月干支不符合 五虎遁元 的干支纪月规则，请修改后再输入。")
            Exit Function
        End If
        If Dunyuan_WuSHU(day_gan, hour_zhi, 0)(0) <> hour_gan Then
            MessageBox.Show("您输入的日干支不符合 五鼠遁元 的干支纪时规则，请修改后再输入。")
            Exit Function
        End If

        Return year_gan & year_zhi & month_gan & month_zhi & day_gan & day_zhi & hour_gan & hour_zhi
error_handle:
        MessageBox.Show("您输入的干支错误，请重新确认。")
        Exit Function
    End Function

    '干支校正处理
    Public Function ShuruGZclean(ByVal txt As String) As String
        Dim kazhengzhu As String
        ' A failing Substring below does not stop this function; that part stays empty, so a short
        ' string reaches the caller, whose own Substring calls then fail.
        On Error Resume Next
        If InStr(txt, "早") > 0 Then txt = Replace(txt, "早", "甲")
        If InStr(txt, "演") > 0 Then txt = Replace(txt, "演", "寅") '处理误写的"寅"
        If InStr(txt, "卬") > 0 Then txt = Replace(txt, "卬", "卯") '处理罕见的生僻“卯”字
        If InStr(txt, "牛") > 0 Then txt = Replace(txt, "牛", "午") '处理误写的"午"
        If InStr(txt, "末") > 0 Then txt = Replace(txt, "末", "未") ' 处理误写的“未”
        If InStr(txt, "戍") > 0 Then txt = Replace(txt, "戍", "戌") ' 处理生僻字 戌 
        If InStr(txt, "西") > 0 Then txt = Replace(txt, "西", "酉") ' 处理生僻字 酉 
        If InStr(txt, "已") > 0 Then txt = Replace(txt, "已", "巳") ' 处理已、巳字兼用的问题
        ' Both 已 and 己 become the branch 巳 here; the stem 己 is put back only at stem positions
        ' further down.
        If InStr(txt, "己") > 0 Then txt = Replace(txt, "己", "巳") ' 处理己、巳字兼用的问题
        If InStr(txt, "葵") > 0 Then txt = Replace(txt, "葵", "癸") ' 处理误写的癸字
        ' 戊 is likewise folded into the branch 戌 and turned back into 戊 only at stem positions.
        If InStr(txt, "戊") > 0 Then txt = Replace(txt, "戊", "戌")
        If InStr(txt, "戍") > 0 Then txt = Replace(txt, "戍", "戌")
        If InStr(txt, "成") > 0 Then txt = Replace(txt, "成", "戌")
        ' 不在这些文字里的一定是错字
        Dim Texbox_txt As String = "甲乙丙丁戊己庚辛壬癸子丑寅卯辰巳午未申酉戌亥"
        Dim i As Integer
        ' 字符串逐一对照，不在范围的一定是错字
        For i = 0 To Len(txt) - 1
            kazhengzhu = txt.Substring(i, 1)
            If InStr(Texbox_txt, kazhengzhu) = 0 Then
                txt = Replace(txt, kazhengzhu, "替")
            End If
        Next
        ' For example "甲子 丙寅,戊辰壬子" loses its space and comma here.
        txt = Replace(txt, "替", "")
        Dim year_gan, year_zhi, month_gan, month_zhi, day_gan, day_zhi, hour_gan, hour_zhi As String
        year_gan = txt.Substring(0, 1) '年干
        year_zhi = txt.Substring(1, 1) '年支
        month_gan = txt.Substring(2, 1) '月干
        month_zhi = txt.Substring(3, 1) '月支
        day_gan = txt.Substring(4, 1) '日干
        day_zhi = txt.Substring(5, 1) '日支
        hour_gan = txt.Substring(6, 1) '时干
        hour_zhi = txt.Substring(7, 1) '时支
        ' Positions 0, 2, 4 and 6 hold stems, so folded stems are restored: "甲子丙寅戊辰壬子" became
        ' "甲子丙寅戌辰壬子" above and returns to "甲子丙寅戊辰壬子" here.
        If year_gan = "巳" Then year_gan = "己"
        If month_gan = "巳" Then month_gan = "己"
        If day_gan = "巳" Then day_gan = "己"
        If hour_gan = "巳" Then hour_gan = "己"
        If year_gan = "戌" Then year_gan = "戊"
        If month_gan = "戌" Then month_gan = "戊"
        If day_gan = "戌" Then day_gan = "戊"
        If hour_gan = "戌" Then hour_gan = "戊"
        ShuruGZclean = year_gan & year_zhi & month_gan & month_zhi & day_gan & day_zhi & hour_gan & hour_zhi
    End Function
End Module
End Namespace
