Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ZeriDetail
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
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_ZeriDetail = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Detail1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Weak1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Strong1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Work1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Wuxing1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Wangshuai1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Geju1 = New System.Windows.Forms.TextBox()
        Me.TextBox_SelTime1 = New System.Windows.Forms.TextBox()
        Me.RichTextBox_Introduce = New System.Windows.Forms.RichTextBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_WriteWord = New System.Windows.Forms.Button()
        Me.Button_Input = New System.Windows.Forms.Button()
        Me.TextBox_Wechat = New System.Windows.Forms.TextBox()
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.ComboBox_SX = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip_ZeriDetail = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMain.SuspendLayout()
        Me.TableLayoutPanel_ZeriDetail.SuspendLayout()
        Me.Panel_Detail1.SuspendLayout()
        Me.ContextMenuStrip_ZeriDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.AutoScroll = True
        Me.PanelMain.Controls.Add(Me.TableLayoutPanel_ZeriDetail)
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(1506, 647)
        Me.PanelMain.TabIndex = 0
        '
        'TableLayoutPanel_ZeriDetail
        '
        Me.TableLayoutPanel_ZeriDetail.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_ZeriDetail.ColumnCount = 1
        Me.TableLayoutPanel_ZeriDetail.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.TableLayoutPanel_ZeriDetail.Controls.Add(Me.Panel_Detail1, 0, 0)
        Me.TableLayoutPanel_ZeriDetail.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.TableLayoutPanel_ZeriDetail.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_ZeriDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_ZeriDetail.Name = "TableLayoutPanel_ZeriDetail"
        Me.TableLayoutPanel_ZeriDetail.RowCount = 2
        Me.TableLayoutPanel_ZeriDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 425.0!))
        Me.TableLayoutPanel_ZeriDetail.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 345.0!))
        Me.TableLayoutPanel_ZeriDetail.Size = New System.Drawing.Size(500, 780)
        Me.TableLayoutPanel_ZeriDetail.TabIndex = 0
        '
        'Panel_Detail1
        '
        Me.Panel_Detail1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Detail1.Controls.Add(Me.Label1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_Weak1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_Strong1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_Work1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_Wuxing1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_Wangshuai1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_Geju1)
        Me.Panel_Detail1.Controls.Add(Me.TextBox_SelTime1)
        Me.Panel_Detail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Detail1.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Detail1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Detail1.Name = "Panel_Detail1"
        Me.Panel_Detail1.Size = New System.Drawing.Size(500, 425)
        Me.Panel_Detail1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 21.78151!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label1.Location = New System.Drawing.Point(440, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 36)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "1"
        '
        'TextBox_Weak1
        '
        Me.TextBox_Weak1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Weak1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Weak1.Location = New System.Drawing.Point(14, 355)
        Me.TextBox_Weak1.Multiline = True
        Me.TextBox_Weak1.Name = "TextBox_Weak1"
        Me.TextBox_Weak1.Size = New System.Drawing.Size(472, 45)
        Me.TextBox_Weak1.TabIndex = 6
        Me.TextBox_Weak1.Text = "不足："
        '
        'TextBox_Strong1
        '
        Me.TextBox_Strong1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Strong1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Strong1.Location = New System.Drawing.Point(14, 306)
        Me.TextBox_Strong1.Multiline = True
        Me.TextBox_Strong1.Name = "TextBox_Strong1"
        Me.TextBox_Strong1.Size = New System.Drawing.Size(472, 45)
        Me.TextBox_Strong1.TabIndex = 5
        Me.TextBox_Strong1.Text = "优点："
        '
        'TextBox_Work1
        '
        Me.TextBox_Work1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Work1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Work1.Location = New System.Drawing.Point(14, 236)
        Me.TextBox_Work1.Multiline = True
        Me.TextBox_Work1.Name = "TextBox_Work1"
        Me.TextBox_Work1.Size = New System.Drawing.Size(472, 66)
        Me.TextBox_Work1.TabIndex = 4
        Me.TextBox_Work1.Text = "学业 ，适合从事 ，婚姻 "
        '
        'TextBox_Wuxing1
        '
        Me.TextBox_Wuxing1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Wuxing1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Wuxing1.Location = New System.Drawing.Point(14, 187)
        Me.TextBox_Wuxing1.Multiline = True
        Me.TextBox_Wuxing1.Name = "TextBox_Wuxing1"
        Me.TextBox_Wuxing1.Size = New System.Drawing.Size(472, 45)
        Me.TextBox_Wuxing1.TabIndex = 3
        Me.TextBox_Wuxing1.Text = "五行："
        '
        'TextBox_Wangshuai1
        '
        Me.TextBox_Wangshuai1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Wangshuai1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Wangshuai1.Location = New System.Drawing.Point(14, 138)
        Me.TextBox_Wangshuai1.Multiline = True
        Me.TextBox_Wangshuai1.Name = "TextBox_Wangshuai1"
        Me.TextBox_Wangshuai1.Size = New System.Drawing.Size(472, 45)
        Me.TextBox_Wangshuai1.TabIndex = 2
        Me.TextBox_Wangshuai1.Text = "强弱旺衰："
        '
        'TextBox_Geju1
        '
        Me.TextBox_Geju1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Geju1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Geju1.Location = New System.Drawing.Point(14, 89)
        Me.TextBox_Geju1.Multiline = True
        Me.TextBox_Geju1.Name = "TextBox_Geju1"
        Me.TextBox_Geju1.Size = New System.Drawing.Size(472, 45)
        Me.TextBox_Geju1.TabIndex = 1
        Me.TextBox_Geju1.Text = "格局："
        '
        'TextBox_SelTime1
        '
        Me.TextBox_SelTime1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SelTime1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_SelTime1.Location = New System.Drawing.Point(14, 7)
        Me.TextBox_SelTime1.Multiline = True
        Me.TextBox_SelTime1.Name = "TextBox_SelTime1"
        Me.TextBox_SelTime1.ReadOnly = True
        Me.TextBox_SelTime1.Size = New System.Drawing.Size(347, 75)
        Me.TextBox_SelTime1.TabIndex = 0
        Me.TextBox_SelTime1.Text = "北京时间："
        '
        'RichTextBox_Introduce
        '
        Me.RichTextBox_Introduce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox_Introduce.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Introduce.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RichTextBox_Introduce.Location = New System.Drawing.Point(32, 660)
        Me.RichTextBox_Introduce.Name = "RichTextBox_Introduce"
        Me.RichTextBox_Introduce.Size = New System.Drawing.Size(1360, 61)
        Me.RichTextBox_Introduce.TabIndex = 2
        Me.RichTextBox_Introduce.Text = "在这个择日周期内，有几个地方需要注意"
        '
        'Button_Save
        '
        Me.Button_Save.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Save.Location = New System.Drawing.Point(245, 729)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(142, 31)
        Me.Button_Save.TabIndex = 10
        Me.Button_Save.Text = "保存"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_WriteWord
        '
        Me.Button_WriteWord.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_WriteWord.Location = New System.Drawing.Point(1246, 727)
        Me.Button_WriteWord.Name = "Button_WriteWord"
        Me.Button_WriteWord.Size = New System.Drawing.Size(146, 31)
        Me.Button_WriteWord.TabIndex = 9
        Me.Button_WriteWord.Text = "写入命书"
        Me.Button_WriteWord.UseVisualStyleBackColor = True
        '
        'Button_Input
        '
        Me.Button_Input.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Input.Location = New System.Drawing.Point(72, 727)
        Me.Button_Input.Name = "Button_Input"
        Me.Button_Input.Size = New System.Drawing.Size(142, 31)
        Me.Button_Input.TabIndex = 11
        Me.Button_Input.Text = "调入"
        Me.Button_Input.UseVisualStyleBackColor = True
        '
        'TextBox_Wechat
        '
        Me.TextBox_Wechat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Wechat.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Wechat.Location = New System.Drawing.Point(957, 729)
        Me.TextBox_Wechat.Multiline = True
        Me.TextBox_Wechat.Name = "TextBox_Wechat"
        Me.TextBox_Wechat.Size = New System.Drawing.Size(219, 31)
        Me.TextBox_Wechat.TabIndex = 12
        Me.TextBox_Wechat.Text = "微信号"
        '
        'Label_Info
        '
        Me.Label_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Info.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Info.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label_Info.Location = New System.Drawing.Point(420, 729)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(531, 44)
        Me.Label_Info.TabIndex = 13
        Me.Label_Info.Text = "shengshixian"
        '
        'ComboBox_SX
        '
        Me.ComboBox_SX.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_SX.FormattingEnabled = True
        Me.ComboBox_SX.Items.AddRange(New Object() {"A", "B", "C"})
        Me.ComboBox_SX.Location = New System.Drawing.Point(1181, 730)
        Me.ComboBox_SX.Name = "ComboBox_SX"
        Me.ComboBox_SX.Size = New System.Drawing.Size(58, 25)
        Me.ComboBox_SX.TabIndex = 14
        Me.ComboBox_SX.Text = "A"
        '
        'ContextMenuStrip_ZeriDetail
        '
        Me.ContextMenuStrip_ZeriDetail.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_ZeriDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Save})
        Me.ContextMenuStrip_ZeriDetail.Name = "ContextMenuStrip_ZeriDetail"
        Me.ContextMenuStrip_ZeriDetail.Size = New System.Drawing.Size(164, 28)
        '
        'ToolStripMenuItem_Save
        '
        Me.ToolStripMenuItem_Save.Name = "ToolStripMenuItem_Save"
        Me.ToolStripMenuItem_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_Save.Size = New System.Drawing.Size(163, 24)
        Me.ToolStripMenuItem_Save.Text = "保存"
        '
        'Form_ZeriDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1544, 770)
        Me.ContextMenuStrip = Me.ContextMenuStrip_ZeriDetail
        Me.Controls.Add(Me.ComboBox_SX)
        Me.Controls.Add(Me.Label_Info)
        Me.Controls.Add(Me.TextBox_Wechat)
        Me.Controls.Add(Me.Button_Input)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_WriteWord)
        Me.Controls.Add(Me.RichTextBox_Introduce)
        Me.Controls.Add(Me.PanelMain)
        Me.Name = "Form_ZeriDetail"
        Me.ShowInTaskbar = False
        Me.Text = "择日详情"
        Me.PanelMain.ResumeLayout(False)
        Me.TableLayoutPanel_ZeriDetail.ResumeLayout(False)
        Me.Panel_Detail1.ResumeLayout(False)
        Me.Panel_Detail1.PerformLayout()
        Me.ContextMenuStrip_ZeriDetail.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelMain As Panel
    Friend WithEvents TableLayoutPanel_ZeriDetail As TableLayoutPanel
    Friend WithEvents Panel_Detail1 As Panel
    Friend WithEvents RichTextBox_Introduce As RichTextBox
    Friend WithEvents TextBox_SelTime1 As TextBox
    Friend WithEvents TextBox_Weak1 As TextBox
    Friend WithEvents TextBox_Strong1 As TextBox
    Friend WithEvents TextBox_Work1 As TextBox
    Friend WithEvents TextBox_Wuxing1 As TextBox
    Friend WithEvents TextBox_Wangshuai1 As TextBox
    Friend WithEvents TextBox_Geju1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_Save As Button
    Friend WithEvents Button_WriteWord As Button
    Friend WithEvents Button_Input As Button
    Friend WithEvents TextBox_Wechat As TextBox
    Friend WithEvents Label_Info As Label
    Friend WithEvents ComboBox_SX As ComboBox
    Friend WithEvents ContextMenuStrip_ZeriDetail As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Save As ToolStripMenuItem
End Class
End Namespace
