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
        Me.ToolStripMenuItem_RYSLFY.Text = "人元司令分野"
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
        Me.Button_xfdzSave.Name = "Button_xfdzSave"
        Me.Label_name.Name = "Label_name"
        Me.PictureBox_Main.Name = "PictureBox_Main"
        Me.PictureBox_hechong.Name = "PictureBox_hechong"
        Me.Label_InfoShade.Name = "Label_InfoShade"
        Me.Button_Word.Name = "Button_Word"
        Me.Button_ZhangshengVisible.Name = "Button_ZhangshengVisible"
        Me.PictureBox_ZhangshengVisible.Name = "PictureBox_ZhangshengVisible"
        Me.Label_HuankongMonth.Name = "Label_HuankongMonth"
        Me.Label_HuankongYear.Name = "Label_HuankongYear"
        Me.Label_HuankongLiunian.Name = "Label_HuankongLiunian"
        Me.Label_HuankongYun.Name = "Label_HuankongYun"
        Me.Label_HuankongTime.Name = "Label_HuankongTime"
        Me.Label_HuankongDay.Name = "Label_HuankongDay"
        Me.Button_Zeri.Name = "Button_Zeri"
        Me.PictureBox_DrawingHechong.Name = "PictureBox_DrawingHechong"
        Me.TextBox_Info.Name = "TextBox_Info"
        Me.TextBox_wangshuai.Name = "TextBox_wangshuai"
        Me.Label_sex.Name = "Label_sex"
        Me.PictureBox_SelectedDayun.Name = "PictureBox_SelectedDayun"
        Me.PictureBox_SelectedLiunian.Name = "PictureBox_SelectedLiunian"
        Me.Panel_taiyuan.Name = "Panel_taiyuan"
        Me.PictureBox_SelectedMinggong.Name = "PictureBox_SelectedMinggong"
        Me.PictureBox_SelectedTaiyuan.Name = "PictureBox_SelectedTaiyuan"
        Me.Panel_Flow.Name = "Panel_Flow"
        Me.PictureBox_SelectedLiushi.Name = "PictureBox_SelectedLiushi"
        Me.PictureBox_SelectedLiuri.Name = "PictureBox_SelectedLiuri"
        Me.PictureBox_SelectedLiuyue.Name = "PictureBox_SelectedLiuyue"
        Me.Button_showLiunian.Name = "Button_showLiunian"
        Me.Label_Remark_Dayun.Name = "Label_Remark_Dayun"
        Me.Label_Remark_Liunian.Name = "Label_Remark_Liunian"
        Me.ComboBox_Liunian.Name = "ComboBox_Liunian"
        Me.Label_selLiunian.Name = "Label_selLiunian"
        Me.ComboBox_Yun.Name = "ComboBox_Yun"
        Me.Label_selDayun.Name = "Label_selDayun"
        Me.ComboBox_Liushi.Name = "ComboBox_Liushi"
        Me.ComboBox_Liuri.Name = "ComboBox_Liuri"
        Me.ComboBox_Liuyue.Name = "ComboBox_Liuyue"
        Me.RadioButton_selDY0.Name = "RadioButton_selDY0"
        Me.RadioButton_selDY1.Name = "RadioButton_selDY1"
        Me.RadioButton_selDY2.Name = "RadioButton_selDY2"
        Me.RadioButton_selDY3.Name = "RadioButton_selDY3"
        Me.RadioButton_selDY4.Name = "RadioButton_selDY4"
        Me.RadioButton_selDY5.Name = "RadioButton_selDY5"
        Me.RadioButton_selDY6.Name = "RadioButton_selDY6"
        Me.RadioButton_selDY7.Name = "RadioButton_selDY7"
        Me.RadioButton_selDY8.Name = "RadioButton_selDY8"
        Me.RadioButton_selDY9.Name = "RadioButton_selDY9"
        Me.Label_showRemark.Name = "Label_showRemark"
        Me.Panel_Main.Name = "Panel_Main"
        Me.Button_showTaiyuan.Name = "Button_showTaiyuan"
        Me.ClientSize = New System.Drawing.Size(1000, 750)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_SelectedLiuyue)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_SelectedLiuri)
        Me.Panel_Flow.Controls.Add(Me.PictureBox_SelectedLiushi)
        Me.Panel_Flow.Controls.Add(Me.ComboBox_Liuyue)
        Me.Panel_Flow.Controls.Add(Me.ComboBox_Liuri)
        Me.Panel_Flow.Controls.Add(Me.ComboBox_Liushi)
        Me.Panel_taiyuan.Controls.Add(Me.PictureBox_SelectedTaiyuan)
        Me.Panel_taiyuan.Controls.Add(Me.PictureBox_SelectedMinggong)
        Me.Panel_Main.Controls.Add(Me.Button_xfdzSave)
        Me.Panel_Main.Controls.Add(Me.Label_name)
        Me.Panel_Main.Controls.Add(Me.PictureBox_Main)
        Me.Panel_Main.Controls.Add(Me.PictureBox_hechong)
        Me.Panel_Main.Controls.Add(Me.Label_InfoShade)
        Me.Panel_Main.Controls.Add(Me.Button_Word)
        Me.Panel_Main.Controls.Add(Me.Button_ZhangshengVisible)
        Me.Panel_Main.Controls.Add(Me.PictureBox_ZhangshengVisible)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongMonth)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongYear)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongLiunian)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongYun)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongTime)
        Me.Panel_Main.Controls.Add(Me.Label_HuankongDay)
        Me.Panel_Main.Controls.Add(Me.Button_Zeri)
        Me.Panel_Main.Controls.Add(Me.PictureBox_DrawingHechong)
        Me.Panel_Main.Controls.Add(Me.TextBox_Info)
        Me.Panel_Main.Controls.Add(Me.TextBox_wangshuai)
        Me.Panel_Main.Controls.Add(Me.Label_sex)
        Me.Panel_Main.Controls.Add(Me.PictureBox_SelectedDayun)
        Me.Panel_Main.Controls.Add(Me.PictureBox_SelectedLiunian)
        Me.Panel_Main.Controls.Add(Me.Panel_taiyuan)
        Me.Panel_Main.Controls.Add(Me.Panel_Flow)
        Me.Panel_Main.Controls.Add(Me.Button_showLiunian)
        Me.Panel_Main.Controls.Add(Me.Label_Remark_Dayun)
        Me.Panel_Main.Controls.Add(Me.Label_Remark_Liunian)
        Me.Panel_Main.Controls.Add(Me.ComboBox_Liunian)
        Me.Panel_Main.Controls.Add(Me.Label_selLiunian)
        Me.Panel_Main.Controls.Add(Me.ComboBox_Yun)
        Me.Panel_Main.Controls.Add(Me.Label_selDayun)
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
        Me.Panel_Main.Controls.Add(Me.Label_showRemark)
        Me.Panel_Main.Controls.Add(Me.Button_showTaiyuan)
        Me.Controls.Add(Me.Panel_Main)
        Me.ContextMenuStrip = Me.ContextMenuStrip_MainPlate
        Me.PictureBox_Main.ContextMenuStrip = Me.ContextMenuStrip_MainPlate
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Plate_Main_Form"
        Me.Text = "专业盘"
        Me.Panel_Main.ResumeLayout(False)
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
