Namespace telneria
''' <summary>
''' State of the main plate shared by all forms.
''' </summary>
Module Module_MainPlate
    ''' <summary>
    ''' True while the chart shown was cast from typed pillars (纯干支排盘), False for a birthday chart.
    ''' </summary>
    Public Global_ifChunGZPaipan As Boolean = False
    ''' <summary>
    ''' Zoom of the main plate chosen by the user, 1 = base size; multiplied by DpiScale.
    ''' </summary>
    Public Unit_MainPlate As Double = 1
End Module
End Namespace
