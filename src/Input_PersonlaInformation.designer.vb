Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Input_PersonlaInformation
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Input_PersonlaInformation))
        Me.TableLayoutPanel_Input = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView_Savedata = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_Input = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Input = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Panel_Search = New System.Windows.Forms.Panel()
        Me.Button_FromFirst = New System.Windows.Forms.Button()
        Me.Button_Cacncel = New System.Windows.Forms.Button()
        Me.Button_ConfirmInput = New System.Windows.Forms.Button()
        Me.Button_delete = New System.Windows.Forms.Button()
        Me.Button_Next = New System.Windows.Forms.Button()
        Me.TextBox_Search = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel_Input.SuspendLayout()
        CType(Me.DataGridView_Savedata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Input.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_Search.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_Input
        '
        Me.TableLayoutPanel_Input.ColumnCount = 1
        Me.TableLayoutPanel_Input.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Input.Controls.Add(Me.DataGridView_Savedata, 0, 0)
        Me.TableLayoutPanel_Input.Controls.Add(Me.Panel_Main, 0, 1)
        Me.TableLayoutPanel_Input.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Input.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Input.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Input.Name = "TableLayoutPanel_Input"
        Me.TableLayoutPanel_Input.RowCount = 2
        Me.TableLayoutPanel_Input.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Input.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel_Input.Size = New System.Drawing.Size(1114, 657)
        Me.TableLayoutPanel_Input.TabIndex = 5
        '
        'DataGridView_Savedata
        '
        Me.DataGridView_Savedata.AllowUserToAddRows = False
        Me.DataGridView_Savedata.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Savedata.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_Savedata.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Savedata.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Savedata.ContextMenuStrip = Me.ContextMenuStrip_Input
        Me.DataGridView_Savedata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Savedata.EnableHeadersVisualStyles = False
        Me.DataGridView_Savedata.Location = New System.Drawing.Point(4, 4)
        Me.DataGridView_Savedata.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView_Savedata.MultiSelect = False
        Me.DataGridView_Savedata.Name = "DataGridView_Savedata"
        Me.DataGridView_Savedata.ReadOnly = True
        Me.DataGridView_Savedata.RowTemplate.Height = 23
        Me.DataGridView_Savedata.Size = New System.Drawing.Size(1106, 539)
        Me.DataGridView_Savedata.TabIndex = 1
        '
        'ContextMenuStrip_Input
        '
        Me.ContextMenuStrip_Input.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Input.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Input, Me.ToolStripSeparator2, Me.ToolStripMenuItem_Delete, Me.ToolStripSeparator1, Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Input.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Input.Size = New System.Drawing.Size(248, 139)
        '
        'ToolStripMenuItem_Input
        '
        Me.ToolStripMenuItem_Input.AutoSize = False
        Me.ToolStripMenuItem_Input.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStripMenuItem_Input.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ToolStripMenuItem_Input.Name = "ToolStripMenuItem_Input"
        Me.ToolStripMenuItem_Input.Size = New System.Drawing.Size(228, 30)
        Me.ToolStripMenuItem_Input.Text = "调入当前行排盘数据"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(244, 6)
        '
        'ToolStripMenuItem_Delete
        '
        Me.ToolStripMenuItem_Delete.AutoSize = False
        Me.ToolStripMenuItem_Delete.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStripMenuItem_Delete.ForeColor = System.Drawing.Color.DarkRed
        Me.ToolStripMenuItem_Delete.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ToolStripMenuItem_Delete.Name = "ToolStripMenuItem_Delete"
        Me.ToolStripMenuItem_Delete.Size = New System.Drawing.Size(228, 28)
        Me.ToolStripMenuItem_Delete.Text = "删除当前行排盘数据！"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(244, 6)
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.AutoSize = False
        Me.ToolStripMenuItem_Help.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(228, 28)
        Me.ToolStripMenuItem_Help.Text = "帮助"
        '
        'Panel_Main
        '
        Me.Panel_Main.Controls.Add(Me.Panel_Search)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Main.Location = New System.Drawing.Point(3, 550)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(1108, 104)
        Me.Panel_Main.TabIndex = 2
        '
        'Panel_Search
        '
        Me.Panel_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Search.Controls.Add(Me.Button_FromFirst)
        Me.Panel_Search.Controls.Add(Me.Button_Cacncel)
        Me.Panel_Search.Controls.Add(Me.Button_ConfirmInput)
        Me.Panel_Search.Controls.Add(Me.Button_delete)
        Me.Panel_Search.Controls.Add(Me.Button_Next)
        Me.Panel_Search.Controls.Add(Me.TextBox_Search)
        Me.Panel_Search.Location = New System.Drawing.Point(224, 11)
        Me.Panel_Search.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_Search.Name = "Panel_Search"
        Me.Panel_Search.Size = New System.Drawing.Size(650, 83)
        Me.Panel_Search.TabIndex = 6
        '
        'Button_FromFirst
        '
        Me.Button_FromFirst.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_FromFirst.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_FromFirst.Location = New System.Drawing.Point(29, 43)
        Me.Button_FromFirst.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_FromFirst.Name = "Button_FromFirst"
        Me.Button_FromFirst.Size = New System.Drawing.Size(122, 29)
        Me.Button_FromFirst.TabIndex = 6
        Me.Button_FromFirst.Text = "从头开始查询"
        Me.Button_FromFirst.UseVisualStyleBackColor = True
        '
        'Button_Cacncel
        '
        Me.Button_Cacncel.Location = New System.Drawing.Point(532, 43)
        Me.Button_Cacncel.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Cacncel.Name = "Button_Cacncel"
        Me.Button_Cacncel.Size = New System.Drawing.Size(93, 29)
        Me.Button_Cacncel.TabIndex = 2
        Me.Button_Cacncel.Text = "关闭窗口"
        Me.Button_Cacncel.UseVisualStyleBackColor = True
        '
        'Button_ConfirmInput
        '
        Me.Button_ConfirmInput.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_ConfirmInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ConfirmInput.Location = New System.Drawing.Point(319, 43)
        Me.Button_ConfirmInput.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_ConfirmInput.Name = "Button_ConfirmInput"
        Me.Button_ConfirmInput.Size = New System.Drawing.Size(195, 29)
        Me.Button_ConfirmInput.TabIndex = 1
        Me.Button_ConfirmInput.Text = "输出选定数据到生日排盘"
        Me.Button_ConfirmInput.UseVisualStyleBackColor = True
        '
        'Button_delete
        '
        Me.Button_delete.Location = New System.Drawing.Point(319, 8)
        Me.Button_delete.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_delete.Name = "Button_delete"
        Me.Button_delete.Size = New System.Drawing.Size(195, 29)
        Me.Button_delete.TabIndex = 4
        Me.Button_delete.Text = "删除选中的记录"
        Me.Button_delete.UseVisualStyleBackColor = True
        Me.Button_delete.Visible = False
        '
        'Button_Next
        '
        Me.Button_Next.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Next.Location = New System.Drawing.Point(159, 43)
        Me.Button_Next.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Next.Name = "Button_Next"
        Me.Button_Next.Size = New System.Drawing.Size(105, 29)
        Me.Button_Next.TabIndex = 3
        Me.Button_Next.Text = "查找下一个"
        Me.Button_Next.UseVisualStyleBackColor = True
        '
        'TextBox_Search
        '
        Me.TextBox_Search.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Search.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.TextBox_Search.Location = New System.Drawing.Point(29, 8)
        Me.TextBox_Search.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Search.Name = "TextBox_Search"
        Me.TextBox_Search.Size = New System.Drawing.Size(235, 24)
        Me.TextBox_Search.TabIndex = 0
        Me.TextBox_Search.Text = "请输入查询词"
        '
        'Input_PersonlaInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1114, 657)
        Me.Controls.Add(Me.TableLayoutPanel_Input)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "Input_PersonlaInformation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "调入保存数据"
        Me.TableLayoutPanel_Input.ResumeLayout(False)
        CType(Me.DataGridView_Savedata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Input.ResumeLayout(False)
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Search.ResumeLayout(False)
        Me.Panel_Search.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel_Input As TableLayoutPanel
    Friend WithEvents DataGridView_Savedata As DataGridView
    Friend WithEvents Panel_Main As Panel
    Friend WithEvents Panel_Search As Panel
    Friend WithEvents TextBox_Search As TextBox
    Friend WithEvents Button_Next As Button
    Friend WithEvents Button_ConfirmInput As Button
    Friend WithEvents Button_Cacncel As Button
    Friend WithEvents ContextMenuStrip_Input As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Delete As ToolStripMenuItem
    Friend WithEvents Button_FromFirst As Button
    Friend WithEvents Button_delete As Button
    Friend WithEvents ToolStripMenuItem_Input As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
