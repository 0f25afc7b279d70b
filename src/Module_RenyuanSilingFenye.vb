' Works out which sub-period of a month a birth moment falls in, and shows the result in a
' floating window. RYSLFY_MainSUB first fills the shared per-month tables (count, element text,
' day length). Setting_RenYuanfenyeMode picks the source: one of two built-in sets, or a user
' table in an Access database. It then walks the boundary dates that ALLjieqi returns for the
' birth year, turns each row's day lengths into cumulative seconds after a boundary, and picks the
' first sub-period that contains Global_BirPaipan_STBirthday. The chosen element is kept in
' Renyuansilingfenye, and the whole month's breakdown goes to the window's label.
Namespace telneria
Module Module_RenyuanSilingFenye
    ''' <summary>
    ''' Element text of the matched sub-period from the last RYSLFY_MainSUB run. It is not cleared
    ''' first, so when no period matches it keeps the previous value.
    ''' </summary>
    Public Renyuansilingfenye As String


    Public Sub RYSLFY_MainSUB()


        ' The tables are refilled on every call, so a mode change takes effect on the next run.
        ' Any other mode value leaves the tables as they were and adds no source line below.
        If Setting_RenYuanfenyeMode = 1 Then
            FenyeMode_Sanming()
        ElseIf Setting_RenYuanfenyeMode = 2 Then
            FenyeMode_Yuanhai()
        ElseIf Setting_RenYuanfenyeMode = 3 Then
            readDIYdata()
        End If


        ' These labels use the same indices as the boundary dates and table rows below. Entries 13
        ' and 14 repeat 1 and 2 so the search can run past the twelfth boundary.
        Dim LieshiBanis(14) As String
        LieshiBanis(1) = "十一月（大雪-冬至-小寒前）建子，中有"
        LieshiBanis(2) = "十二月（小寒-大寒-立春前）建丑，中有"
        LieshiBanis(3) = "正月（立春-雨水-惊蛰前）建寅，中有"
        LieshiBanis(4) = "二月（惊蛰-春分-清明前）建卯，中有"
        LieshiBanis(5) = "三月（清明-谷雨-立夏前）建辰，中有"
        LieshiBanis(6) = "四月（立夏-小满- 芒种前）建巳，中有"
        LieshiBanis(7) = "五月（芒种-夏至-小暑前）建午，中有"
        LieshiBanis(8) = "六月（小暑-大暑-立秋前）建未，中有"
        LieshiBanis(9) = "七月（立秋-处暑-白露前）建申，中有"
        LieshiBanis(10) = "八月（白露-秋分-寒露前）建酉，中有"
        LieshiBanis(11) = "九月（寒露-霜降-立冬前）建戌，中有"
        LieshiBanis(12) = "十月（立冬-小雪-大雪前）建亥，中有"
        LieshiBanis(13) = "十一月（大雪-冬至-小寒前）建子，中有"
        LieshiBanis(14) = "十二月（小寒-大寒-立春前）建丑，中有"


        Dim CalculateFirst As Integer
        Dim Result As String = ""

        ' Local copies sized for 14 boundaries. RangeNENG holds each sub-period's length in
        ' seconds (days × 86400, e.g. 7 days = 604800), TsBlock the raw day count, WxBlock the
        ' element text and RangeFenyeshuNENG how many sub-periods the row uses. Index 0 is never
        ' filled.
        Dim RangeNENG(14, 4) As Double
        Dim RangeFenyeshuNENG(14) As Integer
        Dim WxBlock(14, 4) As String
        Dim TsBlock(14, 4) As Integer
        For FirstFor = 1 To 12
            For SecendFor = 1 To 4
                RangeNENG(FirstFor, SecendFor) = RenyuanFenye_YuefenFenyeTS(FirstFor, SecendFor) * 86400
                RangeFenyeshuNENG(FirstFor) = RenyuanFenye_FenyeShu(FirstFor)
                WxBlock(FirstFor, SecendFor) = RenyuanFenye_YuefenFenyeWX(FirstFor, SecendFor)
                TsBlock(FirstFor, SecendFor) = RenyuanFenye_YuefenFenyeTS(FirstFor, SecendFor)
            Next
        Next

        ' Rows 13 and 14 reuse data rows 1 and 2 (FirstFor - 12), so the two boundaries after the
        ' twelfth map back onto the first two months.
        For FirstFor = 13 To 14
            For Secondfor = 1 To 4
                RangeNENG(FirstFor, Secondfor) = RenyuanFenye_YuefenFenyeTS(FirstFor - 12, Secondfor) * 86400
                RangeFenyeshuNENG(FirstFor) = RenyuanFenye_FenyeShu(FirstFor - 12)
                WxBlock(FirstFor, Secondfor) = RenyuanFenye_YuefenFenyeWX(FirstFor - 12, Secondfor)
                TsBlock(FirstFor, Secondfor) = RenyuanFenye_YuefenFenyeTS(FirstFor - 12, Secondfor)
            Next
        Next


        Dim _JieqiTimes(16) As Date
        ' Boundary dates for the birth's calendar year. The search compares the birth against
        ' _JieqiTimes(k) and _JieqiTimes(k + 1) for k up to 14.
        _JieqiTimes = ALLjieqi(Global_BirPaipan_STBirthday.Year)

        ' Tries each boundary k in turn. The birth must be at or after boundary k and before
        ' boundary k + 1, and within that interval the first sub-period whose cumulative end lies
        ' past the birth wins.
        For thirdfor = 1 To 14
            For fourfor2 = 1 To RangeFenyeshuNENG(thirdfor)
                Dim FeyenTime As Double = 0
                ' Cumulative end of sub-period fourfor2, the sum of the first fourfor2 lengths.
                ' Example (mode 1, row 1: 7 and 23 days): a birth 10 days after the boundary fails
                ' the 7-day window and passes the 30-day one, so the second element is chosen.
                For i = 1 To fourfor2
                    FeyenTime = FeyenTime + RangeNENG(thirdfor, i)
                Next
                If Global_BirPaipan_STBirthday >= _JieqiTimes(thirdfor) And
                        Global_BirPaipan_STBirthday < DateAdd("s", FeyenTime, _JieqiTimes(thirdfor)) And
                        Global_BirPaipan_STBirthday < _JieqiTimes(thirdfor + 1) Then
                    Result = "命主出生日期" & WxBlock(thirdfor, fourfor2) & "用事"
                    Renyuansilingfenye = WxBlock(thirdfor, fourfor2)
                    CalculateFirst = thirdfor
                    ' GoTo is needed because Exit For here would leave only the inner loop, and
                    ' the outer loop would then go on testing later boundaries.
                    GoTo toend
                End If
            Next

            ' Fallback for a birth past all listed days but still before the next boundary. Every
            ' built-in row sums to 30 days, so in a 31-day interval a birth on day 31 fails the
            ' loop above. Here it is at or after start + all lengths but the last, so it goes to
            ' the last sub-period.
            Dim FeyenTime2 As Double = 0
            For I = 1 To RangeFenyeshuNENG(thirdfor) - 1
                FeyenTime2 = FeyenTime2 + RangeNENG(thirdfor, I)
            Next
            If Global_BirPaipan_STBirthday >= DateAdd("s", FeyenTime2, _JieqiTimes(thirdfor)) And
                    Global_BirPaipan_STBirthday < _JieqiTimes(thirdfor + 1) Then
                Result = "命主出生日期" & WxBlock(thirdfor, RangeFenyeshuNENG(thirdfor)) & "用事"
                Renyuansilingfenye = WxBlock(thirdfor, RangeFenyeshuNENG(thirdfor))
                CalculateFirst = thirdfor
                Exit For
            End If
        Next
