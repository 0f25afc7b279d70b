Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Business_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Business_Form))
        Me.ContextMenuStrip_Business = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.ContextMenuStrip_Business.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip_Business
        '
        Me.ContextMenuStrip_Business.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Business.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Business.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Business.Size = New System.Drawing.Size(138, 40)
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
        'WebBrowser
        '
        Me.WebBrowser.ContextMenuStrip = Me.ContextMenuStrip_Business
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(1259, 623)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.Url = New System.Uri("https://www.bazi-soft.example/software/xfbz/v3/business/business.html", System.UriKind.Absolute)
        '
        'Business_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1259, 623)
        Me.Controls.Add(Me.WebBrowser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Business_Form"
        Me.Text = "商务合作"
        Me.ContextMenuStrip_Business.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ContextMenuStrip_Business As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
    Friend WithEvents WebBrowser As WebBrowser
End Class
End Namespace
