' Builds and shows a drop-down list of saved charts from Module_History's parallel arrays, with
' one clickable label per slot. Historyshuchu disposes the old labels and rebuilds them through
' AddHistoryControl. Each label's name carries its slot index, which lab_Click hands to
' RefreshHistory. The form is one shared instance in SubMain, so a user close or a focus loss only
' hides it.
Imports telneria.Module_MainPlate

Namespace telneria
Public Class Frm_HistoryMenu

    Private Sub Frm_HistoryMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Matches the menu's width to the main window's button row, from Button_Back's left edge
        ' to Button_Birthday's right edge.
        Width = SubMain.Main_Window.Button_Birthday.Left + SubMain.Main_Window.Button_Birthday.Width - SubMain.Main_Window.Button_Back.Left
    End Sub
    Private Sub Frm_HistoryMenu_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close becomes a hide, so the shared instance survives; other close reasons,
        ' such as shutdown, proceed normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        On Error Resume Next
        e.Cancel = True
        Hide()
        Call SubMain.Main_Window.Focus()

    End Sub

    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        SubMain.Main_Window.Label_Status.Text = "历史排盘数据，点击调入排盘。"
    End Sub

    Public Sub Frm_HistoryMenu_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        ' Each focus loss toggles the flag. When it is False it is set True and the menu stays
        ' open; when it is True it is reset and the menu hides.
        If Module_History.HistoryMenuLostCanLostFoucus = False Then
            Module_History.HistoryMenuLostCanLostFoucus = True
            Exit Sub
        Else
            Module_History.HistoryMenuLostCanLostFoucus = False
        End If
        Me.Hide()
    End Sub

    Public Sub Historyshuchu()
        ' Old labels are copied out before Clear so they can still be disposed. Each font is read
        ' before Dispose and then freed, since AddHistoryControl gives every label its own Font.
        Dim OldControls(Panel_HistoryMenu.Controls.Count - 1) As Control
        Panel_HistoryMenu.Controls.CopyTo(OldControls, 0)
        Panel_HistoryMenu.Controls.Clear()
        For Each OldCtl As Control In OldControls
            Dim OldFont As Font = OldCtl.Font
            OldCtl.Dispose()
            If TypeOf OldCtl Is Label AndAlso OldFont IsNot Control.DefaultFont Then OldFont.Dispose()
        Next

        Dim TextTemp As String
        Dim IndexTemp, Shuzusx, MenuSX As Integer
        MenuSX = 0

        ' Finds the first slot whose sex is set (VB treats Nothing and an empty string as equal
        ' here), then lists that slot and every later one. Each row is numbered 10 - j, so a first
        ' used slot of 7 gives rows 3, 2 and 1 for slots 7, 8 and 9.
        For i = 0 To 9
            If Not Module_History.History_Sex(i) = Nothing Then
                For j = i To 9
                    Shuzusx = 9 - j + 1

                    If Module_History.History_ChunSizhuPaipan(j) = False Then
                        TextTemp = Shuzusx & "：" & Module_History.History_Name(j) & " " & Module_History.History_Sex(j) & " " & Module_History.History_GLyear(j) & "年" & Module_History.History_GLmonth(j) & "月" & Module_History.History_GLday(j) & "日 " & Module_History.History_Province(j) & Module_History.History_City(j)
                    Else
                        TextTemp = Shuzusx & "：" & Module_History.History_Name(j) & " " & Module_History.History_Sex(j) & " " & Module_History.History_YearTG(j) & Module_History.History_YearDZ(j) & " " & Module_History.History_MonthTG(j) & Module_History.History_MonthDZ(j) & " " & Module_History.History_DayTG(j) & Module_History.History_DayDZ(j) & " " & Module_History.History_TimeTG(j) & Module_History.History_TimeDZ(j)
                    End If
                    IndexTemp = j
                    AddHistoryControl(TextTemp, IndexTemp, MenuSX)

                    MenuSX += 1

                Next
                Exit For
            End If
        Next
        ' Allows 30 per row plus a margin of 5, so 3 rows give 95, or 5 when no slot is used.
        SubMain.Form_HistoryMenu.Height = MenuSX * 30 + 5
        SubMain.Form_HistoryMenu.Panel_HistoryMenu.Height = SubMain.Form_HistoryMenu.Height
        SubMain.Form_HistoryMenu.Left = 0
        SubMain.Form_HistoryMenu.Show()
    End Sub

    Private Sub AddHistoryControl(ButtonText As String, ShuzuSx As Integer, ButtonSX As Integer)
        Dim LblTemp1 As New Label

        With LblTemp1
            ' The name is the only link back to the history arrays; lab_Click strips "Label" to
            ' recover the index, so "Label7" gives "7".
            .Name = "Label" + ShuzuSx.ToString
            .BackColor = Panel_HistoryMenu.BackColor
            .ForeColor = Color.DarkSlateGray
            .Font = New Font(.Font.FontFamily, 10, .Font.Style, .Font.Unit)
            .BorderStyle = BorderStyle.None
            .Text = ButtonText
            .TextAlign = ContentAlignment.MiddleLeft
            .AutoSize = True
            .Width = Panel_HistoryMenu.Width - 10
            .Height = 30
            .Location = New Point(5, ButtonSX * LblTemp1.Height + 5)

        End With

        Panel_HistoryMenu.Controls.Add(LblTemp1)
        AddHandler LblTemp1.Click, AddressOf lab_Click
        AddHandler LblTemp1.MouseMove, AddressOf lab_MouseMove
        AddHandler LblTemp1.MouseLeave, AddressOf lab_MouseLeave
    End Sub

    Private Sub lab_Click(sender As Object, e As EventArgs)
        RefreshHistory(Replace(CType(sender, Label).Name, "Label", ""))
    End Sub

    Private Sub lab_MouseMove(sender As Object, e As EventArgs)
        CType(sender, Label).BackColor = Color.LightGray
    End Sub

    Private Sub lab_MouseLeave(sender As Object, e As EventArgs)
        CType(sender, Label).BackColor = Panel_HistoryMenu.BackColor
    End Sub


End Class

End Namespace