' If no boundary matched, CalculateFirst keeps its default of 0. Row 0 has a count of 0, so the
' summary loop below runs zero times and Result stays empty.
toend:

        Dim OutputAll As String = ""
        ' Lists every sub-period of the matched row in order, each with its day count and a '，'
        ' separator.
        For TiaoJianfor = 1 To RangeFenyeshuNENG(CalculateFirst)
            OutputAll = OutputAll & WxBlock(CalculateFirst, TiaoJianfor) & "用事" & TsBlock(CalculateFirst, TiaoJianfor) & "日，"
        Next
        ' Swaps the trailing '，' for '。'. The length check is needed because an empty list has
        ' nothing to trim.
        If OutputAll.Length > 0 Then OutputAll = OutputAll.Substring(0, OutputAll.Length - 1) & "。"

        ' Prefixes the month label for the matched boundary and appends a source line for the mode
        ' the tables came from.
        If Setting_RenYuanfenyeMode = 1 Then
            OutputAll = LieshiBanis(CalculateFirst) & OutputAll & vbCrLf & vbCrLf & "来自《三命通会》"
        ElseIf Setting_RenYuanfenyeMode = 2 Then
            OutputAll = LieshiBanis(CalculateFirst) & OutputAll & vbCrLf & vbCrLf & "来自《渊海子平》"
        ElseIf Setting_RenYuanfenyeMode = 3 Then
            OutputAll = LieshiBanis(CalculateFirst) & OutputAll & vbCrLf & vbCrLf & "来自《客户自定义》"
        End If


        ' Shows the single-match sentence followed by the full month breakdown. Both are empty
        ' strings when nothing matched.
        Form_Renyuansiling_FloatWin.Label_RYSLshow.Text = vbCrLf & Result & vbCrLf & vbCrLf & OutputAll
    End Sub

    ''' <summary>
    ''' Shared tables with rows 1 to 12 and columns 1 to 4, filled by one of the three loaders.
    ''' Entries are read only up to RenyuanFenye_FenyeShu(row), so stale columns beyond the count
    ''' are ignored.
    ''' </summary>
    Public RenyuanFenye_FenyeShu(12) As Integer '每月分野数
    Public RenyuanFenye_YuefenFenyeWX(12, 4) As String
    Public RenyuanFenye_YuefenFenyeTS(12, 4) As Integer

    ''' <summary>
    ''' Built-in set where every row has two or three sub-periods whose days sum to 30. Column 4 is
    ''' never written, so a value left by another mode stays but is skipped by the count.
    ''' </summary>
    Public Sub FenyeMode_Sanming()
        RenyuanFenye_FenyeShu(1) = 2
        RenyuanFenye_YuefenFenyeWX(1, 1) = "壬水"
        RenyuanFenye_YuefenFenyeTS(1, 1) = 7
        RenyuanFenye_YuefenFenyeWX(1, 2) = "癸水"
        RenyuanFenye_YuefenFenyeTS(1, 2) = 23

        RenyuanFenye_FenyeShu(2) = 3
        RenyuanFenye_YuefenFenyeWX(2, 1) = "癸水"
        RenyuanFenye_YuefenFenyeTS(2, 1) = 7
        RenyuanFenye_YuefenFenyeWX(2, 2) = "庚金"
        RenyuanFenye_YuefenFenyeTS(2, 2) = 5
        RenyuanFenye_YuefenFenyeWX(2, 3) = "己土"
        RenyuanFenye_YuefenFenyeTS(2, 3) = 18

        RenyuanFenye_FenyeShu(3) = 3
        RenyuanFenye_YuefenFenyeWX(3, 1) = "艮土"
        RenyuanFenye_YuefenFenyeTS(3, 1) = 5
        RenyuanFenye_YuefenFenyeWX(3, 2) = "丙火"
        RenyuanFenye_YuefenFenyeTS(3, 2) = 5
        RenyuanFenye_YuefenFenyeWX(3, 3) = "甲木"
        RenyuanFenye_YuefenFenyeTS(3, 3) = 20

        RenyuanFenye_FenyeShu(4) = 2
        RenyuanFenye_YuefenFenyeWX(4, 1) = "甲木"
        RenyuanFenye_YuefenFenyeTS(4, 1) = 7
        RenyuanFenye_YuefenFenyeWX(4, 2) = "乙木"
        RenyuanFenye_YuefenFenyeTS(4, 2) = 23

        RenyuanFenye_FenyeShu(5) = 3
        RenyuanFenye_YuefenFenyeWX(5, 1) = "乙木"
        RenyuanFenye_YuefenFenyeTS(5, 1) = 7
        RenyuanFenye_YuefenFenyeWX(5, 2) = "壬水"
        RenyuanFenye_YuefenFenyeTS(5, 2) = 5
        RenyuanFenye_YuefenFenyeWX(5, 3) = "戊土"
        RenyuanFenye_YuefenFenyeTS(5, 3) = 18

        RenyuanFenye_FenyeShu(6) = 3
        RenyuanFenye_YuefenFenyeWX(6, 1) = "戊土"
        RenyuanFenye_YuefenFenyeTS(6, 1) = 7
        RenyuanFenye_YuefenFenyeWX(6, 2) = "庚金"
        RenyuanFenye_YuefenFenyeTS(6, 2) = 5
        RenyuanFenye_YuefenFenyeWX(6, 3) = "丙火"
        RenyuanFenye_YuefenFenyeTS(6, 3) = 18

        RenyuanFenye_FenyeShu(7) = 2
        RenyuanFenye_YuefenFenyeWX(7, 1) = "丙火"
        RenyuanFenye_YuefenFenyeTS(7, 1) = 7
        RenyuanFenye_YuefenFenyeWX(7, 2) = "丁火"
        RenyuanFenye_YuefenFenyeTS(7, 2) = 23

        RenyuanFenye_FenyeShu(8) = 3
        RenyuanFenye_YuefenFenyeWX(8, 1) = "丁火"
        RenyuanFenye_YuefenFenyeTS(8, 1) = 7
        RenyuanFenye_YuefenFenyeWX(8, 2) = "甲木"
        RenyuanFenye_YuefenFenyeTS(8, 2) = 5
        RenyuanFenye_YuefenFenyeWX(8, 3) = "己土"
        RenyuanFenye_YuefenFenyeTS(8, 3) = 18

        RenyuanFenye_FenyeShu(9) = 3
        RenyuanFenye_YuefenFenyeWX(9, 1) = "坤土"
        RenyuanFenye_YuefenFenyeTS(9, 1) = 5
        RenyuanFenye_YuefenFenyeWX(9, 2) = "壬水"
        RenyuanFenye_YuefenFenyeTS(9, 2) = 5
        RenyuanFenye_YuefenFenyeWX(9, 3) = "庚金"
        RenyuanFenye_YuefenFenyeTS(9, 3) = 20

        RenyuanFenye_FenyeShu(10) = 2
        RenyuanFenye_YuefenFenyeWX(10, 1) = "庚金"
        RenyuanFenye_YuefenFenyeTS(10, 1) = 7
        RenyuanFenye_YuefenFenyeWX(10, 2) = "辛金"
        RenyuanFenye_YuefenFenyeTS(10, 2) = 23

        RenyuanFenye_FenyeShu(11) = 3
        RenyuanFenye_YuefenFenyeWX(11, 1) = "辛金"
        RenyuanFenye_YuefenFenyeTS(11, 1) = 7
        RenyuanFenye_YuefenFenyeWX(11, 2) = "丙火"
        RenyuanFenye_YuefenFenyeTS(11, 2) = 5
        RenyuanFenye_YuefenFenyeWX(11, 3) = "戊土"
        RenyuanFenye_YuefenFenyeTS(11, 3) = 18

        RenyuanFenye_FenyeShu(12) = 3
        RenyuanFenye_YuefenFenyeWX(12, 1) = "戊土"
        RenyuanFenye_YuefenFenyeTS(12, 1) = 5
        RenyuanFenye_YuefenFenyeWX(12, 2) = "甲木"
        RenyuanFenye_YuefenFenyeTS(12, 2) = 5
        RenyuanFenye_YuefenFenyeWX(12, 3) = "壬水"
        RenyuanFenye_YuefenFenyeTS(12, 3) = 20
    End Sub

    ''' <summary>
    ''' Second built-in set, where every row again sums to 30 days. Row 9 is the only row with four
    ''' sub-periods, which is why the tables have four columns.
    ''' </summary>
    Public Sub FenyeMode_Yuanhai()
        RenyuanFenye_FenyeShu(1) = 2
        RenyuanFenye_YuefenFenyeWX(1, 1) = "壬水"
        RenyuanFenye_YuefenFenyeTS(1, 1) = 10
        RenyuanFenye_YuefenFenyeWX(1, 2) = "癸水"
        RenyuanFenye_YuefenFenyeTS(1, 2) = 20

        RenyuanFenye_FenyeShu(2) = 3
        RenyuanFenye_YuefenFenyeWX(2, 1) = "癸水"
        RenyuanFenye_YuefenFenyeTS(2, 1) = 9
        RenyuanFenye_YuefenFenyeWX(2, 2) = "辛金"
        RenyuanFenye_YuefenFenyeTS(2, 2) = 3
        RenyuanFenye_YuefenFenyeWX(2, 3) = "己土"
        RenyuanFenye_YuefenFenyeTS(2, 3) = 18

        RenyuanFenye_FenyeShu(3) = 3
        RenyuanFenye_YuefenFenyeWX(3, 1) = "戊土"
        RenyuanFenye_YuefenFenyeTS(3, 1) = 7
        RenyuanFenye_YuefenFenyeWX(3, 2) = "丙火"
        RenyuanFenye_YuefenFenyeTS(3, 2) = 7
        RenyuanFenye_YuefenFenyeWX(3, 3) = "甲木"
        RenyuanFenye_YuefenFenyeTS(3, 3) = 16

        RenyuanFenye_FenyeShu(4) = 2
        RenyuanFenye_YuefenFenyeWX(4, 1) = "甲木"
        RenyuanFenye_YuefenFenyeTS(4, 1) = 10
        RenyuanFenye_YuefenFenyeWX(4, 2) = "乙木"
        RenyuanFenye_YuefenFenyeTS(4, 2) = 20

        RenyuanFenye_FenyeShu(5) = 3
        RenyuanFenye_YuefenFenyeWX(5, 1) = "乙木"
        RenyuanFenye_YuefenFenyeTS(5, 1) = 9
        RenyuanFenye_YuefenFenyeWX(5, 2) = "癸水"
        RenyuanFenye_YuefenFenyeTS(5, 2) = 3
        RenyuanFenye_YuefenFenyeWX(5, 3) = "戊土"
        RenyuanFenye_YuefenFenyeTS(5, 3) = 18

        RenyuanFenye_FenyeShu(6) = 3
        RenyuanFenye_YuefenFenyeWX(6, 1) = "戊土"
        RenyuanFenye_YuefenFenyeTS(6, 1) = 5
        RenyuanFenye_YuefenFenyeWX(6, 2) = "庚金"
        RenyuanFenye_YuefenFenyeTS(6, 2) = 9
        RenyuanFenye_YuefenFenyeWX(6, 3) = "丙火"
        RenyuanFenye_YuefenFenyeTS(6, 3) = 16

        RenyuanFenye_FenyeShu(7) = 3
        RenyuanFenye_YuefenFenyeWX(7, 1) = "丙火"
        RenyuanFenye_YuefenFenyeTS(7, 1) = 10
        RenyuanFenye_YuefenFenyeWX(7, 2) = "己土"
        RenyuanFenye_YuefenFenyeTS(7, 2) = 9
        RenyuanFenye_YuefenFenyeWX(7, 3) = "丁火"
        RenyuanFenye_YuefenFenyeTS(7, 3) = 11

        RenyuanFenye_FenyeShu(8) = 3
        RenyuanFenye_YuefenFenyeWX(8, 1) = "丁火"
        RenyuanFenye_YuefenFenyeTS(8, 1) = 9
        RenyuanFenye_YuefenFenyeWX(8, 2) = "乙木"
        RenyuanFenye_YuefenFenyeTS(8, 2) = 3
        RenyuanFenye_YuefenFenyeWX(8, 3) = "己土"
        RenyuanFenye_YuefenFenyeTS(8, 3) = 18

        RenyuanFenye_FenyeShu(9) = 4
        RenyuanFenye_YuefenFenyeWX(9, 1) = "己土"
        RenyuanFenye_YuefenFenyeTS(9, 1) = 7
        RenyuanFenye_YuefenFenyeWX(9, 2) = "戊土"
        RenyuanFenye_YuefenFenyeTS(9, 2) = 3
        RenyuanFenye_YuefenFenyeWX(9, 3) = "壬水"
        RenyuanFenye_YuefenFenyeTS(9, 3) = 3
        RenyuanFenye_YuefenFenyeWX(9, 4) = "庚金"
        RenyuanFenye_YuefenFenyeTS(9, 4) = 17

        RenyuanFenye_FenyeShu(10) = 2
        RenyuanFenye_YuefenFenyeWX(10, 1) = "庚金"
        RenyuanFenye_YuefenFenyeTS(10, 1) = 10
        RenyuanFenye_YuefenFenyeWX(10, 2) = "辛金"
        RenyuanFenye_YuefenFenyeTS(10, 2) = 20

        RenyuanFenye_FenyeShu(11) = 3
        RenyuanFenye_YuefenFenyeWX(11, 1) = "辛金"
        RenyuanFenye_YuefenFenyeTS(11, 1) = 9
        RenyuanFenye_YuefenFenyeWX(11, 2) = "丁火"
        RenyuanFenye_YuefenFenyeTS(11, 2) = 3
        RenyuanFenye_YuefenFenyeWX(11, 3) = "戊土"
        RenyuanFenye_YuefenFenyeTS(11, 3) = 18

        RenyuanFenye_FenyeShu(12) = 3
        RenyuanFenye_YuefenFenyeWX(12, 1) = "戊土"
        RenyuanFenye_YuefenFenyeTS(12, 1) = 7
        RenyuanFenye_YuefenFenyeWX(12, 2) = "甲木"
        RenyuanFenye_YuefenFenyeTS(12, 2) = 5
        RenyuanFenye_YuefenFenyeWX(12, 3) = "壬水"
        RenyuanFenye_YuefenFenyeTS(12, 3) = 18
    End Sub

    ''' <summary>
    ''' Loads user-defined tables from the FenyeMode_DIY table of SaveData.mdb, in the current
    ''' user's application data folder, through the ACE OLE DB provider.
    ''' </summary>
    Public Sub readDIYdata()
        Dim connection As New OleDb.OleDbConnection
        Try
            Dim DataRoad As String
            Dim WScriptObj = My.Computer
            DataRoad = WScriptObj.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\"
            DataRoad = DataRoad & "SaveData.mdb"

            Dim Command As New OleDb.OleDbCommand
            Dim adapter As New OleDb.OleDbDataAdapter
            Dim DS As New DataSet()

            connection.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & DataRoad & ";Persist Security Info=False;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

            connection.Open()
            Command.Connection = connection

            Command.CommandText = "Select * From FenyeMode_DIY"

            adapter = New OleDb.OleDbDataAdapter(Command)
            adapter.Fill(DS, "FenyeMode_DIY")

            ' Row I - 1 of the result holds month I. Column 1 is the count, and columns 2-3, 4-5,
            ' 6-7 and 8-9 are element/day pairs. Column 0 is not read.
            For I = 1 To 12
                ' A missing row (fewer than 12 rows) throws here and reading stops. Months before
                ' it take database values, and later months keep whatever the tables already held.
                Try
                    RenyuanFenye_FenyeShu(I) = DS.Tables(0).Rows(I - 1).Item(1)
                Catch ex As Exception
                    MessageBox.Show("数据库中没有自定义人元分野数据，会调入默认数据以供修改")
                    Exit For
                End Try

                ' Each pair is read only when the count reaches it, so columns past the count may
                ' be empty in the database.
                If RenyuanFenye_FenyeShu(I) > 0 Then
                    RenyuanFenye_YuefenFenyeWX(I, 1) = DS.Tables(0).Rows(I - 1).Item(2).ToString
                    RenyuanFenye_YuefenFenyeTS(I, 1) = DS.Tables(0).Rows(I - 1).Item(3)
                End If
                If RenyuanFenye_FenyeShu(I) > 1 Then
                    RenyuanFenye_YuefenFenyeWX(I, 2) = DS.Tables(0).Rows(I - 1).Item(4).ToString
                    RenyuanFenye_YuefenFenyeTS(I, 2) = DS.Tables(0).Rows(I - 1).Item(5)
                End If
                If RenyuanFenye_FenyeShu(I) > 2 Then
                    RenyuanFenye_YuefenFenyeWX(I, 3) = DS.Tables(0).Rows(I - 1).Item(6).ToString
                    RenyuanFenye_YuefenFenyeTS(I, 3) = DS.Tables(0).Rows(I - 1).Item(7)
                End If
                If RenyuanFenye_FenyeShu(I) > 3 Then
                    RenyuanFenye_YuefenFenyeWX(I, 4) = DS.Tables(0).Rows(I - 1).Item(8).ToString
                    RenyuanFenye_YuefenFenyeTS(I, 4) = DS.Tables(0).Rows(I - 1).Item(9)
                End If
            Next


            connection.Close()
            connection.ConnectionString = Nothing
            Command.CommandText = Nothing
            adapter.Dispose()
            adapter = Nothing
            DS.Dispose()
            DS = Nothing
            Command.Dispose()
            Command = Nothing
            connection = Nothing
        Catch ex As Exception
            If connection IsNot Nothing Then connection.Dispose()
            MessageBox.Show("调入原定义数据失败，如再次启动程序后仍然有错，请检查数据库！")
        End Try
    End Sub

    Public RYSL_fromFolatButton As Boolean

    ''' <summary>
    ''' Converts to seconds. A positive day count gives days × 86400. Otherwise the date's day of
    ''' month, hour, minute and second are summed as seconds, e.g. day 3 at 12:00:00 gives 3 × 86400
    ''' + 43200 = 302400.
    ''' </summary>
    Function ChangeToSecond(Input_Time As Date, input_Tianshu As Integer) As Double
        If input_Tianshu > 0 Then
            ChangeToSecond = input_Tianshu * 86400
        Else
            Dim Second As Long = Input_Time.Day * 86400 + Input_Time.Hour * 3600 + Input_Time.Minute * 60 + Input_Time.Second
            ChangeToSecond = Second
        End If
    End Function
End Module
End Namespace
