Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Plate_FlowYears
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Plate_FlowYears))
        Me.PictureBox_FlowYear = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Flowyear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Flow = New System.Windows.Forms.Panel()
        CType(Me.PictureBox_FlowYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Flowyear.SuspendLayout()
        Me.Panel_Flow.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox_FlowYear
        '
        Me.PictureBox_FlowYear.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_FlowYear.ContextMenuStrip = Me.ContextMenuStrip_Flowyear
        Me.PictureBox_FlowYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_FlowYear.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_FlowYear.Name = "PictureBox_FlowYear"
        Me.PictureBox_FlowYear.Size = New System.Drawing.Size(970, 252)
        Me.PictureBox_FlowYear.TabIndex = 0
        Me.PictureBox_FlowYear.TabStop = False
        '
        'ContextMenuStrip_Flowyear
        '
        Me.ContextMenuStrip_Flowyear.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Flowyear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Flowyear.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Flowyear.Size = New System.Drawing.Size(210, 67)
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
        'Panel_Flow
        '
        Me.Panel_Flow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Flow.BackgroundImage = CType(resources.GetObject("Panel_Flow.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_FlowYear)
        Me.Panel_Flow.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Flow.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Flow.Name = "Panel_Flow"
        Me.Panel_Flow.Size = New System.Drawing.Size(970, 252)
        Me.Panel_Flow.TabIndex = 2
        '
        'Plate_FlowYears
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(970, 252)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Flowyear
        Me.Controls.Add(Me.Panel_Flow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Plate_FlowYears"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "西风八字流年盘"
        CType(Me.PictureBox_FlowYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Flowyear.ResumeLayout(False)
        Me.Panel_Flow.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox_FlowYear As PictureBox
    Friend WithEvents Panel_Flow As Panel
    Friend WithEvents ContextMenuStrip_Flowyear As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
