Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_Zeri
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
        Me.Panel_Selected = New System.Windows.Forms.Panel()
        Me.Button_Selected = New System.Windows.Forms.Button()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_Zeri = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Detail = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton_Order = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Click = New System.Windows.Forms.RadioButton()
        Me.ContextMenuStrip_Zeri.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Selected
        '
        Me.Panel_Selected.Location = New System.Drawing.Point(0, 12)
        Me.Panel_Selected.Name = "Panel_Selected"
        Me.Panel_Selected.Size = New System.Drawing.Size(397, 382)
        Me.Panel_Selected.TabIndex = 0
        '
        'Button_Selected
        '
        Me.Button_Selected.BackColor = System.Drawing.Color.Red
        Me.Button_Selected.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Selected.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Selected.ForeColor = System.Drawing.Color.Gainsboro
        Me.Button_Selected.Location = New System.Drawing.Point(118, 438)
        Me.Button_Selected.Name = "Button_Selected"
        Me.Button_Selected.Size = New System.Drawing.Size(140, 31)
        Me.Button_Selected.TabIndex = 1
        Me.Button_Selected.Text = "选中当前排盘"
        Me.Button_Selected.UseVisualStyleBackColor = False
        '
        'Button_Clear
        '
        Me.Button_Clear.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Clear.Location = New System.Drawing.Point(15, 438)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(97, 31)
        Me.Button_Clear.TabIndex = 2
        Me.Button_Clear.Text = "清空"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_Zeri
        '
        Me.ContextMenuStrip_Zeri.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Zeri.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Delete})
        Me.ContextMenuStrip_Zeri.Name = "ContextMenuStrip_Zeri"
        Me.ContextMenuStrip_Zeri.Size = New System.Drawing.Size(109, 28)
        '
        'ToolStripMenuItem_Delete
        '
        Me.ToolStripMenuItem_Delete.Name = "ToolStripMenuItem_Delete"
        Me.ToolStripMenuItem_Delete.Size = New System.Drawing.Size(108, 24)
        Me.ToolStripMenuItem_Delete.Text = "删除"
        '
        'Button_Detail
        '
        Me.Button_Detail.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_Detail.Location = New System.Drawing.Point(264, 438)
        Me.Button_Detail.Name = "Button_Detail"
        Me.Button_Detail.Size = New System.Drawing.Size(114, 31)
        Me.Button_Detail.TabIndex = 3
        Me.Button_Detail.Text = "打开细节盘"
        Me.Button_Detail.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton_Order)
        Me.Panel1.Controls.Add(Me.RadioButton_Click)
        Me.Panel1.Location = New System.Drawing.Point(103, 399)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(219, 31)
        Me.Panel1.TabIndex = 9
        '
        'RadioButton_Order
        '
        Me.RadioButton_Order.AutoSize = True
        Me.RadioButton_Order.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_Order.Location = New System.Drawing.Point(126, 6)
        Me.RadioButton_Order.Name = "RadioButton_Order"
        Me.RadioButton_Order.Size = New System.Drawing.Size(94, 21)
        Me.RadioButton_Order.TabIndex = 1
        Me.RadioButton_Order.TabStop = True
        Me.RadioButton_Order.Text = "排序模式"
        Me.RadioButton_Order.UseVisualStyleBackColor = True
        '
        'RadioButton_Click
        '
        Me.RadioButton_Click.AutoSize = True
        Me.RadioButton_Click.Checked = True
        Me.RadioButton_Click.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_Click.Location = New System.Drawing.Point(5, 6)
        Me.RadioButton_Click.Name = "RadioButton_Click"
        Me.RadioButton_Click.Size = New System.Drawing.Size(94, 21)
        Me.RadioButton_Click.TabIndex = 0
        Me.RadioButton_Click.TabStop = True
        Me.RadioButton_Click.Text = "点击模式"
        Me.RadioButton_Click.UseVisualStyleBackColor = True
        '
        'Form_Zeri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 474)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button_Detail)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Selected)
        Me.Controls.Add(Me.Panel_Selected)
        Me.Name = "Form_Zeri"
        Me.ShowInTaskbar = False
        Me.Text = "择日窗口"
        Me.ContextMenuStrip_Zeri.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_Selected As Panel

    Friend WithEvents Button_Selected As Button
    Friend WithEvents Button_Clear As Button
    Friend WithEvents ContextMenuStrip_Zeri As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Delete As ToolStripMenuItem
    Friend WithEvents Button_Detail As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents RadioButton_Order As RadioButton
    Friend WithEvents RadioButton_Click As RadioButton
End Class
End Namespace
