Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Geju
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Geju))
        Me.Button_SearchGeju = New System.Windows.Forms.Button()
        Me.CheckBox_GejuDetail = New System.Windows.Forms.CheckBox()
        Me.Label_Tishi = New System.Windows.Forms.Label()
        Me.Label_Gejutishi = New System.Windows.Forms.Label()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.TabControl_Geju = New System.Windows.Forms.TabControl()
        Me.TabPage_Ruge = New System.Windows.Forms.TabPage()
        Me.Panel_Ruge = New System.Windows.Forms.Panel()
        Me.Label_Notify_RG = New System.Windows.Forms.Label()
        Me.TabPage_Yisiruge = New System.Windows.Forms.TabPage()
        Me.Panel_yisiRuge = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_Geju = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Main.SuspendLayout()
        Me.TabControl_Geju.SuspendLayout()
        Me.TabPage_Ruge.SuspendLayout()
        Me.Panel_Ruge.SuspendLayout()
        Me.TabPage_Yisiruge.SuspendLayout()
        Me.ContextMenuStrip_Geju.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_SearchGeju
        '
        Me.Button_SearchGeju.Location = New System.Drawing.Point(353, 608)
        Me.Button_SearchGeju.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_SearchGeju.Name = "Button_SearchGeju"
        Me.Button_SearchGeju.Size = New System.Drawing.Size(100, 29)
        Me.Button_SearchGeju.TabIndex = 1
        Me.Button_SearchGeju.Text = "查看格局"
        Me.Button_SearchGeju.UseVisualStyleBackColor = True
        '
        'CheckBox_GejuDetail
        '
        Me.CheckBox_GejuDetail.AutoSize = True
        Me.CheckBox_GejuDetail.Location = New System.Drawing.Point(570, 614)
        Me.CheckBox_GejuDetail.Name = "CheckBox_GejuDetail"
        Me.CheckBox_GejuDetail.Size = New System.Drawing.Size(146, 19)
        Me.CheckBox_GejuDetail.TabIndex = 5
        Me.CheckBox_GejuDetail.Text = "动态显示格局说明"
        Me.CheckBox_GejuDetail.UseVisualStyleBackColor = True
        Me.CheckBox_GejuDetail.Visible = False
        '
        'Label_Tishi
        '
        Me.Label_Tishi.AutoSize = True
        Me.Label_Tishi.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Tishi.Location = New System.Drawing.Point(238, 574)
        Me.Label_Tishi.Name = "Label_Tishi"
        Me.Label_Tishi.Size = New System.Drawing.Size(350, 17)
        Me.Label_Tishi.TabIndex = 7
        Me.Label_Tishi.Text = "点击格局名称，可显示该格局的详细说明。"
        '
        'Label_Gejutishi
        '
        Me.Label_Gejutishi.AutoSize = True
        Me.Label_Gejutishi.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Gejutishi.Location = New System.Drawing.Point(22, 534)
        Me.Label_Gejutishi.Name = "Label_Gejutishi"
        Me.Label_Gejutishi.Size = New System.Drawing.Size(569, 17)
        Me.Label_Gejutishi.TabIndex = 8
        Me.Label_Gejutishi.Text = "所有入格判断中均未加入日主强弱旺衰的判断，需要软件使用者自行判断。"
        '
        'Panel_Main
        '
        Me.Panel_Main.Controls.Add(Me.TabControl_Geju)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Main.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(816, 459)
        Me.Panel_Main.TabIndex = 10
        '
        'TabControl_Geju
        '
        Me.TabControl_Geju.Controls.Add(Me.TabPage_Ruge)
        Me.TabControl_Geju.Controls.Add(Me.TabPage_Yisiruge)
        Me.TabControl_Geju.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Geju.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Geju.Margin = New System.Windows.Forms.Padding(1)
        Me.TabControl_Geju.Multiline = True
        Me.TabControl_Geju.Name = "TabControl_Geju"
        Me.TabControl_Geju.SelectedIndex = 0
        Me.TabControl_Geju.Size = New System.Drawing.Size(816, 459)
        Me.TabControl_Geju.TabIndex = 10
        '
        'TabPage_Ruge
        '
        Me.TabPage_Ruge.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_Ruge.Controls.Add(Me.Panel_Ruge)
        Me.TabPage_Ruge.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Ruge.Name = "TabPage_Ruge"
        Me.TabPage_Ruge.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Ruge.Size = New System.Drawing.Size(808, 430)
        Me.TabPage_Ruge.TabIndex = 0
        Me.TabPage_Ruge.Text = "入格"
        '
        'Panel_Ruge
        '
        Me.Panel_Ruge.AutoScroll = True
        Me.Panel_Ruge.Controls.Add(Me.Label_Notify_RG)
        Me.Panel_Ruge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Ruge.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Ruge.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_Ruge.Name = "Panel_Ruge"
        Me.Panel_Ruge.Size = New System.Drawing.Size(802, 424)
        Me.Panel_Ruge.TabIndex = 2
        '
        'Label_Notify_RG
        '
        Me.Label_Notify_RG.AutoSize = True
        Me.Label_Notify_RG.Location = New System.Drawing.Point(8, 17)
        Me.Label_Notify_RG.Name = "Label_Notify_RG"
        Me.Label_Notify_RG.Size = New System.Drawing.Size(593, 15)
        Me.Label_Notify_RG.TabIndex = 11
        Me.Label_Notify_RG.Text = "软件没有查询到可入的格局，请人工判断。部分格局疑似入格，请点击""疑似入格""查看！"
        '
        'TabPage_Yisiruge
        '
        Me.TabPage_Yisiruge.Controls.Add(Me.Panel_yisiRuge)
        Me.TabPage_Yisiruge.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Yisiruge.Name = "TabPage_Yisiruge"
        Me.TabPage_Yisiruge.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Yisiruge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPage_Yisiruge.Size = New System.Drawing.Size(808, 430)
        Me.TabPage_Yisiruge.TabIndex = 1
        Me.TabPage_Yisiruge.Text = "疑似入格"
        Me.TabPage_Yisiruge.UseVisualStyleBackColor = True
        '
        'Panel_yisiRuge
        '
        Me.Panel_yisiRuge.AutoScroll = True
        Me.Panel_yisiRuge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_yisiRuge.Location = New System.Drawing.Point(3, 3)
        Me.Panel_yisiRuge.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_yisiRuge.Name = "Panel_yisiRuge"
        Me.Panel_yisiRuge.Size = New System.Drawing.Size(802, 424)
        Me.Panel_yisiRuge.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 473)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(770, 61)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "《格局判断（试用版）》收录了100多个常见格局的判断，其中包括《渊海子平》几乎所有格局和《三命通会》大部分格局。该试用版程序的判断结果只能作为参考，是否真正入格仍需人" &
        "工判定（下个版本力争实现全自动判断）。"
        '
        'ContextMenuStrip_Geju
        '
        Me.ContextMenuStrip_Geju.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Geju.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Geju.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Geju.Size = New System.Drawing.Size(210, 67)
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
        'Geju
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(816, 656)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Geju
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.Label_Gejutishi)
        Me.Controls.Add(Me.Label_Tishi)
        Me.Controls.Add(Me.CheckBox_GejuDetail)
        Me.Controls.Add(Me.Button_SearchGeju)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Geju"
        Me.ShowInTaskbar = False
        Me.Text = "格局判断（试用版）"
        Me.Panel_Main.ResumeLayout(False)
        Me.TabControl_Geju.ResumeLayout(False)
        Me.TabPage_Ruge.ResumeLayout(False)
        Me.Panel_Ruge.ResumeLayout(False)
        Me.Panel_Ruge.PerformLayout()
        Me.TabPage_Yisiruge.ResumeLayout(False)
        Me.ContextMenuStrip_Geju.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button_SearchGeju As Button
    Friend WithEvents CheckBox_GejuDetail As CheckBox
    Friend WithEvents Label_Tishi As Label
    Friend WithEvents Label_Gejutishi As Label
    Friend WithEvents Panel_Main As Panel
    Friend WithEvents TabControl_Geju As TabControl
    Friend WithEvents TabPage_Ruge As TabPage
    Friend WithEvents Panel_Ruge As Panel
    Friend WithEvents TabPage_Yisiruge As TabPage
    Friend WithEvents Panel_yisiRuge As Panel
    Friend WithEvents Label_Notify_RG As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ContextMenuStrip_Geju As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
