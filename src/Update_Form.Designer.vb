Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Update_Form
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
        Me.WebBrowser_Update = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBrowser_Update
        '
        Me.WebBrowser_Update.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser_Update.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser_Update.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Update.Name = "WebBrowser_Update"
        Me.WebBrowser_Update.Size = New System.Drawing.Size(799, 478)
        Me.WebBrowser_Update.TabIndex = 0
        '
        'Update_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 478)
        Me.Controls.Add(Me.WebBrowser_Update)
        Me.Name = "Update_Form"
        Me.Text = "软件更新提示！"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser_Update As System.Windows.Forms.WebBrowser
End Class
End Namespace
