Namespace telneria
''' <summary>
''' The main window: page 0 of TabControl hosts Plate_Main_Frm (专业盘), page 1 Plate_Simple_Frm (简盘);
''' the top row opens the birthday input, the history and the other windows; Label_Status shows hints.
''' </summary>
Public Class MainWindow_Form

    ''' <summary>
    ''' Both plate forms are placed inside their tab pages here, so they show as pages rather than
    ''' separate windows; the Back button is later re-enabled by its own click handler's check.
    ''' </summary>
    Private Sub MainWindow_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        HostForm(Plate_Main_Frm, TabPage_Main)
        HostForm(Plate_Simple_Frm, TabPage_Simple)
        Button_Back.Enabled = False
        Button_History.Enabled = False
    End Sub

    Private Sub HostForm(frm As Form, page As TabPage)
        ' Exits when the form is already on this page, so a repeated call does not add it twice.
        If frm Is Nothing OrElse frm.Parent Is page Then Exit Sub
        frm.Owner = Nothing
        ' TopLevel must be False before Controls.Add, because adding a top-level form to a control
        ' throws.
        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.Dock = DockStyle.Fill
        page.Controls.Add(frm)
        frm.Show()
    End Sub

    Private Sub MainWindow_Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing the main window ends the whole application, including any other forms still
        ' open.
        Application.Exit()
    End Sub

    Private Sub Button_Birthday_Click(sender As Object, e As EventArgs) Handles Button_Birthday.Click
        If ChungzPaipan_inputForm.Visible Then ChungzPaipan_inputForm.Hide()
        PersonInfo_Frm.Show()
        PersonInfo_Frm.Activate()
    End Sub

    Private Sub Button_History_Click(sender As Object, e As EventArgs) Handles Button_History.Click
        ' PointToScreen turns the bottom of the top panel into screen coordinates, because the
        ' history menu is a separate window positioned on the screen.
        Form_HistoryMenu.Top = PointToScreen(New Point(0, Panel_Top.Bottom)).Y
        Form_HistoryMenu.Historyshuchu()
    End Sub

    '后退：调入上一个历史命盘
    Private Sub Button_Back_Click(sender As Object, e As EventArgs) Handles Button_Back.Click
        ' Steps back only when the previous history slot holds a record, judged by History_Sex
        ' being set. For example, with HistorySX = 1 and slot 0 filled, it loads slot 0.
        If HistorySX > 0 AndAlso History_Sex(HistorySX - 1) IsNot Nothing Then
            HistorySX -= 1
            RefreshHistory(HistorySX)
        End If
        ' Recomputed after every click, so the button turns off at slot 0 or when the previous
        ' slot is empty.
        Button_Back.Enabled = HistorySX > 0 AndAlso History_Sex(HistorySX - 1) IsNot Nothing
    End Sub

    Private Sub Button_Hechong_Click(sender As Object, e As EventArgs) Handles Button_Hechong.Click
        ' A closed form is disposed, so a new one is created and the main plate is redrawn right
        ' after.
        If Frm_GanZhiHechong.IsDisposed Then
            Frm_GanZhiHechong = New Form_GanZhiHechong
            Plate_Main_Frm.DrawPicture_MainPlate()
        End If
        Frm_GanZhiHechong.Show()
    End Sub

    Private Sub Button_Business_Click(sender As Object, e As EventArgs) Handles Button_Business.Click
        If Business_Frm.IsDisposed Then Business_Frm = New Business_Form
        Business_Frm.Show()
    End Sub

    '主盘缩放
    Private Sub TrackBar_Scale_Scroll(sender As Object, e As EventArgs) Handles TrackBar_Scale.Scroll
        ' The bar value is divided by 10 to give the scale factor, e.g. 15 gives 1.5.
        Plate_Main_Frm.MainPlate_Scale_Manual(TrackBar_Scale.Value / 10)
    End Sub

    Private Sub Controls_MouseMove(sender As Object, e As MouseEventArgs) Handles Button_Birthday.MouseMove, Button_History.MouseMove, Button_Back.MouseMove, Button_Hechong.MouseMove, Button_Business.MouseMove, TrackBar_Scale.MouseMove
        ' The hovered control's Tag is shown as the status hint.
        Label_Status.Text = CType(sender, Control).Tag
    End Sub

End Class
End Namespace
