Namespace telneria.Tests
''' <summary>
''' The main plate, its luck and flow selectors, the simple plate and the
''' copyright item, on a pillars chart cast through Form_Paipan_GZ.
''' </summary>
Public Class PlateTests
    ''' <summary>
    ''' Casts the same pillars chart each time through the pillars input form. Refresh_ChunGZ fills
    ''' in the name, the sex and the eight pillar characters, the confirm call casts the chart, and
    ''' Hide leaves the plates on screen. Each test calls this first, so it does not depend on the
    ''' chart an earlier test left behind.
    ''' </summary>
    Private Shared Sub CastPillars()
        SubMain.ChungzPaipan_inputForm.Refresh_ChunGZ("李四", "女", "甲子丙寅戊辰庚申")
        SubMain.ChungzPaipan_inputForm.ChunGZPaipan_ConfirmKeyDwon()
        SubMain.ChungzPaipan_inputForm.Hide()
    End Sub

    <Fact>
    Public Sub MainPlate_DrawsTheChartAndZooms()
        ' OnUI runs these steps on the program's UI thread. A failed Assert is thrown back to the
        ' test from there.
        OnUI(Sub()
                 CastPillars()
                 Dim plate = SubMain.Plate_Main_Frm
                 Assert.Equal("李四", plate.Label_name.Text)
                 Assert.Contains("春天", plate.TextBox_wangshuai.Text)
                 ' 天干地支行（Frame_Row 4-5）的底色
                 Dim bmp As Bitmap = plate.PictureBox_Main.Image
                 ' Colours are compared as ToArgb values because Color equality also compares how
                 ' a colour was made. A named Gainsboro and a bitmap pixel of the same colour are
                 ' not equal as Color values, but their ARGB values match.
                 Assert.Equal(Color.Gainsboro.ToArgb, bmp.GetPixel(121, 128).ToArgb)
                 ' At scale 1 the panel and the image are 1000 pixels wide, so scale 1.5 must make
                 ' both 1500. Scaling back to 1 checks that the image is redrawn at the smaller
                 ' size rather than kept large.
                 plate.MainPlate_Scale_Manual(1.5)
                 Assert.Equal(1500, plate.Panel_Main.Width)
                 Assert.Equal(1500, plate.PictureBox_Main.Image.Width)
                 plate.MainPlate_Scale_Manual(1)
                 Assert.Equal(1000, plate.PictureBox_Main.Image.Width)
             End Sub)
    End Sub

    <Fact>
    Public Sub Selectors_MoveTheLuckAndFlowYearPillars()
        OnUI(Sub()
                 CastPillars()
                 Dim plate = SubMain.Plate_Main_Frm
                 plate.ComboBox_Liunian.SelectedItem = "2024"
                 ' The expected picture is drawn by the plate's own Paint_Public_Function into a
                 ' PictureBox of the same size, with 甲辰 for the 2024 flow year. The shown picture
                 ' must then match it pixel for pixel.
                 Dim expected As New PictureBox With {.Size = plate.PictureBox_SelectedLiunian.Size}
                 plate.Paint_Public_Function("甲", "辰", expected, "流年")
                 Dim shown As Bitmap = plate.PictureBox_SelectedLiunian.Image
                 Dim want As Bitmap = expected.Image
                 ' Only every third row is compared, across the full width, which keeps the loop
                 ' short.
                 For y = 0 To want.Height - 1 Step 3
                     For x = 0 To want.Width - 1
                         Assert.Equal(want.GetPixel(x, y).ToArgb, shown.GetPixel(x, y).ToArgb)
                     Next
                 Next
                 plate.RadioButton_selDY3.PerformClick()
                 ' Clicking selDY3 must put the luck pillar at index 3 of Global_ChunGZ_DayunGZ
                 ' into the luck combo box.
                 Assert.Equal(Global_ChunGZ_DayunGZ(3), plate.ComboBox_Yun.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SimplePlate_IsRedrawnWithEachChart()
        OnUI(Sub()
                 CastPillars()
                 ' The old image is kept by reference. Casting the same chart again must set a new
                 ' Image object, so NotSame shows a redraw even though the picture looks the same.
                 Dim before As Image = SubMain.Plate_Simple_Frm.PictureBox_Main.Image
                 CastPillars()
                 Assert.NotNull(SubMain.Plate_Simple_Frm.PictureBox_Main.Image)
                 Assert.NotSame(before, SubMain.Plate_Simple_Frm.PictureBox_Main.Image)
             End Sub)
    End Sub

    <Fact>
    Public Sub CopyrightItem_ShowsTheNotice()
        OnUI(Sub() SubMain.Plate_Main_Frm.ToolStripMenuItem_Copyright.PerformClick())
        ' CloseMessageBoxes adds to Messages under SyncLock on the UI thread. This check runs on
        ' the test thread, so it takes the same lock.
        SyncLock TestProgram.Messages
            Assert.Contains(TestProgram.Messages, Function(m) m.Contains("All Rights Reserved"))
        End SyncLock
    End Sub
End Class
End Namespace
