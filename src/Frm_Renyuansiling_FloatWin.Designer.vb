Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Renyuansiling_FloatWin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Renyuansiling_FloatWin))
        Me.Button_RYSLsetting = New System.Windows.Forms.Button()
        Me.Label_RYSLshow = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_showFlowyear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_showFlowyear.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_RYSLsetting
        '
        Me.Button_RYSLsetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_RYSLsetting.Location = New System.Drawing.Point(27, 188)
        Me.Button_RYSLsetting.Name = "Button_RYSLsetting"
        Me.Button_RYSLsetting.Size = New System.Drawing.Size(168, 32)
        Me.Button_RYSLsetting.TabIndex = 82
        Me.Button_RYSLsetting.Text = "人元司令模式设置"
        Me.Button_RYSLsetting.UseVisualStyleBackColor = True
        '
        'Label_RYSLshow
        '
        Me.Label_RYSLshow.BackColor = System.Drawing.Color.Transparent
        Me.Label_RYSLshow.ContextMenuStrip = Me.ContextMenuStrip_showFlowyear
        Me.Label_RYSLshow.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label_RYSLshow.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_RYSLshow.Location = New System.Drawing.Point(6, 0)
        Me.Label_RYSLshow.Name = "Label_RYSLshow"
        Me.Label_RYSLshow.Size = New System.Drawing.Size(212, 185)
        Me.Label_RYSLshow.TabIndex = 83
        Me.Label_RYSLshow.Text = "人元司令分野"
        '
        'ContextMenuStrip_showFlowyear
        '
        Me.ContextMenuStrip_showFlowyear.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_showFlowyear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_showFlowyear.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_showFlowyear.Size = New System.Drawing.Size(210, 67)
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
        'Frm_Renyuansiling_FloatWin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(224, 227)
        Me.ContextMenuStrip = Me.ContextMenuStrip_showFlowyear
        Me.Controls.Add(Me.Label_RYSLshow)
        Me.Controls.Add(Me.Button_RYSLsetting)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Renyuansiling_FloatWin"
        Me.ShowInTaskbar = False
        Me.Text = "人元司令分野"
        Me.ContextMenuStrip_showFlowyear.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_RYSLsetting As Button
    Friend WithEvents Label_RYSLshow As Label
    Friend WithEvents ContextMenuStrip_showFlowyear As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
