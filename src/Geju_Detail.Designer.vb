Namespace telneria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Geju_Detail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Geju_Detail))
        Me.TabControl_Geju = New System.Windows.Forms.TabControl()
        Me.TabPage_LorlaviaDianping = New System.Windows.Forms.TabPage()
        Me.Label_GejuName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label_FuOther = New System.Windows.Forms.Label()
        Me.Label_17 = New System.Windows.Forms.Label()
        Me.Label_Pin = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label_Xiaofu = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label_Zhongfu = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label_Dafu = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label_GuiOther = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label_Jian = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_Xiaogui = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_Zhonggui = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Dagui = New System.Windows.Forms.Label()
        Me.Label_LantaimiaoxuanText = New System.Windows.Forms.Label()
        Me.Label_Lantaimiaoxuan = New System.Windows.Forms.Label()
        Me.Label_WuxingjingjiText = New System.Windows.Forms.Label()
        Me.Label_Wuxingjingji = New System.Windows.Forms.Label()
        Me.Label_Yuanhaitext = New System.Windows.Forms.Label()
        Me.Label_Yuanhai = New System.Windows.Forms.Label()
        Me.Label_SanmingText = New System.Windows.Forms.Label()
        Me.Label_Sanming = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RichTextBox_Lorlavia = New System.Windows.Forms.RichTextBox()
        Me.TabPage_Sanming = New System.Windows.Forms.TabPage()
        Me.RichTextBox_Sanming = New System.Windows.Forms.RichTextBox()
        Me.TabPage_Yuanhaiziping = New System.Windows.Forms.TabPage()
        Me.RichTextBox_Yuanhai = New System.Windows.Forms.RichTextBox()
        Me.TabPage_Gejue = New System.Windows.Forms.TabPage()
        Me.RichTextBox_Gejue = New System.Windows.Forms.RichTextBox()
        Me.ContextMenuStrip_GejuDetail = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl_Geju.SuspendLayout()
        Me.TabPage_LorlaviaDianping.SuspendLayout()
        Me.TabPage_Sanming.SuspendLayout()
        Me.TabPage_Yuanhaiziping.SuspendLayout()
        Me.TabPage_Gejue.SuspendLayout()
        Me.ContextMenuStrip_GejuDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl_Geju
        '
        Me.TabControl_Geju.Controls.Add(Me.TabPage_LorlaviaDianping)
        Me.TabControl_Geju.Controls.Add(Me.TabPage_Sanming)
        Me.TabControl_Geju.Controls.Add(Me.TabPage_Yuanhaiziping)
        Me.TabControl_Geju.Controls.Add(Me.TabPage_Gejue)
        Me.TabControl_Geju.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Geju.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Geju.Name = "TabControl_Geju"
        Me.TabControl_Geju.SelectedIndex = 0
        Me.TabControl_Geju.Size = New System.Drawing.Size(824, 694)
        Me.TabControl_Geju.TabIndex = 0
        '
        'TabPage_LorlaviaDianping
        '
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_GejuName)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label5)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label14)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_FuOther)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_17)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Pin)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label18)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Xiaofu)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label20)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Zhongfu)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label22)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Dafu)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label12)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_GuiOther)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label10)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Jian)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label8)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Xiaogui)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label6)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Zhonggui)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label4)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Dagui)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_LantaimiaoxuanText)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Lantaimiaoxuan)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_WuxingjingjiText)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Wuxingjingji)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Yuanhaitext)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Yuanhai)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_SanmingText)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label_Sanming)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label3)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label2)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.Label1)
        Me.TabPage_LorlaviaDianping.Controls.Add(Me.RichTextBox_Lorlavia)
        Me.TabPage_LorlaviaDianping.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_LorlaviaDianping.Name = "TabPage_LorlaviaDianping"
        Me.TabPage_LorlaviaDianping.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_LorlaviaDianping.Size = New System.Drawing.Size(816, 665)
        Me.TabPage_LorlaviaDianping.TabIndex = 0
        Me.TabPage_LorlaviaDianping.Text = "概述与西风点评"
        Me.TabPage_LorlaviaDianping.UseVisualStyleBackColor = True
        '
        'Label_GejuName
        '
        Me.Label_GejuName.AutoSize = True
        Me.Label_GejuName.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_GejuName.Location = New System.Drawing.Point(73, 52)
        Me.Label_GejuName.Name = "Label_GejuName"
        Me.Label_GejuName.Size = New System.Drawing.Size(59, 17)
        Me.Label_GejuName.TabIndex = 50
        Me.Label_GejuName.Text = "正官格"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 17)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "格局名称："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(470, 227)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(144, 17)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "根据具体情况分析"
        '
        'Label_FuOther
        '
        Me.Label_FuOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_FuOther.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_FuOther.Location = New System.Drawing.Point(439, 226)
        Me.Label_FuOther.Name = "Label_FuOther"
        Me.Label_FuOther.Size = New System.Drawing.Size(27, 24)
        Me.Label_FuOther.TabIndex = 47
        Me.Label_FuOther.Text = "√"
        '
        'Label_17
        '
        Me.Label_17.AutoSize = True
        Me.Label_17.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_17.Location = New System.Drawing.Point(378, 227)
        Me.Label_17.Name = "Label_17"
        Me.Label_17.Size = New System.Drawing.Size(25, 17)
        Me.Label_17.TabIndex = 46
        Me.Label_17.Text = "贫"
        '
        'Label_Pin
        '
        Me.Label_Pin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Pin.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Pin.Location = New System.Drawing.Point(347, 226)
        Me.Label_Pin.Name = "Label_Pin"
        Me.Label_Pin.Size = New System.Drawing.Size(27, 24)
        Me.Label_Pin.TabIndex = 45
        Me.Label_Pin.Text = "√"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(287, 227)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 17)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "小富"
        '
        'Label_Xiaofu
        '
        Me.Label_Xiaofu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Xiaofu.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Xiaofu.Location = New System.Drawing.Point(256, 226)
        Me.Label_Xiaofu.Name = "Label_Xiaofu"
        Me.Label_Xiaofu.Size = New System.Drawing.Size(27, 24)
        Me.Label_Xiaofu.TabIndex = 43
        Me.Label_Xiaofu.Text = "√"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(197, 227)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 17)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "中富"
        '
        'Label_Zhongfu
        '
        Me.Label_Zhongfu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Zhongfu.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Zhongfu.Location = New System.Drawing.Point(166, 226)
        Me.Label_Zhongfu.Name = "Label_Zhongfu"
        Me.Label_Zhongfu.Size = New System.Drawing.Size(27, 24)
        Me.Label_Zhongfu.TabIndex = 41
        Me.Label_Zhongfu.Text = "√"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(108, 227)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 17)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "大富"
        '
        'Label_Dafu
        '
        Me.Label_Dafu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Dafu.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Dafu.Location = New System.Drawing.Point(76, 226)
        Me.Label_Dafu.Name = "Label_Dafu"
        Me.Label_Dafu.Size = New System.Drawing.Size(27, 24)
        Me.Label_Dafu.TabIndex = 39
        Me.Label_Dafu.Text = "√"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.Location = New System.Drawing.Point(470, 194)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 17)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "根据具体情况分析"
        '
        'Label_GuiOther
        '
        Me.Label_GuiOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_GuiOther.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_GuiOther.Location = New System.Drawing.Point(439, 193)
        Me.Label_GuiOther.Name = "Label_GuiOther"
        Me.Label_GuiOther.Size = New System.Drawing.Size(27, 24)
        Me.Label_GuiOther.TabIndex = 37
        Me.Label_GuiOther.Text = "√"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(378, 194)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 17)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "贱"
        '
        'Label_Jian
        '
        Me.Label_Jian.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Jian.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Jian.Location = New System.Drawing.Point(347, 193)
        Me.Label_Jian.Name = "Label_Jian"
        Me.Label_Jian.Size = New System.Drawing.Size(27, 24)
        Me.Label_Jian.TabIndex = 35
        Me.Label_Jian.Text = "√"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(287, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "小贵"
        '
        'Label_Xiaogui
        '
        Me.Label_Xiaogui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Xiaogui.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Xiaogui.Location = New System.Drawing.Point(256, 193)
        Me.Label_Xiaogui.Name = "Label_Xiaogui"
        Me.Label_Xiaogui.Size = New System.Drawing.Size(27, 24)
        Me.Label_Xiaogui.TabIndex = 33
        Me.Label_Xiaogui.Text = "√"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(197, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "中贵"
        '
        'Label_Zhonggui
        '
        Me.Label_Zhonggui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Zhonggui.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Zhonggui.Location = New System.Drawing.Point(166, 193)
        Me.Label_Zhonggui.Name = "Label_Zhonggui"
        Me.Label_Zhonggui.Size = New System.Drawing.Size(27, 24)
        Me.Label_Zhonggui.TabIndex = 31
        Me.Label_Zhonggui.Text = "√"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(108, 194)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "大贵"
        '
        'Label_Dagui
        '
        Me.Label_Dagui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Dagui.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Dagui.Location = New System.Drawing.Point(76, 193)
        Me.Label_Dagui.Name = "Label_Dagui"
        Me.Label_Dagui.Size = New System.Drawing.Size(27, 24)
        Me.Label_Dagui.TabIndex = 29
        Me.Label_Dagui.Text = "√"
        '
        'Label_LantaimiaoxuanText
        '
        Me.Label_LantaimiaoxuanText.AutoSize = True
        Me.Label_LantaimiaoxuanText.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_LantaimiaoxuanText.Location = New System.Drawing.Point(579, 120)
        Me.Label_LantaimiaoxuanText.Name = "Label_LantaimiaoxuanText"
        Me.Label_LantaimiaoxuanText.Size = New System.Drawing.Size(110, 17)
        Me.Label_LantaimiaoxuanText.TabIndex = 28
        Me.Label_LantaimiaoxuanText.Text = "《兰台妙选》"
        '
        'Label_Lantaimiaoxuan
        '
        Me.Label_Lantaimiaoxuan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Lantaimiaoxuan.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Lantaimiaoxuan.Location = New System.Drawing.Point(550, 119)
        Me.Label_Lantaimiaoxuan.Name = "Label_Lantaimiaoxuan"
        Me.Label_Lantaimiaoxuan.Size = New System.Drawing.Size(27, 24)
        Me.Label_Lantaimiaoxuan.TabIndex = 27
        Me.Label_Lantaimiaoxuan.Text = "√"
        '
        'Label_WuxingjingjiText
        '
        Me.Label_WuxingjingjiText.AutoSize = True
        Me.Label_WuxingjingjiText.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_WuxingjingjiText.Location = New System.Drawing.Point(421, 121)
        Me.Label_WuxingjingjiText.Name = "Label_WuxingjingjiText"
        Me.Label_WuxingjingjiText.Size = New System.Drawing.Size(110, 17)
        Me.Label_WuxingjingjiText.TabIndex = 26
        Me.Label_WuxingjingjiText.Text = "《五行精纪》"
        '
        'Label_Wuxingjingji
        '
        Me.Label_Wuxingjingji.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Wuxingjingji.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Wuxingjingji.Location = New System.Drawing.Point(392, 120)
        Me.Label_Wuxingjingji.Name = "Label_Wuxingjingji"
        Me.Label_Wuxingjingji.Size = New System.Drawing.Size(27, 24)
        Me.Label_Wuxingjingji.TabIndex = 25
        Me.Label_Wuxingjingji.Text = "√"
        '
        'Label_Yuanhaitext
        '
        Me.Label_Yuanhaitext.AutoSize = True
        Me.Label_Yuanhaitext.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Yuanhaitext.Location = New System.Drawing.Point(265, 122)
        Me.Label_Yuanhaitext.Name = "Label_Yuanhaitext"
        Me.Label_Yuanhaitext.Size = New System.Drawing.Size(110, 17)
        Me.Label_Yuanhaitext.TabIndex = 24
        Me.Label_Yuanhaitext.Text = "《渊海子平》"
        '
        'Label_Yuanhai
        '
        Me.Label_Yuanhai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Yuanhai.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Yuanhai.Location = New System.Drawing.Point(236, 121)
        Me.Label_Yuanhai.Name = "Label_Yuanhai"
        Me.Label_Yuanhai.Size = New System.Drawing.Size(27, 24)
        Me.Label_Yuanhai.TabIndex = 23
        Me.Label_Yuanhai.Text = "√"
        '
        'Label_SanmingText
        '
        Me.Label_SanmingText.AutoSize = True
        Me.Label_SanmingText.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_SanmingText.Location = New System.Drawing.Point(105, 123)
        Me.Label_SanmingText.Name = "Label_SanmingText"
        Me.Label_SanmingText.Size = New System.Drawing.Size(110, 17)
        Me.Label_SanmingText.TabIndex = 22
        Me.Label_SanmingText.Text = "《三命通会》"
        '
        'Label_Sanming
        '
        Me.Label_Sanming.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Sanming.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Sanming.Location = New System.Drawing.Point(76, 122)
        Me.Label_Sanming.Name = "Label_Sanming"
        Me.Label_Sanming.Size = New System.Drawing.Size(27, 24)
        Me.Label_Sanming.TabIndex = 21
        Me.Label_Sanming.Text = "√"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "格局之富贵层次："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "西风独醉点评："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "格局来源于："
        '
        'RichTextBox_Lorlavia
        '
        Me.RichTextBox_Lorlavia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Lorlavia.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Lorlavia.Location = New System.Drawing.Point(32, 295)
        Me.RichTextBox_Lorlavia.Name = "RichTextBox_Lorlavia"
        Me.RichTextBox_Lorlavia.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Lorlavia.Size = New System.Drawing.Size(761, 353)
        Me.RichTextBox_Lorlavia.TabIndex = 0
        Me.RichTextBox_Lorlavia.Text = ""
        '
        'TabPage_Sanming
        '
        Me.TabPage_Sanming.Controls.Add(Me.RichTextBox_Sanming)
        Me.TabPage_Sanming.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Sanming.Name = "TabPage_Sanming"
        Me.TabPage_Sanming.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Sanming.Size = New System.Drawing.Size(816, 665)
        Me.TabPage_Sanming.TabIndex = 1
        Me.TabPage_Sanming.Text = "《三命通会》原文"
        Me.TabPage_Sanming.UseVisualStyleBackColor = True
        '
        'RichTextBox_Sanming
        '
        Me.RichTextBox_Sanming.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Sanming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Sanming.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Sanming.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox_Sanming.Name = "RichTextBox_Sanming"
        Me.RichTextBox_Sanming.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Sanming.Size = New System.Drawing.Size(810, 659)
        Me.RichTextBox_Sanming.TabIndex = 1
        Me.RichTextBox_Sanming.Text = ""
        '
        'TabPage_Yuanhaiziping
        '
        Me.TabPage_Yuanhaiziping.Controls.Add(Me.RichTextBox_Yuanhai)
        Me.TabPage_Yuanhaiziping.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Yuanhaiziping.Name = "TabPage_Yuanhaiziping"
        Me.TabPage_Yuanhaiziping.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Yuanhaiziping.Size = New System.Drawing.Size(816, 665)
        Me.TabPage_Yuanhaiziping.TabIndex = 2
        Me.TabPage_Yuanhaiziping.Text = "《渊海子平》原文"
        Me.TabPage_Yuanhaiziping.UseVisualStyleBackColor = True
        '
        'RichTextBox_Yuanhai
        '
        Me.RichTextBox_Yuanhai.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Yuanhai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Yuanhai.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Yuanhai.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox_Yuanhai.Name = "RichTextBox_Yuanhai"
        Me.RichTextBox_Yuanhai.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Yuanhai.Size = New System.Drawing.Size(810, 659)
        Me.RichTextBox_Yuanhai.TabIndex = 2
        Me.RichTextBox_Yuanhai.Text = ""
        '
        'TabPage_Gejue
        '
        Me.TabPage_Gejue.Controls.Add(Me.RichTextBox_Gejue)
        Me.TabPage_Gejue.Location = New System.Drawing.Point(4, 25)
        Me.TabPage_Gejue.Name = "TabPage_Gejue"
        Me.TabPage_Gejue.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Gejue.Size = New System.Drawing.Size(816, 665)
        Me.TabPage_Gejue.TabIndex = 3
        Me.TabPage_Gejue.Text = "相关歌诀"
        Me.TabPage_Gejue.UseVisualStyleBackColor = True
        '
        'RichTextBox_Gejue
        '
        Me.RichTextBox_Gejue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Gejue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox_Gejue.Font = New System.Drawing.Font("宋体", 10.28571!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox_Gejue.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox_Gejue.Name = "RichTextBox_Gejue"
        Me.RichTextBox_Gejue.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox_Gejue.Size = New System.Drawing.Size(810, 659)
        Me.RichTextBox_Gejue.TabIndex = 2
        Me.RichTextBox_Gejue.Text = ""
        '
        'ContextMenuStrip_GejuDetail
        '
        Me.ContextMenuStrip_GejuDetail.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_GejuDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Help})
        Me.ContextMenuStrip_GejuDetail.Name = "ContextMenuStrip_Input"
        Me.ContextMenuStrip_GejuDetail.Size = New System.Drawing.Size(210, 67)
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
        'Geju_Detail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(119.0!, 119.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(824, 694)
        Me.ContextMenuStrip = Me.ContextMenuStrip_GejuDetail
        Me.Controls.Add(Me.TabControl_Geju)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Geju_Detail"
        Me.ShowInTaskbar = False
        Me.Text = "格局详情（试用版）"
        Me.TabControl_Geju.ResumeLayout(False)
        Me.TabPage_LorlaviaDianping.ResumeLayout(False)
        Me.TabPage_LorlaviaDianping.PerformLayout()
        Me.TabPage_Sanming.ResumeLayout(False)
        Me.TabPage_Yuanhaiziping.ResumeLayout(False)
        Me.TabPage_Gejue.ResumeLayout(False)
        Me.ContextMenuStrip_GejuDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl_Geju As TabControl
    Friend WithEvents TabPage_LorlaviaDianping As TabPage
    Friend WithEvents TabPage_Sanming As TabPage
    Friend WithEvents TabPage_Yuanhaiziping As TabPage
    Friend WithEvents TabPage_Gejue As TabPage
    Friend WithEvents RichTextBox_Lorlavia As RichTextBox
    Friend WithEvents RichTextBox_Sanming As RichTextBox
    Friend WithEvents RichTextBox_Yuanhai As RichTextBox
    Friend WithEvents RichTextBox_Gejue As RichTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label_Sanming As Label
    Friend WithEvents Label_SanmingText As Label
    Friend WithEvents Label_LantaimiaoxuanText As Label
    Friend WithEvents Label_Lantaimiaoxuan As Label
    Friend WithEvents Label_WuxingjingjiText As Label
    Friend WithEvents Label_Wuxingjingji As Label
    Friend WithEvents Label_Yuanhaitext As Label
    Friend WithEvents Label_Yuanhai As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label_GuiOther As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label_Jian As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label_Xiaogui As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label_Zhonggui As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label_Dagui As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label_FuOther As Label
    Friend WithEvents Label_17 As Label
    Friend WithEvents Label_Pin As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label_Xiaofu As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label_Zhongfu As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label_Dafu As Label
    Friend WithEvents Label_GejuName As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ContextMenuStrip_GejuDetail As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Help As ToolStripMenuItem
End Class
End Namespace
