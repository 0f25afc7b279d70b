Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StarsDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StarsDetail))
        Me.RichTextBox_Stars = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip_StarDetail = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_StarDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox_Stars
        '
        Me.RichTextBox_Stars.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RichTextBox_Stars.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Stars.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.RichTextBox_Stars.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.RichTextBox_Stars.Location = New System.Drawing.Point(15, 15)
        Me.RichTextBox_Stars.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox_Stars.Name = "RichTextBox_Stars"
        Me.RichTextBox_Stars.Size = New System.Drawing.Size(786, 550)
        Me.RichTextBox_Stars.TabIndex = 3
        Me.RichTextBox_Stars.Text = ""
        '
        'ContextMenuStrip_StarDetail
        '
        Me.ContextMenuStrip_StarDetail.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_StarDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_StarDetail.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_StarDetail.Size = New System.Drawing.Size(210, 67)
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
        'StarsDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(816, 571)
        Me.ContextMenuStrip = Me.ContextMenuStrip_StarDetail
        Me.Controls.Add(Me.RichTextBox_Stars)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StarsDetail"
        Me.ShowInTaskbar = False
        Me.Text = "神煞详细说明"
        Me.ContextMenuStrip_StarDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RichTextBox_Stars As RichTextBox
    Friend WithEvents ContextMenuStrip_StarDetail As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
