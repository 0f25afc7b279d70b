Namespace telneria
Partial Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Plate_Main_Form))
        Me.ToolStripMenuItem_Copyright = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_xfdzSave = New System.Windows.Forms.Button()
        Me.Label_name = New System.Windows.Forms.Label()
        Me.PictureBox_Main = New System.Windows.Forms.PictureBox()
        Me.PictureBox_hechong = New System.Windows.Forms.PictureBox()
        Me.Label_InfoShade = New System.Windows.Forms.Label()
        Me.Button_Word = New System.Windows.Forms.Button()
        Me.ToolStripMenuItem_Geju = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Jianduan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Setting = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_ZhangshengVisible = New System.Windows.Forms.Button()
        Me.PictureBox_ZhangshengVisible = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem_Xiaoyun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_RYSLFY = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_HuankongMonth = New System.Windows.Forms.Label()
        Me.Label_HuankongYear = New System.Windows.Forms.Label()
        Me.Label_HuankongLiunian = New System.Windows.Forms.Label()
        Me.Label_HuankongYun = New System.Windows.Forms.Label()
        Me.Label_HuankongTime = New System.Windows.Forms.Label()
        Me.Label_HuankongDay = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem_Birthday = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_GanZhi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Zeri = New System.Windows.Forms.Button()
        Me.PictureBox_DrawingHechong = New System.Windows.Forms.PictureBox()
        Me.TextBox_Info = New System.Windows.Forms.TextBox()
        Me.TextBox_wangshuai = New System.Windows.Forms.TextBox()
        Me.Label_sex = New System.Windows.Forms.Label()
        Me.PictureBox_SelectedDayun = New System.Windows.Forms.PictureBox()
        Me.PictureBox_SelectedLiunian = New System.Windows.Forms.PictureBox()
        Me.Panel_taiyuan = New System.Windows.Forms.Panel()
        Me.PictureBox_SelectedMinggong = New System.Windows.Forms.PictureBox()
        Me.PictureBox_SelectedTaiyuan = New System.Windows.Forms.PictureBox()
        Me.Panel_Flow = New System.Windows.Forms.Panel()
        Me.PictureBox_SelectedLiushi = New System.Windows.Forms.PictureBox()
        Me.PictureBox_SelectedLiuri = New System.Windows.Forms.PictureBox()
        Me.PictureBox_SelectedLiuyue = New System.Windows.Forms.PictureBox()
        Me.Button_showLiunian = New System.Windows.Forms.Button()
        Me.Label_Remark_Dayun = New System.Windows.Forms.Label()
        Me.Label_Remark_Liunian = New System.Windows.Forms.Label()
        Me.ComboBox_Liunian = New System.Windows.Forms.ComboBox()
        Me.Label_selLiunian = New System.Windows.Forms.Label()
        Me.ComboBox_Yun = New System.Windows.Forms.ComboBox()
        Me.Label_selDayun = New System.Windows.Forms.Label()
        Me.ComboBox_Liushi = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Liuri = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Liuyue = New System.Windows.Forms.ComboBox()
        Me.RadioButton_selDY0 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_selDY9 = New System.Windows.Forms.RadioButton()
        Me.Label_showRemark = New System.Windows.Forms.Label()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Button_showTaiyuan = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_MainPlate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Stars = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FlowYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Birthday_Inputquickly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_MainPlate.SuspendLayout()
        Me.Panel_Flow.SuspendLayout()
        Me.Panel_taiyuan.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip_MainPlate
        '
        Me.ContextMenuStrip_MainPlate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Birthday, Me.ToolStripMenuItem_Birthday_Inputquickly, Me.ToolStripMenuItem_GanZhi, Me.ToolStripMenuItem_Save, Me.ToolStripSeparator2, Me.ToolStripMenuItem_Stars, Me.ToolStripMenuItem_FlowYear, Me.ToolStripMenuItem_Xiaoyun, Me.ToolStripSeparator3, Me.ToolStripMenuItem_Geju, Me.ToolStripMenuItem_Jianduan, Me.ToolStripMenuItem_RYSLFY, Me.ToolStripSeparator4, Me.ToolStripMenuItem_Setting, Me.ToolStripSeparator5, Me.ToolStripMenuItem_Update, Me.ToolStripSeparator6, Me.ToolStripMenuItem_Copyright, Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_MainPlate.Name = "ContextMenuStrip_MainPlate"
        Me.ToolStripMenuItem_Birthday.Name = "ToolStripMenuItem_Birthday"
        Me.ToolStripMenuItem_Birthday.Text = "生日排盘"
        Me.ToolStripMenuItem_Birthday_Inputquickly.Name = "ToolStripMenuItem_Birthday_Inputquickly"
        Me.ToolStripMenuItem_Birthday_Inputquickly.Text = "快速输入生日"
        Me.ToolStripMenuItem_GanZhi.Name = "ToolStripMenuItem_GanZhi"
        Me.ToolStripMenuItem_GanZhi.Text = "纯干支排盘"
        Me.ToolStripMenuItem_Save.Name = "ToolStripMenuItem_Save"
        Me.ToolStripMenuItem_Save.Text = "保存生日数据"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripMenuItem_Stars.Name = "ToolStripMenuItem_Stars"
        Me.ToolStripMenuItem_Stars.Text = "神煞"
        Me.ToolStripMenuItem_FlowYear.Name = "ToolStripMenuItem_FlowYear"
        Me.ToolStripMenuItem_FlowYear.Text = "流年盘"
        Me.ToolStripMenuItem_Xiaoyun.Name = "ToolStripMenuItem_Xiaoyun"
        Me.ToolStripMenuItem_Xiaoyun.Text = "小运盘"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripMenuItem_Geju.Name = "ToolStripMenuItem_Geju"
        Me.ToolStripMenuItem_Geju.Text = "格局"
        Me.ToolStripMenuItem_Jianduan.Name = "ToolStripMenuItem_Jianduan"
        Me.ToolStripMenuItem_Jianduan.Text = "简断"
        Me.ToolStripMenuItem_RYSLFY.Name = "ToolStripMenuItem_RYSLFY"
        Me.ToolStripMenuItem_RYSLFY.Text = "隐藏人元司令分野"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripMenuItem_Setting.Name = "ToolStripMenuItem_Setting"
        Me.ToolStripMenuItem_Setting.Text = "设置"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripMenuItem_Update.Name = "ToolStripMenuItem_Update"
        Me.ToolStripMenuItem_Update.Text = "检查更新"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripMenuItem_Copyright.Name = "ToolStripMenuItem_Copyright"
        Me.ToolStripMenuItem_Copyright.Text = "版权"
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.Text = "帮助"
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.White
        Me.Panel_Main.Controls.Add(Me.Label_showRemark)
        Me.Panel_Main.Controls.Add(Me.Button_xfdzSave)
        Me.Panel_Main.Controls.Add(Me.Button_Word)
        Me.Panel_Main.Controls.Add(Me.Button_Zeri)
        Me.Panel_Main.Controls.Add(Me.Label_name)
        Me.Panel_Main.Controls.Add(Me.Label_sex)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongYear)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongMonth)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongDay)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongTime)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongYun)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongLiunian)
        Me.Panel_Main.Controls.Add(Me.Label_Remark_Dayun)
        Me.Panel_Main.Controls.Add(Me.Label_Remark_Liunian)
        Me.Panel_Main.Controls.Add(Me.Label_selDayun)
        Me.Panel_Main.Controls.Add(Me.Label_selLiunian)
        Me.Panel_Main.Controls.Add(Me.ComboBox_Yun)
        Me.Panel_Main.Controls.Add(Me.ComboBox_Liunian)
        Me.Panel_Main.Controls.Add(Me.Button_showTaiyuan)
        Me.Panel_Main.Controls.Add(Me.Button_showLiunian)
        Me.Panel_Main.Controls.Add(Me.Button_ZhangshengVisible)
        Me.Panel_Main.Controls.Add(Me.TextBox_Info)
        Me.Panel_Main.Controls.Add(Me.TextBox_wangshuai)
        Me.Panel_Main.Controls.Add(Me.Panel_Flow)
        Me.Panel_Main.Controls.Add(Me.Panel_taiyuan)
        Me.Panel_Main.Controls.Add(Me.Label_InfoShade)
        Me.Panel_Main.Controls.Add(Me.PictureBox_SelectedDayun)
        Me.Panel_Main.Controls.Add(Me.PictureBox_SelectedLiunian)
        Me.Panel_Main.Controls.Add(Me.PictureBox_ZhangshengVisible)
        Me.Panel_Main.Controls.Add(Me.PictureBox_hechong)
        Me.Panel_Main.Controls.Add(Me.PictureBox_DrawingHechong)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY0)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY1)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY2)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY3)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY4)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY5)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY6)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY7)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY8)
        Me.Panel_Main.Controls.Add(Me.RadioButton_selDY9)
        Me.Panel_Main.Controls.Add(Me.PictureBox_Main)
        Me.Panel_Main.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(1000, 750)
        Me.Panel_Main.TabIndex = 0
        '
        'Label_showRemark
        '
        Me.Label_showRemark.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_showRemark.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label_showRemark.Location = New System.Drawing.Point(300, 100)
        Me.Label_showRemark.Name = "Label_showRemark"
        Me.Label_showRemark.Size = New System.Drawing.Size(260, 160)
        Me.Label_showRemark.Text = ""
        Me.Label_showRemark.BackColor = System.Drawing.Color.LightYellow
        Me.Label_showRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_showRemark.Visible = False
        '
        'Button_Zeri
        '
        Me.Button_Zeri.Location = New System.Drawing.Point(672, 8)
        Me.Button_Zeri.Name = "Button_Zeri"
        Me.Button_Zeri.Size = New System.Drawing.Size(86, 26)
        Me.Button_Zeri.TabIndex = 40
        Me.Button_Zeri.Text = "择日"
        Me.Button_Zeri.UseVisualStyleBackColor = True
        Me.Button_Zeri.Visible = False
        '
        'Button_Word
        '
        Me.Button_Word.Location = New System.Drawing.Point(762, 8)
        Me.Button_Word.Name = "Button_Word"
        Me.Button_Word.Size = New System.Drawing.Size(86, 26)
        Me.Button_Word.TabIndex = 41
        Me.Button_Word.Text = "详批"
        Me.Button_Word.UseVisualStyleBackColor = True
        Me.Button_Word.Visible = False
        '
        'Button_xfdzSave
        '
        Me.Button_xfdzSave.Location = New System.Drawing.Point(852, 8)
        Me.Button_xfdzSave.Name = "Button_xfdzSave"
        Me.Button_xfdzSave.Size = New System.Drawing.Size(86, 26)
        Me.Button_xfdzSave.TabIndex = 42
        Me.Button_xfdzSave.Text = "客户记录"
        Me.Button_xfdzSave.UseVisualStyleBackColor = True
        Me.Button_xfdzSave.Visible = False
        '
        'Label_name
        '
        Me.Label_name.BackColor = System.Drawing.Color.White
        Me.Label_name.Font = New System.Drawing.Font("宋体", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_name.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label_name.Location = New System.Drawing.Point(124, 13)
        Me.Label_name.Name = "Label_name"
        Me.Label_name.Size = New System.Drawing.Size(166, 19)
        Me.Label_name.Text = ""
        '
        'Label_sex
        '
        Me.Label_sex.BackColor = System.Drawing.Color.White
        Me.Label_sex.Font = New System.Drawing.Font("宋体", 11!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_sex.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label_sex.Location = New System.Drawing.Point(296, 13)
        Me.Label_sex.Name = "Label_sex"
        Me.Label_sex.Size = New System.Drawing.Size(80, 19)
        Me.Label_sex.Text = ""
        '
        'Label_HuankongYear
        '
        Me.Label_HuankongYear.BackColor = System.Drawing.Color.White
        Me.Label_HuankongYear.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HuankongYear.ForeColor = System.Drawing.Color.Red
        Me.Label_HuankongYear.Location = New System.Drawing.Point(187, 239)
        Me.Label_HuankongYear.Name = "Label_HuankongYear"
        Me.Label_HuankongYear.Size = New System.Drawing.Size(16, 18)
        Me.Label_HuankongYear.Text = ""
        '
        'Label_HuankongMonth
        '
        Me.Label_HuankongMonth.BackColor = System.Drawing.Color.White
        Me.Label_HuankongMonth.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HuankongMonth.ForeColor = System.Drawing.Color.Red
        Me.Label_HuankongMonth.Location = New System.Drawing.Point(273, 239)
        Me.Label_HuankongMonth.Name = "Label_HuankongMonth"
        Me.Label_HuankongMonth.Size = New System.Drawing.Size(16, 18)
        Me.Label_HuankongMonth.Text = ""
        '
        'Label_HuankongDay
        '
        Me.Label_HuankongDay.BackColor = System.Drawing.Color.White
        Me.Label_HuankongDay.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HuankongDay.ForeColor = System.Drawing.Color.Red
        Me.Label_HuankongDay.Location = New System.Drawing.Point(359, 239)
        Me.Label_HuankongDay.Name = "Label_HuankongDay"
        Me.Label_HuankongDay.Size = New System.Drawing.Size(16, 18)
        Me.Label_HuankongDay.Text = ""
        '
        'Label_HuankongTime
        '
        Me.Label_HuankongTime.BackColor = System.Drawing.Color.White
        Me.Label_HuankongTime.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HuankongTime.ForeColor = System.Drawing.Color.Red
        Me.Label_HuankongTime.Location = New System.Drawing.Point(445, 239)
        Me.Label_HuankongTime.Name = "Label_HuankongTime"
        Me.Label_HuankongTime.Size = New System.Drawing.Size(16, 18)
        Me.Label_HuankongTime.Text = ""
        '
        'Label_HuankongYun
        '
        Me.Label_HuankongYun.BackColor = System.Drawing.Color.White
        Me.Label_HuankongYun.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HuankongYun.ForeColor = System.Drawing.Color.Red
        Me.Label_HuankongYun.Location = New System.Drawing.Point(537, 239)
        Me.Label_HuankongYun.Name = "Label_HuankongYun"
        Me.Label_HuankongYun.Size = New System.Drawing.Size(16, 18)
        Me.Label_HuankongYun.Text = ""
        '
        'Label_HuankongLiunian
        '
        Me.Label_HuankongLiunian.BackColor = System.Drawing.Color.White
        Me.Label_HuankongLiunian.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_HuankongLiunian.ForeColor = System.Drawing.Color.Red
        Me.Label_HuankongLiunian.Location = New System.Drawing.Point(629, 239)
        Me.Label_HuankongLiunian.Name = "Label_HuankongLiunian"
        Me.Label_HuankongLiunian.Size = New System.Drawing.Size(16, 18)
        Me.Label_HuankongLiunian.Text = ""
        '
        'Label_Remark_Dayun
        '
        Me.Label_Remark_Dayun.BackColor = System.Drawing.Color.White
        Me.Label_Remark_Dayun.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Remark_Dayun.ForeColor = System.Drawing.Color.Red
        Me.Label_Remark_Dayun.Location = New System.Drawing.Point(539, 42)
        Me.Label_Remark_Dayun.Name = "Label_Remark_Dayun"
        Me.Label_Remark_Dayun.Size = New System.Drawing.Size(16, 18)
        Me.Label_Remark_Dayun.Text = ""
        '
        'Label_Remark_Liunian
        '
        Me.Label_Remark_Liunian.BackColor = System.Drawing.Color.White
        Me.Label_Remark_Liunian.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Remark_Liunian.ForeColor = System.Drawing.Color.Red
        Me.Label_Remark_Liunian.Location = New System.Drawing.Point(631, 42)
        Me.Label_Remark_Liunian.Name = "Label_Remark_Liunian"
        Me.Label_Remark_Liunian.Size = New System.Drawing.Size(16, 18)
        Me.Label_Remark_Liunian.Text = ""
        '
        'Label_selDayun
        '
        Me.Label_selDayun.BackColor = System.Drawing.Color.White
        Me.Label_selDayun.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_selDayun.ForeColor = System.Drawing.Color.Gray
        Me.Label_selDayun.Location = New System.Drawing.Point(504, 43)
        Me.Label_selDayun.Name = "Label_selDayun"
        Me.Label_selDayun.Size = New System.Drawing.Size(34, 16)
        Me.Label_selDayun.Text = ""
        '
        'Label_selLiunian
        '
        Me.Label_selLiunian.BackColor = System.Drawing.Color.White
        Me.Label_selLiunian.Font = New System.Drawing.Font("宋体", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_selLiunian.ForeColor = System.Drawing.Color.Gray
        Me.Label_selLiunian.Location = New System.Drawing.Point(596, 43)
        Me.Label_selLiunian.Name = "Label_selLiunian"
        Me.Label_selLiunian.Size = New System.Drawing.Size(34, 16)
        Me.Label_selLiunian.Text = ""
        '
        'ComboBox_Yun
        '
        Me.ComboBox_Yun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Yun.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Yun.Location = New System.Drawing.Point(470, 11)
        Me.ComboBox_Yun.Name = "ComboBox_Yun"
        Me.ComboBox_Yun.Size = New System.Drawing.Size(84, 22)
        Me.ComboBox_Yun.TabIndex = 1
        '
        'ComboBox_Liunian
        '
        Me.ComboBox_Liunian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox_Liunian.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Liunian.Location = New System.Drawing.Point(562, 11)
        Me.ComboBox_Liunian.Name = "ComboBox_Liunian"
        Me.ComboBox_Liunian.Size = New System.Drawing.Size(84, 22)
        Me.ComboBox_Liunian.TabIndex = 2
        '
        'Button_showTaiyuan
        '
        Me.Button_showTaiyuan.Location = New System.Drawing.Point(944, 40)
        Me.Button_showTaiyuan.Name = "Button_showTaiyuan"
        Me.Button_showTaiyuan.Size = New System.Drawing.Size(32, 165)
        Me.Button_showTaiyuan.TabIndex = 6
        Me.Button_showTaiyuan.Text = "打开胎元命宫盘"
        Me.Button_showTaiyuan.UseVisualStyleBackColor = True
        '
        'Button_showLiunian
        '
        Me.Button_showLiunian.Location = New System.Drawing.Point(944, 214)
        Me.Button_showLiunian.Name = "Button_showLiunian"
        Me.Button_showLiunian.Size = New System.Drawing.Size(32, 165)
        Me.Button_showLiunian.TabIndex = 7
        Me.Button_showLiunian.Text = "打开流月日时盘"
        Me.Button_showLiunian.UseVisualStyleBackColor = True
        '
        'Button_ZhangshengVisible
        '
        Me.Button_ZhangshengVisible.Location = New System.Drawing.Point(0, 354)
        Me.Button_ZhangshengVisible.Name = "Button_ZhangshengVisible"
        Me.Button_ZhangshengVisible.Size = New System.Drawing.Size(20, 22)
        Me.Button_ZhangshengVisible.TabIndex = 8
        Me.Button_ZhangshengVisible.Text = "▼"
        Me.Button_ZhangshengVisible.UseVisualStyleBackColor = True
        '
        'TextBox_Info
        '
        Me.TextBox_Info.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_Info.Location = New System.Drawing.Point(672, 40)
        Me.TextBox_Info.Multiline = True
        Me.TextBox_Info.Name = "TextBox_Info"
        Me.TextBox_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Info.Size = New System.Drawing.Size(266, 135)
        Me.TextBox_Info.TabIndex = 9
        Me.TextBox_Info.Visible = False
        '
        'TextBox_wangshuai
        '
        Me.TextBox_wangshuai.Font = New System.Drawing.Font("宋体", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_wangshuai.Location = New System.Drawing.Point(672, 175)
        Me.TextBox_wangshuai.Multiline = True
        Me.TextBox_wangshuai.Name = "TextBox_wangshuai"
        Me.TextBox_wangshuai.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_wangshuai.Size = New System.Drawing.Size(266, 83)
        Me.TextBox_wangshuai.TabIndex = 10
        Me.TextBox_wangshuai.Visible = False
        '
        'Panel_Flow
        '
        Me.Panel_Flow.BackColor = System.Drawing.Color.White
        Me.Panel_Flow.Controls.Add(Me.ComboBox_Liuyue)
        Me.Panel_Flow.Controls.Add(Me.ComboBox_Liuri)
        Me.Panel_Flow.Controls.Add(Me.ComboBox_Liushi)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_SelectedLiuyue)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_SelectedLiuri)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_SelectedLiushi)
        Me.Panel_Flow.Location = New System.Drawing.Point(650, 0)
        Me.Panel_Flow.Name = "Panel_Flow"
        Me.Panel_Flow.Size = New System.Drawing.Size(284, 382)
        Me.Panel_Flow.TabIndex = 11
        Me.Panel_Flow.Visible = False
        '
        'ComboBox_Liuyue
        '
        Me.ComboBox_Liuyue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox_Liuyue.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Liuyue.Location = New System.Drawing.Point(1, 11)
        Me.ComboBox_Liuyue.Name = "ComboBox_Liuyue"
        Me.ComboBox_Liuyue.Size = New System.Drawing.Size(84, 22)
        Me.ComboBox_Liuyue.TabIndex = 3
        '
        'ComboBox_Liuri
        '
        Me.ComboBox_Liuri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox_Liuri.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Liuri.Location = New System.Drawing.Point(93, 11)
        Me.ComboBox_Liuri.Name = "ComboBox_Liuri"
        Me.ComboBox_Liuri.Size = New System.Drawing.Size(84, 22)
        Me.ComboBox_Liuri.TabIndex = 4
        '
        'ComboBox_Liushi
        '
        Me.ComboBox_Liushi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox_Liushi.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_Liushi.Location = New System.Drawing.Point(185, 11)
        Me.ComboBox_Liushi.Name = "ComboBox_Liushi"
        Me.ComboBox_Liushi.Size = New System.Drawing.Size(84, 22)
        Me.ComboBox_Liushi.TabIndex = 5
        Me.ComboBox_Liunian.Items.AddRange(New Object() {"1801", "1802", "1803", "1804", "1805", "1806", "1807", "1808", "1809", "1810", "1811", "1812", "1813", "1814", "1815", "1816", "1817", "1818", "1819", "1820", "1821", "1822", "1823", "1824", "1825", "1826", "1827", "1828", "1829", "1830", "1831", "1832", "1833", "1834", "1835", "1836", "1837", "1838", "1839", "1840", "1841", "1842", "1843", "1844", "1845", "1846", "1847", "1848", "1849", "1850", "1851", "1852", "1853", "1854", "1855", "1856", "1857", "1858", "1859", "1860", "1861", "1862", "1863", "1864", "1865", "1866", "1867", "1868", "1869", "1870", "1871", "1872", "1873", "1874", "1875", "1876", "1877", "1878", "1879", "1880", "1881", "1882", "1883", "1884", "1885", "1886", "1887", "1888", "1889", "1890", "1891", "1892", "1893", "1894", "1895", "1896", "1897", "1898", "1899", "1900", "1901", "1902", "1903", "1904", "1905", "1906", "1907", "1908", "1909", "1910", "1911", "1912", "1913", "1914", "1915", "1916", "1917", "1918", "1919", "1920", "1921", "1922", "1923", "1924", "1925", "1926", "1927", "1928", "1929", "1930", "1931", "1932", "1933", "1934", "1935", "1936", "1937", "1938", "1939", "1940", "1941", "1942", "1943", "1944", "1945", "1946", "1947", "1948", "1949", "1950", "1951", "1952", "1953", "1954", "1955", "1956", "1957", "1958", "1959", "1960", "1961", "1962", "1963", "1964", "1965", "1966", "1967", "1968", "1969", "1970", "1971", "1972", "1973", "1974", "1975", "1976", "1977", "1978", "1979", "1980", "1981", "1982", "1983", "1984", "1985", "1986", "1987", "1988", "1989", "1990", "1991", "1992", "1993", "1994", "1995", "1996", "1997", "1998", "1999", "2000", "2001", "2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026", "2027", "2028", "2029", "2030", "2031", "2032", "2033", "2034", "2035", "2036", "2037", "2038", "2039", "2040", "2041", "2042", "2043", "2044", "2045", "2046", "2047", "2048", "2049", "2050", "2051", "2052", "2053", "2054", "2055", "2056", "2057", "2058", "2059", "2060", "2061", "2062", "2063", "2064", "2065", "2066", "2067", "2068", "2069", "2070", "2071", "2072", "2073", "2074", "2075", "2076", "2077", "2078", "2079", "2080", "2081", "2082", "2083", "2084", "2085", "2086", "2087", "2088", "2089", "2090", "2091", "2092", "2093", "2094", "2095", "2096", "2097", "2098", "2099", "2100", "2101", "2102", "2103", "2104", "2105", "2106", "2107", "2108", "2109", "2110", "2111", "2112", "2113", "2114", "2115", "2116", "2117", "2118", "2119", "2120", "2121", "2122", "2123", "2124", "2125", "2126", "2127", "2128", "2129", "2130", "2131", "2132", "2133", "2134", "2135", "2136", "2137", "2138", "2139", "2140", "2141", "2142", "2143", "2144", "2145", "2146", "2147", "2148", "2149", "2150"})
        Me.ComboBox_Liuyue.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.ComboBox_Liuri.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.ComboBox_Liushi.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        '
        'PictureBox_SelectedLiuyue
        '
        Me.PictureBox_SelectedLiuyue.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedLiuyue.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_SelectedLiuyue.Name = "PictureBox_SelectedLiuyue"
        Me.PictureBox_SelectedLiuyue.Size = New System.Drawing.Size(86, 382)
        Me.PictureBox_SelectedLiuyue.TabStop = False
        '
        'PictureBox_SelectedLiuri
        '
        Me.PictureBox_SelectedLiuri.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedLiuri.Location = New System.Drawing.Point(92, 0)
        Me.PictureBox_SelectedLiuri.Name = "PictureBox_SelectedLiuri"
        Me.PictureBox_SelectedLiuri.Size = New System.Drawing.Size(86, 382)
        Me.PictureBox_SelectedLiuri.TabStop = False
        '
        'PictureBox_SelectedLiushi
        '
        Me.PictureBox_SelectedLiushi.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedLiushi.Location = New System.Drawing.Point(184, 0)
        Me.PictureBox_SelectedLiushi.Name = "PictureBox_SelectedLiushi"
        Me.PictureBox_SelectedLiushi.Size = New System.Drawing.Size(100, 382)
        Me.PictureBox_SelectedLiushi.TabStop = False
        '
        'Panel_taiyuan
        '
        Me.Panel_taiyuan.BackColor = System.Drawing.Color.White
        Me.Panel_taiyuan.Controls.Add(Me.PictureBox_SelectedTaiyuan)
        Me.Panel_taiyuan.Controls.Add(Me.PictureBox_SelectedMinggong)
        Me.Panel_taiyuan.Location = New System.Drawing.Point(650, 0)
        Me.Panel_taiyuan.Name = "Panel_taiyuan"
        Me.Panel_taiyuan.Size = New System.Drawing.Size(192, 382)
        Me.Panel_taiyuan.TabIndex = 12
        Me.Panel_taiyuan.Visible = False
        '
        'PictureBox_SelectedTaiyuan
        '
        Me.PictureBox_SelectedTaiyuan.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedTaiyuan.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_SelectedTaiyuan.Name = "PictureBox_SelectedTaiyuan"
        Me.PictureBox_SelectedTaiyuan.Size = New System.Drawing.Size(86, 382)
        Me.PictureBox_SelectedTaiyuan.TabStop = False
        '
        'PictureBox_SelectedMinggong
        '
        Me.PictureBox_SelectedMinggong.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedMinggong.Location = New System.Drawing.Point(92, 0)
        Me.PictureBox_SelectedMinggong.Name = "PictureBox_SelectedMinggong"
        Me.PictureBox_SelectedMinggong.Size = New System.Drawing.Size(100, 382)
        Me.PictureBox_SelectedMinggong.TabStop = False
        '
        'Label_InfoShade
        '
        Me.Label_InfoShade.BackColor = System.Drawing.Color.White
        Me.Label_InfoShade.Location = New System.Drawing.Point(650, 0)
        Me.Label_InfoShade.Name = "Label_InfoShade"
        Me.Label_InfoShade.Size = New System.Drawing.Size(329, 382)
        Me.Label_InfoShade.Text = ""
        Me.Label_InfoShade.Visible = False
        '
        'PictureBox_SelectedDayun
        '
        Me.PictureBox_SelectedDayun.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedDayun.Location = New System.Drawing.Point(469, 0)
        Me.PictureBox_SelectedDayun.Name = "PictureBox_SelectedDayun"
        Me.PictureBox_SelectedDayun.Size = New System.Drawing.Size(86, 382)
        Me.PictureBox_SelectedDayun.TabStop = False
        '
        'PictureBox_SelectedLiunian
        '
        Me.PictureBox_SelectedLiunian.BackColor = System.Drawing.Color.White
        Me.PictureBox_SelectedLiunian.Location = New System.Drawing.Point(561, 0)
        Me.PictureBox_SelectedLiunian.Name = "PictureBox_SelectedLiunian"
        Me.PictureBox_SelectedLiunian.Size = New System.Drawing.Size(86, 382)
        Me.PictureBox_SelectedLiunian.TabStop = False
        '
        'PictureBox_ZhangshengVisible
        '
        Me.PictureBox_ZhangshengVisible.BackColor = System.Drawing.Color.White
        Me.PictureBox_ZhangshengVisible.Location = New System.Drawing.Point(21, 350)
        Me.PictureBox_ZhangshengVisible.Name = "PictureBox_ZhangshengVisible"
        Me.PictureBox_ZhangshengVisible.Size = New System.Drawing.Size(626, 140)
        Me.PictureBox_ZhangshengVisible.TabStop = False
        Me.PictureBox_ZhangshengVisible.Visible = False
        '
        'PictureBox_hechong
        '
        Me.PictureBox_hechong.BackColor = System.Drawing.Color.White
        Me.PictureBox_hechong.Location = New System.Drawing.Point(674, 268)
        Me.PictureBox_hechong.Name = "PictureBox_hechong"
        Me.PictureBox_hechong.Size = New System.Drawing.Size(262, 109)
        Me.PictureBox_hechong.TabStop = False
        '
        'PictureBox_DrawingHechong
        '
        Me.PictureBox_DrawingHechong.BackColor = System.Drawing.Color.White
        Me.PictureBox_DrawingHechong.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_DrawingHechong.Name = "PictureBox_DrawingHechong"
        Me.PictureBox_DrawingHechong.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox_DrawingHechong.TabStop = False
        Me.PictureBox_DrawingHechong.Visible = False
        '
        'RadioButton_selDY0
        '
        Me.RadioButton_selDY0.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY0.Location = New System.Drawing.Point(122, 396)
        Me.RadioButton_selDY0.Name = "RadioButton_selDY0"
        Me.RadioButton_selDY0.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY0.TabIndex = 20
        Me.RadioButton_selDY0.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY1
        '
        Me.RadioButton_selDY1.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY1.Location = New System.Drawing.Point(208, 396)
        Me.RadioButton_selDY1.Name = "RadioButton_selDY1"
        Me.RadioButton_selDY1.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY1.TabIndex = 21
        Me.RadioButton_selDY1.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY2
        '
        Me.RadioButton_selDY2.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY2.Location = New System.Drawing.Point(294, 396)
        Me.RadioButton_selDY2.Name = "RadioButton_selDY2"
        Me.RadioButton_selDY2.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY2.TabIndex = 22
        Me.RadioButton_selDY2.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY3
        '
        Me.RadioButton_selDY3.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY3.Location = New System.Drawing.Point(380, 396)
        Me.RadioButton_selDY3.Name = "RadioButton_selDY3"
        Me.RadioButton_selDY3.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY3.TabIndex = 23
        Me.RadioButton_selDY3.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY4
        '
        Me.RadioButton_selDY4.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY4.Location = New System.Drawing.Point(466, 396)
        Me.RadioButton_selDY4.Name = "RadioButton_selDY4"
        Me.RadioButton_selDY4.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY4.TabIndex = 24
        Me.RadioButton_selDY4.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY5
        '
        Me.RadioButton_selDY5.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY5.Location = New System.Drawing.Point(552, 396)
        Me.RadioButton_selDY5.Name = "RadioButton_selDY5"
        Me.RadioButton_selDY5.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY5.TabIndex = 25
        Me.RadioButton_selDY5.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY6
        '
        Me.RadioButton_selDY6.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY6.Location = New System.Drawing.Point(638, 396)
        Me.RadioButton_selDY6.Name = "RadioButton_selDY6"
        Me.RadioButton_selDY6.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY6.TabIndex = 26
        Me.RadioButton_selDY6.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY7
        '
        Me.RadioButton_selDY7.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY7.Location = New System.Drawing.Point(724, 396)
        Me.RadioButton_selDY7.Name = "RadioButton_selDY7"
        Me.RadioButton_selDY7.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY7.TabIndex = 27
        Me.RadioButton_selDY7.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY8
        '
        Me.RadioButton_selDY8.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY8.Location = New System.Drawing.Point(810, 396)
        Me.RadioButton_selDY8.Name = "RadioButton_selDY8"
        Me.RadioButton_selDY8.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY8.TabIndex = 28
        Me.RadioButton_selDY8.UseVisualStyleBackColor = False
        '
        'RadioButton_selDY9
        '
        Me.RadioButton_selDY9.BackColor = System.Drawing.Color.White
        Me.RadioButton_selDY9.Location = New System.Drawing.Point(896, 396)
        Me.RadioButton_selDY9.Name = "RadioButton_selDY9"
        Me.RadioButton_selDY9.Size = New System.Drawing.Size(16, 16)
        Me.RadioButton_selDY9.TabIndex = 29
        Me.RadioButton_selDY9.UseVisualStyleBackColor = False
        '
        'PictureBox_Main
        '
        Me.PictureBox_Main.BackColor = System.Drawing.Color.White
        Me.PictureBox_Main.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Main.Name = "PictureBox_Main"
        Me.PictureBox_Main.Size = New System.Drawing.Size(1000, 750)
        Me.PictureBox_Main.TabStop = False
        Me.PictureBox_Main.ContextMenuStrip = Me.ContextMenuStrip_MainPlate
        '
        'Plate_Main_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1000, 750)
        Me.ContextMenuStrip = Me.ContextMenuStrip_MainPlate
        Me.Controls.Add(Me.Panel_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Plate_Main_Form"
        Me.Text = "专业盘"
        Me.ContextMenuStrip_MainPlate.ResumeLayout(False)
        Me.Panel_Flow.ResumeLayout(False)
        Me.Panel_taiyuan.ResumeLayout(False)
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ToolStripMenuItem_Birthday_Inputquickly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Save As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents TextBox_Info As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_wangshuai As System.Windows.Forms.TextBox
    Friend WithEvents Label_sex As System.Windows.Forms.Label
    Friend WithEvents PictureBox_SelectedDayun As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedLiunian As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_taiyuan As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SelectedMinggong As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedTaiyuan As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Flow As System.Windows.Forms.Panel
    Friend WithEvents PictureBox_SelectedLiushi As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedLiuri As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_SelectedLiuyue As System.Windows.Forms.PictureBox
    Friend WithEvents Button_showLiunian As System.Windows.Forms.Button
    Friend WithEvents Label_Remark_Dayun As System.Windows.Forms.Label
    Friend WithEvents Label_Remark_Liunian As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Liunian As System.Windows.Forms.ComboBox
    Friend WithEvents Label_selLiunian As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Yun As System.Windows.Forms.ComboBox
    Friend WithEvents Label_selDayun As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Liushi As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Liuri As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Liuyue As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_selDY0 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_selDY9 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_showRemark As System.Windows.Forms.Label
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Button_showTaiyuan As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_MainPlate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Stars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FlowYear As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
