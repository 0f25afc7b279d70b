' Shifts a clock time to true solar time by adding a longitude offset measured from 120° east and
' a per-date correction in seconds read from the TrueSolarTime_Diff table. Both public functions
' must set MonthAndDay before calling TrueSolarTimeDiff, which leaves its result in the shared
' TruetimeDiff.
Namespace telneria
Module Function_TrueSolarTime

    Private TruetimeDiff As Integer '真太阳计算-时差 
    Private MonthAndDay As String '月和日，用于求真太阳时时差计算

    Public Function True_Solartime(ByVal Time_GL As DateTime, ByVal Input_Jingdu As Double) As DateTime
        On Error GoTo L0
        Dim DiffSecond_JD As Integer '东八区，120度，标准真太阳时
        ' Each degree east of 120° adds four minutes; e.g. longitude 116.4 gives −3.6 × 240 = −864
        ' seconds.
        DiffSecond_JD = Math.Round(((Input_Jingdu - 120) * 4 * 60), 0)


        Dim s_temp As String = Time_GL.Month & "/" & Time_GL.Day
        MonthAndDay = s_temp

        TrueSolarTimeDiff()
        Return CDate(Format(DateAdd("s", DiffSecond_JD + TruetimeDiff, Time_GL), "yyyy/MM/dd H:mm")) '返回真太阳时
L0:
        MessageBox.Show("程序无法计算真太阳时，请检查您的日期输入是否正确。")

    End Function

    ''' <summary>
    ''' Scans every row and keeps the last whose second column equals MonthAndDay, such as "3/5";
    ''' with no match, TruetimeDiff keeps its previous value.
    ''' </summary>
    Private Sub TrueSolarTimeDiff()
        For i = 0 To mdbDataSet_AppRun.Tables("TrueSolarTime_Diff").Rows.Count - 1
            If mdbDataSet_AppRun.Tables("TrueSolarTime_Diff").Rows(i).Item(1).ToString = MonthAndDay Then
                TruetimeDiff = mdbDataSet_AppRun.Tables("TrueSolarTime_Diff").Rows(i).Item(2)
            End If
        Next
    End Sub

    Public Function True_Solartime_Longitude(ByVal Time_GL As DateTime, ByVal Longitude As Double) As DateTime
        On Error GoTo L0
        Dim DiffSecond_JD As Integer '东八区，120度，标准真太阳时
        DiffSecond_JD = Math.Round(((Longitude - 120) * 4 * 60), 0)


        Dim s_temp As String = Time_GL.Month & "/" & Time_GL.Day
        MonthAndDay = s_temp

        TrueSolarTimeDiff()
        Return DateAdd("s", DiffSecond_JD + TruetimeDiff, Time_GL) '返回真太阳时
L0:
        MessageBox.Show("程序无法计算真太阳时，请检查您的日期输入是否正确。")

    End Function

End Module
End Namespace
