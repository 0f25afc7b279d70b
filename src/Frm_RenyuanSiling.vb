' Lets the user choose one of three ways of dividing each earthly-branch month among its hidden
' stems, saves the choice to the app settings, and shows the resulting table. Loading the form
' selects the combo entry for the stored mode, which raises SelectedIndexChanged and runs
' Select_Renyuan. That routine clears the shared RenyuanFenye_* arrays, stores the mode, calls the
' matching fill routine and prints the twelve months into the rich text box. The shared flag
' RYSL_fromFolatButton silences the confirmation box while it is True, and the load handler resets
' it after the first selection. The ComboBox_Fenyeshu_N handlers only toggle which third and
' fourth slot pickers are visible in the editing panel.
Namespace telneria
Partial Public Class Frm_RenyuanSiling
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps stored mode 1, 2 or 3 to combo index 0, 1 or 2. When that changes the selection,
    ''' SelectedIndexChanged runs Select_Renyuan right there, which saves the same mode again and
    ''' fills the text box. Any other stored value leaves the combo untouched, so nothing is
    ''' computed or shown until the user picks an entry.
    ''' </summary>
    Private Sub Frm_RenyuanSiling_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Setting_RenYuanfenyeMode = 1 Then
            ComboBox_SelectRenyuan.SelectedIndex = 0
        ElseIf Setting_RenYuanfenyeMode = 2 Then
            ComboBox_SelectRenyuan.SelectedIndex = 1
        ElseIf Setting_RenYuanfenyeMode = 3 Then
            ComboBox_SelectRenyuan.SelectedIndex = 2
        End If
        ' Save starts disabled, and every later selection change disables it again.
        Button_Save.Enabled = False

        ' This reset comes only after the automatic selection above. A True value already set when
        ' the form loads therefore suppresses the confirmation box for that first selection, while
        ' later picks by the user show it.
        RYSL_fromFolatButton = False

        GC.Collect()
    End Sub

    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Refreshed each time this form gains focus, so it replaces whatever text another window
        ' left in the main status label.
        Main_Window.Label_Status.Text = "人元司令分野模式选择和设置窗口。"
    End Sub

    Private Sub Frm_RenyuanSiling_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Hands focus back to the main window while this form closes; the close itself is not
        ' cancelled here.
        Main_Window.Focus()

        GC.Collect()
    End Sub

    Private Sub ComboBox_SelectRenyuan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_SelectRenyuan.SelectedIndexChanged
        ' Recomputation runs before Save is disabled, so the button is off after every mode
        ' switch, including the one raised from the load handler.
        Call Select_Renyuan()
        Button_Save.Enabled = False
    End Sub

    ''' <summary>
    ''' Switches the form to the read-only view, rebuilds the month tables for the selected mode and
    ''' renders them. It writes and persists the global mode before calling the fill routine, so the
    ''' setting is saved even if that routine fails afterwards. The arrays it clears and reads are
    ''' shared state, filled by FenyeMode_Sanming, FenyeMode_Yuanhai or readDIYdata.
    ''' </summary>
    Private Sub Select_Renyuan()

        ' The editing panel is hidden and the text view shown whatever the mode, the custom mode
        ' included.
        Panel_ModifyFenye.Visible = False
        RichTextBox_RYSLFY.Visible = True

        ' Declared with upper bound 12, so indices 0 to 12 exist; index 0 stays unused and months
        ' are addressed 1 to 12.
        Dim YuefenMingcheng(12) As String
        Dim M As Integer
        Dim N As Integer

        Dim RichText As String 'Richtextbox用，包含十二个月分野信息的字符串

        ' Cleared first so that a mode with fewer divisions in a month than the previous mode
        ' leaves no stale slots behind. If no entry is selected, every month prints its label
        ' alone.
        For M = 1 To 12
            RenyuanFenye_FenyeShu(M) = 0
            For N = 1 To 4
                RenyuanFenye_YuefenFenyeWX(M, N) = ""
                RenyuanFenye_YuefenFenyeTS(M, N) = 0
            Next
        Next

        '设定计算统一参数
        '1 - 三命通会
        If ComboBox_SelectRenyuan.SelectedIndex = 0 Then
            ' Index 0 maps to mode 1. The global is set before it is persisted, so the settings
            ' key receives the new value as text, for example "1".
            Setting_RenYuanfenyeMode = 1
            AddUpdateAppSettings("Setting_RenYuanfenyeMode", Setting_RenYuanfenyeMode.ToString)

            '调用《三命通会》系统十二地支藏干分野方法
            '计算返回分野数量和分野天数
            Call FenyeMode_Sanming()

            ' The box is skipped only while RYSL_fromFolatButton is True. Its message tells the
            ' user the change applies from the next chart onward.
            If RYSL_fromFolatButton = False Then
                MessageBox.Show("人元司令已经设置为《三命通会》中所载模式，下一次排盘时生效。", "设置修改提示！")
            End If

            '2 - 渊海子平
        ElseIf ComboBox_SelectRenyuan.SelectedIndex = 1 Then
            ' Same pattern as mode 1: index 1 maps to mode 2 and is saved under the same key.
            Setting_RenYuanfenyeMode = 2
            AddUpdateAppSettings("Setting_RenYuanfenyeMode", Setting_RenYuanfenyeMode.ToString)

            '调用《渊海子平》系统十二地支藏干分野方法
            '计算返回分野数量和分野天数
            Call FenyeMode_Yuanhai()

            If RYSL_fromFolatButton = False Then
                MessageBox.Show("人元司令已经设置为《渊海子平》中所载模式，下一次排盘时生效。", "设置修改提示！")
            End If

            '3 - 用户自定义模式
        ElseIf ComboBox_SelectRenyuan.SelectedIndex = 2 Then
            ' Index 2 maps to mode 3, saved under the same key.
            Setting_RenYuanfenyeMode = 3
            AddUpdateAppSettings("Setting_RenYuanfenyeMode", Setting_RenYuanfenyeMode.ToString)

            ' readDIYdata supplies the arrays here in place of a fixed routine; whatever it leaves
            ' unset keeps the cleared values of 0 and empty text.
            Call readDIYdata()

            If RYSL_fromFolatButton = False Then
                MessageBox.Show("人元司令已经设置为用户自定义模式，下一次排盘时生效。", "设置修改提示！")
            End If
        End If


        '在界面上显示分野信息
        YuefenMingcheng(1) = "十一月（大雪-冬至-小寒前）建子，"
        ' Labels start at the 子 month (index 1) and follow the branch cycle to 亥 (index 12). The
        ' fill routines' month index M has to use this same order, or each line shows another
        ' month's data.
        YuefenMingcheng(2) = "十二月（小寒-大寒-立春前）建丑，"
        YuefenMingcheng(3) = "正月（立春-雨水-惊蛰前）建寅，"
        YuefenMingcheng(4) = "二月（惊蛰-春分-清明前）建卯，"
        YuefenMingcheng(5) = "三月（清明-谷雨-立夏前）建辰，"
        YuefenMingcheng(6) = "四月（立夏-小满- 芒种前）建巳，"
        YuefenMingcheng(7) = "五月（芒种-夏至-小暑前）建午，"
        YuefenMingcheng(8) = "六月（小暑-大暑-立秋前）建未，"
        YuefenMingcheng(9) = "七月（立秋-处暑-白露前）建申，"
        YuefenMingcheng(10) = "八月（白露-秋分-寒露前）建酉，"
        YuefenMingcheng(11) = "九月（寒露-霜降-立冬前）建戌，"
        YuefenMingcheng(12) = "十月（立冬-小雪-大雪前）建亥，"

        ' RichText collects one line per month and is assigned to the box only once, at the end.
        RichText = ""
        For M = 1 To 12
            Dim YuefenFenyeInfo As String
            Dim Fenye1 As String = ""
            Dim Fenye2 As String = ""
            Dim Fenye3 As String = ""
            Dim Fenye4 As String = ""

            YuefenFenyeInfo = ""

            Dim Wuxing1 As String = RenyuanFenye_YuefenFenyeWX(M, 1)
            Dim Wuxing2 As String = RenyuanFenye_YuefenFenyeWX(M, 2)
            Dim Wuxing3 As String = RenyuanFenye_YuefenFenyeWX(M, 3)
            Dim Wuxing4 As String = RenyuanFenye_YuefenFenyeWX(M, 4)

            ' Slot K is printed only if FenyeShu(M) is at least K. A count of 0 prints the label
            ' alone, and a count above 4 still prints just four slots. For example, with
            ' FenyeShu(3) = 3 and slots A/7, B/7, C/16, month 3 reads
            ' "正月（立春-雨水-惊蛰前）建寅，A用事7日，B用事7日，C用事16日，".
            If RenyuanFenye_FenyeShu(M) > 0 Then
                ' CType turns the stored day count into its decimal text, so 7 becomes "7".
                Fenye1 = RenyuanFenye_YuefenFenyeWX(M, 1) & "用事" & CType(RenyuanFenye_YuefenFenyeTS(M, 1), String) & "日，"
            End If

            If RenyuanFenye_FenyeShu(M) > 1 Then
                Fenye2 = RenyuanFenye_YuefenFenyeWX(M, 2) & "用事" & CType(RenyuanFenye_YuefenFenyeTS(M, 2), String) & "日，"
            End If

            If RenyuanFenye_FenyeShu(M) > 2 Then
                Fenye3 = RenyuanFenye_YuefenFenyeWX(M, 3) & "用事" & CType(RenyuanFenye_YuefenFenyeTS(M, 3), String) & "日，"
            End If

            If RenyuanFenye_FenyeShu(M) > 3 Then
                Fenye4 = RenyuanFenye_YuefenFenyeWX(M, 4) & "用事" & CType(RenyuanFenye_YuefenFenyeTS(M, 4), String) & "日，"
            End If

            ' Slots that were not printed stay empty strings and add nothing. Each printed segment
            ' keeps its trailing full-width comma, the last one included.
            YuefenFenyeInfo = YuefenMingcheng(M) & Fenye1 & Fenye2 & Fenye3 & Fenye4

            Fenye1 = ""
            Fenye2 = ""
            Fenye3 = ""
            Fenye4 = ""

            ' The first month starts the text and each later month is prefixed with vbNewLine. The
            ' result is exactly twelve lines, with no leading or trailing break.
            If M <> 1 Then
                RichText = RichText & vbNewLine & YuefenFenyeInfo
            Else
                RichText = YuefenFenyeInfo
            End If
        Next

        ' Replaces the whole contents of the box in one assignment.
        RichTextBox_RYSLFY.Text = RichText
    End Sub

    ''' <summary>
    ''' Shows the third and fourth slot pickers of the first custom row to match the chosen count: 2
    ''' hides both, 3 shows only the third, and 4 shows both. The first two slots are never hidden.
    ''' Any other value, including the 0 that CType gives when nothing is selected, leaves
    ''' visibility as it was. An item whose text is not a number throws InvalidCastException.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_1.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_1.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye1_WX3.Visible = False
            ComboBox_Fenye1_TS3.Visible = False
            ComboBox_Fenye1_WX4.Visible = False
            ComboBox_Fenye1_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_1.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye1_WX3.Visible = True
            ComboBox_Fenye1_TS3.Visible = True
            ComboBox_Fenye1_WX4.Visible = False
            ComboBox_Fenye1_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_1.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye1_WX3.Visible = True
            ComboBox_Fenye1_TS3.Visible = True
            ComboBox_Fenye1_WX4.Visible = True
            ComboBox_Fenye1_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule as the first handler, applied to the pickers numbered 2.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_2.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_2.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye2_WX3.Visible = False
            ComboBox_Fenye2_TS3.Visible = False
            ComboBox_Fenye2_WX4.Visible = False
            ComboBox_Fenye2_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_2.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye2_WX3.Visible = True
            ComboBox_Fenye2_TS3.Visible = True
            ComboBox_Fenye2_WX4.Visible = False
            ComboBox_Fenye2_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_2.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye2_WX3.Visible = True
            ComboBox_Fenye2_TS3.Visible = True
            ComboBox_Fenye2_WX4.Visible = True
            ComboBox_Fenye2_TS4.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 3.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_3.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_3.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye3_WX3.Visible = False
            ComboBox_Fenye3_TS3.Visible = False
            ComboBox_Fenye3_WX4.Visible = False
            ComboBox_Fenye3_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_3.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye3_WX3.Visible = True
            ComboBox_Fenye3_TS3.Visible = True
            ComboBox_Fenye3_WX4.Visible = False
            ComboBox_Fenye3_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_3.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye3_WX3.Visible = True
            ComboBox_Fenye3_TS3.Visible = True
            ComboBox_Fenye3_WX4.Visible = True
            ComboBox_Fenye3_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 4.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_4.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_4.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye4_WX3.Visible = False
            ComboBox_Fenye4_TS3.Visible = False
            ComboBox_Fenye4_WX4.Visible = False
            ComboBox_Fenye4_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_4.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye4_WX3.Visible = True
            ComboBox_Fenye4_TS3.Visible = True
            ComboBox_Fenye4_WX4.Visible = False
            ComboBox_Fenye4_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_4.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye4_WX3.Visible = True
            ComboBox_Fenye4_TS3.Visible = True
            ComboBox_Fenye4_WX4.Visible = True
            ComboBox_Fenye4_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 5.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_5.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_5.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye5_WX3.Visible = False
            ComboBox_Fenye5_TS3.Visible = False
            ComboBox_Fenye5_WX4.Visible = False
            ComboBox_Fenye5_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_5.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye5_WX3.Visible = True
            ComboBox_Fenye5_TS3.Visible = True
            ComboBox_Fenye5_WX4.Visible = False
            ComboBox_Fenye5_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_5.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye5_WX3.Visible = True
            ComboBox_Fenye5_TS3.Visible = True
            ComboBox_Fenye5_WX4.Visible = True
            ComboBox_Fenye5_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 6.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_6.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_6.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye6_WX3.Visible = False
            ComboBox_Fenye6_TS3.Visible = False
            ComboBox_Fenye6_WX4.Visible = False
            ComboBox_Fenye6_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_6.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye6_WX3.Visible = True
            ComboBox_Fenye6_TS3.Visible = True
            ComboBox_Fenye6_WX4.Visible = False
            ComboBox_Fenye6_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_6.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye6_WX3.Visible = True
            ComboBox_Fenye6_TS3.Visible = True
            ComboBox_Fenye6_WX4.Visible = True
            ComboBox_Fenye6_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 7.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_7.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_7.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye7_WX3.Visible = False
            ComboBox_Fenye7_TS3.Visible = False
            ComboBox_Fenye7_WX4.Visible = False
            ComboBox_Fenye7_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_7.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye7_WX3.Visible = True
            ComboBox_Fenye7_TS3.Visible = True
            ComboBox_Fenye7_WX4.Visible = False
            ComboBox_Fenye7_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_7.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye7_WX3.Visible = True
            ComboBox_Fenye7_TS3.Visible = True
            ComboBox_Fenye7_WX4.Visible = True
            ComboBox_Fenye7_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 8.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_8.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_8.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye8_WX3.Visible = False
            ComboBox_Fenye8_TS3.Visible = False
            ComboBox_Fenye8_WX4.Visible = False
            ComboBox_Fenye8_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_8.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye8_WX3.Visible = True
            ComboBox_Fenye8_TS3.Visible = True
            ComboBox_Fenye8_WX4.Visible = False
            ComboBox_Fenye8_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_8.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye8_WX3.Visible = True
            ComboBox_Fenye8_TS3.Visible = True
            ComboBox_Fenye8_WX4.Visible = True
            ComboBox_Fenye8_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 9.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_9.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_9.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye9_WX3.Visible = False
            ComboBox_Fenye9_TS3.Visible = False
            ComboBox_Fenye9_WX4.Visible = False
            ComboBox_Fenye9_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_9.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye9_WX3.Visible = True
            ComboBox_Fenye9_TS3.Visible = True
            ComboBox_Fenye9_WX4.Visible = False
            ComboBox_Fenye9_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_9.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye9_WX3.Visible = True
            ComboBox_Fenye9_TS3.Visible = True
            ComboBox_Fenye9_WX4.Visible = True
            ComboBox_Fenye9_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 10.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_10.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_10.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye10_WX3.Visible = False
            ComboBox_Fenye10_TS3.Visible = False
            ComboBox_Fenye10_WX4.Visible = False
            ComboBox_Fenye10_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_10.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye10_WX3.Visible = True
            ComboBox_Fenye10_TS3.Visible = True
            ComboBox_Fenye10_WX4.Visible = False
            ComboBox_Fenye10_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_10.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye10_WX3.Visible = True
            ComboBox_Fenye10_TS3.Visible = True
            ComboBox_Fenye10_WX4.Visible = True
            ComboBox_Fenye10_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 11.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_11.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_11.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye11_WX3.Visible = False
            ComboBox_Fenye11_TS3.Visible = False
            ComboBox_Fenye11_WX4.Visible = False
            ComboBox_Fenye11_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_11.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye11_WX3.Visible = True
            ComboBox_Fenye11_TS3.Visible = True
            ComboBox_Fenye11_WX4.Visible = False
            ComboBox_Fenye11_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_11.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye11_WX3.Visible = True
            ComboBox_Fenye11_TS3.Visible = True
            ComboBox_Fenye11_WX4.Visible = True
            ComboBox_Fenye11_TS4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same visibility rule, applied to the pickers numbered 12. Here too only counts 2, 3 and 4
    ''' change anything.
    ''' </summary>
    Private Sub ComboBox_Fenyeshu_12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Fenyeshu_12.SelectedIndexChanged
        If CType(ComboBox_Fenyeshu_12.SelectedItem, Integer) = 2 Then
            ComboBox_Fenye12_WX3.Visible = False
            ComboBox_Fenye12_TS3.Visible = False
            ComboBox_Fenye12_WX4.Visible = False
            ComboBox_Fenye12_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_12.SelectedItem, Integer) = 3 Then
            ComboBox_Fenye12_WX3.Visible = True
            ComboBox_Fenye12_TS3.Visible = True
            ComboBox_Fenye12_WX4.Visible = False
            ComboBox_Fenye12_TS4.Visible = False
        End If

        If CType(ComboBox_Fenyeshu_12.SelectedItem, Integer) = 4 Then
            ComboBox_Fenye12_WX3.Visible = True
            ComboBox_Fenye12_TS3.Visible = True
            ComboBox_Fenye12_WX4.Visible = True
            ComboBox_Fenye12_TS4.Visible = True
        End If
    End Sub

End Class
End Namespace
