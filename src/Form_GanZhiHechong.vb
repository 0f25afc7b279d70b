' Takes a four-pillar stem-branch string plus the stem and branch of a selected luck period and
' flow year, and shows the stem combinations and branch relations found among them as labels in
' four panels. SizhuGanzhiHechong splits the input into two six-slot arrays and disposes the
' labels of the previous run. It then compares pillar pairs, and then luck and year against each
' pillar, asking the Split_Determine_* lookup tables whether each relation holds. AddControl
' builds each label, names it from the shared counter controlSX, places it after the last label in
' its panel and wires hover handlers. State kept between runs is controlSX and the labels left in
' the panels.
Namespace telneria
''' <summary>
''' Window that lists the stem combinations and the branch relations of the pillars, and of the
''' selected luck and flow year with them, as labels. Each label is added beside the last one in its
''' panel.
''' </summary>
Public Class Form_GanZhiHechong
    ''' <summary>
    ''' Running counter that names labels Label0, Label1 and so on. It is reset to 0 at the start of
    ''' each SizhuGanzhiHechong run and raised by one per label added, so names are unique across
    ''' all four panels within a run.
    ''' </summary>
    Dim controlSX As Integer
    Private Sub Form_GanZhiHechong_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Makes this window owned by the main window, so WinForms keeps it in front of that window
        ' and minimizes and closes it with it.
        Me.Owner = Main_Window
    End Sub
    '-------------------------显示数据-------------------------
    Public Sub SizhuGanzhiHechong(ByVal allSizhuGZ As String, ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        '--------------------------------------------------先取得所有需要判断的天干和地支
        Dim allSizhuTG(5) As String
        Dim allSizhuDZ(5) As String
        ' allSizhuGZ is read as stem-branch pairs in year, month, day, hour order. Positions 0, 2,
        ' 4 and 6 are the stems and 1, 3, 5 and 7 are the branches, so the string needs at least 8
        ' characters or Substring throws. Example: "甲子乙丑丙寅丁卯" gives stems 甲乙丙丁 and branches 子丑寅卯.
        allSizhuTG(0) = allSizhuGZ.Substring(0, 1)
        allSizhuTG(1) = allSizhuGZ.Substring(2, 1)
        allSizhuTG(2) = allSizhuGZ.Substring(4, 1)
        allSizhuTG(3) = allSizhuGZ.Substring(6, 1)
        ' Slot 4 holds the luck period and slot 5 the flow year. The loops below rely on this
        ' layout: 0–3 are the pillars, 4 is luck and 5 is the year.
        allSizhuTG(4) = selDXYtg
        allSizhuTG(5) = selLNtg

        allSizhuDZ(0) = allSizhuGZ.Substring(1, 1)
        allSizhuDZ(1) = allSizhuGZ.Substring(3, 1)
        allSizhuDZ(2) = allSizhuGZ.Substring(5, 1)
        allSizhuDZ(3) = allSizhuGZ.Substring(7, 1)
        allSizhuDZ(4) = selDXYdz
        allSizhuDZ(5) = selLNdz
        '-------------------------------------------------判断天干和地支的合冲關係
        Dim hefa As String
        ' Reset before any label is added, so this run names its labels from Label0 again. The
        ' labels of the previous run are disposed just below, so their names leave the panels.
        controlSX = 0
        '清除上次计算添加的标签，保留各面板的标题
        For Each toPanel As Panel In {Panel_SZTG, Panel2, Panel3, Panel4}
            ' ToList takes a snapshot first because disposing a control removes it from its
            ' parent's Controls collection, and changing the live collection while enumerating it
            ' would throw. Labels whose names start with Label_Title stay, so a panel can keep a
            ' label for AddControl to position after.
            For Each lab As Label In toPanel.Controls.OfType(Of Label)().Where(Function(l) Not l.Name.StartsWith("Label_Title")).ToList()
                lab.Dispose()
            Next
        Next
        '天干计算
        For ii = 0 To 2
            For jj = ii + 1 To 3
                ' An empty result means no combination, and that includes a stem paired with
                ' itself.
                hefa = Split_Determine_TG_Wuhe(allSizhuTG(ii), allSizhuTG(jj))
                If hefa <> "" Then
                    AddControl(hefa, ii & "|" & jj, Panel_SZTG)
                End If

            Next
        Next
        '地支计算：四柱地支两两之间，及三合、三会
        For ii = 0 To 2
            For jj = ii + 1 To 3
                ' Uses the same six pillar pairs for the branches. One pair can add several
                ' labels, because each relation is tested on its own.
                AddControl_DZ(allSizhuDZ(ii), allSizhuDZ(jj), ii & "|" & jj, Panel3)
            Next
        Next
        ' The trine function returns Nothing only when no complete trine is found, and a string,
        ' even an empty one, otherwise. The Is Nothing test therefore means found. DZ_Sanzhi then
        ' picks which trine to name by scanning the joined string of the six branch slots.
        If Not Split_Determine_DZ_sanhe(allSizhuDZ(0), allSizhuDZ(1), allSizhuDZ(2), allSizhuDZ(3)) Is Nothing Then
            AddControl(DZ_Sanzhi(String.Concat(allSizhuDZ), "申子辰亥卯未寅午戌巳酉丑") & "三合", "0|1|2|3", Panel3)
        End If
        ' Same pattern for the seasonal groups. The order string lists the four groups three at a
        ' time so that DZ_Sanzhi can name the one found.
        If Not Split_Determine_DZ_sanhui(allSizhuDZ(0), allSizhuDZ(1), allSizhuDZ(2), allSizhuDZ(3)) Is Nothing Then
            AddControl(DZ_Sanzhi(String.Concat(allSizhuDZ), "亥子丑寅卯辰巳午未申酉戌") & "三会", "0|1|2|3", Panel3)
        End If
        '流运引入：所选运（4）和流年（5）的天干、地支与四柱逐一计算
        For ii = 4 To 5
            For jj = 0 To 3
                hefa = Split_Determine_TG_Wuhe(allSizhuTG(ii), allSizhuTG(jj))
                If hefa <> "" Then
                    AddControl(hefa, ii & "|" & jj, Panel2)
                End If
                AddControl_DZ(allSizhuDZ(ii), allSizhuDZ(jj), ii & "|" & jj, Panel4)
            Next
        Next
    End Sub
    '-----------------两个地支的合、冲、害、破、刑、半合、半会，各添加一个标签，如“寅亥合”
    Private Sub AddControl_DZ(ByVal DZ1 As String, ByVal DZ2 As String, ByVal ControlTag As String, ByVal toPanel As Panel)
        ' Natural branch order, used to write pair names for the combination, clash, harm, break
        ' and punishment labels.
        Const Shunxu As String = "子丑寅卯辰巳午未申酉戌亥"
        ' The six-combination, clash, harm and break tables are symmetric (子→丑 and 丑→子), so
        ' testing DZ1 alone covers both argument orders. One pair can match several tables: 寅 with
        ' 亥 adds both 寅亥合 and 寅亥破.
        If Split_Determine_DZ_liuhe(DZ1) = DZ2 Then AddControl(DZ_Lianjie(DZ1, DZ2, Shunxu) & "合", ControlTag, toPanel)
        If Split_Determine_DZ_liuchong(DZ1) = DZ2 Then AddControl(DZ_Lianjie(DZ1, DZ2, Shunxu) & "冲", ControlTag, toPanel)
        If Split_Determine_DZ_liuhai(DZ1) = DZ2 Then AddControl(DZ_Lianjie(DZ1, DZ2, Shunxu) & "害", ControlTag, toPanel)
        If Split_Determine_DZ_liupo(DZ1) = DZ2 Then AddControl(DZ_Lianjie(DZ1, DZ2, Shunxu) & "破", ControlTag, toPanel)
        ' The punishment table is not symmetric (寅→申, 申→巳, 巳→寅), so both directions are tested.
        ' Example 寅, 巳: 寅 maps to 申, so no match, but 巳 maps to 寅, which matches and gives 寅巳刑. 辰,
        ' 午, 酉 and 亥 map to themselves, so a branch meeting itself gives for example 辰辰刑.
        If Split_Determine_DZ_xiangxing(DZ1) = DZ2 Or Split_Determine_DZ_xiangxing(DZ2) = DZ1 Then
            AddControl(DZ_Lianjie(DZ1, DZ2, Shunxu) & "刑", ControlTag, toPanel)
        End If
        ' The half-trine table maps both outer branches to the centre and the centre to one outer
        ' branch (申→子, 辰→子, 子→申). Both directions are tested, so only pairs that contain the
        ' centre match. 子 with 辰 matches through 辰→子, while 申 with 辰 adds nothing. The trine order
        ' string makes the label read 子辰半合.
        If Split_Determine_DZ_banhe(DZ1) = DZ2 Or Split_Determine_DZ_banhe(DZ2) = DZ1 Then
            AddControl(DZ_Lianjie(DZ1, DZ2, "申子辰亥卯未寅午戌巳酉丑") & "半合", ControlTag, toPanel)
        End If
        If Split_Determine_DZ_banhui(DZ1) = DZ2 Or Split_Determine_DZ_banhui(DZ2) = DZ1 Then
            ' Same scheme for seasonal groups (亥→子, 丑→子, 子→丑). Example 子, 丑 also matches the
            ' six-combination test above, so that pair gives two labels, 子丑合 and 子丑半会.
            AddControl(DZ_Lianjie(DZ1, DZ2, "亥子丑寅卯辰巳午未申酉戌") & "半会", ControlTag, toPanel)
        End If
    End Sub
    '两个地支按Shunxu中的先后连成名称，如 亥、寅 → 寅亥
    Private Function DZ_Lianjie(ByVal DZ1 As String, ByVal DZ2 As String, ByVal Shunxu As String) As String
        ' InStr is 1-based and returns 0 for a character not in Shunxu, so such a branch is placed
        ' first. When the positions are equal, as with the same branch twice, DZ1 stays first.
        ' Example with the trine order: 申 is at 1 and 子 at 2, so 子, 申 gives 申子.
        If InStr(Shunxu, DZ1) > InStr(Shunxu, DZ2) Then Return DZ2 & DZ1
        Return DZ1 & DZ2
    End Function
    '四柱地支中齐全的那一组三合局或三会方（Shunxu每三个地支为一组）
    Private Function DZ_Sanzhi(ByVal allDZ As String, ByVal Shunxu As String) As String
        ' i takes 0, 3, 6 and 9, one start per three-branch group in the 12-character order
        ' string. The first group whose three characters all occur in allDZ is returned, and an
        ' empty string if none does.
        For i = 0 To 9 Step 3
            If Shunxu.Substring(i, 3).All(Function(c) allDZ.Contains(c)) Then Return Shunxu.Substring(i, 3)
        Next
        Return ""
    End Function
    '-----------------------------添加控件-----------
    Private Sub AddControl(ByVal ControlText As String, ByVal ControlTag As String, ByVal toPanel As Panel)
        Dim laContrl As New Label
        With laContrl
            .Name = "Label" & controlSX
            .BackColor = Color.Transparent
            .ForeColor = Color.DarkSlateGray
            ' Builds a 10-point font from the label's default font family, style and unit.
            .Font = New Font(.Font.FontFamily, 10, .Font.Style, .Font.Unit)
            .BorderStyle = BorderStyle.None
            .Text = ControlText
            .TextAlign = ContentAlignment.MiddleLeft '文字始终左对齐
            ' AutoSize makes Width follow the text, and the next AddControl call reads that Width
            ' to place the following label.
            .AutoSize = True
            '位置-----------------------
            Dim lalast As Label = Nothing
            ' Controls.Add appends, so the last Label met here is the one added most recently, or
            ' a kept title label. At least one Label must already be in the panel for lalast to be
            ' set.
            For Each laControl1 As Control In toPanel.Controls
                If TypeOf laControl1 Is Label Then
                    lalast = CType(laControl1, Label)
                End If
            Next
            ' Only the previous label's right edge is compared with the panel width. Example: a
            ' last label at Left 120 with Width 80 in a panel 300 wide gives 200 < 300, so the new
            ' label goes at (200, same Top). At Left 250 with Width 60 the edge is 310 ≥ 300, so
            ' it starts a new row at x 0, 3 pixels below.
            If lalast.Left + lalast.Width < toPanel.Width Then
                .Location = New Point(lalast.Left + lalast.Width, lalast.Top)
            Else
                .Location = New Point(0, lalast.Top + lalast.Height + 3)
            End If
        End With
        ' Once added, this label is the last one the next AddControl call positions from.
        toPanel.Controls.Add(laContrl)
        controlSX = controlSX + 1
        ' Handlers are attached once per label. The labels are disposed at the start of the next
        ' run.
        AddHandler laContrl.Click, AddressOf lab_Click
        AddHandler laContrl.MouseMove, AddressOf Lab_MouseMove
        AddHandler laContrl.MouseLeave, AddressOf Lab_MouseLeave
    End Sub
    '-----------------MOUSEMOVE
    Private Sub Lab_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' CType throws if sender is not a Label, and the empty Catch swallows that. Only
            ' labels created in AddControl get this handler.
            Dim lab As Label = CType(sender, Label)
            '将控件名称‘Label’去掉，须和引入的代码一致
            Dim WizardSX As String = Replace(lab.Name, "Label", "")
            ' Hover sets LightGray. MouseLeave then sets White, not the Transparent given at
            ' creation, so a label hovered once keeps a white background.
            lab.BackColor = Color.LightGray
        Catch ex As Exception
        End Try

    End Sub
    '-----------------LeaveEvent
    Private Sub Lab_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim lab As Label = CType(sender, Label)
            '将控件名称‘Label’去掉，须和引入的代码一致
            Dim WizardSX As String = Replace(lab.Name, "Label", "")
            lab.BackColor = Color.White
        Catch ex As Exception
        End Try
    End Sub
    '-----------------点击一个标签是否变色
    Private Sub lab_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim LaName As String = CType(sender, Label).Name
        Catch ex As Exception
        End Try
    End Sub
    '=========================获取干支合化，并返回结果：天干：相合或者无========
    Private Function Split_Determine_TG_Wuhe(ByVal TG1 As String, ByVal TG2 As String) As String
        ' On a runtime error control jumps to Errpro, shows a message and reaches End Function
        ' with no Return, so the result is Nothing. In the caller's <> "" test Nothing counts as
        ' empty, so no label is added.
        On Error GoTo Errpro
        Dim strHe As String = ""
        '如果2个天干碰到一起，更新是不是相合的字符串
        '甲己中正合土
        If TG1 = "甲" And TG2 = "己" Then
            strHe = "甲己中正合土"
        End If
        If TG1 = "己" And TG2 = "甲" Then
            strHe = "甲己中正合土"
        End If

        '乙庚仁义合金
        If TG1 = "乙" And TG2 = "庚" Then
            strHe = "乙庚仁义合金"
        End If
        If TG1 = "庚" And TG2 = "乙" Then
            strHe = "乙庚仁义合金"
        End If

        '丙辛威制合水
        If TG1 = "丙" And TG2 = "辛" Then
            strHe = "丙辛威制合水"
        End If
        If TG1 = "辛" And TG2 = "丙" Then
            strHe = "丙辛威制合水"
        End If

        '丁壬淫慝合木
        If TG1 = "丁" And TG2 = "壬" Then
            strHe = "丁壬淫慝合木"
        End If
        If TG1 = "壬" And TG2 = "丁" Then
            strHe = "丁壬淫慝合木"
        End If

        '戊癸无情合火
        If TG1 = "戊" And TG2 = "癸" Then
            strHe = "戊癸无情合火"
        End If
        If TG1 = "癸" And TG2 = "戊" Then
            strHe = "戊癸无情合火"
        End If
        ' Returning here keeps the normal path from running into the error message below.
        Return strHe
Errpro:
        MessageBox.Show("天干相合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '--------------------------------获取地支天干合冲的列表
    Private Function Split_Determine_DZ_liuhe(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Each branch maps to its single six-combination partner, and the table is symmetric. A
        ' string that is none of the twelve branch characters matches no Case and returns the
        ' empty string; the same holds for the tables below.
        Select Case SourceDZ
            Case "子"
                LiuheDZ = "丑"
            Case "丑"
                LiuheDZ = "子"
            Case "寅"
                LiuheDZ = "亥"
            Case "卯"
                LiuheDZ = "戌"
            Case "辰"
                LiuheDZ = "酉"
            Case "巳"
                LiuheDZ = "申"
            Case "午"
                LiuheDZ = "未"
            Case "未"
                LiuheDZ = "午"
            Case "申"
                LiuheDZ = "巳"
            Case "酉"
                LiuheDZ = "辰"
            Case "戌"
                LiuheDZ = "卯"
            Case "亥"
                LiuheDZ = "寅"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支合冲列表计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '--------------------------------获取地支天干合冲的列表
    Private Function Split_Determine_DZ_liuchong(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Each branch maps to the branch six places away in 子…亥 order. For example 子, 1st, maps to
        ' 午, 7th, and the reverse also holds.
        Select Case SourceDZ
            Case "子"
                LiuheDZ = "午"
            Case "丑"
                LiuheDZ = "未"
            Case "寅"
                LiuheDZ = "申"
            Case "卯"
                LiuheDZ = "酉"
            Case "辰"
                LiuheDZ = "戌"
            Case "巳"
                LiuheDZ = "亥"
            Case "午"
                LiuheDZ = "子"
            Case "未"
                LiuheDZ = "丑"
            Case "申"
                LiuheDZ = "寅"
            Case "酉"
                LiuheDZ = "卯"
            Case "戌"
                LiuheDZ = "辰"
            Case "亥"
                LiuheDZ = "巳"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支相冲计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '--------------------------------获取地支天干合冲的列表
    Private Function Split_Determine_DZ_liuhai(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Symmetric harm pairs: 子未, 丑午, 寅巳, 卯辰, 申亥 and 酉戌.
        Select Case SourceDZ
            Case "子"
                LiuheDZ = "未"
            Case "丑"
                LiuheDZ = "午"
            Case "寅"
                LiuheDZ = "巳"
            Case "卯"
                LiuheDZ = "辰"
            Case "辰"
                LiuheDZ = "卯"
            Case "巳"
                LiuheDZ = "寅"
            Case "午"
                LiuheDZ = "丑"
            Case "未"
                LiuheDZ = "子"
            Case "申"
                LiuheDZ = "亥"
            Case "酉"
                LiuheDZ = "戌"
            Case "戌"
                LiuheDZ = "酉"
            Case "亥"
                LiuheDZ = "申"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支六害计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '--------------------------------获取相破列表
    Private Function Split_Determine_DZ_liupo(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Symmetric break pairs: 子酉, 丑辰, 寅亥, 卯午, 巳申 and 未戌.
        Select Case SourceDZ
            Case "子"
                LiuheDZ = "酉"
            Case "丑"
                LiuheDZ = "辰"
            Case "寅"
                LiuheDZ = "亥"
            Case "卯"
                LiuheDZ = "午"
            Case "辰"
                LiuheDZ = "丑"
            Case "巳"
                LiuheDZ = "申"
            Case "午"
                LiuheDZ = "卯"
            Case "未"
                LiuheDZ = "戌"
            Case "申"
                LiuheDZ = "巳"
            Case "酉"
                LiuheDZ = "子"
            Case "戌"
                LiuheDZ = "未"
            Case "亥"
                LiuheDZ = "寅"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支相破计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '----------------------返回地支相刑列表
    Private Function Split_Determine_DZ_xiangxing(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Contains two three-step cycles, 寅→申→巳→寅 and 丑→未→戌→丑, plus the mutual pair 子↔卯. 辰, 午, 酉
        ' and 亥 map to themselves.
        Select Case SourceDZ
            Case "子"
                LiuheDZ = "卯"
            Case "丑"
                LiuheDZ = "未"
            Case "寅"
                LiuheDZ = "申"
            Case "卯"
                LiuheDZ = "子"
            Case "辰"
                LiuheDZ = "辰"
            Case "巳"
                LiuheDZ = "寅"
            Case "午"
                LiuheDZ = "午"
            Case "未"
                LiuheDZ = "戌"
            Case "申"
                LiuheDZ = "巳"
            Case "酉"
                LiuheDZ = "酉"
            Case "戌"
                LiuheDZ = "丑"
            Case "亥"
                LiuheDZ = "亥"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支相刑计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '----------------------返回地支半合局的一个
    Private Function Split_Determine_DZ_banhe(ByVal SourceDZ As String) As String
        '----------------半合局，取一个地支，则返回生旺墓中哪个地支相合
        '        申子辰合水局     
        '        亥卯未合木局
        '        寅午戌合火局     
        '        巳酉丑合金局
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' For each trine the centre (子, 卯, 午, 酉) maps to one outer branch and both outer branches
        ' map to the centre. For example 辰 and 申 both return 子.
        Select Case SourceDZ
            '子生水，所以半合为申辰
            Case "子"
                LiuheDZ = "申"
            Case "辰"
                LiuheDZ = "子"
            Case "申"
                LiuheDZ = "子"

                '亥卯未合木局
                '卯生木，所以半合为亥未
            Case "亥"
                LiuheDZ = "卯"
            Case "卯"
                LiuheDZ = "亥"
            Case "未"
                LiuheDZ = "卯"

                '寅午戌合火局
                '午生火，所以半合为寅戌
            Case "寅"
                LiuheDZ = "午"
            Case "午"
                LiuheDZ = "寅"
            Case "戌"
                LiuheDZ = "午"

                '巳酉丑合金局
                '酉生金，所以半合为巳丑
            Case "巳"
                LiuheDZ = "酉"
            Case "酉"
                LiuheDZ = "巳"
            Case "丑"
                LiuheDZ = "酉"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '----------------------返回地支半合局的一个
    Private Function Split_Determine_DZ_banhe1(ByVal SourceDZ As String) As String
        '----------------半合局，取一个地支，则返回生旺墓中哪个地支相合
        '        申子辰
        '        亥卯未
        '        寅午戌
        '        巳酉丑
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Maps the two outer branches of each trine to each other, for example 申↔辰 and 寅↔戌. The
        ' centres 子, 午, 卯 and 酉 have no Case and return the empty string.
        Select Case SourceDZ
            '子生水，所以半合为申辰
            Case "申"
                LiuheDZ = "辰"
            Case "辰"
                LiuheDZ = "申"
            Case "亥"
                LiuheDZ = "未"
            Case "未"
                LiuheDZ = "亥"
            Case "寅"
                LiuheDZ = "戌"
            Case "戌"
                LiuheDZ = "寅"
            Case "巳"
                LiuheDZ = "丑"
            Case "丑"
                LiuheDZ = "巳"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '--------------------------------获取地支天干合冲的列表
    Private Function Split_Determine_DZ_banhui(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' The seasonal centre maps to one neighbour and both neighbours map to the centre. For
        ' example 寅 and 辰 return 卯, and 卯 returns 寅.
        Select Case SourceDZ
            Case "子"
                LiuheDZ = "丑"
            Case "丑"
                LiuheDZ = "子"
            Case "寅"
                LiuheDZ = "卯"
            Case "卯"
                LiuheDZ = "寅"
            Case "辰"
                LiuheDZ = "卯"
            Case "巳"
                LiuheDZ = "午"
            Case "午"
                LiuheDZ = "巳"
            Case "未"
                LiuheDZ = "午"
            Case "申"
                LiuheDZ = "酉"
            Case "酉"
                LiuheDZ = "申"
            Case "戌"
                LiuheDZ = "酉"
            Case "亥"
                LiuheDZ = "子"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '--------------------------------获取地支天干合冲的列表
    Private Function Split_Determine_DZ_banhui1(ByVal SourceDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Maps the two outer branches of each seasonal group to each other: 亥↔丑, 寅↔辰, 巳↔未 and 申↔戌.
        Select Case SourceDZ
            Case "亥"
                LiuheDZ = "丑"
            Case "丑"
                LiuheDZ = "亥"
            Case "寅"
                LiuheDZ = "辰"
            Case "辰"
                LiuheDZ = "寅"
            Case "巳"
                LiuheDZ = "未"
            Case "未"
                LiuheDZ = "巳"
            Case "申"
                LiuheDZ = "戌"
            Case "戌"
                LiuheDZ = "申"
        End Select
        Return LiuheDZ
Errpro:
        MessageBox.Show("地支六合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '相拱合
    Private Function Split_Determine_DZ_RSgonghe(ByVal riDZ As String, ByVal shiDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Given the two outer branches of a trine in either order, returns the missing centre, for
        ' example 寅, 戌 → 午. Any other pair returns the empty string.
        If (riDZ = "申" And shiDZ = "辰") Or (riDZ = "辰" And shiDZ = "申") Then
            LiuheDZ = "子"
        End If

        If (riDZ = "亥" And shiDZ = "未") Or (riDZ = "未" And shiDZ = "亥") Then
            LiuheDZ = "卯"
        End If

        If (riDZ = "寅" And shiDZ = "戌") Or (riDZ = "戌" And shiDZ = "寅") Then
            LiuheDZ = "午"
        End If

        If (riDZ = "巳" And shiDZ = "丑") Or (riDZ = "丑" And shiDZ = "巳") Then
            LiuheDZ = "酉"
        End If

        Return LiuheDZ
Errpro:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '相拱会
    Private Function Split_Determine_DZ_RSgonghui(ByVal riDZ As String, ByVal shiDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Given the two outer branches of a seasonal group in either order, returns the centre,
        ' for example 巳, 未 → 午.
        If (riDZ = "亥" And shiDZ = "丑") Or (riDZ = "丑" And shiDZ = "亥") Then
            LiuheDZ = "子"
        End If

        If (riDZ = "寅" And shiDZ = "辰") Or (riDZ = "辰" And shiDZ = "寅") Then
            LiuheDZ = "卯"
        End If

        If (riDZ = "巳" And shiDZ = "未") Or (riDZ = "未" And shiDZ = "巳") Then
            LiuheDZ = "午"
        End If

        If (riDZ = "申" And shiDZ = "戌") Or (riDZ = "戌" And shiDZ = "申") Then
            LiuheDZ = "酉"
        End If

        Return LiuheDZ
Errpro:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '相拱合
    Private Function Split_Determine_DZ_RSgonghe1(ByVal riDZ As String, ByVal shiDZ As String) As String
        On Error GoTo Errpro
        Dim LiuheDZ As String = ""
        ' Any two branches two steps apart in 子…亥 order, in either order, return the branch
        ' between them, including wrap-arounds such as 戌, 子 → 亥. Each of the twelve unordered
        ' pairs appears once, so at most one If matches.
        If (riDZ = "子" And shiDZ = "寅") Or (riDZ = "寅" And shiDZ = "子") Then
            LiuheDZ = "丑"
        End If

        If (riDZ = "丑" And shiDZ = "卯") Or (riDZ = "卯" And shiDZ = "丑") Then
            LiuheDZ = "寅"
        End If

        If (riDZ = "寅" And shiDZ = "辰") Or (riDZ = "辰" And shiDZ = "寅") Then
            LiuheDZ = "卯"
        End If

        If (riDZ = "卯" And shiDZ = "巳") Or (riDZ = "巳" And shiDZ = "卯") Then
            LiuheDZ = "辰"
        End If

        If (riDZ = "辰" And shiDZ = "午") Or (riDZ = "午" And shiDZ = "辰") Then
            LiuheDZ = "巳"
        End If

        If (riDZ = "巳" And shiDZ = "未") Or (riDZ = "未" And shiDZ = "巳") Then
            LiuheDZ = "午"
        End If

        If (riDZ = "午" And shiDZ = "申") Or (riDZ = "申" And shiDZ = "午") Then
            LiuheDZ = "未"
        End If

        If (riDZ = "未" And shiDZ = "酉") Or (riDZ = "酉" And shiDZ = "未") Then
            LiuheDZ = "申"
        End If

        If (riDZ = "申" And shiDZ = "戌") Or (riDZ = "戌" And shiDZ = "申") Then
            LiuheDZ = "酉"
        End If

        If (riDZ = "酉" And shiDZ = "亥") Or (riDZ = "亥" And shiDZ = "酉") Then
            LiuheDZ = "戌"
        End If

        If (riDZ = "戌" And shiDZ = "子") Or (riDZ = "子" And shiDZ = "戌") Then
            LiuheDZ = "亥"
        End If

        If (riDZ = "亥" And shiDZ = "丑") Or (riDZ = "丑" And shiDZ = "亥") Then
            LiuheDZ = "子"
        End If

        Return LiuheDZ
Errpro:
        MessageBox.Show("地支相拱计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '----------------------生成地支三合五会的一个
    Private Function Split_Determine_DZ_sanhe(ByVal NZ As String, ByVal YZ As String, ByVal RZ As String, ByVal SZ As String) As String
        ' A runtime error shows the message and returns Nothing, which the caller reads as no
        ' trine found.
        On Error GoTo Errpro
        ' Select Case True runs the first case that holds, and these cases only record the trine's
        ' centre, so execution continues past End Select. With no full trine among the four branches, Case
        ' Else exits and returns Nothing. InStr works here because each branch is one character.
        Dim cZhong As String = ""
        Select Case True
            ' The four trines share no branch, so four branches can complete at most one of them
            ' and the case order never decides the result.
            Case InStr(NZ & YZ & RZ & SZ, "申") > 0 And InStr(NZ & YZ & RZ & SZ, "子") > 0 And InStr(NZ & YZ & RZ & SZ, "辰") > 0
                cZhong = "子"
            Case InStr(NZ & YZ & RZ & SZ, "亥") > 0 And InStr(NZ & YZ & RZ & SZ, "卯") > 0 And InStr(NZ & YZ & RZ & SZ, "未") > 0
                cZhong = "卯"
            Case InStr(NZ & YZ & RZ & SZ, "寅") > 0 And InStr(NZ & YZ & RZ & SZ, "午") > 0 And InStr(NZ & YZ & RZ & SZ, "戌") > 0
                cZhong = "午"
            Case InStr(NZ & YZ & RZ & SZ, "巳") > 0 And InStr(NZ & YZ & RZ & SZ, "酉") > 0 And InStr(NZ & YZ & RZ & SZ, "丑") > 0
                cZhong = "酉"
            Case Else
                Exit Function
        End Select

        Dim cCgang As String = ""
        ' Pillars are checked in year, month, day, hour order. The first one holding the centre of
        ' the trine found above is used. The complete trine always contains it, so cCgang is set whenever this
        ' point is reached.
        If NZ = cZhong Then
            cCgang = GJ_DZ_Canggan(0, 0) & GJ_DZ_Canggan(0, 1)
        ElseIf YZ = cZhong Then
            cCgang = GJ_DZ_Canggan(1, 0) & GJ_DZ_Canggan(1, 1)
        ElseIf RZ = cZhong Then
            cCgang = GJ_DZ_Canggan(2, 0) & GJ_DZ_Canggan(2, 1)
        ElseIf SZ = cZhong Then
            cCgang = GJ_DZ_Canggan(3, 0) & GJ_DZ_Canggan(3, 1)
        End If
        ' The value is returned even when empty, so the caller's Is Nothing test still counts the
        ' trine as found.
        Return cCgang
Errpro:
        MessageBox.Show("地支三合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '----------------------生成地支三合五会的一个
    Private Function Split_Determine_DZ_sanhui(ByVal NZ As String, ByVal YZ As String, ByVal RZ As String, ByVal SZ As String) As String
        On Error GoTo Errpro
        ' Cases with no body still end the Select: on a match, execution continues after End
        ' Select, and only Case Else exits with Nothing. The four groups are disjoint, so four
        ' branches can complete at most one.
        Select Case True
            Case InStr(NZ & YZ & RZ & SZ, "亥") > 0 And InStr(NZ & YZ & RZ & SZ, "子") > 0 And InStr(NZ & YZ & RZ & SZ, "丑") > 0
            Case InStr(NZ & YZ & RZ & SZ, "寅") > 0 And InStr(NZ & YZ & RZ & SZ, "卯") > 0 And InStr(NZ & YZ & RZ & SZ, "辰") > 0
            Case InStr(NZ & YZ & RZ & SZ, "巳") > 0 And InStr(NZ & YZ & RZ & SZ, "午") > 0 And InStr(NZ & YZ & RZ & SZ, "未") > 0
            Case InStr(NZ & YZ & RZ & SZ, "申") > 0 And InStr(NZ & YZ & RZ & SZ, "酉") > 0 And InStr(NZ & YZ & RZ & SZ, "戌") > 0
            Case Else
                Exit Function
        End Select

        Dim cCgang As String = ""
        ' 子, 午, 卯 and 酉 are the group centres and each group holds one, so some pillar always
        ' matches here. The test does not check which group was found: the first pillar in year,
        ' month, day, hour order that holds any of the four is used.
        If NZ = "子" Or NZ = "午" Or NZ = "卯" Or NZ = "酉" Then
            cCgang = GJ_DZ_Canggan(0, 0) & GJ_DZ_Canggan(0, 1)
        ElseIf YZ = "子" Or YZ = "午" Or YZ = "卯" Or YZ = "酉" Then
            cCgang = GJ_DZ_Canggan(1, 0) & GJ_DZ_Canggan(1, 1)
        ElseIf RZ = "子" Or RZ = "午" Or RZ = "卯" Or RZ = "酉" Then
            cCgang = GJ_DZ_Canggan(2, 0) & GJ_DZ_Canggan(2, 1)
        ElseIf SZ = "子" Or SZ = "午" Or SZ = "卯" Or SZ = "酉" Then
            cCgang = GJ_DZ_Canggan(3, 0) & GJ_DZ_Canggan(3, 1)
        End If
        Return cCgang
Errpro:
        MessageBox.Show("地支三合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
    '=========================获取干支合化，并返回结果：天干：相合或者无========
    Private Function GJ_TG_wuhe(ByVal TG1 As String, ByVal TG2 As String) As String
        On Error GoTo Errpro
        '如果2个天干碰到一起，更新是不是相合的字符串
        If TG1 = "甲" And TG2 = "己" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "己" And TG2 = "甲" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "乙" And TG2 = "庚" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "庚" And TG2 = "乙" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "丙" And TG2 = "辛" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "辛" And TG2 = "丙" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "丁" And TG2 = "壬" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "壬" And TG2 = "丁" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "戊" And TG2 = "癸" Then
            GJ_TG_wuhe = "相合"
        End If
        If TG1 = "癸" And TG2 = "戊" Then
            GJ_TG_wuhe = "相合"
        End If
        ' Exit Function keeps the normal path out of the Errpro message.
        Exit Function
Errpro:
        MessageBox.Show("天干相合计算错误，请重装软件。如重装软件后还是有同样问题，请联系微信公众号example_account反馈BUG")
    End Function
End Class
End Namespace
