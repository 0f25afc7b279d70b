Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Personal_Information_Input_Mainform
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
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Panel_Sex = New System.Windows.Forms.Panel()
        Me.Button_selMan = New System.Windows.Forms.RadioButton()
        Me.Button_selLady = New System.Windows.Forms.RadioButton()
        Me.Panel_Date = New System.Windows.Forms.Panel()
        Me.RadioButton_GL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_NL = New System.Windows.Forms.RadioButton()
        Me.ComboBox_GLYear = New System.Windows.Forms.ComboBox()
        Me.Label_GLYear = New System.Windows.Forms.Label()
        Me.ComboBox_GLMonth = New System.Windows.Forms.ComboBox()
        Me.Label_GLMonth = New System.Windows.Forms.Label()
        Me.ComboBox_GLDay = New System.Windows.Forms.ComboBox()
        Me.Label_GLDay = New System.Windows.Forms.Label()
        Me.ComboBox_GLHour = New System.Windows.Forms.ComboBox()
        Me.Label_GLHour = New System.Windows.Forms.Label()
        Me.ComboBox_GLMinute = New System.Windows.Forms.ComboBox()
        Me.Label_GLMinute = New System.Windows.Forms.Label()
        Me.ComboBox_NLYear = New System.Windows.Forms.ComboBox()
        Me.Label_NLYear = New System.Windows.Forms.Label()
        Me.ComboBox_NLMonth = New System.Windows.Forms.ComboBox()
        Me.Label_NLMonth = New System.Windows.Forms.Label()
        Me.ComboBox_NLDay = New System.Windows.Forms.ComboBox()
        Me.Label_NLDay = New System.Windows.Forms.Label()
        Me.ComboBox_NLHour = New System.Windows.Forms.ComboBox()
        Me.Label_NLHour = New System.Windows.Forms.Label()
        Me.ComboBox_NLMinute = New System.Windows.Forms.ComboBox()
        Me.Label_NLMinute = New System.Windows.Forms.Label()
        Me.Label_Exchange = New System.Windows.Forms.Label()
        Me.Panel_Division = New System.Windows.Forms.Panel()
        Me.RadioButton_Division = New System.Windows.Forms.RadioButton()
        Me.ComboBox_Province = New System.Windows.Forms.ComboBox()
        Me.ComboBox_City = New System.Windows.Forms.ComboBox()
        Me.ComboBox_County = New System.Windows.Forms.ComboBox()
        Me.Button_Division = New System.Windows.Forms.Button()
        Me.RadioButton_Longitude = New System.Windows.Forms.RadioButton()
        Me.TextBox_Longitude = New System.Windows.Forms.TextBox()
        Me.Label_Longitude = New System.Windows.Forms.Label()
        Me.Panel_Time = New System.Windows.Forms.Panel()
        Me.RadioButton_TrueSolar = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Beijing = New System.Windows.Forms.RadioButton()
        Me.Button_Confirm = New System.Windows.Forms.Button()
        Me.Button_InputData = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Panel_Sex.SuspendLayout()
        Me.Panel_Date.SuspendLayout()
        Me.Panel_Division.SuspendLayout()
        Me.Panel_Time.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Name
        '
        Me.Label_Name.Location = New System.Drawing.Point(20, 20)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(50, 20)
        Me.Label_Name.TabIndex = 0
        Me.Label_Name.Text = "姓名"
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Location = New System.Drawing.Point(80, 16)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(200, 24)
        Me.TextBox_Name.TabIndex = 1
        Me.TextBox_Name.Text = ""
        '
        'Panel_Sex
        '
        Me.Panel_Sex.Controls.Add(Me.Button_selMan)
        Me.Panel_Sex.Controls.Add(Me.Button_selLady)
        Me.Panel_Sex.Location = New System.Drawing.Point(300, 12)
        Me.Panel_Sex.Name = "Panel_Sex"
        Me.Panel_Sex.Size = New System.Drawing.Size(160, 30)
        Me.Panel_Sex.TabIndex = 2
        '
        'Button_selMan
        '
        Me.Button_selMan.Checked = True
        Me.Button_selMan.Location = New System.Drawing.Point(4, 4)
        Me.Button_selMan.Name = "Button_selMan"
        Me.Button_selMan.Size = New System.Drawing.Size(60, 22)
        Me.Button_selMan.TabIndex = 3
        Me.Button_selMan.Text = "男"
        '
        'Button_selLady
        '
        Me.Button_selLady.Location = New System.Drawing.Point(74, 4)
        Me.Button_selLady.Name = "Button_selLady"
        Me.Button_selLady.Size = New System.Drawing.Size(60, 22)
        Me.Button_selLady.TabIndex = 4
        Me.Button_selLady.Text = "女"
        '
        'Panel_Date
        '
        Me.Panel_Date.Controls.Add(Me.RadioButton_GL)
        Me.Panel_Date.Controls.Add(Me.RadioButton_NL)
        Me.Panel_Date.Controls.Add(Me.ComboBox_GLYear)
        Me.Panel_Date.Controls.Add(Me.Label_GLYear)
        Me.Panel_Date.Controls.Add(Me.ComboBox_GLMonth)
        Me.Panel_Date.Controls.Add(Me.Label_GLMonth)
        Me.Panel_Date.Controls.Add(Me.ComboBox_GLDay)
        Me.Panel_Date.Controls.Add(Me.Label_GLDay)
        Me.Panel_Date.Controls.Add(Me.ComboBox_GLHour)
        Me.Panel_Date.Controls.Add(Me.Label_GLHour)
        Me.Panel_Date.Controls.Add(Me.ComboBox_GLMinute)
        Me.Panel_Date.Controls.Add(Me.Label_GLMinute)
        Me.Panel_Date.Controls.Add(Me.ComboBox_NLYear)
        Me.Panel_Date.Controls.Add(Me.Label_NLYear)
        Me.Panel_Date.Controls.Add(Me.ComboBox_NLMonth)
        Me.Panel_Date.Controls.Add(Me.Label_NLMonth)
        Me.Panel_Date.Controls.Add(Me.ComboBox_NLDay)
        Me.Panel_Date.Controls.Add(Me.Label_NLDay)
        Me.Panel_Date.Controls.Add(Me.ComboBox_NLHour)
        Me.Panel_Date.Controls.Add(Me.Label_NLHour)
        Me.Panel_Date.Controls.Add(Me.ComboBox_NLMinute)
        Me.Panel_Date.Controls.Add(Me.Label_NLMinute)
        Me.Panel_Date.Controls.Add(Me.Label_Exchange)
        Me.Panel_Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Date.Location = New System.Drawing.Point(10, 52)
        Me.Panel_Date.Name = "Panel_Date"
        Me.Panel_Date.Size = New System.Drawing.Size(580, 106)
        Me.Panel_Date.TabIndex = 5
        '
        'RadioButton_GL
        '
        Me.RadioButton_GL.Checked = True
        Me.RadioButton_GL.Location = New System.Drawing.Point(8, 10)
        Me.RadioButton_GL.Name = "RadioButton_GL"
        Me.RadioButton_GL.Size = New System.Drawing.Size(66, 22)
        Me.RadioButton_GL.TabIndex = 6
        Me.RadioButton_GL.Text = "公历"
        '
        'RadioButton_NL
        '
        Me.RadioButton_NL.Location = New System.Drawing.Point(8, 44)
        Me.RadioButton_NL.Name = "RadioButton_NL"
        Me.RadioButton_NL.Size = New System.Drawing.Size(66, 22)
        Me.RadioButton_NL.TabIndex = 7
        Me.RadioButton_NL.Text = "农历"
        '
        'ComboBox_GLYear
        '
        Me.ComboBox_GLYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_GLYear.MaxDropDownItems = 15
        Me.ComboBox_GLYear.Location = New System.Drawing.Point(80, 8)
        Me.ComboBox_GLYear.Name = "ComboBox_GLYear"
        Me.ComboBox_GLYear.Size = New System.Drawing.Size(66, 24)
        Me.ComboBox_GLYear.TabIndex = 8
        '
        'Label_GLYear
        '
        Me.Label_GLYear.Location = New System.Drawing.Point(148, 12)
        Me.Label_GLYear.Name = "Label_GLYear"
        Me.Label_GLYear.Size = New System.Drawing.Size(22, 20)
        Me.Label_GLYear.TabIndex = 9
        Me.Label_GLYear.Text = "年"
        '
        'ComboBox_GLMonth
        '
        Me.ComboBox_GLMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_GLMonth.MaxDropDownItems = 15
        Me.ComboBox_GLMonth.Location = New System.Drawing.Point(172, 8)
        Me.ComboBox_GLMonth.Name = "ComboBox_GLMonth"
        Me.ComboBox_GLMonth.Size = New System.Drawing.Size(58, 24)
        Me.ComboBox_GLMonth.TabIndex = 10
        '
        'Label_GLMonth
        '
        Me.Label_GLMonth.Location = New System.Drawing.Point(232, 12)
        Me.Label_GLMonth.Name = "Label_GLMonth"
        Me.Label_GLMonth.Size = New System.Drawing.Size(22, 20)
        Me.Label_GLMonth.TabIndex = 11
        Me.Label_GLMonth.Text = "月"
        '
        'ComboBox_GLDay
        '
        Me.ComboBox_GLDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_GLDay.MaxDropDownItems = 15
        Me.ComboBox_GLDay.Location = New System.Drawing.Point(256, 8)
        Me.ComboBox_GLDay.Name = "ComboBox_GLDay"
        Me.ComboBox_GLDay.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox_GLDay.TabIndex = 12
        '
        'Label_GLDay
        '
        Me.Label_GLDay.Location = New System.Drawing.Point(308, 12)
        Me.Label_GLDay.Name = "Label_GLDay"
        Me.Label_GLDay.Size = New System.Drawing.Size(22, 20)
        Me.Label_GLDay.TabIndex = 13
        Me.Label_GLDay.Text = "日"
        '
        'ComboBox_GLHour
        '
        Me.ComboBox_GLHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_GLHour.MaxDropDownItems = 15
        Me.ComboBox_GLHour.Location = New System.Drawing.Point(332, 8)
        Me.ComboBox_GLHour.Name = "ComboBox_GLHour"
        Me.ComboBox_GLHour.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox_GLHour.TabIndex = 14
        '
        'Label_GLHour
        '
        Me.Label_GLHour.Location = New System.Drawing.Point(384, 12)
        Me.Label_GLHour.Name = "Label_GLHour"
        Me.Label_GLHour.Size = New System.Drawing.Size(22, 20)
        Me.Label_GLHour.TabIndex = 15
        Me.Label_GLHour.Text = "时"
        '
        'ComboBox_GLMinute
        '
        Me.ComboBox_GLMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_GLMinute.MaxDropDownItems = 15
        Me.ComboBox_GLMinute.Location = New System.Drawing.Point(408, 8)
        Me.ComboBox_GLMinute.Name = "ComboBox_GLMinute"
        Me.ComboBox_GLMinute.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox_GLMinute.TabIndex = 16
        '
        'Label_GLMinute
        '
        Me.Label_GLMinute.Location = New System.Drawing.Point(460, 12)
        Me.Label_GLMinute.Name = "Label_GLMinute"
        Me.Label_GLMinute.Size = New System.Drawing.Size(22, 20)
        Me.Label_GLMinute.TabIndex = 17
        Me.Label_GLMinute.Text = "分"
        '
        'ComboBox_NLYear
        '
        Me.ComboBox_NLYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NLYear.MaxDropDownItems = 15
        Me.ComboBox_NLYear.Location = New System.Drawing.Point(80, 42)
        Me.ComboBox_NLYear.Name = "ComboBox_NLYear"
        Me.ComboBox_NLYear.Size = New System.Drawing.Size(66, 24)
        Me.ComboBox_NLYear.TabIndex = 18
        '
        'Label_NLYear
        '
        Me.Label_NLYear.Location = New System.Drawing.Point(148, 46)
        Me.Label_NLYear.Name = "Label_NLYear"
        Me.Label_NLYear.Size = New System.Drawing.Size(22, 20)
        Me.Label_NLYear.TabIndex = 19
        Me.Label_NLYear.Text = "年"
        '
        'ComboBox_NLMonth
        '
        Me.ComboBox_NLMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NLMonth.MaxDropDownItems = 15
        Me.ComboBox_NLMonth.Location = New System.Drawing.Point(172, 42)
        Me.ComboBox_NLMonth.Name = "ComboBox_NLMonth"
        Me.ComboBox_NLMonth.Size = New System.Drawing.Size(58, 24)
        Me.ComboBox_NLMonth.TabIndex = 20
        '
        'Label_NLMonth
        '
        Me.Label_NLMonth.Location = New System.Drawing.Point(232, 46)
        Me.Label_NLMonth.Name = "Label_NLMonth"
        Me.Label_NLMonth.Size = New System.Drawing.Size(22, 20)
        Me.Label_NLMonth.TabIndex = 21
        Me.Label_NLMonth.Text = "月"
        '
        'ComboBox_NLDay
        '
        Me.ComboBox_NLDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NLDay.MaxDropDownItems = 15
        Me.ComboBox_NLDay.Location = New System.Drawing.Point(256, 42)
        Me.ComboBox_NLDay.Name = "ComboBox_NLDay"
        Me.ComboBox_NLDay.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox_NLDay.TabIndex = 22
        '
        'Label_NLDay
        '
        Me.Label_NLDay.Location = New System.Drawing.Point(308, 46)
        Me.Label_NLDay.Name = "Label_NLDay"
        Me.Label_NLDay.Size = New System.Drawing.Size(22, 20)
        Me.Label_NLDay.TabIndex = 23
        Me.Label_NLDay.Text = "日"
        '
        'ComboBox_NLHour
        '
        Me.ComboBox_NLHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NLHour.MaxDropDownItems = 15
        Me.ComboBox_NLHour.Location = New System.Drawing.Point(332, 42)
        Me.ComboBox_NLHour.Name = "ComboBox_NLHour"
        Me.ComboBox_NLHour.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox_NLHour.TabIndex = 24
        '
        'Label_NLHour
        '
        Me.Label_NLHour.Location = New System.Drawing.Point(384, 46)
        Me.Label_NLHour.Name = "Label_NLHour"
        Me.Label_NLHour.Size = New System.Drawing.Size(22, 20)
        Me.Label_NLHour.TabIndex = 25
        Me.Label_NLHour.Text = "时"
        '
        'ComboBox_NLMinute
        '
        Me.ComboBox_NLMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_NLMinute.MaxDropDownItems = 15
        Me.ComboBox_NLMinute.Location = New System.Drawing.Point(408, 42)
        Me.ComboBox_NLMinute.Name = "ComboBox_NLMinute"
        Me.ComboBox_NLMinute.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox_NLMinute.TabIndex = 26
        '
        'Label_NLMinute
        '
        Me.Label_NLMinute.Location = New System.Drawing.Point(460, 46)
        Me.Label_NLMinute.Name = "Label_NLMinute"
        Me.Label_NLMinute.Size = New System.Drawing.Size(22, 20)
        Me.Label_NLMinute.TabIndex = 27
        Me.Label_NLMinute.Text = "分"
        '
        'Label_Exchange
        '
        Me.Label_Exchange.ForeColor = System.Drawing.Color.DarkRed
        Me.Label_Exchange.Location = New System.Drawing.Point(8, 78)
        Me.Label_Exchange.Name = "Label_Exchange"
        Me.Label_Exchange.Size = New System.Drawing.Size(560, 20)
        Me.Label_Exchange.TabIndex = 28
        Me.Label_Exchange.Text = ""
        '
        'Panel_Division
        '
        Me.Panel_Division.Controls.Add(Me.RadioButton_Division)
        Me.Panel_Division.Controls.Add(Me.ComboBox_Province)
        Me.Panel_Division.Controls.Add(Me.ComboBox_City)
        Me.Panel_Division.Controls.Add(Me.ComboBox_County)
        Me.Panel_Division.Controls.Add(Me.Button_Division)
        Me.Panel_Division.Controls.Add(Me.RadioButton_Longitude)
        Me.Panel_Division.Controls.Add(Me.TextBox_Longitude)
        Me.Panel_Division.Controls.Add(Me.Label_Longitude)
        Me.Panel_Division.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Division.Location = New System.Drawing.Point(10, 166)
        Me.Panel_Division.Name = "Panel_Division"
        Me.Panel_Division.Size = New System.Drawing.Size(580, 80)
        Me.Panel_Division.TabIndex = 29
        '
        'RadioButton_Division
        '
        Me.RadioButton_Division.Checked = True
        Me.RadioButton_Division.Location = New System.Drawing.Point(8, 10)
        Me.RadioButton_Division.Name = "RadioButton_Division"
        Me.RadioButton_Division.Size = New System.Drawing.Size(80, 22)
        Me.RadioButton_Division.TabIndex = 30
        Me.RadioButton_Division.Text = "出生地"
        '
        'ComboBox_Province
        '
        Me.ComboBox_Province.MaxDropDownItems = 15
        Me.ComboBox_Province.Items.AddRange(New Object() {"北京市", "上海市", "天津市", "重庆市", "山西省", "山东省", "河北省", "河南省", "浙江省", "江苏省", "福建省", "安徽省", "湖北省", "湖南省", "四川省", "江西省", "广东省", "广西壮族自治区", "海南省", "贵州省", "黑龙江省", "吉林省", "辽宁省", "内蒙古自治区", "云南省", "陕西省", "甘肃省", "青海省", "宁夏回族自治区", "新疆维吾尔自治区", "西藏自治区", "香港特别行政区", "澳门特别行政区", "台湾省"})
        Me.ComboBox_Province.Location = New System.Drawing.Point(90, 8)
        Me.ComboBox_Province.Name = "ComboBox_Province"
        Me.ComboBox_Province.Size = New System.Drawing.Size(130, 24)
        Me.ComboBox_Province.TabIndex = 31
        '
        'ComboBox_City
        '
        Me.ComboBox_City.MaxDropDownItems = 15
        Me.ComboBox_City.Location = New System.Drawing.Point(224, 8)
        Me.ComboBox_City.Name = "ComboBox_City"
        Me.ComboBox_City.Size = New System.Drawing.Size(110, 24)
        Me.ComboBox_City.TabIndex = 32
        '
        'ComboBox_County
        '
        Me.ComboBox_County.MaxDropDownItems = 15
        Me.ComboBox_County.Location = New System.Drawing.Point(338, 8)
        Me.ComboBox_County.Name = "ComboBox_County"
        Me.ComboBox_County.Size = New System.Drawing.Size(110, 24)
        Me.ComboBox_County.TabIndex = 33
        '
        'Button_Division
        '
        Me.Button_Division.Location = New System.Drawing.Point(454, 6)
        Me.Button_Division.Name = "Button_Division"
        Me.Button_Division.Size = New System.Drawing.Size(116, 28)
        Me.Button_Division.TabIndex = 34
        Me.Button_Division.Text = "地区查询"
        Me.Button_Division.UseVisualStyleBackColor = True
        '
        'RadioButton_Longitude
        '
        Me.RadioButton_Longitude.Location = New System.Drawing.Point(8, 44)
        Me.RadioButton_Longitude.Name = "RadioButton_Longitude"
        Me.RadioButton_Longitude.Size = New System.Drawing.Size(80, 22)
        Me.RadioButton_Longitude.TabIndex = 35
        Me.RadioButton_Longitude.Text = "经度"
        '
        'TextBox_Longitude
        '
        Me.TextBox_Longitude.Location = New System.Drawing.Point(90, 43)
        Me.TextBox_Longitude.Name = "TextBox_Longitude"
        Me.TextBox_Longitude.Size = New System.Drawing.Size(130, 24)
        Me.TextBox_Longitude.TabIndex = 36
        Me.TextBox_Longitude.Text = ""
        '
        'Label_Longitude
        '
        Me.Label_Longitude.Location = New System.Drawing.Point(224, 47)
        Me.Label_Longitude.Name = "Label_Longitude"
        Me.Label_Longitude.Size = New System.Drawing.Size(300, 20)
        Me.Label_Longitude.TabIndex = 37
        Me.Label_Longitude.Text = "东经（度），按出生地时自动查出"
        '
        'Panel_Time
        '
        Me.Panel_Time.Controls.Add(Me.RadioButton_TrueSolar)
        Me.Panel_Time.Controls.Add(Me.RadioButton_Beijing)
        Me.Panel_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Time.Location = New System.Drawing.Point(10, 254)
        Me.Panel_Time.Name = "Panel_Time"
        Me.Panel_Time.Size = New System.Drawing.Size(580, 36)
        Me.Panel_Time.TabIndex = 38
        '
        'RadioButton_TrueSolar
        '
        Me.RadioButton_TrueSolar.Checked = True
        Me.RadioButton_TrueSolar.Location = New System.Drawing.Point(8, 6)
        Me.RadioButton_TrueSolar.Name = "RadioButton_TrueSolar"
        Me.RadioButton_TrueSolar.Size = New System.Drawing.Size(150, 22)
        Me.RadioButton_TrueSolar.TabIndex = 39
        Me.RadioButton_TrueSolar.Text = "真太阳时排盘"
        '
        'RadioButton_Beijing
        '
        Me.RadioButton_Beijing.Location = New System.Drawing.Point(180, 6)
        Me.RadioButton_Beijing.Name = "RadioButton_Beijing"
        Me.RadioButton_Beijing.Size = New System.Drawing.Size(150, 22)
        Me.RadioButton_Beijing.TabIndex = 40
        Me.RadioButton_Beijing.Text = "北京时间排盘"
        '
        'Button_Confirm
        '
        Me.Button_Confirm.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold)
        Me.Button_Confirm.Location = New System.Drawing.Point(10, 300)
        Me.Button_Confirm.Name = "Button_Confirm"
        Me.Button_Confirm.Size = New System.Drawing.Size(180, 38)
        Me.Button_Confirm.TabIndex = 41
        Me.Button_Confirm.Text = "确认日期并排盘"
        Me.Button_Confirm.UseVisualStyleBackColor = True
        '
        'Button_InputData
        '
        Me.Button_InputData.Location = New System.Drawing.Point(205, 300)
        Me.Button_InputData.Name = "Button_InputData"
        Me.Button_InputData.Size = New System.Drawing.Size(160, 38)
        Me.Button_InputData.TabIndex = 42
        Me.Button_InputData.Text = "调入已存数据"
        Me.Button_InputData.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(440, 300)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(150, 38)
        Me.Button_Cancel.TabIndex = 43
        Me.Button_Cancel.Text = "关闭"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Personal_Information_Input_Mainform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(600, 350)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_InputData)
        Me.Controls.Add(Me.Button_Confirm)
        Me.Controls.Add(Me.Panel_Time)
        Me.Controls.Add(Me.Panel_Division)
        Me.Controls.Add(Me.Panel_Date)
        Me.Controls.Add(Me.Panel_Sex)
        Me.Controls.Add(Me.TextBox_Name)
        Me.Controls.Add(Me.Label_Name)
        Me.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Personal_Information_Input_Mainform"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "生日排盘"
        Me.Panel_Sex.ResumeLayout(False)
        Me.Panel_Sex.PerformLayout()
        Me.Panel_Date.ResumeLayout(False)
        Me.Panel_Date.PerformLayout()
        Me.Panel_Division.ResumeLayout(False)
        Me.Panel_Division.PerformLayout()
        Me.Panel_Time.ResumeLayout(False)
        Me.Panel_Time.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Name As Label
    Friend WithEvents TextBox_Name As TextBox
    Friend WithEvents Panel_Sex As Panel
    Friend WithEvents Button_selMan As RadioButton
    Friend WithEvents Button_selLady As RadioButton
    Friend WithEvents Panel_Date As Panel
    Friend WithEvents RadioButton_GL As RadioButton
    Friend WithEvents RadioButton_NL As RadioButton
    Friend WithEvents ComboBox_GLYear As ComboBox
    Friend WithEvents Label_GLYear As Label
    Friend WithEvents ComboBox_GLMonth As ComboBox
    Friend WithEvents Label_GLMonth As Label
    Friend WithEvents ComboBox_GLDay As ComboBox
    Friend WithEvents Label_GLDay As Label
    Friend WithEvents ComboBox_GLHour As ComboBox
    Friend WithEvents Label_GLHour As Label
    Friend WithEvents ComboBox_GLMinute As ComboBox
    Friend WithEvents Label_GLMinute As Label
    Friend WithEvents ComboBox_NLYear As ComboBox
    Friend WithEvents Label_NLYear As Label
    Friend WithEvents ComboBox_NLMonth As ComboBox
    Friend WithEvents Label_NLMonth As Label
    Friend WithEvents ComboBox_NLDay As ComboBox
    Friend WithEvents Label_NLDay As Label
    Friend WithEvents ComboBox_NLHour As ComboBox
    Friend WithEvents Label_NLHour As Label
    Friend WithEvents ComboBox_NLMinute As ComboBox
    Friend WithEvents Label_NLMinute As Label
    Friend WithEvents Label_Exchange As Label
    Friend WithEvents Panel_Division As Panel
    Friend WithEvents RadioButton_Division As RadioButton
    Friend WithEvents ComboBox_Province As ComboBox
    Friend WithEvents ComboBox_City As ComboBox
    Friend WithEvents ComboBox_County As ComboBox
    Friend WithEvents Button_Division As Button
    Friend WithEvents RadioButton_Longitude As RadioButton
    Friend WithEvents TextBox_Longitude As TextBox
    Friend WithEvents Label_Longitude As Label
    Friend WithEvents Panel_Time As Panel
    Friend WithEvents RadioButton_TrueSolar As RadioButton
    Friend WithEvents RadioButton_Beijing As RadioButton
    Friend WithEvents Button_Confirm As Button
    Friend WithEvents Button_InputData As Button
    Friend WithEvents Button_Cancel As Button
End Class
End Namespace
