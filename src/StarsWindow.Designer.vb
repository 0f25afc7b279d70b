Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StarsWindow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StarsWindow))
        Me.Panel_Stars = New System.Windows.Forms.Panel()
        Me.TeShu = New System.Windows.Forms.RichTextBox()
        Me.MgzQT = New System.Windows.Forms.RichTextBox()
        Me.DgzQT = New System.Windows.Forms.RichTextBox()
        Me.YgzQT = New System.Windows.Forms.RichTextBox()
        Me.MgzLN = New System.Windows.Forms.RichTextBox()
        Me.DgzLN = New System.Windows.Forms.RichTextBox()
        Me.YgzLN = New System.Windows.Forms.RichTextBox()
        Me.MgzDY = New System.Windows.Forms.RichTextBox()
        Me.DgzDY = New System.Windows.Forms.RichTextBox()
        Me.YgzDY = New System.Windows.Forms.RichTextBox()
        Me.MgzT = New System.Windows.Forms.RichTextBox()
        Me.DgzT = New System.Windows.Forms.RichTextBox()
        Me.YgzT = New System.Windows.Forms.RichTextBox()
        Me.MgzD = New System.Windows.Forms.RichTextBox()
        Me.DgzD = New System.Windows.Forms.RichTextBox()
        Me.YgzD = New System.Windows.Forms.RichTextBox()
        Me.MgzM = New System.Windows.Forms.RichTextBox()
        Me.DgzM = New System.Windows.Forms.RichTextBox()
        Me.YgzM = New System.Windows.Forms.RichTextBox()
        Me.MgzY = New System.Windows.Forms.RichTextBox()
        Me.DgzY = New System.Windows.Forms.RichTextBox()
        Me.YgzY = New System.Windows.Forms.RichTextBox()
        Me.PictureBox_Stars = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Stars = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Stars.SuspendLayout()
        CType(Me.PictureBox_Stars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Stars.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Stars
        '
        Me.Panel_Stars.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Stars.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel_Stars.Controls.Add(Me.TeShu)
        Me.Panel_Stars.Controls.Add(Me.MgzQT)
        Me.Panel_Stars.Controls.Add(Me.DgzQT)
        Me.Panel_Stars.Controls.Add(Me.YgzQT)
        Me.Panel_Stars.Controls.Add(Me.MgzLN)
        Me.Panel_Stars.Controls.Add(Me.DgzLN)
        Me.Panel_Stars.Controls.Add(Me.YgzLN)
        Me.Panel_Stars.Controls.Add(Me.MgzDY)
        Me.Panel_Stars.Controls.Add(Me.DgzDY)
        Me.Panel_Stars.Controls.Add(Me.YgzDY)
        Me.Panel_Stars.Controls.Add(Me.MgzT)
        Me.Panel_Stars.Controls.Add(Me.DgzT)
        Me.Panel_Stars.Controls.Add(Me.YgzT)
        Me.Panel_Stars.Controls.Add(Me.MgzD)
        Me.Panel_Stars.Controls.Add(Me.DgzD)
        Me.Panel_Stars.Controls.Add(Me.YgzD)
        Me.Panel_Stars.Controls.Add(Me.MgzM)
        Me.Panel_Stars.Controls.Add(Me.DgzM)
        Me.Panel_Stars.Controls.Add(Me.YgzM)
        Me.Panel_Stars.Controls.Add(Me.MgzY)
        Me.Panel_Stars.Controls.Add(Me.DgzY)
        Me.Panel_Stars.Controls.Add(Me.YgzY)
        Me.Panel_Stars.Controls.Add(Me.PictureBox_Stars)
        Me.Panel_Stars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Stars.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Stars.Name = "Panel_Stars"
        Me.Panel_Stars.Size = New System.Drawing.Size(697, 344)
        Me.Panel_Stars.TabIndex = 90
        '
        'TeShu
        '
        Me.TeShu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TeShu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TeShu.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TeShu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TeShu.Location = New System.Drawing.Point(63, 316)
        Me.TeShu.Margin = New System.Windows.Forms.Padding(0)
        Me.TeShu.Name = "TeShu"
        Me.TeShu.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.TeShu.Size = New System.Drawing.Size(613, 20)
        Me.TeShu.TabIndex = 21
        Me.TeShu.Text = ""
        '
        'MgzQT
        '
        Me.MgzQT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzQT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzQT.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzQT.Location = New System.Drawing.Point(551, 284)
        Me.MgzQT.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzQT.Name = "MgzQT"
        Me.MgzQT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzQT.Size = New System.Drawing.Size(136, 24)
        Me.MgzQT.TabIndex = 20
        Me.MgzQT.Text = ""
        '
        'DgzQT
        '
        Me.DgzQT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzQT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzQT.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzQT.Location = New System.Drawing.Point(307, 284)
        Me.DgzQT.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzQT.Name = "DgzQT"
        Me.DgzQT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzQT.Size = New System.Drawing.Size(232, 24)
        Me.DgzQT.TabIndex = 19
        Me.DgzQT.Text = ""
        '
        'YgzQT
        '
        Me.YgzQT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzQT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzQT.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzQT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzQT.Location = New System.Drawing.Point(63, 284)
        Me.YgzQT.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzQT.Name = "YgzQT"
        Me.YgzQT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzQT.Size = New System.Drawing.Size(232, 24)
        Me.YgzQT.TabIndex = 18
        Me.YgzQT.Text = ""
        '
        'MgzLN
        '
        Me.MgzLN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzLN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzLN.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzLN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzLN.Location = New System.Drawing.Point(551, 241)
        Me.MgzLN.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzLN.Name = "MgzLN"
        Me.MgzLN.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzLN.Size = New System.Drawing.Size(136, 37)
        Me.MgzLN.TabIndex = 17
        Me.MgzLN.Text = ""
        '
        'DgzLN
        '
        Me.DgzLN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzLN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzLN.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzLN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzLN.Location = New System.Drawing.Point(307, 241)
        Me.DgzLN.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzLN.Name = "DgzLN"
        Me.DgzLN.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzLN.Size = New System.Drawing.Size(232, 37)
        Me.DgzLN.TabIndex = 16
        Me.DgzLN.Text = ""
        '
        'YgzLN
        '
        Me.YgzLN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzLN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzLN.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzLN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzLN.Location = New System.Drawing.Point(63, 241)
        Me.YgzLN.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzLN.Name = "YgzLN"
        Me.YgzLN.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzLN.Size = New System.Drawing.Size(232, 37)
        Me.YgzLN.TabIndex = 15
        Me.YgzLN.Text = ""
        '
        'MgzDY
        '
        Me.MgzDY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzDY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzDY.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzDY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzDY.Location = New System.Drawing.Point(551, 200)
        Me.MgzDY.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzDY.Name = "MgzDY"
        Me.MgzDY.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzDY.Size = New System.Drawing.Size(136, 37)
        Me.MgzDY.TabIndex = 14
        Me.MgzDY.Text = ""
        '
        'DgzDY
        '
        Me.DgzDY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzDY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzDY.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzDY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzDY.Location = New System.Drawing.Point(307, 200)
        Me.DgzDY.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzDY.Name = "DgzDY"
        Me.DgzDY.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzDY.Size = New System.Drawing.Size(232, 37)
        Me.DgzDY.TabIndex = 13
        Me.DgzDY.Text = ""
        '
        'YgzDY
        '
        Me.YgzDY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzDY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzDY.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzDY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzDY.Location = New System.Drawing.Point(63, 200)
        Me.YgzDY.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzDY.Name = "YgzDY"
        Me.YgzDY.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzDY.Size = New System.Drawing.Size(232, 37)
        Me.YgzDY.TabIndex = 12
        Me.YgzDY.Text = ""
        '
        'MgzT
        '
        Me.MgzT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzT.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzT.Location = New System.Drawing.Point(551, 160)
        Me.MgzT.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzT.Name = "MgzT"
        Me.MgzT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzT.Size = New System.Drawing.Size(136, 37)
        Me.MgzT.TabIndex = 11
        Me.MgzT.Text = ""
        '
        'DgzT
        '
        Me.DgzT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzT.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzT.Location = New System.Drawing.Point(307, 160)
        Me.DgzT.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzT.Name = "DgzT"
        Me.DgzT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzT.Size = New System.Drawing.Size(232, 37)
        Me.DgzT.TabIndex = 10
        Me.DgzT.Text = ""
        '
        'YgzT
        '
        Me.YgzT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzT.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzT.Location = New System.Drawing.Point(63, 160)
        Me.YgzT.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzT.Name = "YgzT"
        Me.YgzT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzT.Size = New System.Drawing.Size(232, 37)
        Me.YgzT.TabIndex = 9
        Me.YgzT.Text = ""
        '
        'MgzD
        '
        Me.MgzD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzD.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzD.Location = New System.Drawing.Point(551, 119)
        Me.MgzD.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzD.Name = "MgzD"
        Me.MgzD.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzD.Size = New System.Drawing.Size(136, 37)
        Me.MgzD.TabIndex = 8
        Me.MgzD.Text = ""
        '
        'DgzD
        '
        Me.DgzD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzD.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzD.Location = New System.Drawing.Point(307, 119)
        Me.DgzD.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzD.Name = "DgzD"
        Me.DgzD.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzD.Size = New System.Drawing.Size(232, 37)
        Me.DgzD.TabIndex = 7
        Me.DgzD.Text = ""
        '
        'YgzD
        '
        Me.YgzD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzD.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzD.Location = New System.Drawing.Point(63, 119)
        Me.YgzD.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzD.Name = "YgzD"
        Me.YgzD.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzD.Size = New System.Drawing.Size(232, 37)
        Me.YgzD.TabIndex = 6
        Me.YgzD.Text = ""
        '
        'MgzM
        '
        Me.MgzM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzM.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzM.Location = New System.Drawing.Point(551, 78)
        Me.MgzM.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzM.Name = "MgzM"
        Me.MgzM.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzM.Size = New System.Drawing.Size(136, 37)
        Me.MgzM.TabIndex = 5
        Me.MgzM.Text = ""
        '
        'DgzM
        '
        Me.DgzM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzM.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzM.Location = New System.Drawing.Point(307, 78)
        Me.DgzM.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzM.Name = "DgzM"
        Me.DgzM.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzM.Size = New System.Drawing.Size(232, 37)
        Me.DgzM.TabIndex = 4
        Me.DgzM.Text = ""
        '
        'YgzM
        '
        Me.YgzM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzM.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzM.Location = New System.Drawing.Point(63, 78)
        Me.YgzM.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzM.Name = "YgzM"
        Me.YgzM.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzM.Size = New System.Drawing.Size(232, 37)
        Me.YgzM.TabIndex = 3
        Me.YgzM.Text = ""
        '
        'MgzY
        '
        Me.MgzY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MgzY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MgzY.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MgzY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MgzY.Location = New System.Drawing.Point(550, 36)
        Me.MgzY.Margin = New System.Windows.Forms.Padding(0)
        Me.MgzY.Name = "MgzY"
        Me.MgzY.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.MgzY.Size = New System.Drawing.Size(136, 37)
        Me.MgzY.TabIndex = 2
        Me.MgzY.Text = ""
        '
        'DgzY
        '
        Me.DgzY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgzY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgzY.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.DgzY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgzY.Location = New System.Drawing.Point(307, 36)
        Me.DgzY.Margin = New System.Windows.Forms.Padding(0)
        Me.DgzY.Name = "DgzY"
        Me.DgzY.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.DgzY.Size = New System.Drawing.Size(232, 37)
        Me.DgzY.TabIndex = 1
        Me.DgzY.Text = ""
        '
        'YgzY
        '
        Me.YgzY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.YgzY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.YgzY.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.YgzY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.YgzY.Location = New System.Drawing.Point(63, 37)
        Me.YgzY.Margin = New System.Windows.Forms.Padding(0)
        Me.YgzY.Name = "YgzY"
        Me.YgzY.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.YgzY.Size = New System.Drawing.Size(232, 37)
        Me.YgzY.TabIndex = 0
        Me.YgzY.Text = ""
        '
        'PictureBox_Stars
        '
        Me.PictureBox_Stars.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Stars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Stars.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Stars.Name = "PictureBox_Stars"
        Me.PictureBox_Stars.Size = New System.Drawing.Size(697, 344)
        Me.PictureBox_Stars.TabIndex = 22
        Me.PictureBox_Stars.TabStop = False
        '
        'ContextMenuStrip_Stars
        '
        Me.ContextMenuStrip_Stars.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Stars.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Stars.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Stars.Size = New System.Drawing.Size(210, 67)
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
        'StarsWindow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(697, 344)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Stars
        Me.Controls.Add(Me.Panel_Stars)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StarsWindow"
        Me.ShowInTaskbar = False
        Me.Text = "神煞总表（telneria）"
        Me.Panel_Stars.ResumeLayout(False)
        CType(Me.PictureBox_Stars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Stars.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Stars As System.Windows.Forms.Panel
    Friend WithEvents TeShu As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzQT As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzQT As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzQT As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzLN As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzLN As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzLN As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzDY As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzDY As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzDY As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzT As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzT As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzT As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzD As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzD As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzD As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzM As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzM As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzM As System.Windows.Forms.RichTextBox
    Friend WithEvents MgzY As System.Windows.Forms.RichTextBox
    Friend WithEvents DgzY As System.Windows.Forms.RichTextBox
    Friend WithEvents YgzY As System.Windows.Forms.RichTextBox
    Friend WithEvents PictureBox_Stars As PictureBox
    Friend WithEvents ContextMenuStrip_Stars As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
