Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Paipan_GZ
    Inherits System.Windows.Forms.Form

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
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Paipan_GZ))
        Me.ComboBox_DayG = New System.Windows.Forms.ComboBox()
        Me.ComboBox_MonthGZ = New System.Windows.Forms.ComboBox()
        Me.ComboBox_YearG = New System.Windows.Forms.ComboBox()
        Me.ComboBox_TimeGZ = New System.Windows.Forms.ComboBox()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TextBox_SizhuInput = New System.Windows.Forms.TextBox()
        Me.ComboBox_DayZ = New System.Windows.Forms.ComboBox()
        Me.ComboBox_YearZ = New System.Windows.Forms.ComboBox()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Panel_PersonalInfo = New System.Windows.Forms.Panel()
        Me.Button_selLady = New System.Windows.Forms.RadioButton()
        Me.Button_selMan = New System.Windows.Forms.RadioButton()
        Me.Button_Confirm = New System.Windows.Forms.Button()
        Me.Label_Keypress = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton_Input = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Select = New System.Windows.Forms.RadioButton()
        Me.Button_InputPaipan = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_GZ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_PersonalInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip_GZ.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_DayG
        '
        Me.ComboBox_DayG.BackColor = System.Drawing.Color.White
        Me.ComboBox_DayG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DayG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_DayG.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ComboBox_DayG.FormattingEnabled = True
        Me.ComboBox_DayG.Items.AddRange(New Object() {"甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"})
        Me.ComboBox_DayG.Location = New System.Drawing.Point(488, 249)
        Me.ComboBox_DayG.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_DayG.Name = "ComboBox_DayG"
        Me.ComboBox_DayG.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox_DayG.TabIndex = 7
        '
        'ComboBox_MonthGZ
        '
        Me.ComboBox_MonthGZ.BackColor = System.Drawing.Color.White
        Me.ComboBox_MonthGZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MonthGZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_MonthGZ.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ComboBox_MonthGZ.FormattingEnabled = True
        Me.ComboBox_MonthGZ.Location = New System.Drawing.Point(353, 249)
        Me.ComboBox_MonthGZ.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_MonthGZ.Name = "ComboBox_MonthGZ"
        Me.ComboBox_MonthGZ.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox_MonthGZ.TabIndex = 6
        '
        'ComboBox_YearG
        '
        Me.ComboBox_YearG.BackColor = System.Drawing.Color.White
        Me.ComboBox_YearG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_YearG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_YearG.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ComboBox_YearG.FormattingEnabled = True
        Me.ComboBox_YearG.Items.AddRange(New Object() {"甲", "乙", "丙", "丁", "戊", "己", "庚", "辛", "壬", "癸"})
        Me.ComboBox_YearG.Location = New System.Drawing.Point(218, 249)
        Me.ComboBox_YearG.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_YearG.Name = "ComboBox_YearG"
        Me.ComboBox_YearG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox_YearG.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox_YearG.TabIndex = 4
        '
        'ComboBox_TimeGZ
        '
        Me.ComboBox_TimeGZ.BackColor = System.Drawing.Color.White
        Me.ComboBox_TimeGZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TimeGZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_TimeGZ.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ComboBox_TimeGZ.FormattingEnabled = True
        Me.ComboBox_TimeGZ.Location = New System.Drawing.Point(625, 249)
        Me.ComboBox_TimeGZ.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_TimeGZ.Name = "ComboBox_TimeGZ"
        Me.ComboBox_TimeGZ.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox_TimeGZ.TabIndex = 9
        '
        'Button_Cancel
        '
        Me.Button_Cancel.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Button_Cancel.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Cancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Cancel.Location = New System.Drawing.Point(617, 507)
        Me.Button_Cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(151, 38)
        Me.Button_Cancel.TabIndex = 13
        Me.Button_Cancel.Text = "关闭"
        Me.Button_Cancel.UseVisualStyleBackColor = False
        '
        'TextBox_SizhuInput
        '
        Me.TextBox_SizhuInput.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_SizhuInput.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_SizhuInput.Location = New System.Drawing.Point(216, 446)
        Me.TextBox_SizhuInput.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_SizhuInput.Name = "TextBox_SizhuInput"
        Me.TextBox_SizhuInput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_SizhuInput.Size = New System.Drawing.Size(508, 21)
        Me.TextBox_SizhuInput.TabIndex = 11
        Me.TextBox_SizhuInput.WordWrap = False
        '
        'ComboBox_DayZ
        '
        Me.ComboBox_DayZ.BackColor = System.Drawing.Color.White
        Me.ComboBox_DayZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DayZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_DayZ.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ComboBox_DayZ.FormattingEnabled = True
        Me.ComboBox_DayZ.Location = New System.Drawing.Point(488, 286)
        Me.ComboBox_DayZ.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_DayZ.Name = "ComboBox_DayZ"
        Me.ComboBox_DayZ.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox_DayZ.TabIndex = 8
        '
        'ComboBox_YearZ
        '
        Me.ComboBox_YearZ.BackColor = System.Drawing.Color.White
        Me.ComboBox_YearZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_YearZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_YearZ.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ComboBox_YearZ.FormattingEnabled = True
        Me.ComboBox_YearZ.Location = New System.Drawing.Point(218, 286)
        Me.ComboBox_YearZ.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_YearZ.Name = "ComboBox_YearZ"
        Me.ComboBox_YearZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox_YearZ.Size = New System.Drawing.Size(98, 26)
        Me.ComboBox_YearZ.TabIndex = 5
        '
        'TextBox_Name
        '
        Me.TextBox_Name.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Name.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_Name.Location = New System.Drawing.Point(221, 109)
        Me.TextBox_Name.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(98, 21)
        Me.TextBox_Name.TabIndex = 1
        Me.TextBox_Name.Text = "某人"
        Me.TextBox_Name.WordWrap = False
        '
        'Panel_PersonalInfo
        '
        Me.Panel_PersonalInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_PersonalInfo.BackColor = System.Drawing.Color.Transparent
        Me.Panel_PersonalInfo.Controls.Add(Me.Button_selLady)
        Me.Panel_PersonalInfo.Controls.Add(Me.Button_selMan)
        Me.Panel_PersonalInfo.Location = New System.Drawing.Point(219, 135)
        Me.Panel_PersonalInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_PersonalInfo.Name = "Panel_PersonalInfo"
        Me.Panel_PersonalInfo.Size = New System.Drawing.Size(124, 27)
        Me.Panel_PersonalInfo.TabIndex = 91
        '
        'Button_selLady
        '
        Me.Button_selLady.AutoSize = True
        Me.Button_selLady.BackColor = System.Drawing.Color.Transparent
        Me.Button_selLady.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Button_selLady.Location = New System.Drawing.Point(53, 2)
        Me.Button_selLady.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_selLady.Name = "Button_selLady"
        Me.Button_selLady.Size = New System.Drawing.Size(46, 23)
        Me.Button_selLady.TabIndex = 3
        Me.Button_selLady.Text = "女"
        Me.Button_selLady.UseVisualStyleBackColor = False
        '
        'Button_selMan
        '
        Me.Button_selMan.AutoSize = True
        Me.Button_selMan.BackColor = System.Drawing.Color.Transparent
        Me.Button_selMan.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Button_selMan.Location = New System.Drawing.Point(4, 2)
        Me.Button_selMan.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_selMan.Name = "Button_selMan"
        Me.Button_selMan.Size = New System.Drawing.Size(46, 23)
        Me.Button_selMan.TabIndex = 2
        Me.Button_selMan.Text = "男"
        Me.Button_selMan.UseVisualStyleBackColor = False
        '
        'Button_Confirm
        '
        Me.Button_Confirm.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Button_Confirm.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Confirm.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Confirm.Location = New System.Drawing.Point(342, 507)
        Me.Button_Confirm.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Confirm.Name = "Button_Confirm"
        Me.Button_Confirm.Size = New System.Drawing.Size(275, 38)
        Me.Button_Confirm.TabIndex = 10
        Me.Button_Confirm.Text = "确认干支并排盘"
        Me.Button_Confirm.UseVisualStyleBackColor = False
        '
        'Label_Keypress
        '
        Me.Label_Keypress.BackColor = System.Drawing.Color.Transparent
        Me.Label_Keypress.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label_Keypress.ForeColor = System.Drawing.Color.DimGray
        Me.Label_Keypress.Location = New System.Drawing.Point(217, 413)
        Me.Label_Keypress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Keypress.Name = "Label_Keypress"
        Me.Label_Keypress.Size = New System.Drawing.Size(507, 22)
        Me.Label_Keypress.TabIndex = 93
        Me.Label_Keypress.Text = "干支优化提示"
        Me.Label_Keypress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.RadioButton_Input)
        Me.Panel1.Controls.Add(Me.RadioButton_Select)
        Me.Panel1.Location = New System.Drawing.Point(146, 252)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(29, 200)
        Me.Panel1.TabIndex = 94
        '
        'RadioButton_Input
        '
        Me.RadioButton_Input.AutoSize = True
        Me.RadioButton_Input.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_Input.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.RadioButton_Input.Location = New System.Drawing.Point(4, 160)
        Me.RadioButton_Input.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_Input.Name = "RadioButton_Input"
        Me.RadioButton_Input.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton_Input.TabIndex = 3
        Me.RadioButton_Input.UseVisualStyleBackColor = False
        '
        'RadioButton_Select
        '
        Me.RadioButton_Select.AutoSize = True
        Me.RadioButton_Select.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton_Select.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.RadioButton_Select.Location = New System.Drawing.Point(4, 2)
        Me.RadioButton_Select.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_Select.Name = "RadioButton_Select"
        Me.RadioButton_Select.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton_Select.TabIndex = 2
        Me.RadioButton_Select.UseVisualStyleBackColor = False
        '
        'Button_InputPaipan
        '
        Me.Button_InputPaipan.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Button_InputPaipan.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_InputPaipan.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_InputPaipan.Location = New System.Drawing.Point(40, 507)
        Me.Button_InputPaipan.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_InputPaipan.Name = "Button_InputPaipan"
        Me.Button_InputPaipan.Size = New System.Drawing.Size(151, 38)
        Me.Button_InputPaipan.TabIndex = 95
        Me.Button_InputPaipan.Text = "调入排盘"
        Me.Button_InputPaipan.UseVisualStyleBackColor = False
        '
        'Button_Save
        '
        Me.Button_Save.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Button_Save.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Save.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Save.Location = New System.Drawing.Point(191, 507)
        Me.Button_Save.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(151, 38)
        Me.Button_Save.TabIndex = 96
        Me.Button_Save.Text = "保存排盘"
        Me.Button_Save.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip_GZ
        '
        Me.ContextMenuStrip_GZ.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_GZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_GZ.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_GZ.Size = New System.Drawing.Size(210, 67)
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.AutoSize = False
        Me.ToolStripMenuItem_Help.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStripMenuItem_Help.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(228, 28)
        Me.ToolStripMenuItem_Help.Text = "帮助"
        '
        'Form_Paipan_GZ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(806, 578)
        Me.ContextMenuStrip = Me.ContextMenuStrip_GZ
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_InputPaipan)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label_Keypress)
        Me.Controls.Add(Me.Button_Confirm)
        Me.Controls.Add(Me.Panel_PersonalInfo)
        Me.Controls.Add(Me.TextBox_Name)
        Me.Controls.Add(Me.ComboBox_DayZ)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.TextBox_SizhuInput)
        Me.Controls.Add(Me.ComboBox_DayG)
        Me.Controls.Add(Me.ComboBox_MonthGZ)
        Me.Controls.Add(Me.ComboBox_YearG)
        Me.Controls.Add(Me.ComboBox_TimeGZ)
        Me.Controls.Add(Me.ComboBox_YearZ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Paipan_GZ"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "纯干支排盘"
        Me.Panel_PersonalInfo.ResumeLayout(False)
        Me.Panel_PersonalInfo.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip_GZ.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_DayG As ComboBox
    Friend WithEvents ComboBox_MonthGZ As ComboBox
    Friend WithEvents ComboBox_YearG As ComboBox
    Friend WithEvents ComboBox_TimeGZ As ComboBox
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents TextBox_SizhuInput As TextBox
    Friend WithEvents ComboBox_DayZ As ComboBox
    Friend WithEvents ComboBox_YearZ As ComboBox
    Friend WithEvents TextBox_Name As TextBox
    Friend WithEvents Panel_PersonalInfo As Panel
    Friend WithEvents Button_selLady As RadioButton
    Friend WithEvents Button_selMan As RadioButton
    Friend WithEvents Button_Confirm As Button
    Friend WithEvents Label_Keypress As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents RadioButton_Input As RadioButton
    Friend WithEvents RadioButton_Select As RadioButton
    Friend WithEvents Button_InputPaipan As Button
    Friend WithEvents Button_Save As Button
    Friend WithEvents ContextMenuStrip_GZ As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
