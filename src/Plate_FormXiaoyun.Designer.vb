Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Plate_FormXiaoyun
    Inherits System.Windows.Forms.Form

    '窗体重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Plate_FormXiaoyun))
        Me.PictureBox_Xiaoyun = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Buttonpad = New System.Windows.Forms.Panel()
        Me.Panel_Tenyear = New System.Windows.Forms.Panel()
        Me.Button_NextTen = New System.Windows.Forms.Button()
        Me.Button_PastTen = New System.Windows.Forms.Button()
        Me.Panel_SelMode = New System.Windows.Forms.Panel()
        Me.RadioButton_Detail = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Simple = New System.Windows.Forms.RadioButton()
        Me.ContextMenuStrip_Xiaoyun = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox_Xiaoyun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_Buttonpad.SuspendLayout()
        Me.Panel_Tenyear.SuspendLayout()
        Me.Panel_SelMode.SuspendLayout()
        Me.ContextMenuStrip_Xiaoyun.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox_Xiaoyun
        '
        Me.PictureBox_Xiaoyun.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Xiaoyun.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Xiaoyun.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox_Xiaoyun.Name = "PictureBox_Xiaoyun"
        Me.PictureBox_Xiaoyun.Size = New System.Drawing.Size(964, 248)
        Me.PictureBox_Xiaoyun.TabIndex = 1
        Me.PictureBox_Xiaoyun.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Xiaoyun, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Buttonpad, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(970, 299)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel_Buttonpad
        '
        Me.Panel_Buttonpad.BackColor = System.Drawing.SystemColors.Menu
        Me.Panel_Buttonpad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Buttonpad.Controls.Add(Me.Panel_Tenyear)
        Me.Panel_Buttonpad.Controls.Add(Me.Panel_SelMode)
        Me.Panel_Buttonpad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Buttonpad.Location = New System.Drawing.Point(3, 257)
        Me.Panel_Buttonpad.Name = "Panel_Buttonpad"
        Me.Panel_Buttonpad.Size = New System.Drawing.Size(964, 39)
        Me.Panel_Buttonpad.TabIndex = 2
        '
        'Panel_Tenyear
        '
        Me.Panel_Tenyear.Controls.Add(Me.Button_NextTen)
        Me.Panel_Tenyear.Controls.Add(Me.Button_PastTen)
        Me.Panel_Tenyear.Location = New System.Drawing.Point(348, -1)
        Me.Panel_Tenyear.Name = "Panel_Tenyear"
        Me.Panel_Tenyear.Size = New System.Drawing.Size(223, 42)
        Me.Panel_Tenyear.TabIndex = 1
        '
        'Button_NextTen
        '
        Me.Button_NextTen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_NextTen.Location = New System.Drawing.Point(114, 4)
        Me.Button_NextTen.Name = "Button_NextTen"
        Me.Button_NextTen.Size = New System.Drawing.Size(90, 30)
        Me.Button_NextTen.TabIndex = 1
        Me.Button_NextTen.Text = "后10年 >"
        Me.Button_NextTen.UseVisualStyleBackColor = True
        '
        'Button_PastTen
        '
        Me.Button_PastTen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_PastTen.Location = New System.Drawing.Point(18, 4)
        Me.Button_PastTen.Name = "Button_PastTen"
        Me.Button_PastTen.Size = New System.Drawing.Size(90, 30)
        Me.Button_PastTen.TabIndex = 0
        Me.Button_PastTen.Text = "<前10年"
        Me.Button_PastTen.UseVisualStyleBackColor = True
        '
        'Panel_SelMode
        '
        Me.Panel_SelMode.Controls.Add(Me.RadioButton_Detail)
        Me.Panel_SelMode.Controls.Add(Me.RadioButton_Simple)
        Me.Panel_SelMode.Location = New System.Drawing.Point(29, 4)
        Me.Panel_SelMode.Name = "Panel_SelMode"
        Me.Panel_SelMode.Size = New System.Drawing.Size(159, 28)
        Me.Panel_SelMode.TabIndex = 0
        '
        'RadioButton_Detail
        '
        Me.RadioButton_Detail.AutoSize = True
        Me.RadioButton_Detail.Location = New System.Drawing.Point(82, 4)
        Me.RadioButton_Detail.Name = "RadioButton_Detail"
        Me.RadioButton_Detail.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton_Detail.TabIndex = 1
        Me.RadioButton_Detail.Text = "细盘"
        Me.RadioButton_Detail.UseVisualStyleBackColor = True
        '
        'RadioButton_Simple
        '
        Me.RadioButton_Simple.AutoSize = True
        Me.RadioButton_Simple.Location = New System.Drawing.Point(21, 4)
        Me.RadioButton_Simple.Name = "RadioButton_Simple"
        Me.RadioButton_Simple.Size = New System.Drawing.Size(55, 19)
        Me.RadioButton_Simple.TabIndex = 0
        Me.RadioButton_Simple.Text = "简盘"
        Me.RadioButton_Simple.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_Xiaoyun
        '
        Me.ContextMenuStrip_Xiaoyun.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Xiaoyun.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Xiaoyun.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Xiaoyun.Size = New System.Drawing.Size(210, 67)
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
        'Plate_FormXiaoyun
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(970, 299)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Xiaoyun
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Plate_FormXiaoyun"
        Me.ShowInTaskbar = False
        Me.Text = "小运"
        CType(Me.PictureBox_Xiaoyun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_Buttonpad.ResumeLayout(False)
        Me.Panel_Tenyear.ResumeLayout(False)
        Me.Panel_SelMode.ResumeLayout(False)
        Me.Panel_SelMode.PerformLayout()
        Me.ContextMenuStrip_Xiaoyun.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox_Xiaoyun As PictureBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel_Buttonpad As Panel
    Friend WithEvents Panel_SelMode As Panel
    Friend WithEvents RadioButton_Detail As RadioButton
    Friend WithEvents RadioButton_Simple As RadioButton
    Friend WithEvents Panel_Tenyear As Panel
    Friend WithEvents Button_NextTen As Button
    Friend WithEvents Button_PastTen As Button
    Friend WithEvents ContextMenuStrip_Xiaoyun As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
