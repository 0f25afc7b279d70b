Namespace telneria
''' <summary>
''' State shared by the date-selection windows (Form_Zeri, Form_ZeriDetail).
''' </summary>
Module Module_Zeri
    ''' <summary>
    ''' Number of 择日 candidates picked so far, 0 to 10.
    ''' </summary>
    Public Global_Zeri_controlSX As Integer = 0

    ''' <summary>
    ''' YesRizhu of SingleZhuPaipanList: Qiankun marks the day pillar, blank000 any other pillar.
    ''' </summary>
    Public Enum messageShiyun
        blank000 = 0
        Qiankun = 1
    End Enum
End Module
End Namespace
