Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_XFsave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_XFsave))
        Me.TextBox_zixunCISHU = New System.Windows.Forms.TextBox()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.Label_Sex = New System.Windows.Forms.Label()
        Me.Label_BornDivision = New System.Windows.Forms.Label()
        Me.Label_Birthday = New System.Windows.Forms.Label()
        Me.Label_BZ = New System.Windows.Forms.Label()
        Me.Label_zixunRIQI = New System.Windows.Forms.Label()
        Me.TextBox_WechatNumber = New System.Windows.Forms.TextBox()
        Me.TextBox_Wechat = New System.Windows.Forms.TextBox()
        Me.TextBox_Weibo = New System.Windows.Forms.TextBox()
        Me.TextBox_Mobile = New System.Windows.Forms.TextBox()
        Me.TextBox_Other = New System.Windows.Forms.TextBox()
        Me.TextBox_OtherInfo = New System.Windows.Forms.TextBox()
        Me.TextBox_Money = New System.Windows.Forms.TextBox()
        Me.TextBox_KehuZHUXUN = New System.Windows.Forms.TextBox()
        Me.TextBox_Fenxi = New System.Windows.Forms.TextBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox_zixunCISHU
        '
        Me.TextBox_zixunCISHU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_zixunCISHU.Location = New System.Drawing.Point(765, 128)
        Me.TextBox_zixunCISHU.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_zixunCISHU.Name = "TextBox_zixunCISHU"
        Me.TextBox_zixunCISHU.Size = New System.Drawing.Size(53, 18)
        Me.TextBox_zixunCISHU.TabIndex = 0
        Me.TextBox_zixunCISHU.Text = "1"
        Me.TextBox_zixunCISHU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Name
        '
        Me.Label_Name.BackColor = System.Drawing.Color.Transparent
        Me.Label_Name.Location = New System.Drawing.Point(51, 108)
        Me.Label_Name.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(68, 61)
        Me.Label_Name.TabIndex = 1
        Me.Label_Name.Text = "Label1"
        Me.Label_Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Sex
        '
        Me.Label_Sex.BackColor = System.Drawing.Color.Transparent
        Me.Label_Sex.Location = New System.Drawing.Point(127, 108)
        Me.Label_Sex.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Sex.Name = "Label_Sex"
        Me.Label_Sex.Size = New System.Drawing.Size(63, 60)
        Me.Label_Sex.TabIndex = 2
        Me.Label_Sex.Text = "Label2"
        Me.Label_Sex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_BornDivision
        '
        Me.Label_BornDivision.BackColor = System.Drawing.Color.Transparent
        Me.Label_BornDivision.Location = New System.Drawing.Point(196, 108)
        Me.Label_BornDivision.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_BornDivision.Name = "Label_BornDivision"
        Me.Label_BornDivision.Size = New System.Drawing.Size(161, 60)
        Me.Label_BornDivision.TabIndex = 3
        Me.Label_BornDivision.Text = "Label3"
        Me.Label_BornDivision.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Birthday
        '
        Me.Label_Birthday.BackColor = System.Drawing.Color.Transparent
        Me.Label_Birthday.Location = New System.Drawing.Point(365, 108)
        Me.Label_Birthday.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Birthday.Name = "Label_Birthday"
        Me.Label_Birthday.Size = New System.Drawing.Size(147, 60)
        Me.Label_Birthday.TabIndex = 4
        Me.Label_Birthday.Text = "Label4"
        Me.Label_Birthday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_BZ
        '
        Me.Label_BZ.BackColor = System.Drawing.Color.Transparent
        Me.Label_BZ.Location = New System.Drawing.Point(517, 108)
        Me.Label_BZ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_BZ.Name = "Label_BZ"
        Me.Label_BZ.Size = New System.Drawing.Size(109, 60)
        Me.Label_BZ.TabIndex = 5
        Me.Label_BZ.Text = "Label5"
        Me.Label_BZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_zixunRIQI
        '
        Me.Label_zixunRIQI.BackColor = System.Drawing.Color.Transparent
        Me.Label_zixunRIQI.Location = New System.Drawing.Point(636, 108)
        Me.Label_zixunRIQI.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_zixunRIQI.Name = "Label_zixunRIQI"
        Me.Label_zixunRIQI.Size = New System.Drawing.Size(121, 60)
        Me.Label_zixunRIQI.TabIndex = 6
        Me.Label_zixunRIQI.Text = "Label6"
        Me.Label_zixunRIQI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_WechatNumber
        '
        Me.TextBox_WechatNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_WechatNumber.Location = New System.Drawing.Point(824, 109)
        Me.TextBox_WechatNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_WechatNumber.Multiline = True
        Me.TextBox_WechatNumber.Name = "TextBox_WechatNumber"
        Me.TextBox_WechatNumber.Size = New System.Drawing.Size(147, 58)
        Me.TextBox_WechatNumber.TabIndex = 7
        Me.TextBox_WechatNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Wechat
        '
        Me.TextBox_Wechat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Wechat.Location = New System.Drawing.Point(980, 109)
        Me.TextBox_Wechat.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Wechat.Multiline = True
        Me.TextBox_Wechat.Name = "TextBox_Wechat"
        Me.TextBox_Wechat.Size = New System.Drawing.Size(147, 58)
        Me.TextBox_Wechat.TabIndex = 8
        Me.TextBox_Wechat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Weibo
        '
        Me.TextBox_Weibo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Weibo.Location = New System.Drawing.Point(1136, 109)
        Me.TextBox_Weibo.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Weibo.Multiline = True
        Me.TextBox_Weibo.Name = "TextBox_Weibo"
        Me.TextBox_Weibo.Size = New System.Drawing.Size(147, 58)
        Me.TextBox_Weibo.TabIndex = 9
        Me.TextBox_Weibo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Mobile
        '
        Me.TextBox_Mobile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Mobile.Location = New System.Drawing.Point(1291, 108)
        Me.TextBox_Mobile.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Mobile.Multiline = True
        Me.TextBox_Mobile.Name = "TextBox_Mobile"
        Me.TextBox_Mobile.Size = New System.Drawing.Size(60, 58)
        Me.TextBox_Mobile.TabIndex = 10
        Me.TextBox_Mobile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Other
        '
        Me.TextBox_Other.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Other.Location = New System.Drawing.Point(1359, 109)
        Me.TextBox_Other.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Other.Multiline = True
        Me.TextBox_Other.Name = "TextBox_Other"
        Me.TextBox_Other.Size = New System.Drawing.Size(145, 58)
        Me.TextBox_Other.TabIndex = 11
        Me.TextBox_Other.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_OtherInfo
        '
        Me.TextBox_OtherInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_OtherInfo.Location = New System.Drawing.Point(1513, 109)
        Me.TextBox_OtherInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_OtherInfo.Multiline = True
        Me.TextBox_OtherInfo.Name = "TextBox_OtherInfo"
        Me.TextBox_OtherInfo.Size = New System.Drawing.Size(85, 58)
        Me.TextBox_OtherInfo.TabIndex = 12
        Me.TextBox_OtherInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Money
        '
        Me.TextBox_Money.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Money.Location = New System.Drawing.Point(1607, 109)
        Me.TextBox_Money.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Money.Multiline = True
        Me.TextBox_Money.Name = "TextBox_Money"
        Me.TextBox_Money.Size = New System.Drawing.Size(67, 58)
        Me.TextBox_Money.TabIndex = 13
        Me.TextBox_Money.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_KehuZHUXUN
        '
        Me.TextBox_KehuZHUXUN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_KehuZHUXUN.Location = New System.Drawing.Point(49, 235)
        Me.TextBox_KehuZHUXUN.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_KehuZHUXUN.Multiline = True
        Me.TextBox_KehuZHUXUN.Name = "TextBox_KehuZHUXUN"
        Me.TextBox_KehuZHUXUN.Size = New System.Drawing.Size(1624, 74)
        Me.TextBox_KehuZHUXUN.TabIndex = 14
        '
        'TextBox_Fenxi
        '
        Me.TextBox_Fenxi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Fenxi.Location = New System.Drawing.Point(49, 380)
        Me.TextBox_Fenxi.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Fenxi.Multiline = True
        Me.TextBox_Fenxi.Name = "TextBox_Fenxi"
        Me.TextBox_Fenxi.Size = New System.Drawing.Size(1624, 74)
        Me.TextBox_Fenxi.TabIndex = 15
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(444, 491)
        Me.Button_Save.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(815, 40)
        Me.Button_Save.TabIndex = 17
        Me.Button_Save.Text = "保存排盘数据"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Form_XFsave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1723, 558)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.TextBox_Fenxi)
        Me.Controls.Add(Me.TextBox_KehuZHUXUN)
        Me.Controls.Add(Me.TextBox_Money)
        Me.Controls.Add(Me.TextBox_OtherInfo)
        Me.Controls.Add(Me.TextBox_Other)
        Me.Controls.Add(Me.TextBox_Mobile)
        Me.Controls.Add(Me.TextBox_Weibo)
        Me.Controls.Add(Me.TextBox_Wechat)
        Me.Controls.Add(Me.TextBox_WechatNumber)
        Me.Controls.Add(Me.Label_zixunRIQI)
        Me.Controls.Add(Me.Label_BZ)
        Me.Controls.Add(Me.Label_Birthday)
        Me.Controls.Add(Me.Label_BornDivision)
        Me.Controls.Add(Me.Label_Sex)
        Me.Controls.Add(Me.Label_Name)
        Me.Controls.Add(Me.TextBox_zixunCISHU)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_XFsave"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "客户信息保存"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_zixunCISHU As TextBox
    Friend WithEvents Label_Name As Label
    Friend WithEvents Label_Sex As Label
    Friend WithEvents Label_BornDivision As Label
    Friend WithEvents Label_Birthday As Label
    Friend WithEvents Label_BZ As Label
    Friend WithEvents Label_zixunRIQI As Label
    Friend WithEvents TextBox_WechatNumber As TextBox
    Friend WithEvents TextBox_Wechat As TextBox
    Friend WithEvents TextBox_Weibo As TextBox
    Friend WithEvents TextBox_Mobile As TextBox
    Friend WithEvents TextBox_Other As TextBox
    Friend WithEvents TextBox_OtherInfo As TextBox
    Friend WithEvents TextBox_Money As TextBox
    Friend WithEvents TextBox_KehuZHUXUN As TextBox
    Friend WithEvents TextBox_Fenxi As TextBox
    Friend WithEvents Button_Save As Button
End Class
End Namespace
