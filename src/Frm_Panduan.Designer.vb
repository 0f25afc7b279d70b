Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Panduan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Panduan))
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label_RGWXtitle = New System.Windows.Forms.Label()
        Me.RichTextBox_RGWXcontent = New System.Windows.Forms.RichTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label_RizhuTitle = New System.Windows.Forms.Label()
        Me.RichTextBox_RizhuContent = New System.Windows.Forms.RichTextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_YuezhiTitle = New System.Windows.Forms.Label()
        Me.RichTextBox_YuzhiContent = New System.Windows.Forms.RichTextBox()
        Me.TabPage_RizhuShichen = New System.Windows.Forms.TabPage()
        Me.Button_Paipan = New System.Windows.Forms.Button()
        Me.Label_ShizhuTitle = New System.Windows.Forms.Label()
        Me.Button_Panduan = New System.Windows.Forms.Button()
        Me.RichTextBox_Shizhucontent = New System.Windows.Forms.RichTextBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ContextMenuStrip_Panduan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage_RizhuShichen.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.ContextMenuStrip_Panduan.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label_RGWXtitle)
        Me.TabPage4.Controls.Add(Me.RichTextBox_RGWXcontent)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(816, 600)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "用日干五行简断"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label_RGWXtitle
        '
        Me.Label_RGWXtitle.AutoSize = True
        Me.Label_RGWXtitle.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label_RGWXtitle.Location = New System.Drawing.Point(11, 20)
        Me.Label_RGWXtitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_RGWXtitle.Name = "Label_RGWXtitle"
        Me.Label_RGWXtitle.Size = New System.Drawing.Size(134, 17)
        Me.Label_RGWXtitle.TabIndex = 11
        Me.Label_RGWXtitle.Text = "六甲日甲子时断"
        '
        'RichTextBox_RGWXcontent
        '
        Me.RichTextBox_RGWXcontent.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox_RGWXcontent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_RGWXcontent.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RichTextBox_RGWXcontent.Location = New System.Drawing.Point(15, 52)
        Me.RichTextBox_RGWXcontent.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox_RGWXcontent.Name = "RichTextBox_RGWXcontent"
        Me.RichTextBox_RGWXcontent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_RGWXcontent.Size = New System.Drawing.Size(781, 508)
        Me.RichTextBox_RGWXcontent.TabIndex = 10
        Me.RichTextBox_RGWXcontent.Text = ""
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label_RizhuTitle)
        Me.TabPage3.Controls.Add(Me.RichTextBox_RizhuContent)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(816, 600)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "用日柱简断"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label_RizhuTitle
        '
        Me.Label_RizhuTitle.AutoSize = True
        Me.Label_RizhuTitle.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label_RizhuTitle.Location = New System.Drawing.Point(11, 20)
        Me.Label_RizhuTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_RizhuTitle.Name = "Label_RizhuTitle"
        Me.Label_RizhuTitle.Size = New System.Drawing.Size(134, 17)
        Me.Label_RizhuTitle.TabIndex = 9
        Me.Label_RizhuTitle.Text = "六甲日甲子时断"
        '
        'RichTextBox_RizhuContent
        '
        Me.RichTextBox_RizhuContent.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox_RizhuContent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_RizhuContent.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RichTextBox_RizhuContent.Location = New System.Drawing.Point(15, 52)
        Me.RichTextBox_RizhuContent.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox_RizhuContent.Name = "RichTextBox_RizhuContent"
        Me.RichTextBox_RizhuContent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_RizhuContent.Size = New System.Drawing.Size(781, 508)
        Me.RichTextBox_RizhuContent.TabIndex = 8
        Me.RichTextBox_RizhuContent.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label_YuezhiTitle)
        Me.TabPage2.Controls.Add(Me.RichTextBox_YuzhiContent)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(816, 600)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "用月令简断"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label_YuezhiTitle
        '
        Me.Label_YuezhiTitle.AutoSize = True
        Me.Label_YuezhiTitle.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label_YuezhiTitle.Location = New System.Drawing.Point(11, 20)
        Me.Label_YuezhiTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_YuezhiTitle.Name = "Label_YuezhiTitle"
        Me.Label_YuezhiTitle.Size = New System.Drawing.Size(134, 17)
        Me.Label_YuezhiTitle.TabIndex = 7
        Me.Label_YuezhiTitle.Text = "六甲日甲子时断"
        '
        'RichTextBox_YuzhiContent
        '
        Me.RichTextBox_YuzhiContent.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox_YuzhiContent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_YuzhiContent.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RichTextBox_YuzhiContent.Location = New System.Drawing.Point(15, 52)
        Me.RichTextBox_YuzhiContent.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox_YuzhiContent.Name = "RichTextBox_YuzhiContent"
        Me.RichTextBox_YuzhiContent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_YuzhiContent.Size = New System.Drawing.Size(781, 505)
        Me.RichTextBox_YuzhiContent.TabIndex = 6
        Me.RichTextBox_YuzhiContent.Text = ""
        '
        'TabPage_RizhuShichen
        '
        Me.TabPage_RizhuShichen.Controls.Add(Me.Button_Paipan)
        Me.TabPage_RizhuShichen.Controls.Add(Me.Label_ShizhuTitle)
        Me.TabPage_RizhuShichen.Controls.Add(Me.Button_Panduan)
        Me.TabPage_RizhuShichen.Controls.Add(Me.RichTextBox_Shizhucontent)
        Me.TabPage_RizhuShichen.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.TabPage_RizhuShichen.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_RizhuShichen.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage_RizhuShichen.Name = "TabPage_RizhuShichen"
        Me.TabPage_RizhuShichen.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage_RizhuShichen.Size = New System.Drawing.Size(816, 600)
        Me.TabPage_RizhuShichen.TabIndex = 0
        Me.TabPage_RizhuShichen.Text = "用时辰简断"
        Me.TabPage_RizhuShichen.UseVisualStyleBackColor = True
        '
        'Button_Paipan
        '
        Me.Button_Paipan.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_Paipan.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button_Paipan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Paipan.Location = New System.Drawing.Point(480, 262)
        Me.Button_Paipan.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Paipan.Name = "Button_Paipan"
        Me.Button_Paipan.Size = New System.Drawing.Size(103, 41)
        Me.Button_Paipan.TabIndex = 6
        Me.Button_Paipan.Text = "快速排盘"
        Me.Button_Paipan.UseVisualStyleBackColor = False
        '
        'Label_ShizhuTitle
        '
        Me.Label_ShizhuTitle.AutoSize = True
        Me.Label_ShizhuTitle.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label_ShizhuTitle.Location = New System.Drawing.Point(11, 20)
        Me.Label_ShizhuTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_ShizhuTitle.Name = "Label_ShizhuTitle"
        Me.Label_ShizhuTitle.Size = New System.Drawing.Size(134, 17)
        Me.Label_ShizhuTitle.TabIndex = 2
        Me.Label_ShizhuTitle.Text = "六甲日甲子时断"
        '
        'Button_Panduan
        '
        Me.Button_Panduan.Location = New System.Drawing.Point(323, 568)
        Me.Button_Panduan.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Panduan.Name = "Button_Panduan"
        Me.Button_Panduan.Size = New System.Drawing.Size(100, 34)
        Me.Button_Panduan.TabIndex = 1
        Me.Button_Panduan.Text = "显示结果"
        Me.Button_Panduan.UseVisualStyleBackColor = True
        '
        'RichTextBox_Shizhucontent
        '
        Me.RichTextBox_Shizhucontent.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox_Shizhucontent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Shizhucontent.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.RichTextBox_Shizhucontent.Location = New System.Drawing.Point(15, 52)
        Me.RichTextBox_Shizhucontent.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox_Shizhucontent.Name = "RichTextBox_Shizhucontent"
        Me.RichTextBox_Shizhucontent.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Shizhucontent.Size = New System.Drawing.Size(785, 536)
        Me.RichTextBox_Shizhucontent.TabIndex = 5
        Me.RichTextBox_Shizhucontent.Text = ""
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage_RizhuShichen)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(824, 629)
        Me.TabControl.TabIndex = 0
        '
        'ContextMenuStrip_Panduan
        '
        Me.ContextMenuStrip_Panduan.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Panduan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Panduan.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Panduan.Size = New System.Drawing.Size(210, 67)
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
        'Frm_Panduan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(821, 632)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Panduan
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Frm_Panduan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "干支等判断"
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage_RizhuShichen.ResumeLayout(False)
        Me.TabPage_RizhuShichen.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.ContextMenuStrip_Panduan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label_RGWXtitle As Label
    Friend WithEvents RichTextBox_RGWXcontent As RichTextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label_RizhuTitle As Label
    Friend WithEvents RichTextBox_RizhuContent As RichTextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label_YuezhiTitle As Label
    Friend WithEvents RichTextBox_YuzhiContent As RichTextBox
    Friend WithEvents TabPage_RizhuShichen As TabPage
    Friend WithEvents Button_Paipan As Button
    Friend WithEvents Label_ShizhuTitle As Label
    Friend WithEvents Button_Panduan As Button
    Friend WithEvents RichTextBox_Shizhucontent As RichTextBox
    Friend WithEvents TabControl As TabControl
    Friend WithEvents ContextMenuStrip_Panduan As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
