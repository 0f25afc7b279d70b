Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow_Form))
        Me.Panel_Top = New System.Windows.Forms.Panel()
        Me.Button_Back = New System.Windows.Forms.Button()
        Me.Button_History = New System.Windows.Forms.Button()
        Me.Button_Birthday = New System.Windows.Forms.Button()
        Me.Button_Hechong = New System.Windows.Forms.Button()
        Me.Button_Business = New System.Windows.Forms.Button()
        Me.TrackBar_Scale = New System.Windows.Forms.TrackBar()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage_Main = New System.Windows.Forms.TabPage()
        Me.TabPage_Simple = New System.Windows.Forms.TabPage()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.Panel_Top.SuspendLayout()
        CType(Me.TrackBar_Scale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Top
        '
        Me.Panel_Top.Controls.Add(Me.Button_Back)
        Me.Panel_Top.Controls.Add(Me.Button_History)
        Me.Panel_Top.Controls.Add(Me.Button_Birthday)
        Me.Panel_Top.Controls.Add(Me.Button_Hechong)
        Me.Panel_Top.Controls.Add(Me.Button_Business)
        Me.Panel_Top.Controls.Add(Me.TrackBar_Scale)
        Me.Panel_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Top.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Top.Name = "Panel_Top"
        Me.Panel_Top.Size = New System.Drawing.Size(1024, 36)
        '
        'Button_Back
        '
        Me.Button_Back.Location = New System.Drawing.Point(4, 4)
        Me.Button_Back.Name = "Button_Back"
        Me.Button_Back.Size = New System.Drawing.Size(80, 28)
        Me.Button_Back.Tag = "后退到上一个排盘。"
        Me.Button_Back.Text = "后退"
        '
        'Button_History
        '
        Me.Button_History.Location = New System.Drawing.Point(84, 4)
        Me.Button_History.Name = "Button_History"
        Me.Button_History.Size = New System.Drawing.Size(80, 28)
        Me.Button_History.Tag = "历史排盘数据，点击调入排盘。"
        Me.Button_History.Text = "历史"
        '
        'Button_Birthday
        '
        Me.Button_Birthday.Location = New System.Drawing.Point(164, 4)
        Me.Button_Birthday.Name = "Button_Birthday"
        Me.Button_Birthday.Size = New System.Drawing.Size(100, 28)
        Me.Button_Birthday.Tag = "输入生日排盘。"
        Me.Button_Birthday.Text = "生日排盘"
        '
        'Button_Hechong
        '
        Me.Button_Hechong.Location = New System.Drawing.Point(280, 4)
        Me.Button_Hechong.Name = "Button_Hechong"
        Me.Button_Hechong.Size = New System.Drawing.Size(100, 28)
        Me.Button_Hechong.Tag = "查看四柱干支合冲。"
        Me.Button_Hechong.Text = "干支合冲"
        '
        'Button_Business
        '
        Me.Button_Business.Location = New System.Drawing.Point(380, 4)
        Me.Button_Business.Name = "Button_Business"
        Me.Button_Business.Size = New System.Drawing.Size(100, 28)
        Me.Button_Business.Tag = "可打赏作者，或寻求商务合作。"
        Me.Button_Business.Text = "商务合作"
        '
        'TrackBar_Scale
        '
        Me.TrackBar_Scale.AutoSize = False
        Me.TrackBar_Scale.Location = New System.Drawing.Point(500, 4)
        Me.TrackBar_Scale.Maximum = 20
        Me.TrackBar_Scale.Minimum = 5
        Me.TrackBar_Scale.Name = "TrackBar_Scale"
        Me.TrackBar_Scale.Size = New System.Drawing.Size(160, 28)
        Me.TrackBar_Scale.Tag = "缩放专业盘。"
        Me.TrackBar_Scale.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar_Scale.Value = 10
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage_Main)
        Me.TabControl.Controls.Add(Me.TabPage_Simple)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 36)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1024, 692)
        '
        'TabPage_Main
        '
        Me.TabPage_Main.Name = "TabPage_Main"
        Me.TabPage_Main.Text = "专业盘"
        '
        'TabPage_Simple
        '
        Me.TabPage_Simple.Name = "TabPage_Simple"
        Me.TabPage_Simple.Text = "简盘"
        '
        'Label_Status
        '
        Me.Label_Status.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_Status.Location = New System.Drawing.Point(0, 728)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(1024, 22)
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainWindow_Form
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1024, 750)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.Panel_Top)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainWindow_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "四柱八字排盘"
        Me.Panel_Top.ResumeLayout(False)
        CType(Me.TrackBar_Scale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_Top As System.Windows.Forms.Panel
    Friend WithEvents Button_Back As System.Windows.Forms.Button
    Friend WithEvents Button_History As System.Windows.Forms.Button
    Friend WithEvents Button_Birthday As System.Windows.Forms.Button
    Friend WithEvents Button_Hechong As System.Windows.Forms.Button
    Friend WithEvents Button_Business As System.Windows.Forms.Button
    Friend WithEvents TrackBar_Scale As System.Windows.Forms.TrackBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Main As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Simple As System.Windows.Forms.TabPage
    Friend WithEvents Label_Status As System.Windows.Forms.Label
End Class
End Namespace
