Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Division_Quickly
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Division_Quickly))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_Division = New System.Windows.Forms.Panel()
        Me.Button_Search = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Division = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_DivisionQuickly = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip_DivisionQuickly.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel_Division)
        Me.Panel1.Controls.Add(Me.Button_Search)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBox_Division)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(23, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(667, 573)
        Me.Panel1.TabIndex = 11
        '
        'Panel_Division
        '
        Me.Panel_Division.AutoScroll = True
        Me.Panel_Division.Location = New System.Drawing.Point(77, 231)
        Me.Panel_Division.Name = "Panel_Division"
        Me.Panel_Division.Size = New System.Drawing.Size(518, 299)
        Me.Panel_Division.TabIndex = 17
        '
        'Button_Search
        '
        Me.Button_Search.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Button_Search.Location = New System.Drawing.Point(77, 172)
        Me.Button_Search.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Search.Name = "Button_Search"
        Me.Button_Search.Size = New System.Drawing.Size(518, 41)
        Me.Button_Search.TabIndex = 16
        Me.Button_Search.Text = "查询"
        Me.Button_Search.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("宋体", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(236, 17)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(134, 35)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "地区查询"
        '
        'TextBox_Division
        '
        Me.TextBox_Division.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TextBox_Division.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.TextBox_Division.Location = New System.Drawing.Point(76, 58)
        Me.TextBox_Division.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Division.Name = "TextBox_Division"
        Me.TextBox_Division.Size = New System.Drawing.Size(516, 28)
        Me.TextBox_Division.TabIndex = 0
        Me.TextBox_Division.Text = "输入""深圳""看看？ 记得回车"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(73, 95)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(519, 73)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "在输入框中输入地级市、区、县前两个字，或完整名称，即可自动搜索所有匹配项目。点击搜索出的省市区（县），可以自动输入到""个人信息输入界面""。"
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
        'ContextMenuStrip_DivisionQuickly
        '
        Me.ContextMenuStrip_DivisionQuickly.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_DivisionQuickly.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_DivisionQuickly.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_DivisionQuickly.Size = New System.Drawing.Size(210, 67)
        '
        'Division_Quickly
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(715, 601)
        Me.ContextMenuStrip = Me.ContextMenuStrip_DivisionQuickly
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Division_Quickly"
        Me.ShowInTaskbar = False
        Me.Text = "地区查询"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip_DivisionQuickly.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_Division As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_Search As Button
    Friend WithEvents Panel_Division As Panel
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_DivisionQuickly As ContextMenuStrip

End Class
End Namespace
