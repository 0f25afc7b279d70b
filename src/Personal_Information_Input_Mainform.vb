Namespace telneria
''' <summary>
''' Birthday input (生日排盘): name, sex, Gregorian or lunar date and time, place or longitude.
''' </summary>
Public Class Personal_Information_Input_Mainform
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox_GLYear As New ComboBox, ComboBox_GLMonth As New ComboBox, ComboBox_GLDay As New ComboBox,
        ComboBox_GLHour As New ComboBox, ComboBox_GLMinute As New ComboBox
    Friend WithEvents ComboBox_NLYear As New ComboBox, ComboBox_NLMonth As New ComboBox, ComboBox_NLDay As New ComboBox,
        ComboBox_NLHour As New ComboBox, ComboBox_NLMinute As New ComboBox

    Public Sub Refresh_BirthdayWin_Auto(name As String, sex As String, glDate As Date, nlYear As Integer, nlMonth As Integer,
            nlDay As Integer, nlHour As Integer, nlMinute As Integer, division() As String, ifTrueSolar As Boolean,
            ifLongitude As Boolean, useGregorian As Boolean, leapMonth As Boolean)
    End Sub

    Public Sub Paipan_ConfirmKeyDwon()
    End Sub
End Class
End Namespace
