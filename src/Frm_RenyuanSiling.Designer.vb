Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_RenyuanSiling
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel_Renyuan = New System.Windows.Forms.Panel()
        Me.Panel_ModifyFenye = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_Renyuan = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label_Zi = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox_SelectRenyuan = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye1_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye2_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye3_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye4_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye5_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye6_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye7_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye8_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye9_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye10_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye11_TS4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenyeshu_12 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_WX1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_TS1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_WX2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_TS2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_WX3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_TS3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_WX4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Fenye12_TS4 = New System.Windows.Forms.ComboBox()
        Me.Button_Modify = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.RichTextBox_RYSLFY = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip_RYSL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Renyuan.SuspendLayout()
        Me.Panel_ModifyFenye.SuspendLayout()
        Me.TableLayoutPanel_Renyuan.SuspendLayout()
        Me.ContextMenuStrip_RYSL.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Renyuan
        '
        Me.Panel_Renyuan.Controls.Add(Me.Label17)
        Me.Panel_Renyuan.Controls.Add(Me.ComboBox_SelectRenyuan)
        Me.Panel_Renyuan.Controls.Add(Me.Button_Modify)
        Me.Panel_Renyuan.Controls.Add(Me.Button_Save)
        Me.Panel_Renyuan.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Renyuan.Name = "Panel_Renyuan"
        Me.Panel_Renyuan.Size = New System.Drawing.Size(740, 46)
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "人元司令分野模式："
        '
        'ComboBox_SelectRenyuan
        '
        Me.ComboBox_SelectRenyuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SelectRenyuan.Items.AddRange(New Object() {"《三命通会》模式", "《渊海子平》模式", "用户自定义模式"})
        Me.ComboBox_SelectRenyuan.Location = New System.Drawing.Point(150, 11)
        Me.ComboBox_SelectRenyuan.Name = "ComboBox_SelectRenyuan"
        Me.ComboBox_SelectRenyuan.Size = New System.Drawing.Size(200, 23)
        '
        'Button_Modify
        '
        Me.Button_Modify.Location = New System.Drawing.Point(380, 9)
        Me.Button_Modify.Name = "Button_Modify"
        Me.Button_Modify.Size = New System.Drawing.Size(150, 28)
        Me.Button_Modify.Text = "修改自定义数据"
        Me.Button_Modify.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(545, 9)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(150, 28)
        Me.Button_Save.Text = "保存自定义数据"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Panel_ModifyFenye
        '
        Me.Panel_ModifyFenye.Controls.Add(Me.TableLayoutPanel_Renyuan)
        Me.Panel_ModifyFenye.Location = New System.Drawing.Point(0, 48)
        Me.Panel_ModifyFenye.Name = "Panel_ModifyFenye"
        Me.Panel_ModifyFenye.Size = New System.Drawing.Size(740, 392)
        Me.Panel_ModifyFenye.Visible = False
        '
        'TableLayoutPanel_Renyuan：第0行为表头，第1-12行为子月至亥月；第0列月份，第1列分野数，其后每两列为一个分野的五行和天数
        '
        Me.TableLayoutPanel_Renyuan.ColumnCount = 10
        Me.TableLayoutPanel_Renyuan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel_Renyuan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        For i As Integer = 1 To 8
            Me.TableLayoutPanel_Renyuan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Next
        Me.TableLayoutPanel_Renyuan.RowCount = 13
        For i As Integer = 0 To 12
            Me.TableLayoutPanel_Renyuan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Next
        Me.TableLayoutPanel_Renyuan.Location = New System.Drawing.Point(10, 4)
        Me.TableLayoutPanel_Renyuan.Name = "TableLayoutPanel_Renyuan"
        Me.TableLayoutPanel_Renyuan.Size = New System.Drawing.Size(730, 380)
        Me.Label1.AutoSize = True
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "月令"
        Me.TableLayoutPanel_Renyuan.Controls.Add(Me.Label1, 0, 0)
        Me.Label3.AutoSize = True
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "分野数"
        Me.TableLayoutPanel_Renyuan.Controls.Add(Me.Label3, 1, 0)
        Me.Label4.AutoSize = True
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "第一分野（五行 天数）"
        Me.TableLayoutPanel_Renyuan.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel_Renyuan.SetColumnSpan(Me.Label4, 2)
        Me.Label5.AutoSize = True
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "第二分野（五行 天数）"
        Me.TableLayoutPanel_Renyuan.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel_Renyuan.SetColumnSpan(Me.Label5, 2)
        Me.Label6.AutoSize = True
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "第三、第四分野（五行 天数）"
        Me.TableLayoutPanel_Renyuan.Controls.Add(Me.Label6, 6, 0)
        Me.TableLayoutPanel_Renyuan.SetColumnSpan(Me.Label6, 4)
        '每月一行：月份标签、分野数、四组五行和天数
        Dim monthLabels() As System.Windows.Forms.Label = {Me.Label_Zi, Me.Label2, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16}
        Dim monthNames() As String = {"子月", "丑月", "寅月", "卯月", "辰月", "巳月", "午月", "未月", "申月", "酉月", "戌月", "亥月"}
        Dim monthBoxes()() As System.Windows.Forms.ComboBox = {
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_1, Me.ComboBox_Fenye1_WX1, Me.ComboBox_Fenye1_TS1, Me.ComboBox_Fenye1_WX2, Me.ComboBox_Fenye1_TS2, Me.ComboBox_Fenye1_WX3, Me.ComboBox_Fenye1_TS3, Me.ComboBox_Fenye1_WX4, Me.ComboBox_Fenye1_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_2, Me.ComboBox_Fenye2_WX1, Me.ComboBox_Fenye2_TS1, Me.ComboBox_Fenye2_WX2, Me.ComboBox_Fenye2_TS2, Me.ComboBox_Fenye2_WX3, Me.ComboBox_Fenye2_TS3, Me.ComboBox_Fenye2_WX4, Me.ComboBox_Fenye2_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_3, Me.ComboBox_Fenye3_WX1, Me.ComboBox_Fenye3_TS1, Me.ComboBox_Fenye3_WX2, Me.ComboBox_Fenye3_TS2, Me.ComboBox_Fenye3_WX3, Me.ComboBox_Fenye3_TS3, Me.ComboBox_Fenye3_WX4, Me.ComboBox_Fenye3_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_4, Me.ComboBox_Fenye4_WX1, Me.ComboBox_Fenye4_TS1, Me.ComboBox_Fenye4_WX2, Me.ComboBox_Fenye4_TS2, Me.ComboBox_Fenye4_WX3, Me.ComboBox_Fenye4_TS3, Me.ComboBox_Fenye4_WX4, Me.ComboBox_Fenye4_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_5, Me.ComboBox_Fenye5_WX1, Me.ComboBox_Fenye5_TS1, Me.ComboBox_Fenye5_WX2, Me.ComboBox_Fenye5_TS2, Me.ComboBox_Fenye5_WX3, Me.ComboBox_Fenye5_TS3, Me.ComboBox_Fenye5_WX4, Me.ComboBox_Fenye5_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_6, Me.ComboBox_Fenye6_WX1, Me.ComboBox_Fenye6_TS1, Me.ComboBox_Fenye6_WX2, Me.ComboBox_Fenye6_TS2, Me.ComboBox_Fenye6_WX3, Me.ComboBox_Fenye6_TS3, Me.ComboBox_Fenye6_WX4, Me.ComboBox_Fenye6_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_7, Me.ComboBox_Fenye7_WX1, Me.ComboBox_Fenye7_TS1, Me.ComboBox_Fenye7_WX2, Me.ComboBox_Fenye7_TS2, Me.ComboBox_Fenye7_WX3, Me.ComboBox_Fenye7_TS3, Me.ComboBox_Fenye7_WX4, Me.ComboBox_Fenye7_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_8, Me.ComboBox_Fenye8_WX1, Me.ComboBox_Fenye8_TS1, Me.ComboBox_Fenye8_WX2, Me.ComboBox_Fenye8_TS2, Me.ComboBox_Fenye8_WX3, Me.ComboBox_Fenye8_TS3, Me.ComboBox_Fenye8_WX4, Me.ComboBox_Fenye8_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_9, Me.ComboBox_Fenye9_WX1, Me.ComboBox_Fenye9_TS1, Me.ComboBox_Fenye9_WX2, Me.ComboBox_Fenye9_TS2, Me.ComboBox_Fenye9_WX3, Me.ComboBox_Fenye9_TS3, Me.ComboBox_Fenye9_WX4, Me.ComboBox_Fenye9_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_10, Me.ComboBox_Fenye10_WX1, Me.ComboBox_Fenye10_TS1, Me.ComboBox_Fenye10_WX2, Me.ComboBox_Fenye10_TS2, Me.ComboBox_Fenye10_WX3, Me.ComboBox_Fenye10_TS3, Me.ComboBox_Fenye10_WX4, Me.ComboBox_Fenye10_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_11, Me.ComboBox_Fenye11_WX1, Me.ComboBox_Fenye11_TS1, Me.ComboBox_Fenye11_WX2, Me.ComboBox_Fenye11_TS2, Me.ComboBox_Fenye11_WX3, Me.ComboBox_Fenye11_TS3, Me.ComboBox_Fenye11_WX4, Me.ComboBox_Fenye11_TS4}, _
            New System.Windows.Forms.ComboBox() {Me.ComboBox_Fenyeshu_12, Me.ComboBox_Fenye12_WX1, Me.ComboBox_Fenye12_TS1, Me.ComboBox_Fenye12_WX2, Me.ComboBox_Fenye12_TS2, Me.ComboBox_Fenye12_WX3, Me.ComboBox_Fenye12_TS3, Me.ComboBox_Fenye12_WX4, Me.ComboBox_Fenye12_TS4}}
        Dim wuxingItems() As Object = {"甲木", "乙木", "丙火", "丁火", "戊土", "己土", "庚金", "辛金", "壬水", "癸水", "艮土", "坤土"}
        Dim tianshuItems(29) As Object
        For d As Integer = 1 To 30
            tianshuItems(d - 1) = d.ToString
        Next
        For m As Integer = 0 To 11
            monthLabels(m).AutoSize = True
            monthLabels(m).Anchor = System.Windows.Forms.AnchorStyles.Left
            monthLabels(m).Name = If(m = 0, "Label_Zi", If(m = 1, "Label2", "Label" & (m + 5)))
            monthLabels(m).Text = monthNames(m)
            Me.TableLayoutPanel_Renyuan.Controls.Add(monthLabels(m), 0, m + 1)
            For c As Integer = 0 To 8
                Dim cb As System.Windows.Forms.ComboBox = monthBoxes(m)(c)
                cb.Size = New System.Drawing.Size(If(c = 0, 56, 68), 23)
                If c = 0 Then
                    cb.Name = "ComboBox_Fenyeshu_" & (m + 1)
                    cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
                    cb.Items.AddRange(New Object() {"2", "3", "4"})
                ElseIf c Mod 2 = 1 Then
                    cb.Name = "ComboBox_Fenye" & (m + 1) & "_WX" & ((c + 1) \ 2)
                    cb.Items.AddRange(wuxingItems)
                Else
                    cb.Name = "ComboBox_Fenye" & (m + 1) & "_TS" & (c \ 2)
                    cb.Items.AddRange(tianshuItems)
                End If
                Me.TableLayoutPanel_Renyuan.Controls.Add(cb, c + 1, m + 1)
            Next
        Next
        '
        'RichTextBox_RYSLFY
        '
        Me.RichTextBox_RYSLFY.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox_RYSLFY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_RYSLFY.Location = New System.Drawing.Point(14, 56)
        Me.RichTextBox_RYSLFY.Name = "RichTextBox_RYSLFY"
        Me.RichTextBox_RYSLFY.ReadOnly = True
        Me.RichTextBox_RYSLFY.Size = New System.Drawing.Size(716, 376)
        Me.RichTextBox_RYSLFY.Text = ""
        '
        'ContextMenuStrip_RYSL
        '
        Me.ContextMenuStrip_RYSL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_RYSL.Name = "ContextMenuStrip_RYSL"
        Me.ContextMenuStrip_RYSL.Size = New System.Drawing.Size(138, 28)
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(137, 24)
        Me.ToolStripMenuItem_Help.Text = "帮助"
        '
        'Frm_RenyuanSiling
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(744, 444)
        Me.ContextMenuStrip = Me.ContextMenuStrip_RYSL
        Me.Controls.Add(Me.RichTextBox_RYSLFY)
        Me.Controls.Add(Me.Panel_ModifyFenye)
        Me.Controls.Add(Me.Panel_Renyuan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_RenyuanSiling"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "人元司令分野设置"
        Me.Panel_Renyuan.ResumeLayout(False)
        Me.Panel_Renyuan.PerformLayout()
        Me.TableLayoutPanel_Renyuan.ResumeLayout(False)
        Me.TableLayoutPanel_Renyuan.PerformLayout()
        Me.Panel_ModifyFenye.ResumeLayout(False)
        Me.ContextMenuStrip_RYSL.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_Renyuan As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye12_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye12_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye11_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye11_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye10_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye10_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye9_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye9_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye8_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye8_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye7_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye7_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye6_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye6_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye5_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye5_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye4_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye4_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye3_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye3_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel_Renyuan As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label_Zi As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenye1_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye1_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_TS4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_WX4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_TS3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_WX3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_TS2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_WX2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_TS1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenye2_WX1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Fenyeshu_11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Fenyeshu_12 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_SelectRenyuan As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button_Modify As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Panel_ModifyFenye As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox_RYSLFY As System.Windows.Forms.RichTextBox
    Friend WithEvents ContextMenuStrip_RYSL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
