' Keeps a ten-slot history of charts in parallel arrays that share one index, and replays a chosen
' slot. writeToHistory slides the kept entries down one slot and copies the current global inputs
' into slot 9, so slot 9 always holds the newest entry. CunpanSX tracks where the kept entries
' begin, and HistorySX is reset to the newest slot. RefreshHistory reads one slot back, sends it
' to either PersonInfo_Frm or ChungzPaipan_inputForm, and calls that form's confirm routine.
' if_History_Paipan is raised while the replay runs.
Imports telneria.Module_Time
Namespace telneria
Module Module_History
    '用于显示/刷新历史排盘显示用
    Public Const HistoryNum As Integer = 9
    Public HistoryMenuLostCanLostFoucus As Boolean = False
    Public History_Province(HistoryNum) As String
    Public History_City(HistoryNum) As String
    Public History_Country(HistoryNum) As String
    Public History_enterLongitude(HistoryNum) As Double
    Public History_Sex(HistoryNum) As String
    Public History_Name(HistoryNum) As String
    Public History_Sel_Longitude(HistoryNum) As Boolean
    Public History_Sel_TrueSolarTime(HistoryNum) As Boolean
    Public History_GL(HistoryNum) As Date
    Public History_GLyear(HistoryNum) As Integer
    Public History_GLmonth(HistoryNum) As Integer
    Public History_GLday(HistoryNum) As Integer
    Public History_GLhour(HistoryNum) As Integer
    Public History_GLminute(HistoryNum) As Integer
    Public History_YearTG(HistoryNum) As String
    Public History_YearDZ(HistoryNum) As String
    Public History_MonthTG(HistoryNum) As String
    Public History_MonthDZ(HistoryNum) As String
    Public History_DayTG(HistoryNum) As String
    Public History_DayDZ(HistoryNum) As String
    Public History_TimeTG(HistoryNum) As String
    Public History_TimeDZ(HistoryNum) As String
    ''' <summary>
    ''' Set to 9, the newest slot, after every save.
    ''' </summary>
    Public HistorySX As Integer = HistoryNum
    ''' <summary>
    ''' Starts at 9 and drops by one per save, never below 0. Until the history is full, the slots
    ''' from CunpanSX + 1 to 9 hold saved entries.
    ''' </summary>
    Public CunpanSX As Integer = HistoryNum
    Public History_ChunSizhuPaipan(HistoryNum) As Boolean
    Public if_History_Paipan As Boolean = False
    Public Sub writeToHistory()
        ' Moves each kept entry one slot lower. On the first save the loop runs from 9 to 8, so it
        ' does nothing. On the second save it only copies slot 9 into slot 8. Once CunpanSX
        ' reaches 0, slot 0 (the oldest entry) is overwritten, so at most ten entries are kept.
        For i = CunpanSX To HistoryNum - 1
            History_Province(i) = History_Province(i + 1)
            History_City(i) = History_City(i + 1)
            History_Country(i) = History_Country(i + 1)
            History_enterLongitude(i) = History_enterLongitude(i + 1)
            History_Sex(i) = History_Sex(i + 1)
            History_Name(i) = History_Name(i + 1)
            History_Sel_Longitude(i) = History_Sel_Longitude(i + 1)
            History_Sel_TrueSolarTime(i) = History_Sel_TrueSolarTime(i + 1)
            History_GLyear(i) = History_GLyear(i + 1)
            History_GLmonth(i) = History_GLmonth(i + 1)
            History_GLday(i) = History_GLday(i + 1)
            History_GLhour(i) = History_GLhour(i + 1)
            History_GLminute(i) = History_GLminute(i + 1)
            History_YearTG(i) = History_YearTG(i + 1)
            History_YearDZ(i) = History_YearDZ(i + 1)
            History_MonthTG(i) = History_MonthTG(i + 1)
            History_MonthDZ(i) = History_MonthDZ(i + 1)
            History_DayTG(i) = History_DayTG(i + 1)
            History_DayDZ(i) = History_DayDZ(i + 1)
            History_TimeTG(i) = History_TimeTG(i + 1)
            History_TimeDZ(i) = History_TimeDZ(i + 1)
            History_ChunSizhuPaipan(i) = History_ChunSizhuPaipan(i + 1)
        Next
        ' The newest entry always goes into slot 9, the same value as HistoryNum.
        History_Province(9) = Global_Province_BirPaipan
        History_City(9) = Global_City_BirPaipan
        History_Country(9) = Global_Country_BirPaipan
        History_enterLongitude(9) = Global_BirPaipan_Jingdu
        ' Only the name and sex depend on the ChunGZ mode. Location, longitude and the date fields
        ' always come from the BirPaipan globals.
        If Global_ifChunGZPaipan = False Then
            History_Sex(9) = Global_BirPaipan_Sex
            History_Name(9) = Global_BirPaipan_Name
        Else
            History_Sex(9) = Global_ChunGZ_Sex
            History_Name(9) = Global_ChunGZ_Name
        End If
        History_Sel_Longitude(9) = Global_BirPaipan_IFshuruJingdu
        History_Sel_TrueSolarTime(9) = Global_BirPaipan_IfST
        History_GLyear(9) = Global_BirPaipan_GLBirthday.Year
        History_GLmonth(9) = Global_BirPaipan_GLBirthday.Month
        History_GLday(9) = Global_BirPaipan_GLBirthday.Day
        History_GLhour(9) = Global_BirPaipan_GLBirthday.Hour
        History_GLminute(9) = Global_BirPaipan_GLBirthday.Minute
        ' The eight pillar fields are always taken from the ChunGZ globals, whichever mode
        ' produced the chart.
        History_YearTG(9) = Global_ChunGZ_YearTG
        History_YearDZ(9) = Global_ChunGZ_YearDZ
        History_MonthTG(9) = Global_ChunGZ_MonthTG
        History_MonthDZ(9) = Global_ChunGZ_MonthDZ
        History_DayTG(9) = Global_ChunGZ_DayTG
        History_DayDZ(9) = Global_ChunGZ_DayDZ
        History_TimeTG(9) = Global_ChunGZ_TimeTG
        History_TimeDZ(9) = Global_ChunGZ_TimeDZ
        History_ChunSizhuPaipan(9) = Global_ifChunGZPaipan
        ' The test runs before the decrement, so the first save leaves the buttons unchanged. From
        ' the second save on, an older entry exists to go back to.
        If CunpanSX < 9 Then
            Main_Window.Button_Back.Enabled = True
            Main_Window.Button_History.Enabled = True
        End If
        HistorySX = 9
        CunpanSX = CunpanSX - 1
        ' Clamping at 0 keeps later loops starting at slot 0, so each save after the tenth shifts
        ' every slot.
        If CunpanSX < 0 Then
            CunpanSX = 0
        End If
    End Sub
    ''' <summary>
    ''' ShuzuSX selects the slot and must be between 0 and HistoryNum.
    ''' </summary>
    Public Sub RefreshHistory(ByVal ShuzuSX As Integer)
        '该函数用于自动重新排最新的排盘，用于刷新显示历史命盘
        if_History_Paipan = True
        Dim Cal_Prov(3) As String
        Cal_Prov(0) = History_Province(ShuzuSX)
        Cal_Prov(1) = History_City(ShuzuSX)
        Cal_Prov(2) = History_Country(ShuzuSX)
        ' The fourth element carries the saved longitude as text, next to the three place names.
        Cal_Prov(3) = History_enterLongitude(ShuzuSX).ToString
        Dim Cal_Sex As String = History_Sex(ShuzuSX)
        Dim Cal_Name As String = History_Name(ShuzuSX)
        Dim Cal_IfCityLongitude As Boolean = History_Sel_Longitude(ShuzuSX)
        Dim Cal_IfTureNoon As Boolean = History_Sel_TrueSolarTime(ShuzuSX)
        Dim Cal_GLyear As Integer = History_GLyear(ShuzuSX)
        Dim Cal_GLmonth As Integer = History_GLmonth(ShuzuSX)
        Dim Cal_GLday As Integer = History_GLday(ShuzuSX)
        Dim Cal_GLhour As Integer = History_GLhour(ShuzuSX)
        Dim Cal_GLminute As Integer = History_GLminute(ShuzuSX)
        ' The parts are joined into text and converted implicitly to Date. For example, 2001, 3,
        ' 5, 14, 7 gives "2001/3/5  14:7".
        Dim Cal_GLbirthday As Date = Cal_GLyear & "/" & Cal_GLmonth & "/" & Cal_GLday & "  " & Cal_GLhour & ":" & Cal_GLminute
        ' Eight pieces in the order year, month, day, hour, each a TG followed by its DZ.
        Dim ChunGZ_Sizhu As String = History_YearTG(ShuzuSX) & History_YearDZ(ShuzuSX) & History_MonthTG(ShuzuSX) & History_MonthDZ(ShuzuSX) &
        History_DayTG(ShuzuSX) & History_DayDZ(ShuzuSX) & History_TimeTG(ShuzuSX) & History_TimeDZ(ShuzuSX)
        ' The saved mode flag decides the path: a date-based replay through PersonInfo_Frm, or a
        ' pillar replay through ChungzPaipan_inputForm.
        If History_ChunSizhuPaipan(ShuzuSX) = False Then
            PersonInfo_Frm.Refresh_BirthdayWin_Auto(Cal_Name, Cal_Sex, Cal_GLbirthday _
        , 0, 0, 0, 0, 0, Cal_Prov, Cal_IfTureNoon, Cal_IfCityLongitude, True, False)
            PersonInfo_Frm.Paipan_ConfirmKeyDwon()
        Else
            ChungzPaipan_inputForm.Refresh_ChunGZ(Cal_Name, Cal_Sex, ChunGZ_Sizhu)
            ChungzPaipan_inputForm.ChunGZPaipan_ConfirmKeyDwon()
        End If
        if_History_Paipan = False
    End Sub
End Module
End Namespace
