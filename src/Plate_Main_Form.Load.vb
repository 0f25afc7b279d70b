' Code-behind for the main chart form: it lays out and scales the form, hides it instead of
' closing it, and redraws the chart. Load fixes dropdown heights and panel positions, then scales
' every control inside Panel_Main by UT. DrawPicture_MainPlate reads either the birth-chart
' globals or the ChunGZ globals, depending on Global_ifChunGZPaipan, to fill labels and text boxes
' and draw the plate, Taiyuan and Minggong images. While it redraws, the combo box selection
' handlers are detached.
Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    Private Sub Plate_Main_Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close the user starts is cancelled and turned into a hide, so the form instance
        ' keeps its state and can be shown again. Closes for any other reason, such as application
        ' exit or system shutdown, go through normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Plate_Main_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '大运五八运等的滚动标签，设置最大列表条数
        Me.ComboBox_Yun.MaxDropDownItems = 30
        Me.ComboBox_Liunian.MaxDropDownItems = 30

        Me.ComboBox_Liuyue.MaxDropDownItems = 30
        Me.ComboBox_Liuri.MaxDropDownItems = 30
        Me.ComboBox_Liushi.MaxDropDownItems = 30

        '流年流月的滚动标签在右边，大运五八运的滚动标签在左边
        Me.Panel_Flow.Left = (Me.Button_showLiunian.Left - Me.Panel_Flow.Width)
        Me.Panel_Flow.Top = 0

        Me.Panel_taiyuan.Left = (Me.Button_showTaiyuan.Left - Me.Panel_taiyuan.Width)
        Me.Panel_taiyuan.Top = 0

        '5月7日，中间的选中图
        Me.PictureBox_SelectedLiushi.Width = 100 * DpiScale
        Me.PictureBox_SelectedMinggong.Width = 100 * DpiScale

        ' Each load resets the form to birth-chart mode, so DrawPicture_MainPlate reads the
        ' Global_BirPaipan_* values until this flag is set again.
        Global_ifChunGZPaipan = False

        'DPI自动缩放
        '设置控件的tag属性
        setTag(Me.Panel_Main)
        Unit_MainPlate = 1
        ' Unit_MainPlate is fixed at 1 just above, so UT equals DpiScale, and the same factor
        ' scales both width and height.
        Me.UT = Unit_MainPlate * DpiScale
        setControls(Me.UT, Me.UT, Me.Panel_Main)

        '5.22不再使用根据屏幕宽度大于1280判断界面放大
        '5月7日用法，屏幕分辨率足够时，放大界面显示更多内容
        Panel_Main.Width = Me.PanelW * UT
        Panel_Main.Height = Me.PanelH * UT

        ' Center the panel when it is narrower than the form. Example: form width 1000 and panel
        ' 800 give a 100 offset from the form's left edge. Otherwise it starts at the left edge.
        If Me.Panel_Main.Width < Me.Width Then
            Me.Panel_Main.Left = Me.Width / 2 - Me.Panel_Main.Width / 2
        Else
            Me.Panel_Main.Left = 0
        End If

        Me.PictureBox_ZhangshengVisible.Visible = False
    End Sub

    Sub DrawPicture_MainPlate()
        '切换大运、流年的滚动标签
        RemoveHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        RemoveHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        RemoveHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged

        If Global_ifChunGZPaipan = False Then
            Me.Label_name.Text = Global_BirPaipan_Name
            Me.Label_sex.Text = Global_BirPaipan_Sex
        Else
            Me.Label_name.Text = Global_ChunGZ_Name
            Me.Label_sex.Text = Global_ChunGZ_Sex
        End If


        Me.TextBox_Info.Hide()
        Me.TextBox_wangshuai.Hide()

        If Global_ifChunGZPaipan = False Then
            TextWXXQ = WX_JJTF(Global_BirPaipan_AllsizhuGZ)
        Else
            TextWXXQ = WX_JJTF(Global_ChunGZ_AllsizhuGZ)

        End If

        Me.TextBox_wangshuai.Text = TextWXXQ


        Dim GZGS As String
        If Global_ifChunGZPaipan = False Then
            GZGS = QiyunGaishu(Global_BirPaipan_STBirthday, Global_BirPaipan_NannvYingyang)

            If Global_BirPaipan_IfST = True Then
                ' The true solar time line is added only when Global_BirPaipan_IfST is True.
                ' Otherwise the text shows just the Gregorian and lunar birthdays.
                TextInfo = Global_Province_BirPaipan & vbCrLf & "    " & Global_City_BirPaipan & " " & Global_Country_BirPaipan & vbCrLf & "公历生日：" & Format(Global_BirPaipan_GLBirthday, "yyyy/MM/dd H:mm") & vbCrLf & "真太阳时：" & Format(Global_BirPaipan_STBirthday, "yyyy/MM/dd H:mm") & vbCrLf & "农历生日：" & Global_BirPaipan_NLBir_String & vbCrLf & GZGS
            Else
                TextInfo = Global_Province_BirPaipan & vbCrLf & "    " & Global_City_BirPaipan & " " & Global_Country_BirPaipan & vbCrLf & "公历生日：" & Format(Global_BirPaipan_GLBirthday, "yyyy/MM/dd H:mm") & vbCrLf & "农历生日：" & Global_BirPaipan_NLBir_String & vbCrLf & GZGS
            End If
            Me.TextBox_Info.Text = TextInfo
        Else
            ' In ChunGZ mode no birthday or place data is used, so the info box is cleared.
            Me.TextBox_Info.Text = ""
        End If


        Paint_MainPlate()

        LiuNYRS_paipan_Change("MainPlate")


        Dim TaiyuanText As String = ""
        If Global_ifChunGZPaipan = False Then
            TaiyuanText = Function_TaiyuanJisuan.TaiyuanFunction(Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ)
        Else
            TaiyuanText = Function_TaiyuanJisuan.TaiyuanFunction(Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ)
        End If
        ' The result is split into its first and second characters. It must be at least two
        ' characters long, or Substring throws ArgumentOutOfRangeException.
        Paint_Public_Function(TaiyuanText.Substring(0, 1), TaiyuanText.Substring(1, 1), Me.PictureBox_SelectedTaiyuan, "胎元")


        Dim MinggongText As String = ""
        If Global_ifChunGZPaipan = False Then
            MinggongText = Function_TaiyuanJisuan.MinggongFunction(Global_BirPaipan_YearTG, Global_BirPaipan_MonthDZ, Global_BirPaipan_TimeDZ)
        Else
            MinggongText = Function_TaiyuanJisuan.MinggongFunction(Global_ChunGZ_YearTG, Global_ChunGZ_MonthDZ, Global_ChunGZ_TimeDZ)
        End If
        ' The same two-character requirement applies to the Minggong result.
        Paint_Public_Function(MinggongText.Substring(0, 1), MinggongText.Substring(1, 1), Me.PictureBox_SelectedMinggong, "命宫")

        '切换大运、流年的滚动标签
        AddHandler ComboBox_Yun.SelectedIndexChanged, AddressOf ComboBox_Yun_SelectedIndexChanged
        AddHandler ComboBox_Liunian.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuyue.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liuri.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
        AddHandler ComboBox_Liushi.SelectedIndexChanged, AddressOf ComboBox_GL_SelectedIndexChanged
    End Sub

    Private Sub EnableDoubleBuffering()
        ' Combining AllPaintingInWmPaint with UserPaint lets the form draw itself during WM_PAINT
        ' without a separate background erase, and DoubleBuffer draws off-screen first.
        ' UpdateStyles makes the new styles take effect.
        Me.SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()

    End Sub


End Class
End Namespace
