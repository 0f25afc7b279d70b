Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class word_Xiangpi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(word_Xiangpi))
        Me.TextBox_QiyunInfo = New System.Windows.Forms.TextBox()
        Me.Label_Birthday = New System.Windows.Forms.Label()
        Me.Label_BornDivision = New System.Windows.Forms.Label()
        Me.Label_Sex = New System.Windows.Forms.Label()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.TextBox_WechatNumber = New System.Windows.Forms.TextBox()
        Me.TextBox_Dengji = New System.Windows.Forms.TextBox()
        Me.Button_Write = New System.Windows.Forms.Button()
        Me.ComboBox_Dengji = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Shunxu = New System.Windows.Forms.ComboBox()
        Me.Label_zixunRIQI = New System.Windows.Forms.Label()
        Me.TextBox_YearNumber = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_QiyunInfo
        '
        Me.TextBox_QiyunInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_QiyunInfo.Location = New System.Drawing.Point(39, 217)
        Me.TextBox_QiyunInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_QiyunInfo.Multiline = True
        Me.TextBox_QiyunInfo.Name = "TextBox_QiyunInfo"
        Me.TextBox_QiyunInfo.Size = New System.Drawing.Size(811, 74)
        Me.TextBox_QiyunInfo.TabIndex = 22
        '
        'Label_Birthday
        '
        Me.Label_Birthday.BackColor = System.Drawing.Color.Transparent
        Me.Label_Birthday.Location = New System.Drawing.Point(288, 100)
        Me.Label_Birthday.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Birthday.Name = "Label_Birthday"
        Me.Label_Birthday.Size = New System.Drawing.Size(110, 60)
        Me.Label_Birthday.TabIndex = 19
        Me.Label_Birthday.Text = "Label4"
        Me.Label_Birthday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_BornDivision
        '
        Me.Label_BornDivision.BackColor = System.Drawing.Color.Transparent
        Me.Label_BornDivision.Location = New System.Drawing.Point(150, 100)
        Me.Label_BornDivision.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_BornDivision.Name = "Label_BornDivision"
        Me.Label_BornDivision.Size = New System.Drawing.Size(119, 60)
        Me.Label_BornDivision.TabIndex = 18
        Me.Label_BornDivision.Text = "Label3"
        Me.Label_BornDivision.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Sex
        '
        Me.Label_Sex.BackColor = System.Drawing.Color.Transparent
        Me.Label_Sex.Location = New System.Drawing.Point(93, 100)
        Me.Label_Sex.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Sex.Name = "Label_Sex"
        Me.Label_Sex.Size = New System.Drawing.Size(49, 60)
        Me.Label_Sex.TabIndex = 17
        Me.Label_Sex.Text = "Label2"
        Me.Label_Sex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Name
        '
        Me.Label_Name.BackColor = System.Drawing.Color.Transparent
        Me.Label_Name.Location = New System.Drawing.Point(32, 104)
        Me.Label_Name.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(54, 46)
        Me.Label_Name.TabIndex = 16
        Me.Label_Name.Text = "Label1"
        Me.Label_Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_WechatNumber
        '
        Me.TextBox_WechatNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_WechatNumber.Location = New System.Drawing.Point(651, 99)
        Me.TextBox_WechatNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_WechatNumber.Multiline = True
        Me.TextBox_WechatNumber.Name = "TextBox_WechatNumber"
        Me.TextBox_WechatNumber.Size = New System.Drawing.Size(89, 58)
        Me.TextBox_WechatNumber.TabIndex = 25
        Me.TextBox_WechatNumber.Text = "WechatNo"
        Me.TextBox_WechatNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Dengji
        '
        Me.TextBox_Dengji.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Dengji.Location = New System.Drawing.Point(595, 124)
        Me.TextBox_Dengji.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Dengji.Name = "TextBox_Dengji"
        Me.TextBox_Dengji.Size = New System.Drawing.Size(33, 18)
        Me.TextBox_Dengji.TabIndex = 24
        Me.TextBox_Dengji.Text = "1"
        Me.TextBox_Dengji.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Write
        '
        Me.Button_Write.Location = New System.Drawing.Point(180, 467)
        Me.Button_Write.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Write.Name = "Button_Write"
        Me.Button_Write.Size = New System.Drawing.Size(815, 40)
        Me.Button_Write.TabIndex = 32
        Me.Button_Write.Text = "写入详批文档"
        Me.Button_Write.UseVisualStyleBackColor = True
        '
        'ComboBox_Dengji
        '
        Me.ComboBox_Dengji.FormattingEnabled = True
        Me.ComboBox_Dengji.Items.AddRange(New Object() {"A", "B", "C"})
        Me.ComboBox_Dengji.Location = New System.Drawing.Point(793, 104)
        Me.ComboBox_Dengji.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_Dengji.Name = "ComboBox_Dengji"
        Me.ComboBox_Dengji.Size = New System.Drawing.Size(53, 23)
        Me.ComboBox_Dengji.TabIndex = 34
        Me.ComboBox_Dengji.Text = "A"
        '
        'ComboBox_Shunxu
        '
        Me.ComboBox_Shunxu.FormattingEnabled = True
        Me.ComboBox_Shunxu.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F"})
        Me.ComboBox_Shunxu.Location = New System.Drawing.Point(916, 104)
        Me.ComboBox_Shunxu.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_Shunxu.Name = "ComboBox_Shunxu"
        Me.ComboBox_Shunxu.Size = New System.Drawing.Size(53, 23)
        Me.ComboBox_Shunxu.TabIndex = 35
        Me.ComboBox_Shunxu.Text = "A"
        '
        'Label_zixunRIQI
        '
        Me.Label_zixunRIQI.BackColor = System.Drawing.Color.Transparent
        Me.Label_zixunRIQI.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label_zixunRIQI.Location = New System.Drawing.Point(497, 100)
        Me.Label_zixunRIQI.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_zixunRIQI.Name = "Label_zixunRIQI"
        Me.Label_zixunRIQI.Size = New System.Drawing.Size(77, 60)
        Me.Label_zixunRIQI.TabIndex = 21
        Me.Label_zixunRIQI.Text = "Label6"
        Me.Label_zixunRIQI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_YearNumber
        '
        Me.TextBox_YearNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_YearNumber.Location = New System.Drawing.Point(1175, 104)
        Me.TextBox_YearNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_YearNumber.Multiline = True
        Me.TextBox_YearNumber.Name = "TextBox_YearNumber"
        Me.TextBox_YearNumber.Size = New System.Drawing.Size(59, 28)
        Me.TextBox_YearNumber.TabIndex = 36
        Me.TextBox_YearNumber.Text = "20"
        Me.TextBox_YearNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'word_Xiangpi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1335, 520)
        Me.Controls.Add(Me.TextBox_YearNumber)
        Me.Controls.Add(Me.ComboBox_Shunxu)
        Me.Controls.Add(Me.ComboBox_Dengji)
        Me.Controls.Add(Me.Button_Write)
        Me.Controls.Add(Me.TextBox_WechatNumber)
        Me.Controls.Add(Me.TextBox_Dengji)
        Me.Controls.Add(Me.TextBox_QiyunInfo)
        Me.Controls.Add(Me.Label_zixunRIQI)
        Me.Controls.Add(Me.Label_Birthday)
        Me.Controls.Add(Me.Label_BornDivision)
        Me.Controls.Add(Me.Label_Sex)
        Me.Controls.Add(Me.Label_Name)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "word_Xiangpi"
        Me.Text = "word_Xiangpi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox_QiyunInfo As TextBox
    Friend WithEvents Label_Birthday As Label
    Friend WithEvents Label_BornDivision As Label
    Friend WithEvents Label_Sex As Label
    Friend WithEvents Label_Name As Label
    Friend WithEvents TextBox_WechatNumber As TextBox
    Friend WithEvents TextBox_Dengji As TextBox
    Friend WithEvents Button_Write As Button
    Friend WithEvents ComboBox_Dengji As ComboBox
    Friend WithEvents ComboBox_Shunxu As ComboBox
    Friend WithEvents Label_zixunRIQI As Label
    Friend WithEvents TextBox_YearNumber As TextBox
End Class
End Namespace
