Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Input_Birthday_Quickly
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Input_Birthday_Quickly))
        Me.TextBox_GL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_NL = New System.Windows.Forms.TextBox()
        Me.Button_GL = New System.Windows.Forms.Button()
        Me.Button_NL = New System.Windows.Forms.Button()
        Me.TextBox_EX_GL = New System.Windows.Forms.TextBox()
        Me.TextBox_EX_NL = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_birthdayQuickly = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip_birthdayQuickly.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_GL
        '
        Me.TextBox_GL.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TextBox_GL.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_GL.Location = New System.Drawing.Point(115, 58)
        Me.TextBox_GL.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_GL.Name = "TextBox_GL"
        Me.TextBox_GL.Size = New System.Drawing.Size(516, 28)
        Me.TextBox_GL.TabIndex = 0
        Me.TextBox_GL.Text = "输入""2018年6月15日13时15分""看看？ 记得回车"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(112, 95)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(519, 83)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = """自由输入""完成后按""回车""，日期数据会自动格式化到下面的""格式输入""框。当然您也可以直接格式输" &
    "入，输入格式 2018/05/20 8:18，均为英文字符，请注意""凌晨""与""晚上""的区别"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(112, 95)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(520, 97)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = """自由输入""完成后按""回车""，日期数据会自动格式化到下面的""格式输入""框。当然您也可以直接格式输" &
    "入，输入格式 2018/05/20 8:18  （闰月：2018/05/20 8:18闰），均为英文字符，请注意""凌晨""与""晚上""的" &
    "区别"
        '
        'TextBox_NL
        '
        Me.TextBox_NL.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TextBox_NL.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_NL.Location = New System.Drawing.Point(117, 57)
        Me.TextBox_NL.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_NL.Name = "TextBox_NL"
        Me.TextBox_NL.Size = New System.Drawing.Size(515, 28)
        Me.TextBox_NL.TabIndex = 2
        Me.TextBox_NL.Text = "输入""二零一八年六月初五日下午三点五十五分""？ 记得回车"
        '
        'Button_GL
        '
        Me.Button_GL.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Button_GL.Location = New System.Drawing.Point(114, 230)
        Me.Button_GL.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_GL.Name = "Button_GL"
        Me.Button_GL.Size = New System.Drawing.Size(518, 41)
        Me.Button_GL.TabIndex = 4
        Me.Button_GL.Text = "确认公历输入，并输出到转换系统"
        Me.Button_GL.UseVisualStyleBackColor = True
        '
        'Button_NL
        '
        Me.Button_NL.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Button_NL.Location = New System.Drawing.Point(115, 225)
        Me.Button_NL.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_NL.Name = "Button_NL"
        Me.Button_NL.Size = New System.Drawing.Size(517, 41)
        Me.Button_NL.TabIndex = 5
        Me.Button_NL.Text = "确认农历输入，并输出到转换系统"
        Me.Button_NL.UseVisualStyleBackColor = True
        '
        'TextBox_EX_GL
        '
        Me.TextBox_EX_GL.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TextBox_EX_GL.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_EX_GL.Location = New System.Drawing.Point(115, 185)
        Me.TextBox_EX_GL.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_EX_GL.Name = "TextBox_EX_GL"
        Me.TextBox_EX_GL.Size = New System.Drawing.Size(516, 28)
        Me.TextBox_EX_GL.TabIndex = 8
        '
        'TextBox_EX_NL
        '
        Me.TextBox_EX_NL.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TextBox_EX_NL.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_EX_NL.Location = New System.Drawing.Point(115, 181)
        Me.TextBox_EX_NL.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_EX_NL.Name = "TextBox_EX_NL"
        Me.TextBox_EX_NL.Size = New System.Drawing.Size(516, 28)
        Me.TextBox_EX_NL.TabIndex = 9
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBox_EX_GL)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBox_GL)
        Me.Panel1.Controls.Add(Me.Button_GL)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(15, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(655, 289)
        Me.Panel1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("宋体", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(306, 17)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 35)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "公历输入"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label4.Location = New System.Drawing.Point(17, 184)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 29)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "格式输入"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(17, 57)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 29)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "自由输入"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button_NL)
        Me.Panel2.Controls.Add(Me.TextBox_EX_NL)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.TextBox_NL)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(15, 330)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(655, 286)
        Me.Panel2.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label7.Location = New System.Drawing.Point(17, 181)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 29)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "格式输入"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label8.Location = New System.Drawing.Point(17, 57)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 29)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "自由输入"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("宋体", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(314, 17)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 35)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "农历输入"
        '
        'ContextMenuStrip_birthdayQuickly
        '
        Me.ContextMenuStrip_birthdayQuickly.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_birthdayQuickly.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_birthdayQuickly.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_birthdayQuickly.Size = New System.Drawing.Size(210, 67)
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
        'Input_Birthday_Quickly
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(685, 633)
        Me.ContextMenuStrip = Me.ContextMenuStrip_birthdayQuickly
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Input_Birthday_Quickly"
        Me.ShowInTaskbar = False
        Me.Text = "生日快速输入面板"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStrip_birthdayQuickly.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TextBox_GL As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_NL As TextBox
    Friend WithEvents Button_GL As Button
    Friend WithEvents Button_NL As Button
    Friend WithEvents TextBox_EX_GL As TextBox
    Friend WithEvents TextBox_EX_NL As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ContextMenuStrip_birthdayQuickly As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
