Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Save_PersonalData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Save_PersonalData))
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.TextBox_Remark = New System.Windows.Forms.TextBox()
        Me.Label_Division = New System.Windows.Forms.Label()
        Me.Label_Sex = New System.Windows.Forms.Label()
        Me.Label_Birthday = New System.Windows.Forms.Label()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_saveBirthday = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_GZ = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_saveBirthday.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Name
        '
        Me.Label_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Name.Location = New System.Drawing.Point(32, 29)
        Me.Label_Name.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(123, 28)
        Me.Label_Name.TabIndex = 0
        Me.Label_Name.Text = "某人"
        Me.Label_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Remark
        '
        Me.TextBox_Remark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Remark.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.TextBox_Remark.Location = New System.Drawing.Point(32, 81)
        Me.TextBox_Remark.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Remark.Multiline = True
        Me.TextBox_Remark.Name = "TextBox_Remark"
        Me.TextBox_Remark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Remark.Size = New System.Drawing.Size(868, 208)
        Me.TextBox_Remark.TabIndex = 1
        '
        'Label_Division
        '
        Me.Label_Division.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Division.Location = New System.Drawing.Point(222, 29)
        Me.Label_Division.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Division.Name = "Label_Division"
        Me.Label_Division.Size = New System.Drawing.Size(324, 28)
        Me.Label_Division.TabIndex = 2
        Me.Label_Division.Text = "某省某市某县"
        Me.Label_Division.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Sex
        '
        Me.Label_Sex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Sex.Location = New System.Drawing.Point(164, 29)
        Me.Label_Sex.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Sex.Name = "Label_Sex"
        Me.Label_Sex.Size = New System.Drawing.Size(50, 28)
        Me.Label_Sex.TabIndex = 3
        Me.Label_Sex.Text = "性别"
        Me.Label_Sex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Birthday
        '
        Me.Label_Birthday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Birthday.Location = New System.Drawing.Point(554, 29)
        Me.Label_Birthday.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Birthday.Name = "Label_Birthday"
        Me.Label_Birthday.Size = New System.Drawing.Size(177, 28)
        Me.Label_Birthday.TabIndex = 4
        Me.Label_Birthday.Text = "某年月日"
        Me.Label_Birthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Save
        '
        Me.Button_Save.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Save.Location = New System.Drawing.Point(281, 356)
        Me.Button_Save.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(149, 38)
        Me.Button_Save.TabIndex = 2
        Me.Button_Save.Text = "保存排盘"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Button_Cancel.Location = New System.Drawing.Point(479, 356)
        Me.Button_Cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(149, 38)
        Me.Button_Cancel.TabIndex = 3
        Me.Button_Cancel.Text = "关闭"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_saveBirthday
        '
        Me.ContextMenuStrip_saveBirthday.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_saveBirthday.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_saveBirthday.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_saveBirthday.Size = New System.Drawing.Size(138, 40)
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
        'Label_GZ
        '
        Me.Label_GZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GZ.Location = New System.Drawing.Point(739, 29)
        Me.Label_GZ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_GZ.Name = "Label_GZ"
        Me.Label_GZ.Size = New System.Drawing.Size(142, 28)
        Me.Label_GZ.TabIndex = 5
        Me.Label_GZ.Text = "某年月日"
        Me.Label_GZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(32, 297)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(849, 47)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "注：如保存时提示""写入数据失败""，是因为您登陆Windows的不是管理员账户，所以没有临时目录写入权限。遇到这种情况请用""以管理员" &
    "身份运行""本软件即可。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Save_PersonalData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(919, 418)
        Me.ContextMenuStrip = Me.ContextMenuStrip_saveBirthday
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_GZ)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Label_Birthday)
        Me.Controls.Add(Me.Label_Sex)
        Me.Controls.Add(Me.Label_Division)
        Me.Controls.Add(Me.TextBox_Remark)
        Me.Controls.Add(Me.Label_Name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Save_PersonalData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "排盘信息保存"
        Me.ContextMenuStrip_saveBirthday.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Name As Label
    Friend WithEvents TextBox_Remark As TextBox
    Friend WithEvents Label_Division As Label
    Friend WithEvents Label_Sex As Label
    Friend WithEvents Label_Birthday As Label
    Friend WithEvents Button_Save As Button
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents ContextMenuStrip_saveBirthday As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
    Friend WithEvents Label_GZ As Label
    Friend WithEvents Label1 As Label
End Class
End Namespace
