Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Setting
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Setting))
        Me.Panel_Setting = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button_Reset = New System.Windows.Forms.Button()
        Me.Button_Restore = New System.Windows.Forms.Button()
        Me.Button_Backup = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButton_ComboxCanwrite = New System.Windows.Forms.RadioButton()
        Me.RadioButton_comboxDropList = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton_GejuNotRefresh = New System.Windows.Forms.RadioButton()
        Me.RadioButton_GejuRefresh = New System.Windows.Forms.RadioButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_RizhuXiaoyun = New System.Windows.Forms.RadioButton()
        Me.Button_LuoluziXiaoyun = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_DpiScale = New System.Windows.Forms.Button()
        Me.TextBox_ScaleRate = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton_HideRYSL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ShowRYSL = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton_BigMemory = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SmallMemory = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_Division = New System.Windows.Forms.Panel()
        Me.setting_ComboBox_Citys = New System.Windows.Forms.ComboBox()
        Me.setting_ComboBox_Countrys = New System.Windows.Forms.ComboBox()
        Me.Panel_PersonalInfo = New System.Windows.Forms.Panel()
        Me.Button_selLady = New System.Windows.Forms.RadioButton()
        Me.Button_selMan = New System.Windows.Forms.RadioButton()
        Me.setting_ComboBox_Provinces = New System.Windows.Forms.ComboBox()
        Me.Panel_TrueSolarTime = New System.Windows.Forms.Panel()
        Me.Button_SelBeijingtime = New System.Windows.Forms.RadioButton()
        Me.Button_SelTruesolartime = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton_CurrentTime = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LastSave = New System.Windows.Forms.RadioButton()
        Me.Panel_Zeri = New System.Windows.Forms.Panel()
        Me.RadioButton_Zeri = New System.Windows.Forms.RadioButton()
        Me.RadioButton_NoZeri = New System.Windows.Forms.RadioButton()
        Me.Label_Zeri = New System.Windows.Forms.Label()
        Me.SaveFileDialog_MDB = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog_Restore = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip_Setting = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Setting.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_Division.SuspendLayout()
        Me.Panel_PersonalInfo.SuspendLayout()
        Me.Panel_TrueSolarTime.SuspendLayout()
        Me.Panel_Zeri.SuspendLayout()
        Me.ContextMenuStrip_Setting.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Setting
        '
        Me.Panel_Setting.Controls.Add(Me.Panel8)
        Me.Panel_Setting.Controls.Add(Me.Panel4)
        Me.Panel_Setting.Controls.Add(Me.Panel5)
        Me.Panel_Setting.Controls.Add(Me.Panel7)
        Me.Panel_Setting.Controls.Add(Me.Panel6)
        Me.Panel_Setting.Controls.Add(Me.Panel3)
        Me.Panel_Setting.Controls.Add(Me.Panel2)
        Me.Panel_Setting.Controls.Add(Me.Panel1)
        Me.Panel_Setting.Controls.Add(Me.Panel_Zeri)
        Me.Panel_Setting.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Setting.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Setting.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_Setting.Name = "Panel_Setting"
        Me.Panel_Setting.Size = New System.Drawing.Size(812, 1126)
        Me.Panel_Setting.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Button_Reset)
        Me.Panel8.Controls.Add(Me.Button_Restore)
        Me.Panel8.Controls.Add(Me.Button_Backup)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(92, 928)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(619, 118)
        Me.Panel8.TabIndex = 10
        '
        'Button_Reset
        '
        Me.Button_Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_Reset.Location = New System.Drawing.Point(406, 77)
        Me.Button_Reset.Name = "Button_Reset"
        Me.Button_Reset.Size = New System.Drawing.Size(135, 30)
        Me.Button_Reset.TabIndex = 6
        Me.Button_Reset.Text = "数据文件重置"
        Me.Button_Reset.UseVisualStyleBackColor = True
        '
        'Button_Restore
        '
        Me.Button_Restore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_Restore.Location = New System.Drawing.Point(234, 77)
        Me.Button_Restore.Name = "Button_Restore"
        Me.Button_Restore.Size = New System.Drawing.Size(135, 30)
        Me.Button_Restore.TabIndex = 5
        Me.Button_Restore.Text = "数据文件导入"
        Me.Button_Restore.UseVisualStyleBackColor = True
        '
        'Button_Backup
        '
        Me.Button_Backup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_Backup.Location = New System.Drawing.Point(68, 77)
        Me.Button_Backup.Name = "Button_Backup"
        Me.Button_Backup.Size = New System.Drawing.Size(135, 30)
        Me.Button_Backup.TabIndex = 0
        Me.Button_Backup.Text = "数据文件备份"
        Me.Button_Backup.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(5, 33)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(613, 43)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "数据文件中包含客户保存的排盘数据，以及客户自定义人元司令分野数据。""数据文件重置""会清空所有客户保存保存的数据，还原为安装时状态，请谨慎操作。"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 8)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 15)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "数据文件操作："
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.RadioButton_ComboxCanwrite)
        Me.Panel4.Controls.Add(Me.RadioButton_comboxDropList)
        Me.Panel4.Location = New System.Drawing.Point(92, 648)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(619, 71)
        Me.Panel4.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 34)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(609, 31)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "（修改即生效）年月日时下拉菜单是否支持手动输入。"
        '
        'RadioButton_ComboxCanwrite
        '
        Me.RadioButton_ComboxCanwrite.AutoSize = True
        Me.RadioButton_ComboxCanwrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_ComboxCanwrite.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_ComboxCanwrite.Location = New System.Drawing.Point(172, 4)
        Me.RadioButton_ComboxCanwrite.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_ComboxCanwrite.Name = "RadioButton_ComboxCanwrite"
        Me.RadioButton_ComboxCanwrite.Size = New System.Drawing.Size(195, 19)
        Me.RadioButton_ComboxCanwrite.TabIndex = 1
        Me.RadioButton_ComboxCanwrite.Text = "下拉菜单手动输入+手选"
        Me.RadioButton_ComboxCanwrite.UseVisualStyleBackColor = True
        '
        'RadioButton_comboxDropList
        '
        Me.RadioButton_comboxDropList.AutoSize = True
        Me.RadioButton_comboxDropList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_comboxDropList.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_comboxDropList.Location = New System.Drawing.Point(4, 4)
        Me.RadioButton_comboxDropList.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_comboxDropList.Name = "RadioButton_comboxDropList"
        Me.RadioButton_comboxDropList.Size = New System.Drawing.Size(154, 19)
        Me.RadioButton_comboxDropList.TabIndex = 0
        Me.RadioButton_comboxDropList.Text = "下拉菜单只能手选"
        Me.RadioButton_comboxDropList.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.RadioButton_GejuNotRefresh)
        Me.Panel5.Controls.Add(Me.RadioButton_GejuRefresh)
        Me.Panel5.Location = New System.Drawing.Point(92, 831)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(619, 85)
        Me.Panel5.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 34)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(609, 41)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "（重新排盘时生效）格局盘、简断盘在排盘时是否会同步更新，在此处设置。当设置同步更新，则排盘时需要较多的系统资源（可手动更新排盘）。"
        '
        'RadioButton_GejuNotRefresh
        '
        Me.RadioButton_GejuNotRefresh.AutoSize = True
        Me.RadioButton_GejuNotRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_GejuNotRefresh.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_GejuNotRefresh.Location = New System.Drawing.Point(227, 4)
        Me.RadioButton_GejuNotRefresh.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_GejuNotRefresh.Name = "RadioButton_GejuNotRefresh"
        Me.RadioButton_GejuNotRefresh.Size = New System.Drawing.Size(234, 19)
        Me.RadioButton_GejuNotRefresh.TabIndex = 1
        Me.RadioButton_GejuNotRefresh.Text = "格局盘、简断盘不用实时更新"
        Me.RadioButton_GejuNotRefresh.UseVisualStyleBackColor = True
        '
        'RadioButton_GejuRefresh
        '
        Me.RadioButton_GejuRefresh.AutoSize = True
        Me.RadioButton_GejuRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_GejuRefresh.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_GejuRefresh.Location = New System.Drawing.Point(4, 4)
        Me.RadioButton_GejuRefresh.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_GejuRefresh.Name = "RadioButton_GejuRefresh"
        Me.RadioButton_GejuRefresh.Size = New System.Drawing.Size(202, 19)
        Me.RadioButton_GejuRefresh.TabIndex = 0
        Me.RadioButton_GejuRefresh.Text = "格局盘、简断盘实时更新"
        Me.RadioButton_GejuRefresh.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.Button_RizhuXiaoyun)
        Me.Panel7.Controls.Add(Me.Button_LuoluziXiaoyun)
        Me.Panel7.Location = New System.Drawing.Point(92, 729)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(619, 92)
        Me.Panel7.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 34)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(609, 51)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "（重新排盘时生效）珞琭子起小运（见《渊海子平》）：""男以丙寅顺行，女以壬申逆行""；醉醒子起小运（见《三命通会》）：""以时柱起运，阳男阴女顺行，阴男阳女逆行"""
        '
        'Button_RizhuXiaoyun
        '
        Me.Button_RizhuXiaoyun.AutoSize = True
        Me.Button_RizhuXiaoyun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_RizhuXiaoyun.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_RizhuXiaoyun.Location = New System.Drawing.Point(215, 4)
        Me.Button_RizhuXiaoyun.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_RizhuXiaoyun.Name = "Button_RizhuXiaoyun"
        Me.Button_RizhuXiaoyun.Size = New System.Drawing.Size(202, 19)
        Me.Button_RizhuXiaoyun.TabIndex = 1
        Me.Button_RizhuXiaoyun.Text = "醉醒子法起小运（气运）"
        Me.Button_RizhuXiaoyun.UseVisualStyleBackColor = True
        '
        'Button_LuoluziXiaoyun
        '
        Me.Button_LuoluziXiaoyun.AutoSize = True
        Me.Button_LuoluziXiaoyun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LuoluziXiaoyun.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_LuoluziXiaoyun.Location = New System.Drawing.Point(4, 4)
        Me.Button_LuoluziXiaoyun.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_LuoluziXiaoyun.Name = "Button_LuoluziXiaoyun"
        Me.Button_LuoluziXiaoyun.Size = New System.Drawing.Size(138, 19)
        Me.Button_LuoluziXiaoyun.TabIndex = 0
        Me.Button_LuoluziXiaoyun.Text = "珞琭子法起小运"
        Me.Button_LuoluziXiaoyun.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button_DpiScale)
        Me.Panel6.Controls.Add(Me.TextBox_ScaleRate)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Location = New System.Drawing.Point(92, 304)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(619, 128)
        Me.Panel6.TabIndex = 6
        '
        'Button_DpiScale
        '
        Me.Button_DpiScale.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_DpiScale.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Button_DpiScale.Location = New System.Drawing.Point(88, 35)
        Me.Button_DpiScale.Name = "Button_DpiScale"
        Me.Button_DpiScale.Size = New System.Drawing.Size(100, 30)
        Me.Button_DpiScale.TabIndex = 5
        Me.Button_DpiScale.Text = "确认修改"
        Me.Button_DpiScale.UseVisualStyleBackColor = True
        '
        'TextBox_ScaleRate
        '
        Me.TextBox_ScaleRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ScaleRate.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.TextBox_ScaleRate.Location = New System.Drawing.Point(25, 37)
        Me.TextBox_ScaleRate.Name = "TextBox_ScaleRate"
        Me.TextBox_ScaleRate.Size = New System.Drawing.Size(54, 26)
        Me.TextBox_ScaleRate.TabIndex = 4
        Me.TextBox_ScaleRate.Text = "100"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 7)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(192, 15)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "程序界面缩放比例（%）："
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 76)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(603, 41)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "（程序重新启动时生效）不同的屏幕分辨率可能导致程序界面过大或过小，在这里可以自定义程序界面的""初始缩放比例""，以显示更舒适的程序界面。"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.RadioButton_HideRYSL)
        Me.Panel3.Controls.Add(Me.RadioButton_ShowRYSL)
        Me.Panel3.Location = New System.Drawing.Point(92, 546)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(619, 92)
        Me.Panel3.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(609, 42)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "（修改即生效）如果选择""不显示人元司令分野""，则程序打开后不会显示人元司令小窗口，需要手动打开该窗口。"
        '
        'RadioButton_HideRYSL
        '
        Me.RadioButton_HideRYSL.AutoSize = True
        Me.RadioButton_HideRYSL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_HideRYSL.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_HideRYSL.Location = New System.Drawing.Point(172, 4)
        Me.RadioButton_HideRYSL.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_HideRYSL.Name = "RadioButton_HideRYSL"
        Me.RadioButton_HideRYSL.Size = New System.Drawing.Size(170, 19)
        Me.RadioButton_HideRYSL.TabIndex = 1
        Me.RadioButton_HideRYSL.Text = "不显示人元司令分野"
        Me.RadioButton_HideRYSL.UseVisualStyleBackColor = True
        '
        'RadioButton_ShowRYSL
        '
        Me.RadioButton_ShowRYSL.AutoSize = True
        Me.RadioButton_ShowRYSL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_ShowRYSL.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_ShowRYSL.Location = New System.Drawing.Point(4, 4)
        Me.RadioButton_ShowRYSL.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_ShowRYSL.Name = "RadioButton_ShowRYSL"
        Me.RadioButton_ShowRYSL.Size = New System.Drawing.Size(154, 19)
        Me.RadioButton_ShowRYSL.TabIndex = 0
        Me.RadioButton_ShowRYSL.Text = "显示人元司令分野"
        Me.RadioButton_ShowRYSL.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.RadioButton_BigMemory)
        Me.Panel2.Controls.Add(Me.RadioButton_SmallMemory)
        Me.Panel2.Location = New System.Drawing.Point(92, 442)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(619, 95)
        Me.Panel2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 35)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(604, 58)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "（修改即生效）当选用""低内存低速度""的时候，程序会自动整理内存，所以会占用较少的内存，但是也会导致运行速度较慢。这项需根据电脑性能进行选择。""择日模式""下建议选择""实时整理内存""。"
        '
        'RadioButton_BigMemory
        '
        Me.RadioButton_BigMemory.AutoSize = True
        Me.RadioButton_BigMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_BigMemory.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_BigMemory.Location = New System.Drawing.Point(265, 4)
        Me.RadioButton_BigMemory.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_BigMemory.Name = "RadioButton_BigMemory"
        Me.RadioButton_BigMemory.Size = New System.Drawing.Size(234, 19)
        Me.RadioButton_BigMemory.TabIndex = 1
        Me.RadioButton_BigMemory.Text = "占用内存高，程序运行速度快"
        Me.RadioButton_BigMemory.UseVisualStyleBackColor = True
        '
        'RadioButton_SmallMemory
        '
        Me.RadioButton_SmallMemory.AutoSize = True
        Me.RadioButton_SmallMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_SmallMemory.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_SmallMemory.Location = New System.Drawing.Point(4, 4)
        Me.RadioButton_SmallMemory.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_SmallMemory.Name = "RadioButton_SmallMemory"
        Me.RadioButton_SmallMemory.Size = New System.Drawing.Size(250, 19)
        Me.RadioButton_SmallMemory.TabIndex = 0
        Me.RadioButton_SmallMemory.Text = "实时整理内存，程序运行速度慢"
        Me.RadioButton_SmallMemory.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel_Division)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.RadioButton_CurrentTime)
        Me.Panel1.Controls.Add(Me.RadioButton_LastSave)
        Me.Panel1.Location = New System.Drawing.Point(92, 118)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 176)
        Me.Panel1.TabIndex = 1
        '
        'Panel_Division
        '
        Me.Panel_Division.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Division.Controls.Add(Me.setting_ComboBox_Citys)
        Me.Panel_Division.Controls.Add(Me.setting_ComboBox_Countrys)
        Me.Panel_Division.Controls.Add(Me.Panel_PersonalInfo)
        Me.Panel_Division.Controls.Add(Me.setting_ComboBox_Provinces)
        Me.Panel_Division.Controls.Add(Me.Panel_TrueSolarTime)
        Me.Panel_Division.Location = New System.Drawing.Point(8, 76)
        Me.Panel_Division.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_Division.Name = "Panel_Division"
        Me.Panel_Division.Size = New System.Drawing.Size(600, 88)
        Me.Panel_Division.TabIndex = 3
        '
        'setting_ComboBox_Citys
        '
        Me.setting_ComboBox_Citys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.setting_ComboBox_Citys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.setting_ComboBox_Citys.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.setting_ComboBox_Citys.FormattingEnabled = True
        Me.setting_ComboBox_Citys.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.setting_ComboBox_Citys.IntegralHeight = False
        Me.setting_ComboBox_Citys.ItemHeight = 17
        Me.setting_ComboBox_Citys.Items.AddRange(New Object() {"北京市", "上海市", "天津市", "重庆市", "山西省", "山东省", "河北省", "河南省", "浙江省", "江苏省", "福建省", "安徽省", "湖北省", "湖南省", "四川省", "江西省", "广东省", "广西壮族自治区", "海南省", "贵州省", "黑龙江省", "吉林省", "辽宁省", "内蒙古自治区", "云南省", "陕西省", "甘肃省", "青海省", "宁夏回族自治区", "新疆维吾尔自治区", "西藏自治区", "香港特别行政区", "澳门特别行政区", "台湾省"})
        Me.setting_ComboBox_Citys.Location = New System.Drawing.Point(163, 49)
        Me.setting_ComboBox_Citys.Margin = New System.Windows.Forms.Padding(4)
        Me.setting_ComboBox_Citys.Name = "setting_ComboBox_Citys"
        Me.setting_ComboBox_Citys.Size = New System.Drawing.Size(207, 25)
        Me.setting_ComboBox_Citys.TabIndex = 48
        '
        'setting_ComboBox_Countrys
        '
        Me.setting_ComboBox_Countrys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.setting_ComboBox_Countrys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.setting_ComboBox_Countrys.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.setting_ComboBox_Countrys.FormattingEnabled = True
        Me.setting_ComboBox_Countrys.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.setting_ComboBox_Countrys.IntegralHeight = False
        Me.setting_ComboBox_Countrys.ItemHeight = 17
        Me.setting_ComboBox_Countrys.Location = New System.Drawing.Point(374, 49)
        Me.setting_ComboBox_Countrys.Margin = New System.Windows.Forms.Padding(4)
        Me.setting_ComboBox_Countrys.Name = "setting_ComboBox_Countrys"
        Me.setting_ComboBox_Countrys.Size = New System.Drawing.Size(197, 25)
        Me.setting_ComboBox_Countrys.TabIndex = 49
        '
        'Panel_PersonalInfo
        '
        Me.Panel_PersonalInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_PersonalInfo.BackColor = System.Drawing.Color.Transparent
        Me.Panel_PersonalInfo.Controls.Add(Me.Button_selLady)
        Me.Panel_PersonalInfo.Controls.Add(Me.Button_selMan)
        Me.Panel_PersonalInfo.Location = New System.Drawing.Point(16, 6)
        Me.Panel_PersonalInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_PersonalInfo.Name = "Panel_PersonalInfo"
        Me.Panel_PersonalInfo.Size = New System.Drawing.Size(120, 32)
        Me.Panel_PersonalInfo.TabIndex = 46
        '
        'Button_selLady
        '
        Me.Button_selLady.AutoSize = True
        Me.Button_selLady.BackColor = System.Drawing.Color.Transparent
        Me.Button_selLady.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_selLady.Location = New System.Drawing.Point(60, 6)
        Me.Button_selLady.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_selLady.Name = "Button_selLady"
        Me.Button_selLady.Size = New System.Drawing.Size(40, 19)
        Me.Button_selLady.TabIndex = 1
        Me.Button_selLady.Text = "女"
        Me.Button_selLady.UseVisualStyleBackColor = False
        '
        'Button_selMan
        '
        Me.Button_selMan.AutoSize = True
        Me.Button_selMan.BackColor = System.Drawing.Color.Transparent
        Me.Button_selMan.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_selMan.Location = New System.Drawing.Point(4, 6)
        Me.Button_selMan.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_selMan.Name = "Button_selMan"
        Me.Button_selMan.Size = New System.Drawing.Size(40, 19)
        Me.Button_selMan.TabIndex = 0
        Me.Button_selMan.Text = "男"
        Me.Button_selMan.UseVisualStyleBackColor = False
        '
        'setting_ComboBox_Provinces
        '
        Me.setting_ComboBox_Provinces.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.setting_ComboBox_Provinces.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.setting_ComboBox_Provinces.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.setting_ComboBox_Provinces.FormattingEnabled = True
        Me.setting_ComboBox_Provinces.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.setting_ComboBox_Provinces.IntegralHeight = False
        Me.setting_ComboBox_Provinces.ItemHeight = 17
        Me.setting_ComboBox_Provinces.Items.AddRange(New Object() {"北京市", "上海市", "天津市", "重庆市", "山西省", "山东省", "河北省", "河南省", "浙江省", "江苏省", "福建省", "安徽省", "湖北省", "湖南省", "四川省", "江西省", "广东省", "广西壮族自治区", "海南省", "贵州省", "黑龙江省", "吉林省", "辽宁省", "内蒙古自治区", "云南省", "陕西省", "甘肃省", "青海省", "宁夏回族自治区", "新疆维吾尔自治区", "西藏自治区", "香港特别行政区", "澳门特别行政区", "台湾省"})
        Me.setting_ComboBox_Provinces.Location = New System.Drawing.Point(18, 49)
        Me.setting_ComboBox_Provinces.Margin = New System.Windows.Forms.Padding(4)
        Me.setting_ComboBox_Provinces.Name = "setting_ComboBox_Provinces"
        Me.setting_ComboBox_Provinces.Size = New System.Drawing.Size(141, 25)
        Me.setting_ComboBox_Provinces.TabIndex = 47
        '
        'Panel_TrueSolarTime
        '
        Me.Panel_TrueSolarTime.BackColor = System.Drawing.Color.Transparent
        Me.Panel_TrueSolarTime.Controls.Add(Me.Button_SelBeijingtime)
        Me.Panel_TrueSolarTime.Controls.Add(Me.Button_SelTruesolartime)
        Me.Panel_TrueSolarTime.Location = New System.Drawing.Point(163, 6)
        Me.Panel_TrueSolarTime.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_TrueSolarTime.Name = "Panel_TrueSolarTime"
        Me.Panel_TrueSolarTime.Size = New System.Drawing.Size(280, 32)
        Me.Panel_TrueSolarTime.TabIndex = 52
        '
        'Button_SelBeijingtime
        '
        Me.Button_SelBeijingtime.AutoSize = True
        Me.Button_SelBeijingtime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_SelBeijingtime.Location = New System.Drawing.Point(140, 6)
        Me.Button_SelBeijingtime.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_SelBeijingtime.Name = "Button_SelBeijingtime"
        Me.Button_SelBeijingtime.Size = New System.Drawing.Size(115, 19)
        Me.Button_SelBeijingtime.TabIndex = 1
        Me.Button_SelBeijingtime.Text = "北京时间排盘"
        Me.Button_SelBeijingtime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_SelBeijingtime.UseVisualStyleBackColor = True
        '
        'Button_SelTruesolartime
        '
        Me.Button_SelTruesolartime.AutoSize = True
        Me.Button_SelTruesolartime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_SelTruesolartime.Location = New System.Drawing.Point(4, 6)
        Me.Button_SelTruesolartime.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_SelTruesolartime.Name = "Button_SelTruesolartime"
        Me.Button_SelTruesolartime.Size = New System.Drawing.Size(115, 19)
        Me.Button_SelTruesolartime.TabIndex = 0
        Me.Button_SelTruesolartime.Text = "真太阳时排盘"
        Me.Button_SelTruesolartime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_SelTruesolartime.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(609, 36)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "（程序重新启动时生效）启动程序时，是使用最后存储的数据排盘，还是用当前时间排盘。如选择""以当" &
    "前时间排盘""，请在此处选择排盘所用的省市县、性别等信息。"
        '
        'RadioButton_CurrentTime
        '
        Me.RadioButton_CurrentTime.AutoSize = True
        Me.RadioButton_CurrentTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_CurrentTime.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_CurrentTime.Location = New System.Drawing.Point(229, 4)
        Me.RadioButton_CurrentTime.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_CurrentTime.Name = "RadioButton_CurrentTime"
        Me.RadioButton_CurrentTime.Size = New System.Drawing.Size(170, 19)
        Me.RadioButton_CurrentTime.TabIndex = 1
        Me.RadioButton_CurrentTime.Text = "以当前时间初始排盘"
        Me.RadioButton_CurrentTime.UseVisualStyleBackColor = True
        '
        'RadioButton_LastSave
        '
        Me.RadioButton_LastSave.AutoSize = True
        Me.RadioButton_LastSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_LastSave.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_LastSave.Location = New System.Drawing.Point(4, 4)
        Me.RadioButton_LastSave.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_LastSave.Name = "RadioButton_LastSave"
        Me.RadioButton_LastSave.Size = New System.Drawing.Size(202, 19)
        Me.RadioButton_LastSave.TabIndex = 0
        Me.RadioButton_LastSave.Text = "用最后存储八字初始排盘"
        Me.RadioButton_LastSave.UseVisualStyleBackColor = True
        '
        'Panel_Zeri
        '
        Me.Panel_Zeri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Zeri.Controls.Add(Me.RadioButton_Zeri)
        Me.Panel_Zeri.Controls.Add(Me.RadioButton_NoZeri)
        Me.Panel_Zeri.Controls.Add(Me.Label_Zeri)
        Me.Panel_Zeri.Location = New System.Drawing.Point(92, 11)
        Me.Panel_Zeri.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_Zeri.Name = "Panel_Zeri"
        Me.Panel_Zeri.Size = New System.Drawing.Size(619, 97)
        Me.Panel_Zeri.TabIndex = 0
        '
        'RadioButton_Zeri
        '
        Me.RadioButton_Zeri.AutoSize = True
        Me.RadioButton_Zeri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_Zeri.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_Zeri.Location = New System.Drawing.Point(108, 6)
        Me.RadioButton_Zeri.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_Zeri.Name = "RadioButton_Zeri"
        Me.RadioButton_Zeri.Size = New System.Drawing.Size(90, 19)
        Me.RadioButton_Zeri.TabIndex = 4
        Me.RadioButton_Zeri.Text = "择日模式"
        Me.RadioButton_Zeri.UseVisualStyleBackColor = True
        '
        'RadioButton_NoZeri
        '
        Me.RadioButton_NoZeri.AutoSize = True
        Me.RadioButton_NoZeri.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_NoZeri.Font = New System.Drawing.Font("宋体", 9.07563!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RadioButton_NoZeri.Location = New System.Drawing.Point(4, 6)
        Me.RadioButton_NoZeri.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_NoZeri.Name = "RadioButton_NoZeri"
        Me.RadioButton_NoZeri.Size = New System.Drawing.Size(90, 19)
        Me.RadioButton_NoZeri.TabIndex = 3
        Me.RadioButton_NoZeri.Text = "普通模式"
        Me.RadioButton_NoZeri.UseVisualStyleBackColor = True
        '
        'Label_Zeri
        '
        Me.Label_Zeri.Location = New System.Drawing.Point(4, 34)
        Me.Label_Zeri.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Zeri.Name = "Label_Zeri"
        Me.Label_Zeri.Size = New System.Drawing.Size(604, 61)
        Me.Label_Zeri.TabIndex = 2
        Me.Label_Zeri.Text = "（修改即生效）此模式只对""生日排盘""模块有效，用于择日。当选择了择日模式后，在修改年月日时的时候会自" &
    "动排盘（主盘、简盘、神煞盘、流年盘等），不需要点击""确认日期并排盘""，但是会影响程序运行速度。"
        '
        'SaveFileDialog_MDB
        '
        Me.SaveFileDialog_MDB.FileName = "SaveData"
        Me.SaveFileDialog_MDB.RestoreDirectory = True
        Me.SaveFileDialog_MDB.Title = "选择备份文件夹"
        '
        'OpenFileDialog_Restore
        '
        Me.OpenFileDialog_Restore.FileName = "SaveData"
        Me.OpenFileDialog_Restore.Title = "选择要导入的数据文件"
        '
        'ContextMenuStrip_Setting
        '
        Me.ContextMenuStrip_Setting.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Setting.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_Setting.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_Setting.Size = New System.Drawing.Size(138, 40)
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
        'Frm_Setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(833, 747)
        Me.Controls.Add(Me.Panel_Setting)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Frm_Setting"
        Me.ShowInTaskbar = False
        Me.Text = "设置"
        Me.Panel_Setting.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_Division.ResumeLayout(False)
        Me.Panel_PersonalInfo.ResumeLayout(False)
        Me.Panel_PersonalInfo.PerformLayout()
        Me.Panel_TrueSolarTime.ResumeLayout(False)
        Me.Panel_TrueSolarTime.PerformLayout()
        Me.Panel_Zeri.ResumeLayout(False)
        Me.Panel_Zeri.PerformLayout()
        Me.ContextMenuStrip_Setting.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_Setting As Panel
    Friend WithEvents Panel_Zeri As Panel
    Friend WithEvents Label_Zeri As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents RadioButton_CurrentTime As RadioButton
    Friend WithEvents RadioButton_LastSave As RadioButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents RadioButton_BigMemory As RadioButton
    Friend WithEvents RadioButton_SmallMemory As RadioButton
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents RadioButton_HideRYSL As RadioButton
    Friend WithEvents RadioButton_ShowRYSL As RadioButton
    Friend WithEvents Panel_Division As Panel
    Friend WithEvents setting_ComboBox_Citys As ComboBox
    Friend WithEvents setting_ComboBox_Countrys As ComboBox
    Friend WithEvents Panel_PersonalInfo As Panel
    Friend WithEvents Button_selLady As RadioButton
    Friend WithEvents Button_selMan As RadioButton
    Friend WithEvents setting_ComboBox_Provinces As ComboBox
    Friend WithEvents Panel_TrueSolarTime As Panel
    Friend WithEvents Button_SelBeijingtime As RadioButton
    Friend WithEvents Button_SelTruesolartime As RadioButton
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Button_RizhuXiaoyun As RadioButton
    Friend WithEvents Button_LuoluziXiaoyun As RadioButton
    Friend WithEvents RadioButton_Zeri As RadioButton
    Friend WithEvents RadioButton_NoZeri As RadioButton
    Friend WithEvents TextBox_ScaleRate As TextBox
    Friend WithEvents Button_DpiScale As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents RadioButton_GejuNotRefresh As RadioButton
    Friend WithEvents RadioButton_GejuRefresh As RadioButton
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents RadioButton_ComboxCanwrite As RadioButton
    Friend WithEvents RadioButton_comboxDropList As RadioButton
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Button_Backup As Button
    Friend WithEvents Button_Reset As Button
    Friend WithEvents Button_Restore As Button
    Friend WithEvents SaveFileDialog_MDB As SaveFileDialog
    Friend WithEvents OpenFileDialog_Restore As OpenFileDialog
    Friend WithEvents Label10 As Label
    Friend WithEvents ContextMenuStrip_Setting As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
