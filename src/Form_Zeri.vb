' Keeps a list of up to ten chosen dates as stacked buttons in Panel_Selected, and mirrors each
' one as a column in the TableLayoutPanel of Frm_ZeriDetail, with a Panel in row 0 and a
' PictureBox in row 1. Global_Zeri_controlSX is the shared count: button N is named
' "ButtonSelectedN", sits at Top N*35 and shows the text "N | date | pillars", and the controls in
' detail column N have names ending in "DetailN". When RadioButton_Click is unchecked, dragging a
' button swaps it with the button under the cursor, and on release BottonOrder rebuilds the table
' in the new order and renumbers names and texts. When RadioButton_Order is unchecked, clicking a
' button re-runs the chart for its date; the context menu deletes the button that was hovered
' last.
Namespace telneria
Public Class Form_Zeri

    ''' <summary>
    ''' Top of the slot the dragged button returns to on mouse-up; it is updated whenever a swap
    ''' hands the dragged button a new slot.
    ''' </summary>
    Private moveLableTop As Integer
    ''' <summary>
    ''' Screen position of the cursor at mouse-down, used for the 10-pixel vertical threshold that
    ''' separates a drag from a click.
    ''' </summary>
    Private OrginalMouseLocation As Point
    Private Sub Form_Zeri_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each load starts with an empty selection, so the detail table is emptied to match and a
        ' disposed detail form is recreated before it is used.
        Global_Zeri_controlSX = 0
        Panel_Selected.Width = Me.ClientSize.Width
        Panel_Selected.Top = 10
        Me.Left = -10
        Me.Top = 80
        If Frm_ZeriDetail.IsDisposed = True Then
            Frm_ZeriDetail = New Form_ZeriDetail
        End If
        Frm_Zeri.Owner = Main_Window
        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls.Clear()
    End Sub

    Private Sub Form_Zeri_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is intercepted; the form is hidden instead of disposed, so the buttons
        ' and the count survive until the form is shown again. Other close reasons proceed
        ' normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Button_Clear_Click(sender As Object, e As EventArgs) Handles Button_Clear.Click
        If MessageBox.Show("您将要删除所有择日信息吗？", "删除确认", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            ' The count is reset only after both the buttons and the detail columns are gone, so
            ' the numbering restarts at 0 for the next AddControl.
            Panel_Selected.Controls.Clear()
            Frm_ZeriDetail.ClearControl()
            System.Windows.Forms.Application.DoEvents()
            Global_Zeri_controlSX = 0
        End If
    End Sub

    Private Sub Button_Selected_Click(sender As Object, e As EventArgs) Handles Button_Selected.Click
        ' With at least one date chosen, element 5 of the string array in the Tag of detail column
        ' 0's TextBox is compared with the current province+city+country string, and the user is
        ' asked to confirm if the place differs.
        If Global_Zeri_controlSX > 0 Then
            Dim TxBox As TextBox = CType(CType(Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls("Panel_Detail" & "0"), Panel).Controls("TextBox_SelTime_" & "Detail" & "0"), TextBox)
            Dim TxBoxData(4) As String
            TxBoxData = CType(TxBox.Tag, String())
            Dim ProvinceInfo As String = TxBoxData(5)
            Dim zerichuansheng As String = Global_Province_BirPaipan & Global_City_BirPaipan & Global_Country_BirPaipan
            If zerichuansheng <> ProvinceInfo Then
                Dim msgrst As Integer = MessageBox.Show("程序检测到您目前选择的地区与原来的不同，要继续选择吗？", "出生地变更", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                ' MessageBox.Show returns a DialogResult; OK has the value 1 in both DialogResult
                ' and MsgBoxResult, so this comparison holds.
                If msgrst <> MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
        End If
        If Global_ifChunGZPaipan = True Then
            MessageBox.Show("纯干支排盘数据不能选择！")
            Exit Sub
        End If
        ' Each of the time, month and year branches that appears in the string returned by XunKong
        ' for the day stem and branch adds a marker to the warning text.
        Dim dayXunkong As String = XunKong(Global_BirPaipan_DayTG, Global_BirPaipan_DayDZ)
        Dim zeriInfoStr As String = ""
        If InStr(dayXunkong, Global_BirPaipan_TimeDZ) > 0 Then zeriInfoStr = " 时空"
        If InStr(dayXunkong, Global_BirPaipan_MonthDZ) > 0 Then zeriInfoStr &= " 月空"
        If InStr(dayXunkong, Global_BirPaipan_YearDZ) > 0 Then zeriInfoStr &= " 年空"
        ' These four scans over the RichTextBoxes of the star list append a marker once for every
        ' box that contains the word, so the same marker can appear more than once.
        For Each ctl As Control In SubMain.Form_StarsList.Panel_Stars.Controls
            If TypeOf ctl Is RichTextBox Then
                If InStr(ctl.Text, "童子") > 0 Then
                    zeriInfoStr &= " 童子"
                End If
            End If
        Next
        For Each ctl As Control In SubMain.Form_StarsList.Panel_Stars.Controls
            If TypeOf ctl Is RichTextBox Then
                If InStr(ctl.Text, "魁罡") > 0 Then
                    zeriInfoStr &= " 魁罡"
                End If
            End If
        Next
        For Each ctl As Control In SubMain.Form_StarsList.Panel_Stars.Controls
            If TypeOf ctl Is RichTextBox Then
                If InStr(ctl.Text, "金神") > 0 Then
                    zeriInfoStr &= " 金神"
                End If
            End If
        Next
        For Each ctl As Control In SubMain.Form_StarsList.Panel_Stars.Controls
            If TypeOf ctl Is RichTextBox Then
                If InStr(ctl.Text, "四废") > 0 Then
                    zeriInfoStr &= " 四废日"
                End If
            End If
        Next
        If zeriInfoStr <> "" Then
            Dim zerimsg As Integer = MessageBox.Show("当前日期" & zeriInfoStr & "，要继续选择吗？", "选择日期", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If zerimsg <> MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If
        ' The leading number is the index the new button and detail column receive; it is the
        ' count before the increment below, so the first selection is "0 | …".
        Dim ControlInfo As String = Global_Zeri_controlSX & " | " & Global_BirPaipan_GLBirthday.ToString & " | " & Global_BirPaipan_AllsizhuGZ
        ' The cap of 10 keeps every index a single digit (0 to 9), which Bon_MouseEnter and
        ' ChangeBackControlName rely on when they read or strip one character.
        If Global_Zeri_controlSX < 10 Then
            AddControl(ControlInfo)
            Global_Zeri_controlSX += 1
            ' The new column index is count-1 after the increment, for example the third selection
            ' gives count 3 and column 2.
            Frm_ZeriDetail.TableDimensionChange(Global_Zeri_controlSX - 1)

            Frm_ZeriDetail.Label_Info.Text = Global_BirPaipan_Name & " " & Global_BirPaipan_Sex & " " & Global_Province_BirPaipan & " " & Global_City_BirPaipan & " " & Global_Country_BirPaipan
            System.Windows.Forms.Application.DoEvents()
        Else
            MessageBox.Show("最多只能选择10个时辰")
        End If
    End Sub

    ''' <summary>
    ''' Builds one selection button from the current count, which must not yet be incremented: with
    ''' a count of 3 the button is named ButtonSelected3 and placed at Top 3*(30+5)=105. All six
    ''' mouse handlers are attached here, and the shared context menu supplies the delete action.
    ''' </summary>
    Sub AddControl(printText As String)
        Dim BtnNew As New Button
        Panel_Selected.Controls.Add(BtnNew)
        With BtnNew
            .Name = "ButtonSelected" & Global_Zeri_controlSX
            .BackColor = Color.White
            .ForeColor = Color.DarkSlateGray
            .Font = New Drawing.Font(.Font.FontFamily, 10, .Font.Style, .Font.Unit)
            .FlatStyle = FlatStyle.Flat
            .Text = printText
            .TextAlign = ContentAlignment.MiddleLeft
            .AutoSize = False
            .Width = Panel_Selected.Width - 20
            .Height = 30
            .Location = New Point(10, Global_Zeri_controlSX * (.Height + 5))
            .AllowDrop = True
            .ContextMenuStrip = ContextMenuStrip_Zeri
        End With
        AddHandler BtnNew.Click, AddressOf Bon_Click
        AddHandler BtnNew.MouseMove, AddressOf Bon_MouseMove
        AddHandler BtnNew.MouseLeave, AddressOf Bon_MouseLeave
        AddHandler BtnNew.MouseDown, AddressOf Bon_Mousedown
        AddHandler BtnNew.MouseUp, AddressOf Bon_Mouseup
        AddHandler BtnNew.MouseEnter, AddressOf Bon_MouseEnter
    End Sub

    Private Sub Bon_Mousedown(sender As Object, e As MouseEventArgs)
        ' Drag starts only in ordering mode. Tag=1 marks the button as being dragged, and
        ' Panel_Selected.Tag stores the grab offset inside the button so that Bon_MouseMove keeps
        ' the cursor at the same spot on it.
        If Not RadioButton_Click.Checked Then
            Dim b As Button = DirectCast(sender, Button)
            Try
                b.Tag = 1
                Panel_Selected.Tag = e.Y

                b.Parent = Panel_Selected
                b.BringToFront()

                moveLableTop = b.Top
                OrginalMouseLocation = MousePosition
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Bon_Mouseup(sender As Object, e As EventArgs)
        If Not RadioButton_Click.Checked Then
            Dim b As Button = DirectCast(sender, Button)
            ' Dropping snaps the button into its last assigned slot, not where the cursor is. The
            ' detail table is rebuilt only if the cursor moved more than 10 pixels vertically, and
            ' it stays hidden while BottonOrder moves its controls.
            b.Tag = 0
            b.Top = moveLableTop
            If (OrginalMouseLocation.Y - MousePosition.Y > 10) Or (MousePosition.Y - OrginalMouseLocation.Y > 10) Then
                Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Visible = False
                BottonOrder()
                Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Visible = True
            End If
        End If
    End Sub
    Private Sub BottonOrder()
        Dim itemTop(10) As Integer
        For Each ctl As Control In Panel_Selected.Controls
            If InStr(ctl.Name, "ButtonSelected") > 0 Then
                For I As Integer = 0 To Global_Zeri_controlSX - 1
                    If ctl.Top = I * (ctl.Height + 5) Then
                        Dim tgLoc As Integer = InStr(ctl.Text, " | ")
                        itemTop(I) = CInt(ctl.Text.Substring(0, tgLoc))
                    End If
                Next
            End If
        Next

        For I As Integer = 0 To Global_Zeri_controlSX - 1
            ' Panels are moved onto the detail form itself so that they stay findable by name
            ' through Frm_ZeriDetail.Controls after the table is cleared.
            Dim PanelZeri As Panel = CType(Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls("Panel_Detail" & itemTop(I)), Panel)
            Dim PictureboxZeri As PictureBox = CType(Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls("Picturebox_Detail" & itemTop(I)), PictureBox)
            PanelZeri.Parent = Frm_ZeriDetail
            PictureboxZeri.Parent = Frm_ZeriDetail
        Next

        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls.Clear()

        For I As Integer = 0 To Global_Zeri_controlSX - 1
            '先把主PANEL抓出来。
            Dim PanelZeri As Panel = CType(Frm_ZeriDetail.Controls("Panel_Detail" & itemTop(I)), Panel)
            Dim PictureboxZeri As PictureBox = CType(Frm_ZeriDetail.Controls("Picturebox_Detail" & itemTop(I)), PictureBox)
            Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls.Add(PanelZeri, I, 0)
            Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls.Add(PictureboxZeri, I, 1)
        Next

        ' Every inner control is first given a "temp" prefix, so that renaming column K to
        ' "…DetailK" cannot collide with a not-yet-renamed control in another column that still
        ' has the same name.
        For I As Integer = 0 To Global_Zeri_controlSX - 1
            Dim pControl As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(I, 0)
            If TypeOf pControl Is Panel Then
                For Each innctl As Control In pControl.Controls
                    innctl.Name = "temp" & innctl.Name
                Next
            End If
            Dim pControl1 As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(I, 1)
            If TypeOf pControl1 Is PictureBox Then
                For Each innctl As Control In pControl1.Controls
                    innctl.Name = "temp" & innctl.Name
                Next
            End If
        Next

        ChangeBackControlName(0)

        For Each ctl As Control In Panel_Selected.Controls
            If InStr(ctl.Name, "ButtonSelected") > 0 Then
                For I As Integer = 0 To Global_Zeri_controlSX - 1
                    If ctl.Top = I * (ctl.Height + 5) Then
                        Dim tgLoc As Integer = InStr(ctl.Text, " | ")
                        ' The text starts two characters past the 1-based InStr result, which is
                        ' just after " | ". For "2 | abc", tgLoc is 2 and the substring starts at
                        ' index 4, "abc"; the leading number is then replaced by the new slot
                        ' index.
                        Dim DayInfo As String = ctl.Text.Substring(tgLoc + 2, ctl.Text.Length - (tgLoc + 2))
                        ctl.Text = I & " | " & DayInfo
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Renames columns StartSX onward to their current positions. For example
    ''' "tempTextBox_SelTime_Detail2" loses "temp" and "Detail" to become "TextBox_SelTime_2", drops
    ''' its last character, and gets "Detail" plus K appended. Dropping one character assumes a
    ''' single-digit index. Labels also show K as their text.
    ''' </summary>
    Private Sub ChangeBackControlName(StartSX As Integer)
        For K As Integer = StartSX To Global_Zeri_controlSX - 1
            Dim pControl As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(K, 0)
            Dim pControl1 As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(K, 1)
            If TypeOf pControl Is Panel Then
                Dim pc As Panel = CType(pControl, Panel)
                pc.Name = "Panel_Detail" & K
                For Each innctl As Control In pc.Controls '改变内部控件
                    Dim NewCtlName As String = innctl.Name
                    NewCtlName = Replace(NewCtlName, "temp", "")
                    NewCtlName = Replace(NewCtlName, "Detail", "")
                    NewCtlName = NewCtlName.Substring(0, NewCtlName.Length - 1)
                    Dim ChangeRST As String = NewCtlName & "Detail" & K
                    innctl.Name = ChangeRST
                    If TypeOf innctl Is Label Then
                        innctl.Text = K.ToString
                    End If
                Next
            End If
            If TypeOf pControl1 Is PictureBox Then
                Dim pc1 As PictureBox = CType(pControl1, PictureBox)
                pc1.Name = "Picturebox_Detail" & K
            End If
        Next
    End Sub

    Private Sub Bon_MouseEnter(sender As Object, e As EventArgs)
        Dim SXstr As String = CType(sender, Button).Text
        ' Only the first character is parsed as the index, which is enough because there are at
        ' most 10 buttons (0 to 9).
        Dim SXNum As Integer = CInt(SXstr.Substring(0, 1))
        Dim PL As TableLayoutPanel = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail
        Dim PZRzeri As Panel = CType(PL.Controls("Panel_Detail" & SXNum), Panel)

        ' Each detail column accounts for 500 pixels of scroll, with a 100-pixel margin. Index 0
        ' gives -100, clamped to 0; index 3 gives 1400, clamped to the scroll maximum.
        Dim ShowLoc As Integer = 500 * SXNum - 100
        If ShowLoc < 0 Then ShowLoc = 0
        Dim maxHorizontalScrollValue As Integer = Frm_ZeriDetail.PanelMain.HorizontalScroll.Maximum
        If ShowLoc > maxHorizontalScrollValue Then ShowLoc = maxHorizontalScrollValue

        Frm_ZeriDetail.PanelMain.HorizontalScroll.Value = ShowLoc
        Frm_ZeriDetail.PanelMain.HorizontalScroll.Value = ShowLoc

        ' All column labels are greyed first, so only the hovered column's label ends up red.
        For I As Integer = 0 To Global_Zeri_controlSX - 1
            Dim pls As Panel = CType(PL.Controls("Panel_Detail" & I), Panel)
            Dim LBZerisx As Label = CType(pls.Controls("Label_Detail" & I), Label)
            LBZerisx.ForeColor = SystemColors.ButtonShadow
        Next

        Dim LB As Label = CType(PZRzeri.Controls("Label_Detail" & SXNum), Label)
        LB.ForeColor = Color.Red

        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub Bon_MouseMove(sender As Object, e As MouseEventArgs)
        Dim b As Button = DirectCast(sender, Button)
        ' The form's own Tag records the last hovered button, which is the button
        ' ToolStripMenuItem_Delete_Click removes.
        Tag = b  '修改，用于删除功能
        If Not RadioButton_Click.Checked Then
            If CInt(b.Tag) = 0 Then
                b.BackColor = Color.LightGray
            End If
            If CInt(b.Tag) = 1 Then
                ' Past the 10-pixel threshold, the button follows the cursor minus the grab
                ' offset. When the cursor is over another button, that button moves into the
                ' dragged one's saved slot, moveLableTop takes the other's slot, and the two names
                ' are swapped so that each name number still matches its slot.
                If (OrginalMouseLocation.Y - MousePosition.Y > 10) Or (MousePosition.Y - OrginalMouseLocation.Y > 10) Then
                    b.Left = Panel_Selected.Left + 10
                    Dim p As Point = Panel_Selected.PointToClient(MousePosition) '获取当前点
                    Dim ptag As Integer = CInt(Panel_Selected.Tag)
                    b.Top = (p.Y) - ptag
                    For Each C As Control In Panel_Selected.Controls
                        If InStr(C.Name, "ButtonSelected") > 0 Then
                            If ((p.Y > C.Top) And (p.Y < (C.Top + C.Height))) And C.Name <> b.Name Then
                                Dim Item1 As Integer = CInt(Replace(C.Name, "ButtonSelected", ""))
                                Dim Item2 As Integer = CInt(Replace(b.Name, "ButtonSelected", ""))
                                Dim BTN1 As Button = CType(C, Button)
                                Dim BTN2 As Button = b
                                Dim tg As Integer = BTN2.Top
                                BTN2.Top = BTN1.Top
                                BTN1.Top = moveLableTop
                                moveLableTop = BTN2.Top

                                Dim tgstr As String = BTN2.Name
                                BTN2.Name = BTN1.Name
                                BTN1.Name = tgstr
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub Bon_MouseLeave(sender As Object, e As EventArgs)
        Try
            Dim b As Button = DirectCast(sender, Button)
            If CInt(b.Tag) = 0 Then
                b.BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Bon_Click(sender As Object, e As EventArgs)
        ' Clicks act only when not in ordering mode. The middle field between the two " | "
        ' separators is the stored date-time. Substring(0, tgLoc1) keeps a trailing space, which
        ' Trim removes, and CDate then parses the date.
        If Not RadioButton_Order.Checked Then
            Dim bTemp As Button = CType(sender, Button)
            Dim bText As String = bTemp.Text
            Try
                Dim tgLoc As Integer = InStr(bTemp.Text, " | ")
                Dim tempStr As String = bTemp.Text.Substring(tgLoc + 2, bTemp.Text.Length - (tgLoc + 2))
                Dim tgLoc1 As Integer = InStr(tempStr, " | ")
                Dim RIGZni As String = Trim(tempStr.Substring(0, tgLoc1))
                Dim minParam(3) As String
                minParam(0) = Global_Province_BirPaipan
                minParam(1) = Global_City_BirPaipan
                minParam(2) = Global_Country_BirPaipan
                minParam(3) = Global_BirPaipan_Jingdu.ToString
                '排盘，要处理一次选择日期的问题。将腰凳设置为不选择。
                Dim SZiRYN As Boolean = Setting_ZeriYesNo
                Setting_ZeriYesNo = False
                Dim PaiRIG As Date = CDate(RIGZni)
                PersonInfo_Frm.Refresh_BirthdayWin_Auto(Global_BirPaipan_Name, Global_BirPaipan_Sex, PaiRIG, 0, 0, 0, 0, 0, minParam, True, False, True, False)
                PersonInfo_Frm.Paipan_ConfirmKeyDwon()
                Setting_ZeriYesNo = SZiRYN
            Catch ex As Exception
            End Try
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Private Sub ToolStripMenuItem_Delete_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Delete.Click
        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Visible = False
        ' The button comes from the form Tag set in Bon_MouseMove, so the button deleted is the
        ' one the cursor last moved over.
        Dim btn As Button = CType(Tag, Button)
        Panel_Selected.Controls.Remove(btn)
        '减去1
        Global_Zeri_controlSX -= 1
        Dim ControlName As Integer = CInt(Replace(btn.Name, "ButtonSelected", ""))
        ' Runs after the decrement. With 5 buttons, deleting index 1 leaves a count of 4, and
        ' buttons 2 to 4 each move up 35 pixels and are renamed 1 to 3.
        For I As Integer = ControlName + 1 To Global_Zeri_controlSX '记得处理控件序列
            Dim newbtn As Button = CType(Panel_Selected.Controls("ButtonSelected" & I), Button)
            newbtn.Top = (I - 1) * (newbtn.Height + 5)
            newbtn.Name = "ButtonSelected" & I - 1
        Next
        Dim DeleteControl As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(ControlName, 0)
        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls.Remove(DeleteControl)

        Dim DeleteControl1 As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(ControlName, 1)
        Dim PIC As PictureBox = CType(DeleteControl1, PictureBox)
        Try
            ' The deleted column's image is disposed before its PictureBox is removed. The Try
            ' covers a PictureBox that has no image.
            PIC.Image.Dispose()
            PIC.Image = Nothing
        Catch ex As Exception

        End Try
        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Controls.Remove(DeleteControl1)

        ' Later table cells shift one column left, using the same new count as the button loop, so
        ' that columns stay aligned with the button indices.
        For I As Integer = ControlName + 1 To Global_Zeri_controlSX
            Dim tempcontrol As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(I, 0)
            Dim tempcontrol1 As Control = Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.GetControlFromPosition(I, 1)
            Dim CellPos As New TableLayoutPanelCellPosition(I - 1, 0)
            Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.SetCellPosition(tempcontrol, CellPos)
            Dim CellPos1 As New TableLayoutPanelCellPosition(I - 1, 1)
            Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.SetCellPosition(tempcontrol1, CellPos1)
        Next

        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.ColumnStyles.RemoveAt(Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.ColumnCount)
        If Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.ColumnCount > 0 Then
            Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.ColumnCount -= 1
        End If
        ' Each column takes 500 pixels of table width, the same unit used for scrolling in
        ' Bon_MouseEnter.
        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Width -= 500
        ' BottonOrder then rewrites the column control names and the button text prefixes to the
        ' new contiguous indices.
        BottonOrder()
        Frm_ZeriDetail.TableLayoutPanel_ZeriDetail.Visible = True
    End Sub

    Private Sub Button_Detail_Click(sender As Object, e As EventArgs) Handles Button_Detail.Click
        ' Shows the shared detail form, which Form_Zeri_Load recreates if it has been disposed.
        Frm_ZeriDetail.Show()
    End Sub
End Class
End Namespace
