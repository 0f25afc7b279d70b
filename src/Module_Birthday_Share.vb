Namespace telneria
''' <summary>
''' Typing helpers shared by the date combo boxes.
''' </summary>
Module Module_Birthday_Share
    Public Sub ComboBox_Format_Keyup(cb As ComboBox, e As KeyEventArgs, oldKeyCode As Integer)
    End Sub

    Public Sub ComboBox_Format_Kepress(cb As ComboBox, e As KeyPressEventArgs)
    End Sub
End Module
End Namespace
