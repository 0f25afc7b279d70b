Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_HistoryMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_HistoryMenu))
        Me.Panel_HistoryMenu = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Panel_HistoryMenu
        '
        Me.Panel_HistoryMenu.AutoScroll = True
        Me.Panel_HistoryMenu.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_HistoryMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_HistoryMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_HistoryMenu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_HistoryMenu.Name = "Panel_HistoryMenu"
        Me.Panel_HistoryMenu.Size = New System.Drawing.Size(487, 281)
        Me.Panel_HistoryMenu.TabIndex = 27
        '
        'Frm_HistoryMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(487, 281)
        Me.Controls.Add(Me.Panel_HistoryMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_HistoryMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "工具条"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_HistoryMenu As System.Windows.Forms.Panel
End Class
End Namespace
