Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartApp
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Start = New System.Windows.Forms.Label()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Title.Font = New System.Drawing.Font("宋体", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(0, 0)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(420, 120)
        Me.Label_Title.Text = "四柱八字排盘"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Start
        '
        Me.Label_Start.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_Start.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.Label_Start.ForeColor = System.Drawing.Color.White
        Me.Label_Start.Location = New System.Drawing.Point(0, 140)
        Me.Label_Start.Name = "Label_Start"
        Me.Label_Start.Size = New System.Drawing.Size(420, 40)
        Me.Label_Start.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartApp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(420, 180)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.Label_Start)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "StartApp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "StartApp"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_Start As System.Windows.Forms.Label
    Friend WithEvents Label_Title As System.Windows.Forms.Label
End Class
End Namespace
