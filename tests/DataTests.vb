Namespace telneria.Tests
''' <summary>
''' The reference data of AppRunData.mdb serves every key the program's own code
''' builds from a chart.
''' </summary>
Public Class DataTests
    Private Const TG As String = "甲乙丙丁戊己庚辛壬癸"
    Private Const DZ As String = "子丑寅卯辰巳午未申酉戌亥"

    Private Shared Function Pillar(n As Integer) As String
        Return TG.Substring(n Mod 10, 1) & DZ.Substring(n Mod 12, 1)
    End Function

    Private Shared Function HasKey(table As String, column As Integer, key As String) As Boolean
        For Each r As DataRow In mdbDataSet_AppRun.Tables(table).Rows
            If r(column).ToString = key Then Return True
        Next
        Return False
    End Function

    ' 简断: all 120 day-stem/hour-pillar pairs, each day stem in every month and on each of its six
    ' day branches. A missing 时日断 row throws inside the form; the other three show a stale text.
    <Fact>
    Public Sub Panduan_EveryKeyTheChartBuildsHasItsRow()
        OnUI(Sub()
                 Dim saveGZ As String = Global_BirPaipan_AllsizhuGZ, saveChun As Boolean = Global_ifChunGZPaipan
                 Dim saveRefresh As Boolean = Setting_GejuPanCanRefresh
                 Try
                     Global_ifChunGZPaipan = False
                     Setting_GejuPanCanRefresh = True
                     For i As Integer = 0 To 119
                         Dim s As Integer = i \ 12, k As Integer = i Mod 12
                         Dim day As String = TG.Substring(s, 1) & DZ.Substring((s Mod 2 + 2 * k) Mod 12, 1)
                         ' 五鼠遁: the 子 hour of a 甲/己 day is 甲子, of an 乙/庚 day 丙子, and so on.
                         Dim hour As String = TG.Substring((2 * s + k) Mod 10, 1) & DZ.Substring(k, 1)
                         Global_BirPaipan_AllsizhuGZ = "甲子丙" & DZ.Substring((i + s) Mod 12, 1) & day & hour
                         SubMain.Form_Panduan.Refresh_RiqiXinxiPanduan()
                         With SubMain.Form_Panduan
                             Assert.True(HasKey("JianDauan_ShizhuRizhuDuan", 1, .Label_ShizhuTitle.Text), .Label_ShizhuTitle.Text)
                             Assert.Contains(day & "日" & hour & "时详论：" & vbLf & day, .RichTextBox_Shizhucontent.Text)
                             Assert.True(HasKey("JianDauan_YuezhiRiganDuan", 1, .Label_YuezhiTitle.Text), .Label_YuezhiTitle.Text)
                             Assert.True(HasKey("JianDauan_RizhuDuan", 1, .Label_RizhuTitle.Text), .Label_RizhuTitle.Text)
                             Assert.True(HasKey("JianDauan_RiganWuxingYuezhi", 1, .Label_RGWXtitle.Text), .Label_RGWXtitle.Text)
                         End With
                     Next
                 Finally
                     Global_BirPaipan_AllsizhuGZ = saveGZ : Global_ifChunGZPaipan = saveChun
                     Setting_GejuPanCanRefresh = saveRefresh
                 End Try
             End Sub)
    End Sub

    ' 神煞: every name the star boxes show, from the search tables or the rules, has its detail row
    ' (column 0 holds the name), so a click on it shows a text.
    <Fact>
    Public Sub Stars_EveryShownNameHasADetailRow()
        OnUI(Sub()
                 Dim saveGZ As String = Global_BirPaipan_AllsizhuGZ, saveChun As Boolean = Global_ifChunGZPaipan
                 Dim saveYY As String = Global_BirPaipan_NannvYingyang
                 Try
                     Global_ifChunGZPaipan = False
                     Dim f As StarsWindow = SubMain.Form_StarsList
                     For i As Integer = 0 To 179
                         Global_BirPaipan_NannvYingyang = {"阳男", "阴男", "阳女", "阴女"}(i Mod 4)
                         Global_BirPaipan_AllsizhuGZ = Pillar(i * 7) & Pillar(i * 5 + 2) & Pillar(i) & Pillar(i * 11 + 3)
                         Dim dy As String = Pillar(i * 13 + 1), ln As String = Pillar(i * 17 + 5)
                         f.Stars_Paipan(Global_BirPaipan_AllsizhuGZ, dy.Substring(0, 1), dy.Substring(1, 1), ln.Substring(0, 1), ln.Substring(1, 1))
                         For Each box In {f.YgzY, f.YgzM, f.YgzD, f.YgzT, f.YgzDY, f.YgzLN, f.YgzQT, f.DgzY, f.DgzM, f.DgzD, f.DgzT, f.DgzDY, f.DgzLN, f.DgzQT, f.MgzY, f.MgzM, f.MgzD, f.MgzT, f.MgzDY, f.MgzLN, f.TeShu}
                             For Each name In box.Text.Split(" "c)
                                 If name <> "" Then Assert.True(HasKey("Stars_ListDetail", 0, name), name)
                             Next
                         Next
                     Next
                 Finally
                     Global_BirPaipan_AllsizhuGZ = saveGZ : Global_ifChunGZPaipan = saveChun
                     Global_BirPaipan_NannvYingyang = saveYY
                 End Try
             End Sub)
    End Sub
End Class
End Namespace
