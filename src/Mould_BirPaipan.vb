' Builds a chart in one of two ways and keeps the results in public module fields that the drawing
' forms read. ChunGZ_BirPaipan_All splits a typed eight-character pillar string, and
' Birthday_PaiPan_All derives the pillars from a birth date. Both then compute the direction key
' and the Dayun and Xiaoyun sequences and call MainPlate_Paipan. Global_ifChunGZPaipan tells
' MainPlate_Paipan which mode is active, so it must be set before that call. InputSavedLastestDate
' and InputCurrentTime compute nothing themselves: they fill PersonInfo_Frm through
' Refresh_BirthdayWin_Auto and then call Paipan_ConfirmKeyDwon.
Imports telneria.Module_Xiaoyun

Namespace telneria
Module Mould_BirPaipan
    '干支排盘：
    Public Global_ChunGZ_Name As String
    Public Global_ChunGZ_Sex As String
    ''' <summary>
    ''' Eight characters, two per pillar in the order year, month, day, hour, with the stem at even
    ''' index and the branch at odd index.
    ''' </summary>
    Public Global_ChunGZ_AllsizhuGZ As String
    Public Global_ChunGZ_YearTG As String
    Public Global_ChunGZ_YearDZ As String
    Public Global_ChunGZ_MonthTG As String
    Public Global_ChunGZ_MonthDZ As String
    Public Global_ChunGZ_DayTG As String
    Public Global_ChunGZ_DayDZ As String
    Public Global_ChunGZ_TimeTG As String
    Public Global_ChunGZ_TimeDZ As String
    ''' <summary>
    ''' The TGYY result for the year stem joined with the sex string, passed to Calculate_Dayun,
    ''' Ganzhi_Xiaoyun and QiyunShijian.
    ''' </summary>
    Public Global_ChunGZ_NannvYingyang As String
    '日期排盘：
    Public Global_BirPaipan_Name As String
    Public Global_BirPaipan_Sex As String
    Public Global_Province_BirPaipan As String
    Public Global_City_BirPaipan As String
    Public Global_Country_BirPaipan As String
    ''' <summary>
    ''' Parsed with CDbl from the fourth element of the division array.
    ''' </summary>
    Public Global_BirPaipan_Jingdu As Double
    Public Global_BirPaipan_IFshuruJingdu As Boolean
    Public Global_BirPaipan_GLBirthday As Date
    ''' <summary>
    ''' All pillars, the start-of-luck time and the Lichun times are derived from this value; the GL
    ''' date is only stored.
    ''' </summary>
    Public Global_BirPaipan_STBirthday As Date
    Public Global_BirPaipan_IfST As Boolean
    Public Global_BirPaipan_NLBir_String As String
    Public Global_BirPaipan_StYear As Integer
    Public Global_BirPaipan_StMonth As Integer
    Public Global_BirPaipan_StDay As Integer
    Public Global_BirPaipan_StHour As Integer
    Public Global_BirPaipan_StMinute As Integer
    Public Global_BirPaipan_AllsizhuGZ As String
    Public Global_BirPaipan_YearTG As String
    Public Global_BirPaipan_YearDZ As String
    Public Global_BirPaipan_MonthTG As String
    Public Global_BirPaipan_MonthDZ As String
    Public Global_BirPaipan_DayTG As String
    Public Global_BirPaipan_DayDZ As String
    Public Global_BirPaipan_TimeTG As String
    Public Global_BirPaipan_TimeDZ As String
    Public Global_BirPaipan_NannvYingyang As String
    Public Global_BirPaipan_QiyunShijian As Date
    ''' <summary>
    ''' Ten and a hundred slots (0 to 9 and 0 to 99), but each chart replaces the whole array with
    ''' the returned one, so these sizes hold only until the first chart.
    ''' </summary>
    Public Global_ChunGZ_DayunGZ(9) As String
    Public Global_ChunGZ_XiaoyunGZ(99) As String

    ''' <summary>
    ''' Reset to False at the start of every ChunGZ_BirPaipan_All call, so it reflects only the last
    ''' call.
    ''' </summary>
    Public Global_ifChunGZinputError As Boolean = False

    Public Global_BirPaipan_DayunGZ(9) As String
    Public Global_BirPaipan_XiaoyunGZ(99) As String
    ''' <summary>
    ''' Thirteen slots (0 to 12), replaced by the result of EveryYearTrueLichunTime on each date
    ''' chart.
    ''' </summary>
    Public Gloabal_BirPaipan_EveryYearLichunTime(12) As Date

    Public Sub InputSavedLastestDate()   '输入上述保存的最近一组数据
        ' The database file sits in the current user's application data folder.
        Dim Mdb_Folder_Path As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\" + "SaveData.mdb"
        Dim DBconstring As String = ("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + Mdb_Folder_Path + ";Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")   '保存数据的表
        Dim dbadp_BaziSavedata_Key As System.Data.OleDb.OleDbDataAdapter
        Dim dbdst_BaziSavedata_Key As System.Data.DataSet
        Dim dbcmd_BaziSavedata_Key As System.Data.OleDb.OleDbCommand
        Dim dbcon_BaziSavedata_Key As System.Data.OleDb.OleDbConnection
        dbcon_BaziSavedata_Key = New System.Data.OleDb.OleDbConnection    '定义数据库连接
        dbcmd_BaziSavedata_Key = New System.Data.OleDb.OleDbCommand    '定义数据库命令
        dbadp_BaziSavedata_Key = New System.Data.OleDb.OleDbDataAdapter
        dbdst_BaziSavedata_Key = New System.Data.DataSet
        dbcon_BaziSavedata_Key.ConnectionString = DBconstring
        dbcon_BaziSavedata_Key.Open()
        dbcmd_BaziSavedata_Key.Connection = dbcon_BaziSavedata_Key
        ' Descending order on id means the single returned row is the record with the highest id.
        dbcmd_BaziSavedata_Key.CommandText = "Select TOP 1 *  From BaziSavedata order by id desc"   '读取最近保存的一条记录
        Dim OleDbDataAdapter_GuojiaChengshi As System.Data.OleDb.OleDbDataAdapter
        OleDbDataAdapter_GuojiaChengshi = New System.Data.OleDb.OleDbDataAdapter(dbcmd_BaziSavedata_Key)
        ' Finally closes the connection even when Fill throws, but the exception still leaves this
        ' method.
        Try
            OleDbDataAdapter_GuojiaChengshi.Fill(dbdst_BaziSavedata_Key, "BaziSavedata")
        Finally
            dbcon_BaziSavedata_Key.Close()   '放弃与数据库的连接
        End Try
        Dim Input_Main_Name As String
        ' An empty table makes Rows(0) throw, and nothing is shown; the columns are read by
        ' position, 1 to 9, and column 0 is not read.
        Input_Main_Name = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(1).ToString   '输入数据库的记录到mingzhu_main
        Dim Input_Main_Sex As String
        Input_Main_Sex = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(2).ToString   '输入数据库的记录到mingzhu_main
        ' The same order, province, city, country, longitude, that Birthday_PaiPan_All expects in
        ' Division_Mingzhu.
        Dim Input_CountryCityProRecord(3) As String
        Input_CountryCityProRecord(0) = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(3).ToString   '输入省份
        Input_CountryCityProRecord(1) = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(4).ToString   '输入城市
        Input_CountryCityProRecord(2) = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(5).ToString   '输入国家
        Input_CountryCityProRecord(3) = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(6).ToString   '输入经度
        Dim Input_Main_Birthday As Date
        ' Implicit conversion from the cell value; a DBNull cell cannot convert and throws.
        Input_Main_Birthday = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(7)   '输入生日：数据库记录项目为7
        Dim Input_if_SolarToLunar_TimeTrue As Boolean
        Input_if_SolarToLunar_TimeTrue = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(8)   '调入是否真太阳时的记录
        Dim Input_if_jingdu_or_chengshi As Boolean
        Input_if_jingdu_or_chengshi = dbdst_BaziSavedata_Key.Tables(0).Rows(0).Item(9)   '调入是否由经度确定城市和经度的记录
        '调入城市经度：
        With mdbDataSet_AppRun.Tables("Countrys")
            Dim j As Integer = .Columns.Count - 1   '总列数
            Dim I As Integer = .Rows.Count - 1   '总行数
        End With
        dbcon_BaziSavedata_Key.Close()   '放弃与数据库的连接
        dbcon_BaziSavedata_Key.ConnectionString = Nothing
        dbcmd_BaziSavedata_Key.CommandText = Nothing
        OleDbDataAdapter_GuojiaChengshi.Dispose()
        dbdst_BaziSavedata_Key.Dispose()
        dbdst_BaziSavedata_Key = Nothing
        dbcmd_BaziSavedata_Key.Dispose()
        dbcmd_BaziSavedata_Key = Nothing
        dbcon_BaziSavedata_Key = Nothing
        '在窗口中显示：
        PersonInfo_Frm.Refresh_BirthdayWin_Auto(Input_Main_Name, Input_Main_Sex, Input_Main_Birthday, Nothing, Nothing, Nothing, Nothing, Nothing, Input_CountryCityProRecord, Input_if_SolarToLunar_TimeTrue, Input_if_jingdu_or_chengshi, True, False)
        PersonInfo_Frm.Paipan_ConfirmKeyDwon()
    End Sub
    Public Sub InputCurrentTime()   '输入当前排盘时间
        ' A fixed placeholder name is used; sex and location come from the settings.
        Dim input_mingzhuname As String = "某人"
        Dim input_mingzhusex As String = Setting_Sex
        Dim Input_CountryCityProRecord(3) As String   '以字符串数组形式排列，分别为：省份、城市、国家、经度
        Input_CountryCityProRecord(0) = Setting_Province   '输入省份
        Input_CountryCityProRecord(1) = Setting_City   '输入城市
        Input_CountryCityProRecord(2) = Setting_Country   '输入国家
        ' ToString and the later CDbl both use the current culture, so the longitude makes the
        ' round trip.
        Input_CountryCityProRecord(3) = Setting_CountryLongitude.ToString()   '输入经度
        ' Local clock time; the longitude/city flag is forced to False, unlike the saved-record
        ' path.
        Dim Input_Mingzhu_birthday As Date = Now()
        Dim input_mingzhuisTrueTime As Boolean = Setting_TrueTime
        Dim input_jingduorchengshi As Boolean = False
        PersonInfo_Frm.Refresh_BirthdayWin_Auto(input_mingzhuname, input_mingzhusex, Input_Mingzhu_birthday, Nothing, Nothing, Nothing, Nothing, Nothing, Input_CountryCityProRecord, input_mingzhuisTrueTime, input_jingduorchengshi, True, False)
        PersonInfo_Frm.Paipan_ConfirmKeyDwon()
    End Sub

    '根据干支排盘
    Public Sub ChunGZ_BirPaipan_All(Name_Mingzhu As String, Sex_Mingzhu As String, SizhuGZ_Mingzhu As String)
        Try
            Global_ifChunGZinputError = False
            ' Or does not short-circuit, so a Nothing argument reaches .Length and throws; the
            ' Catch then sets the error flag. For any other value the length test makes every
            ' Substring below valid.
            If SizhuGZ_Mingzhu = "" Or SizhuGZ_Mingzhu.Length <> 8 Then
                ' Exits before any field is written, so the previous chart's values stay in place.
                Global_ifChunGZinputError = True
                Exit Sub
            End If
            Global_ChunGZ_Name = Name_Mingzhu
            Global_ChunGZ_Sex = Sex_Mingzhu
            Global_ChunGZ_AllsizhuGZ = SizhuGZ_Mingzhu
            ' For "甲子丙寅戊辰庚申" the year is 甲 and 子, the month 丙 and 寅, the day 戊 and 辰, and the hour
            ' 庚 and 申.
            Global_ChunGZ_YearTG = SizhuGZ_Mingzhu.Substring(0, 1)
            Global_ChunGZ_YearDZ = SizhuGZ_Mingzhu.Substring(1, 1)
            Global_ChunGZ_MonthTG = SizhuGZ_Mingzhu.Substring(2, 1)
            Global_ChunGZ_MonthDZ = SizhuGZ_Mingzhu.Substring(3, 1)
            Global_ChunGZ_DayTG = SizhuGZ_Mingzhu.Substring(4, 1)
            Global_ChunGZ_DayDZ = SizhuGZ_Mingzhu.Substring(5, 1)
            Global_ChunGZ_TimeTG = SizhuGZ_Mingzhu.Substring(6, 1)
            Global_ChunGZ_TimeDZ = SizhuGZ_Mingzhu.Substring(7, 1)
            Global_ChunGZ_NannvYingyang = TGYY(Global_ChunGZ_YearTG) + Sex_Mingzhu   '确定命主年柱天干阴阳性
            '计算命主的大运干支：
            Global_ChunGZ_DayunGZ = Calculate_Dayun(Global_ChunGZ_MonthTG, Global_ChunGZ_MonthDZ, Global_ChunGZ_NannvYingyang)   '输入月柱干支，顺逆行
            '计算命主的小运干支：
            Global_ChunGZ_XiaoyunGZ = Ganzhi_Xiaoyun((Global_ChunGZ_TimeTG + Global_ChunGZ_TimeDZ), Global_ChunGZ_NannvYingyang)   '用命主时柱干支计算小运干支
            ' Must precede MainPlate_Paipan, which skips the flow-year and Renyuan drawing when
            ' this is True.
            Global_ifChunGZPaipan = True   '准备开始根据干支排盘
            MainPlate_Paipan()  '开始排所有的总盘、简盘等
        Catch ex As Exception
            ' Fields written before the failure keep their new values, so the globals can mix two
            ' inputs.
            Global_ifChunGZinputError = True   '输入信息有误
        End Try
        ' The early Exit Sub above skips this line; it runs only after success or a caught
        ' exception.
        Application.DoEvents()
    End Sub
    '根据日期排盘
    Public Sub Birthday_PaiPan_All(Name_Mingzhu As String, Sex_Mingzhu As String, STBirthday_Mingzhu As Date, GLBirthday_Mingzhu As Date, IfTrueSolarTime As Boolean, NLBirthday_Mingzhu As String, Division_Mingzhu() As String, IfJingdu As Boolean)
        ' Cleared first so MainPlate_Paipan draws the date-only panels.
        Global_ifChunGZPaipan = False   '不是干支排盘
        Global_BirPaipan_Name = Name_Mingzhu
        Global_BirPaipan_Sex = Sex_Mingzhu
        Global_Province_BirPaipan = Division_Mingzhu(0)
        Global_City_BirPaipan = Division_Mingzhu(1)
        Global_Country_BirPaipan = Division_Mingzhu(2)
        ' There is no Try here, so a non-numeric longitude throws to the caller before any pillar
        ' is computed.
        Global_BirPaipan_Jingdu = CDbl(Division_Mingzhu(3))   '新加入的经度数据
        Global_BirPaipan_IFshuruJingdu = IfJingdu
        '录入中间数据：
        Global_BirPaipan_STBirthday = STBirthday_Mingzhu
        Global_BirPaipan_GLBirthday = GLBirthday_Mingzhu
        Global_BirPaipan_IfST = IfTrueSolarTime
        Global_BirPaipan_NLBir_String = NLBirthday_Mingzhu
        Global_BirPaipan_StYear = STBirthday_Mingzhu.Year
        Global_BirPaipan_StMonth = STBirthday_Mingzhu.Month
        Global_BirPaipan_StDay = STBirthday_Mingzhu.Day
        Global_BirPaipan_StHour = STBirthday_Mingzhu.Hour
        Global_BirPaipan_StMinute = STBirthday_Mingzhu.Minute
        ' The split below needs at least eight characters from SizhuGanzhi, or Substring throws.
        Global_BirPaipan_AllsizhuGZ = SizhuGanzhi(Global_BirPaipan_STBirthday)
        Global_BirPaipan_YearTG = Global_BirPaipan_AllsizhuGZ.Substring(0, 1)
        Global_BirPaipan_YearDZ = Global_BirPaipan_AllsizhuGZ.Substring(1, 1)
        Global_BirPaipan_MonthTG = Global_BirPaipan_AllsizhuGZ.Substring(2, 1)
        Global_BirPaipan_MonthDZ = Global_BirPaipan_AllsizhuGZ.Substring(3, 1)
        Global_BirPaipan_DayTG = Global_BirPaipan_AllsizhuGZ.Substring(4, 1)
        Global_BirPaipan_DayDZ = Global_BirPaipan_AllsizhuGZ.Substring(5, 1)
        Global_BirPaipan_TimeTG = Global_BirPaipan_AllsizhuGZ.Substring(6, 1)
        Global_BirPaipan_TimeDZ = Global_BirPaipan_AllsizhuGZ.Substring(7, 1)
        Global_BirPaipan_NannvYingyang = TGYY(Global_BirPaipan_YearTG) + Global_BirPaipan_Sex   '确定命主年柱天干阴阳性
        '计算命主的大运干支：
        Global_BirPaipan_DayunGZ = Calculate_Dayun(Global_BirPaipan_MonthTG, Global_BirPaipan_MonthDZ, Global_BirPaipan_NannvYingyang)   '输入月柱干支，顺逆行
        ' The start-of-luck time uses the same birthday and direction key as the Dayun.
        Global_BirPaipan_QiyunShijian = QiyunShijian(Global_BirPaipan_STBirthday, Global_BirPaipan_NannvYingyang)   '输入起运时间
        Gloabal_BirPaipan_EveryYearLichunTime = EveryYearTrueLichunTime(Global_BirPaipan_STBirthday)   '计算完全准确的节气信息（用于计算流年排盘）
        '计算命主的小运干支：
        Global_BirPaipan_XiaoyunGZ = Ganzhi_Xiaoyun((Global_BirPaipan_TimeTG + Global_BirPaipan_TimeDZ), Global_BirPaipan_NannvYingyang)   '用命主时柱干支计算小运干支
        MainPlate_Paipan()   '开始排所有的总盘、简盘等
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Draws in a fixed order: main plate, simple plate, flow years (date mode only), Xiaoyun,
    ''' Renyuan or a notice, Geju, Panduan, and then the status text.
    ''' </summary>
    Private Sub MainPlate_Paipan()
        Plate_Main_Frm.DrawPicture_MainPlate()
        Plate_Simple_Frm.DrawPicture_SimplePlate()
        If Global_ifChunGZPaipan = False Then
            Form_FlowYears.Draw_LiunianPan()
        End If
        Form_Xiaoyun.Paint_Xiaoyun()
        If Global_ifChunGZPaipan = False Then
            RYSLFY_MainSUB()
        Else
            ' Stem-branch input has no date, so a notice replaces the Renyuan display.
            Form_Renyuansiling_FloatWin.Label_RYSLshow.Text = vbCrLf & vbCrLf & "干支排盘模式下不显示人元司令分野。"
        End If
        Form_Geju.Refresh_GejuPan()
        Form_Panduan.Refresh_RiqiXinxiPanduan()
        Main_Window.Label_Status.Text = "排盘完成！"
        ' Called only after every form has been redrawn.
        App_GCcollect()
    End Sub

End Module
End Namespace
