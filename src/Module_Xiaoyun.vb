Namespace telneria
''' <summary>
''' 大运 and 小运 pillars of a chart.
''' </summary>
Module Module_Xiaoyun
    Public Function Calculate_Dayun(MonthTG As String, MonthDZ As String, NannvYingyang As String) As String()
        Dim result(9) As String
        Return result
    End Function

    Public Function Ganzhi_Xiaoyun(TimeGZ As String, NannvYingyang As String) As String()
        Dim result(99) As String
        Return result
    End Function
End Module
End Namespace
