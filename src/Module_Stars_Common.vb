' Computes lists of named star labels for a chart made of four stem-branch pillars plus the selDXY
' and selLN pillars, and writes each list into a text box on SubMain.Form_StarsList. ShuchuStars
' cuts the eight-character pillar string into module fields, clears the shared arrays and calls
' GetStars, then printStars. GetStars first scans five DataSet lookup tables and then calls many
' small string-table rule functions, each of which returns a label or "". printStars joins each
' array into one control. All state is module-level: the pillar characters, the gender/yin-yang
' string, twenty-one result arrays and one running counter per array, so each call overwrites the
' previous chart's results.
Namespace telneria
Module Module_Stars_Common
    ''' <summary>
    ''' tianGan and TGval are parallel: the stem at position n pairs with the two digits starting at
    ''' 2n−1, so 甲 pairs with "01" and 癸 with "10". diZhi and DZval pair the twelve branches the
    ''' same way. TGYYluStars counts forward distances in diZhi's 子-to-亥 order.
    ''' </summary>
    Dim tianGan As String = "甲乙丙丁戊己庚辛壬癸"
    Dim TGval As String = "01020304050607080910"
    Dim diZhi As String = "子丑寅卯辰巳午未申酉戌亥"
    Dim DZval As String = "010203040506070809101112"
    ''' <summary>
    ''' Each array has slots 0 to 40. GetStars starts every counter at 1, so slot 0 is never written
    ''' and a list holds at most 40 entries before its counter passes the bound. Prefix Y marks
    ''' lists keyed on the year pillar, D lists keyed on the day pillar and M lists keyed on the
    ''' month branch. The suffix names the compared target: y, m, d, t, dy for the selDXY pillar and
    ''' ln for the selLN pillar.
    ''' </summary>
    Dim StarsYy(40) As String, StarsYm(40) As String, StarsYd(40) As String, StarsYt(40) As String, StarsYdy(40) As String, StarsYln(40) As String
    Dim StarsDy(40) As String, StarsDm(40) As String, StarsDd(40) As String, StarsDt(40) As String, StarsDdy(40) As String, StarsDln(40) As String
    ''' <summary>
    ''' StarsTs holds rules that read several pillars at once. StarsNianTs and StarsRiTs hold the
    ''' year-stem and day-stem runs of taijigrStars, plus jianfengStars for the day. Their counters
    ''' are mm, nn and oo.
    ''' </summary>
    Dim StarsTs(40) As String, StarsNianTs(40) As String, StarsRiTs(40) As String
    Dim StarsMy(40) As String, StarsMm(40) As String, StarsMd(40) As String, StarsMt(40) As String, StarsMdy(40) As String, StarsMln(40) As String
    '分别存放年柱、月柱、日柱、时柱、大运、流年上面的各星神数组
    Dim stars_YearTG As String, stars_YearDZ As String, stars_MonthTG As String, stars_MonthDZ As String
    ''' <summary>
    ''' Each field holds exactly one character cut from allSizhuGZ by ShuchuStars. The rule
    ''' functions concatenate these fields into pillars, so they must be set before GetStars runs.
    ''' </summary>
    Dim stars_DayTG As String, stars_DayDZ As String, stars_TimeTG As String, stars_TimeDZ As String '干支符号
    ''' <summary>
    ''' The whole string is matched against "阳男" and "阴女" in TGYYluStars, and only its last
    ''' character is passed to yinyangStars.
    ''' </summary>
    Dim stars_nannvYinyang As String  '男女阴阳，如阳男、阴女
    '所有的索引计次变量
    Dim aa As Integer, bb As Integer, cc As Integer, dd As Integer, ee As Integer, ff As Integer, gg As Integer, hh As Integer, ii As Integer
    Dim jj As Integer, kk As Integer, ll As Integer, mm As Integer, nn As Integer, oo As Integer, pp As Integer, qq As Integer, rr As Integer
    Dim ss As Integer, tt As Integer, uu As Integer

    ''' <summary>
    ''' allSizhuGZ must hold at least eight characters in the order year stem, year branch, month
    ''' stem, month branch, day stem, day branch, time stem, time branch, or Substring throws. Each
    ''' selDXY and selLN argument is a single stem or branch character. The method fills the module
    ''' fields, resets every list, computes the stars and shows them, replacing whatever an earlier
    ''' call displayed.
    ''' </summary>
    Public Sub ShuchuStars(ByVal allSizhuGZ As String, ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        stars_YearTG = allSizhuGZ.Substring(0, 1)
        stars_YearDZ = allSizhuGZ.Substring(1, 1)
        stars_MonthTG = allSizhuGZ.Substring(2, 1)
        stars_MonthDZ = allSizhuGZ.Substring(3, 1)
        stars_DayTG = allSizhuGZ.Substring(4, 1)
        stars_DayDZ = allSizhuGZ.Substring(5, 1)
        stars_TimeTG = allSizhuGZ.Substring(6, 1)
        stars_TimeDZ = allSizhuGZ.Substring(7, 1)
        ' The gender/yin-yang string comes from one of two globals. When Global_ifChunGZPaipan is
        ' False, the birth-based value is taken; otherwise the ChunGZ value is taken.
        If Global_ifChunGZPaipan = False Then
            stars_nannvYinyang = Global_BirPaipan_NannvYingyang
        Else
            stars_nannvYinyang = Global_ChunGZ_NannvYingyang
        End If
        ' Clearing every slot matters because printStars walks each array up to and including its
        ' counter. That final slot is never written in this run, so it must be "" rather than a
        ' leftover entry from an earlier chart.
        For i As Integer = 0 To 40
            StarsYy(i) = ""
            StarsYm(i) = ""
            StarsYd(i) = ""
            StarsYt(i) = ""
            StarsYdy(i) = ""
            StarsYln(i) = ""
            StarsDy(i) = ""
            StarsDm(i) = ""
            StarsDd(i) = ""
            StarsDt(i) = ""
            StarsDdy(i) = ""
            StarsDln(i) = ""
            StarsTs(i) = ""
            StarsNianTs(i) = ""
            StarsRiTs(i) = ""
            StarsMy(i) = ""
            StarsMm(i) = ""
            StarsMd(i) = ""
            StarsMt(i) = ""
            StarsMdy(i) = ""
            StarsMln(i) = ""
        Next i
        ' GetStars raises every counter to 1 before its first write, so these zeroes only mark the
        ' lists as empty between the clear and the fill.
        aa = 0 : bb = 0 : cc = 0 : dd = 0 : ee = 0 : ff = 0 : gg = 0 : hh = 0 : ii = 0 : jj = 0 : kk = 0 : ll = 0 : mm = 0 : nn = 0 : oo = 0
        ss = 0 : tt = 0 : uu = 0
        pp = 0 : qq = 0 : rr = 0 : ss = 0 : tt = 0
        ' Must run before printStars, which reads the counters that GetStars leaves behind to know
        ' how far to walk each array.
        GetStars(selDXYtg, selDXYdz, selLNtg, selLNdz)
        printStars()
        ' After printStars has replaced the YgzY text, this moves that box's caret to offset 1.
        SubMain.Form_StarsList.YgzY.SelectionStart = 1
    End Sub

    ''' <summary>
    ''' The table scans run first, so table-driven stars lead each list. Then each rule function is
    ''' applied to a fixed set of pillar pairs, and the order of these statements is the display
    ''' order. Every rule returns "" when nothing matches. That empty string is still stored and its
    ''' counter still advanced, and printStars drops it later.
    ''' </summary>
    Private Sub GetStars(ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        ' Starting at 1 leaves slot 0 empty in every array, and printStars also starts reading at
        ' 1.
        aa = 1 : bb = 1 : cc = 1 : dd = 1 : ee = 1 : ff = 1 : gg = 1 : hh = 1 : ii = 1 : jj = 1 : kk = 1 : ll = 1 : mm = 1 : nn = 1 : oo = 1
        pp = 1 : qq = 1 : rr = 1 : ss = 1 : tt = 1 : uu = 1
        ' These five scans read the pillar fields set by ShuchuStars. They only append at the
        ' current counters and never overwrite.
        GetStars_YearDayZ_otherDZ(selDXYtg, selDXYdz, selLNtg, selLNdz)
        GetStars_Year_otherDZ(selDXYtg, selDXYdz, selLNtg, selLNdz)
        GetStars_YearDayG_otherDZ(selDXYtg, selDXYdz, selLNtg, selLNdz)
        GetStars_MonthZ_otherDZ(selDXYtg, selDXYdz, selLNtg, selLNdz)
        GetStars_MonthZ_otherTG(selDXYtg, selDXYdz, selLNtg, selLNdz)
        ' gongluStars accepts its fixed pairs in either order. It is tried from the year pillar
        ' and from the day pillar toward every other pillar, though not from the day toward
        ' itself.
        StarsYm(bb) = gongluStars(stars_YearTG, stars_YearDZ, stars_MonthTG, stars_MonthDZ) : bb += 1
        StarsYd(cc) = gongluStars(stars_YearTG, stars_YearDZ, stars_DayTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = gongluStars(stars_YearTG, stars_YearDZ, stars_TimeTG, stars_TimeDZ) : dd += 1
        StarsYdy(ee) = gongluStars(stars_YearTG, stars_YearDZ, selDXYtg, selDXYdz) : ee += 1
        StarsYln(ff) = gongluStars(stars_YearTG, stars_YearDZ, selLNtg, selLNdz) : ff += 1
        StarsDy(gg) = gongluStars(stars_DayTG, stars_DayDZ, stars_YearTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = gongluStars(stars_DayTG, stars_DayDZ, stars_MonthTG, stars_MonthDZ) : hh += 1
        StarsDt(jj) = gongluStars(stars_DayTG, stars_DayDZ, stars_TimeTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = gongluStars(stars_DayTG, stars_DayDZ, selDXYtg, selDXYdz) : kk += 1
        StarsDln(ll) = gongluStars(stars_DayTG, stars_DayDZ, selLNtg, selLNdz) : ll += 1
        ' jiaoluStars looks up the full source pillar in two partner tables, so its result can
        ' differ between the year-keyed and day-keyed runs even against the same target.
        StarsYm(bb) = jiaoluStars(stars_YearTG, stars_YearDZ, stars_MonthTG, stars_MonthDZ) : bb += 1
        StarsYd(cc) = jiaoluStars(stars_YearTG, stars_YearDZ, stars_DayTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = jiaoluStars(stars_YearTG, stars_YearDZ, stars_TimeTG, stars_TimeDZ) : dd += 1
        StarsYdy(ee) = jiaoluStars(stars_YearTG, stars_YearDZ, selDXYtg, selDXYdz) : ee += 1
        StarsYln(ff) = jiaoluStars(stars_YearTG, stars_YearDZ, selLNtg, selLNdz) : ff += 1
        StarsDy(gg) = jiaoluStars(stars_DayTG, stars_DayDZ, stars_YearTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = jiaoluStars(stars_DayTG, stars_DayDZ, stars_MonthTG, stars_MonthDZ) : hh += 1
        StarsDt(jj) = jiaoluStars(stars_DayTG, stars_DayDZ, stars_TimeTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = jiaoluStars(stars_DayTG, stars_DayDZ, selDXYtg, selDXYdz) : kk += 1
        StarsDln(ll) = jiaoluStars(stars_DayTG, stars_DayDZ, selLNtg, selLNdz) : ll += 1
        ' anluStars reads only the source stem and the target branch, so only branches are passed
        ' for the target side.
        StarsYm(bb) = anluStars(stars_YearTG, stars_MonthDZ) : bb += 1
        StarsYd(cc) = anluStars(stars_YearTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = anluStars(stars_YearTG, stars_TimeDZ) : dd += 1
        StarsYdy(ee) = anluStars(stars_YearTG, selDXYdz) : ee += 1
        StarsYln(ff) = anluStars(stars_YearTG, selLNdz) : ff += 1
        StarsDy(gg) = anluStars(stars_DayTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = anluStars(stars_DayTG, stars_MonthDZ) : hh += 1
        StarsDt(jj) = anluStars(stars_DayTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = anluStars(stars_DayTG, selDXYdz) : kk += 1
        StarsDln(ll) = anluStars(stars_DayTG, selLNdz) : ll += 1
        ' jialuStars needs two specific branches in a fixed order. It runs three times: year stem
        ' with year then month branch, day stem with month then day branch, and day stem with day
        ' then time branch. Each result goes to a different list.
        StarsYy(aa) = jialuStars(stars_YearTG, stars_YearDZ, stars_MonthDZ) : aa += 1
        StarsDm(hh) = jialuStars(stars_DayTG, stars_MonthDZ, stars_DayDZ) : hh += 1
        StarsDt(jj) = jialuStars(stars_DayTG, stars_DayDZ, stars_TimeDZ) : jj += 1
        ' TGYYluStars measures the forward step count from the source branch to the target branch
        ' and also reads the gender string. The same branch pair can therefore give different
        ' labels for different charts.
        StarsYm(bb) = TGYYluStars(stars_YearDZ, stars_MonthDZ, stars_nannvYinyang) : bb += 1
        StarsYd(cc) = TGYYluStars(stars_YearDZ, stars_DayDZ, stars_nannvYinyang) : cc += 1
        StarsYt(dd) = TGYYluStars(stars_YearDZ, stars_TimeDZ, stars_nannvYinyang) : dd += 1
        StarsYdy(ee) = TGYYluStars(stars_YearDZ, selDXYdz, stars_nannvYinyang) : ee += 1
        StarsYln(ff) = TGYYluStars(stars_YearDZ, selLNdz, stars_nannvYinyang) : ff += 1
        StarsDy(gg) = TGYYluStars(stars_DayDZ, stars_YearDZ, stars_nannvYinyang) : gg += 1
        StarsDm(hh) = TGYYluStars(stars_DayDZ, stars_MonthDZ, stars_nannvYinyang) : hh += 1
        StarsDt(jj) = TGYYluStars(stars_DayDZ, stars_TimeDZ, stars_nannvYinyang) : jj += 1
        StarsDdy(kk) = TGYYluStars(stars_DayDZ, selDXYdz, stars_nannvYinyang) : kk += 1
        StarsDln(ll) = TGYYluStars(stars_DayDZ, selLNdz, stars_nannvYinyang) : ll += 1
        ' nayinStars is also applied from each pillar to itself (year to year, day to day), which
        ' is how StarsYy and StarsDd receive a result from this rule.
        StarsYy(aa) = nayinStars(stars_YearTG, stars_YearDZ, stars_YearTG, stars_YearDZ) : aa += 1
        StarsYm(bb) = nayinStars(stars_YearTG, stars_YearDZ, stars_MonthTG, stars_MonthDZ) : bb += 1
        StarsYd(cc) = nayinStars(stars_YearTG, stars_YearDZ, stars_DayTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = nayinStars(stars_YearTG, stars_YearDZ, stars_TimeTG, stars_TimeDZ) : dd += 1
        StarsYdy(ee) = nayinStars(stars_YearTG, stars_YearDZ, selDXYtg, selDXYdz) : ee += 1
        StarsYln(ff) = nayinStars(stars_YearTG, stars_YearDZ, selLNtg, selLNdz) : ff += 1
        StarsDy(gg) = nayinStars(stars_DayTG, stars_DayDZ, stars_YearTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = nayinStars(stars_DayTG, stars_DayDZ, stars_MonthTG, stars_MonthDZ) : hh += 1
        StarsDd(ii) = nayinStars(stars_DayTG, stars_DayDZ, stars_DayTG, stars_DayDZ) : ii += 1
        StarsDt(jj) = nayinStars(stars_DayTG, stars_DayDZ, stars_TimeTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = nayinStars(stars_DayTG, stars_DayDZ, selDXYtg, selDXYdz) : kk += 1
        StarsDln(ll) = nayinStars(stars_DayTG, stars_DayDZ, selLNtg, selLNdz) : ll += 1
        StarsYm(bb) = wenyuStars(stars_YearTG, stars_YearDZ, stars_MonthTG, stars_MonthDZ) : bb += 1
        StarsYd(cc) = wenyuStars(stars_YearTG, stars_YearDZ, stars_DayTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = wenyuStars(stars_YearTG, stars_YearDZ, stars_TimeTG, stars_TimeDZ) : dd += 1
        StarsYdy(ee) = wenyuStars(stars_YearTG, stars_YearDZ, selDXYtg, selDXYdz) : ee += 1
        StarsYln(ff) = wenyuStars(stars_YearTG, stars_YearDZ, selLNtg, selLNdz) : ff += 1
        StarsDy(gg) = wenyuStars(stars_DayTG, stars_DayDZ, stars_YearTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = wenyuStars(stars_DayTG, stars_DayDZ, stars_MonthTG, stars_MonthDZ) : hh += 1
        StarsDt(jj) = wenyuStars(stars_DayTG, stars_DayDZ, stars_TimeTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = wenyuStars(stars_DayTG, stars_DayDZ, selDXYtg, selDXYdz) : kk += 1
        StarsDln(ll) = wenyuStars(stars_DayTG, stars_DayDZ, selLNtg, selLNdz) : ll += 1
        ' shuiniStars depends only on the source stem and the target branch. The year-keyed and
        ' day-keyed runs differ only in which stem is tested.
        StarsYy(aa) = shuiniStars(stars_YearTG, stars_YearDZ) : aa += 1
        StarsYm(bb) = shuiniStars(stars_YearTG, stars_MonthDZ) : bb += 1
        StarsYd(cc) = shuiniStars(stars_YearTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = shuiniStars(stars_YearTG, stars_TimeDZ) : dd += 1
        StarsYdy(ee) = shuiniStars(stars_YearTG, selDXYdz) : ee += 1
        StarsYln(ff) = shuiniStars(stars_YearTG, selLNdz) : ff += 1
        StarsDy(gg) = shuiniStars(stars_DayTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = shuiniStars(stars_DayTG, stars_MonthDZ) : hh += 1
        StarsDd(ii) = shuiniStars(stars_DayTG, stars_DayDZ) : ii += 1
        StarsDt(jj) = shuiniStars(stars_DayTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = shuiniStars(stars_DayTG, selDXYdz) : kk += 1
        StarsDln(ll) = shuiniStars(stars_DayTG, selLNdz) : ll += 1
        ' tiantuStars and the two tianxingStars calls target only the time pillar. tiantuStars
        ' compares the time branch, and tianxingStars compares the time stem.
        StarsDt(jj) = tiantuStars(stars_DayDZ, stars_TimeDZ) : jj += 1
        StarsYt(dd) = tianxingStars(stars_YearDZ, stars_TimeTG) : dd += 1
        StarsDt(jj) = tianxingStars(stars_DayDZ, stars_TimeTG) : jj += 1
        ' shiedabaiStars reads only the day pillar, so its result goes to the day-to-day list
        ' StarsDd.
        StarsDd(ii) = shiedabaiStars(stars_DayTG, stars_DayDZ) : ii += 1
        ' yinyangStars tests each of the four natal pillars on its own, and all four results land
        ' in year-keyed lists. The year pillar goes to StarsYy, month to StarsYm, day to StarsYd
        ' and time to StarsYt. Right(...,1) passes only the last character of the gender string.
        StarsYy(aa) = yinyangStars(stars_YearTG, stars_YearDZ, Right(stars_nannvYinyang, 1)) : aa += 1
        StarsYm(bb) = yinyangStars(stars_MonthTG, stars_MonthDZ, Right(stars_nannvYinyang, 1)) : bb += 1
        StarsYd(cc) = yinyangStars(stars_DayTG, stars_DayDZ, Right(stars_nannvYinyang, 1)) : cc += 1
        StarsYt(dd) = yinyangStars(stars_TimeTG, stars_TimeDZ, Right(stars_nannvYinyang, 1)) : dd += 1
        ' These three rules look only at the day pillar, so each result is appended to StarsDd in
        ' turn.
        StarsDd(ii) = yingyufhStars(stars_DayTG, stars_DayDZ) : ii += 1
        StarsDd(ii) = guluanguaqueStars(stars_DayTG, stars_DayDZ) : ii += 1
        StarsDd(ii) = yinchayangcuoStars(stars_DayTG, stars_DayDZ) : ii += 1
        ' yuanchengStars uses the day stem and day branch against each other branch, including the
        ' day branch itself for StarsDd.
        StarsDy(gg) = yuanchengStars(stars_DayTG, stars_DayDZ, stars_YearDZ) : gg += 1
        StarsDm(hh) = yuanchengStars(stars_DayTG, stars_DayDZ, stars_MonthDZ) : hh += 1
        StarsDd(ii) = yuanchengStars(stars_DayTG, stars_DayDZ, stars_DayDZ) : ii += 1
        StarsDt(jj) = yuanchengStars(stars_DayTG, stars_DayDZ, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = yuanchengStars(stars_DayTG, stars_DayDZ, selDXYdz) : kk += 1
        StarsDln(ll) = yuanchengStars(stars_DayTG, stars_DayDZ, selLNdz) : ll += 1
        ' jielukwStars pairs the day stem with the time branch only.
        StarsDt(jj) = jielukwStars(stars_DayTG, stars_TimeDZ) : jj += 1
        ' sidakongwangStars compares the elements of two pillars read from two different tables.
        ' The day pillar must be present in the first table, or nothing is recorded for any
        ' target.
        StarsDy(gg) = sidakongwangStars(stars_DayTG, stars_DayDZ, stars_YearTG, stars_YearDZ) : gg += 1
        StarsDm(hh) = sidakongwangStars(stars_DayTG, stars_DayDZ, stars_MonthTG, stars_MonthDZ) : hh += 1
        StarsDt(jj) = sidakongwangStars(stars_DayTG, stars_DayDZ, stars_TimeTG, stars_TimeDZ) : jj += 1
        StarsDdy(kk) = sidakongwangStars(stars_DayTG, stars_DayDZ, selDXYtg, selDXYdz) : kk += 1
        StarsDln(ll) = sidakongwangStars(stars_DayTG, stars_DayDZ, selLNtg, selLNdz) : ll += 1
        ' The year-keyed calls pass "" as the month branch, so only tongziStars' element test can
        ' fire. The month-keyed calls on the next lines pass "" as the year pillar, so only its
        ' month-branch test can fire.
        StarsYd(cc) = tongziStars(stars_YearTG, stars_YearDZ, "", stars_DayDZ) : cc += 1
        StarsYt(dd) = tongziStars(stars_YearTG, stars_YearDZ, "", stars_TimeDZ) : dd += 1
        StarsMd(rr) = tongziStars("", "", stars_MonthDZ, stars_DayDZ) : rr += 1
        StarsMt(ss) = tongziStars("", "", stars_MonthDZ, stars_TimeDZ) : ss += 1
        ' fanbenStars runs only from the year pillar toward the day and time pillars.
        StarsYd(cc) = fanbenStars(stars_YearTG, stars_YearDZ, stars_DayTG, stars_DayDZ) : cc += 1
        StarsYt(dd) = fanbenStars(stars_YearTG, stars_YearDZ, stars_TimeTG, stars_TimeDZ) : dd += 1
        ' StarsTs collects rules that take several pillars at once rather than a source-target
        ' pair. mm counts them.
        StarsTs(mm) = kuigangStars(stars_DayTG, stars_DayDZ) : mm += 1
        StarsTs(mm) = sanqiStars(stars_YearTG, stars_MonthTG, stars_DayTG, stars_TimeTG) : mm += 1
        StarsTs(mm) = taijigrStars("", stars_YearDZ, stars_MonthDZ, stars_DayDZ, stars_TimeDZ) : mm += 1
        StarsTs(mm) = guajianStars(stars_YearDZ, stars_MonthDZ, stars_DayDZ, stars_TimeDZ) : mm += 1
        StarsTs(mm) = tianhuoStars(stars_YearTG, stars_YearDZ, stars_MonthTG, stars_MonthDZ, stars_DayTG, stars_DayDZ, stars_TimeTG, stars_TimeDZ) : mm += 1
        ' dexiuguirenStars is the only rule in this list that reads the selDXY and selLN stems
        ' together with the natal stems.
        StarsTs(mm) = dexiuguirenStars(stars_MonthDZ, stars_YearTG, stars_MonthTG, stars_DayTG, stars_TimeTG, selDXYtg, selLNtg) : mm += 1
        StarsTs(mm) = yueteshuStars(stars_MonthDZ, stars_DayTG, stars_DayDZ) : mm += 1
        StarsTs(mm) = jinshenshaStars(stars_TimeTG, stars_TimeDZ) : mm += 1
        ' The same taijigrStars rule runs once with the year stem and once with the day stem over
        ' the four natal branches. The two results land in separate lists.
        StarsNianTs(nn) = taijigrStars(stars_YearTG, stars_YearDZ, stars_MonthDZ, stars_DayDZ, stars_TimeDZ) : nn += 1
        StarsRiTs(oo) = taijigrStars(stars_DayTG, stars_YearDZ, stars_MonthDZ, stars_DayDZ, stars_TimeDZ) : oo += 1
        ' jianfengStars tests the day pillar against the year, month, time, selDXY and selLN
        ' branches as one group.
        StarsRiTs(oo) = jianfengStars(stars_DayTG, stars_DayDZ, stars_YearDZ, stars_MonthDZ, stars_TimeDZ, selDXYdz, selLNdz) : oo += 1
        ' The month-keyed lists are filled next. tiandeguirenStars matches the target's stem or
        ' branch, and liuxueStars also reads the year branch.
        StarsMy(pp) = tiandeguirenStars(stars_MonthDZ, stars_YearTG, stars_YearDZ) : pp += 1
        StarsMm(qq) = tiandeguirenStars(stars_MonthDZ, stars_MonthTG, stars_MonthDZ) : qq += 1
        StarsMd(rr) = tiandeguirenStars(stars_MonthDZ, stars_DayTG, stars_DayDZ) : rr += 1
        StarsMt(ss) = tiandeguirenStars(stars_MonthDZ, stars_TimeTG, stars_TimeDZ) : ss += 1
        StarsMdy(tt) = tiandeguirenStars(stars_MonthDZ, selDXYtg, selDXYdz) : tt += 1
        StarsMln(uu) = tiandeguirenStars(stars_MonthDZ, selLNtg, selLNdz) : uu += 1
        StarsMy(pp) = liuxueStars(stars_MonthDZ, stars_YearDZ, stars_YearDZ) : pp += 1
        StarsMm(qq) = liuxueStars(stars_MonthDZ, stars_YearDZ, stars_MonthDZ) : qq += 1
        StarsMd(rr) = liuxueStars(stars_MonthDZ, stars_YearDZ, stars_DayDZ) : rr += 1
        StarsMt(ss) = liuxueStars(stars_MonthDZ, stars_YearDZ, stars_TimeDZ) : ss += 1
        StarsMdy(tt) = liuxueStars(stars_MonthDZ, stars_YearDZ, selDXYdz) : tt += 1
        StarsMln(uu) = liuxueStars(stars_MonthDZ, stars_YearDZ, selLNdz) : uu += 1
        ' chengfuStars depends on the year branch and the target branch only, even though its
        ' results land in month-keyed lists.
        StarsMy(pp) = chengfuStars(stars_YearDZ, stars_YearDZ) : pp += 1
        StarsMm(qq) = chengfuStars(stars_YearDZ, stars_MonthDZ) : qq += 1
        StarsMd(rr) = chengfuStars(stars_YearDZ, stars_DayDZ) : rr += 1
        StarsMt(ss) = chengfuStars(stars_YearDZ, stars_TimeDZ) : ss += 1
        StarsMdy(tt) = chengfuStars(stars_YearDZ, selDXYdz) : tt += 1
        StarsMln(uu) = chengfuStars(stars_YearDZ, selLNdz) : uu += 1
    End Sub

    ''' <summary>
    ''' Finds the row of table Stars_YearDayZsearchZ whose column 1 equals the year branch. For
    ''' every column from 2 to the last, it compares that row's cell with each target branch and
    ''' appends row 0's cell in that column to the matching year list. A second pass does the same
    ''' for the day branch's row into the day lists. A cell equal to two targets is appended to both
    ''' lists, and if no row matches, nothing is added.
    ''' </summary>
    Private Sub GetStars_YearDayZ_otherDZ(ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        '本函数用到这几个年日支、其他干支。包括第一组年支年和年支月、年支日、年支时，第二组日支年，日支月日，日支日时
        Dim colum As Integer
        ' colum is the last column index, so the inner loops include the final column.
        colum = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Columns.Count - 1
        ' Row 0 is read as the header row, and rows 1 to 12 must exist. A missing row throws
        ' instead of ending the search.
        For i As Integer = 1 To 12
            If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(1).ToString = stars_YearDZ Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_YearDZ Then
                        StarsYy(aa) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : aa += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_MonthDZ Then
                        StarsYm(bb) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : bb += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_DayDZ Then
                        StarsYd(cc) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : cc += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_TimeDZ Then
                        StarsYt(dd) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : dd += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = selDXYdz Then
                        StarsYdy(ee) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : ee += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = selLNdz Then
                        StarsYln(ff) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : ff += 1
                    End If
                Next
                ' Only the first row whose key matches is scanned, so a later row with the same
                ' key is ignored.
                Exit For
            End If
        Next
        ' The second scan restarts at row 1 with the day branch as key. It runs whether or not the
        ' first scan found a row.
        For i As Integer = 1 To 12
            If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(1).ToString = stars_DayDZ Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_YearDZ Then
                        StarsDy(gg) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : gg += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_MonthDZ Then
                        StarsDm(hh) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : hh += 1
                    End If
                    ' The keyed branch is also compared with itself, filling StarsDd just as the
                    ' first pass fills StarsYy.
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_DayDZ Then
                        StarsDd(ii) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : ii += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = stars_TimeDZ Then
                        StarsDt(jj) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : jj += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = selDXYdz Then
                        StarsDdy(kk) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : kk += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(i).Item(j).ToString = selLNdz Then
                        StarsDln(ll) = mdbDataSet_AppRun.Tables("Stars_YearDayZsearchZ").Rows(0).Item(j).ToString : ll += 1
                    End If
                Next
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same scan over Stars_YearZsearchZ, keyed only on the year branch. The year branch itself is
    ''' not among the targets, so StarsYy gets nothing from this table.
    ''' </summary>
    Private Sub GetStars_Year_otherDZ(ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        '本函数用到一个年支，一个其他支，对应生成第三组生成年支月、年支日、年支时；
        Dim colum As Integer
        colum = mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Columns.Count - 1
        For i As Integer = 1 To 12
            If mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(i).Item(1).ToString = stars_YearDZ Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(i).Item(j).ToString = stars_MonthDZ Then
                        StarsYm(bb) = mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(0).Item(j).ToString : bb += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(i).Item(j).ToString = stars_DayDZ Then
                        StarsYd(cc) = mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(0).Item(j).ToString : cc += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(i).Item(j).ToString = stars_TimeDZ Then
                        StarsYt(dd) = mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(0).Item(j).ToString : dd += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(i).Item(j).ToString = selDXYdz Then
                        StarsYdy(ee) = mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(0).Item(j).ToString : ee += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(i).Item(j).ToString = selLNdz Then
                        StarsYln(ff) = mdbDataSet_AppRun.Tables("Stars_YearZsearchZ").Rows(0).Item(j).ToString : ff += 1
                    End If
                Next
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same scan over Stars_YearDayGsearchZ, but the key in column 1 is a stem. Rows 1 to 10 are
    ''' searched first for the year stem and then for the day stem, and the cells are still compared
    ''' with branches.
    ''' </summary>
    Private Sub GetStars_YearDayG_otherDZ(ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        '本函数用到年天干的十个干在搜索表对应的行号，然后对应生成第四组生成。另外，再计算出日天干的十个干在搜索表对应的行号，对应生成第五组；
        Dim colum As Integer
        colum = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Columns.Count - 1
        For i As Integer = 1 To 10
            If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(1).ToString = stars_YearTG Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_YearDZ Then
                        StarsYy(aa) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : aa += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_MonthDZ Then
                        StarsYm(bb) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : bb += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_DayDZ Then
                        StarsYd(cc) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : cc += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_TimeDZ Then
                        StarsYt(dd) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : dd += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = selDXYdz Then
                        StarsYdy(ee) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : ee += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = selLNdz Then
                        StarsYln(ff) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : ff += 1
                    End If
                Next
                Exit For
            End If
        Next
        For i As Integer = 1 To 10
            If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(1).ToString = stars_DayTG Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_YearDZ Then
                        StarsDy(gg) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : gg += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_MonthDZ Then
                        StarsDm(hh) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : hh += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_DayDZ Then
                        StarsDd(ii) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : ii += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = stars_TimeDZ Then
                        StarsDt(jj) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : jj += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = selDXYdz Then
                        StarsDdy(kk) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : kk += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(i).Item(j).ToString = selLNdz Then
                        StarsDln(ll) = mdbDataSet_AppRun.Tables("Stars_YearDayGsearchZ").Rows(0).Item(j).ToString : ll += 1
                    End If
                Next
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keyed on the month branch in Stars_MonthZsearchZ. The targets are the year, day, time,
    ''' selDXY and selLN branches; the month branch itself is not one of them, so StarsMm gets
    ''' nothing here.
    ''' </summary>
    Private Sub GetStars_MonthZ_otherDZ(ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        '本函数用到月支与其他支相对应的地支；
        Dim colum As Integer
        colum = mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Columns.Count - 1
        For i As Integer = 1 To 12
            If mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(i).Item(1).ToString = stars_MonthDZ Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(i).Item(j).ToString = stars_YearDZ Then
                        StarsMy(pp) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(0).Item(j).ToString : pp += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(i).Item(j).ToString = stars_DayDZ Then
                        StarsMd(rr) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(0).Item(j).ToString : rr += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(i).Item(j).ToString = stars_TimeDZ Then
                        StarsMt(ss) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(0).Item(j).ToString : ss += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(i).Item(j).ToString = selDXYdz Then
                        StarsMdy(tt) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(0).Item(j).ToString : tt += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(i).Item(j).ToString = selLNdz Then
                        StarsMln(uu) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchZ").Rows(0).Item(j).ToString : uu += 1
                    End If
                Next
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keyed on the month branch in Stars_MonthZsearchG, but the cells are compared with stems. The
    ''' month stem is among them, which fills StarsMm, and the selDXY and selLN stems are the last
    ''' two targets.
    ''' </summary>
    Private Sub GetStars_MonthZ_otherTG(ByVal selDXYtg As String, ByVal selDXYdz As String, ByVal selLNtg As String, ByVal selLNdz As String)
        '本函数用到月支与其他柱相对应的天干；
        Dim colum As Integer
        colum = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Columns.Count - 1
        For i As Integer = 1 To 12
            If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(1).ToString = stars_MonthDZ Then
                For j As Integer = 2 To colum
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(j).ToString = stars_YearTG Then
                        StarsMy(pp) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(0).Item(j).ToString : pp += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(j).ToString = stars_MonthTG Then
                        StarsMm(qq) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(0).Item(j).ToString : qq += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(j).ToString = stars_DayTG Then
                        StarsMd(rr) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(0).Item(j).ToString : rr += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(j).ToString = stars_TimeTG Then
                        StarsMt(ss) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(0).Item(j).ToString : ss += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(j).ToString = selDXYtg Then
                        StarsMdy(tt) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(0).Item(j).ToString : tt += 1
                    End If
                    If mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(i).Item(j).ToString = selLNtg Then
                        StarsMln(uu) = mdbDataSet_AppRun.Tables("Stars_MonthZsearchG").Rows(0).Item(j).ToString : uu += 1
                    End If
                Next
                Exit For
            End If
        Next
    End Sub

#Region "  求年基星神柱神的所有函数"

    ''' <summary>
    ''' alt and fanben are parallel lists of two-character pairs. Every pair starts with a stem, so
    ''' a hit can only land on a pair boundary, and that position indexes the matching pair in
    ''' fanben. For example, 甲子 is at position 1, so Mid(fanben, 1, 2) is 戊午, and the result is
    ''' "返本煞" only when the other pillar is exactly 戊午. A year pillar not listed in alt returns "".
    ''' </summary>
    Private Function fanbenStars(ByVal nianTG As String, ByVal nianDZ As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", m123 As String = ""
        Dim alt As String = "甲子乙丑壬申癸酉丙子丁丑庚辰辛巳甲申乙酉壬辰癸巳甲午乙未壬寅癸卯丙午丁未庚戌辛亥甲寅乙卯壬戌癸亥"
        Dim p As Integer, fanbenGZ As String
        Dim fanben As String = "戊午己未丙寅丁卯庚午辛未甲戌乙亥戊寅己卯丙戌丁亥戊子己丑丙申丁酉庚子辛丑甲辰乙巳戊申己酉丙辰丁巳"
        p = InStr(alt, nianTG + nianDZ)
        If p <> 0 Then
            m123 = Mid(fanben, p, 2)
            If m123 = otherTG + otherDZ Then
                fanbenGZ = "返本煞"
                nianGZ = fanbenGZ
            End If
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' alt lists the branches backward from 子, twice over. i is always 3 (the first 戌), so j is the
    ''' year branch's position minus 2, wrapped into range by adding 12. Year 子 at position 1 gives
    ''' j = −1 → 11 → 寅, and year 戌 gives j = 1 → 子. The net effect is the branch two steps after
    ''' the year branch in 子-to-亥 order, and that branch must equal otherDZ.
    ''' </summary>
    Private Function chengfuStars(ByVal nianDZ As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", m123 As String = ""
        Dim alt As String = "子亥戌酉申未午巳辰卯寅丑子亥戌酉申未午巳辰卯寅丑"
        Dim j As Integer, i As Integer, chengfuGZ As String
        i = InStr(alt, "戌")
        j = InStr(alt, nianDZ) - i + 1
        If j > 0 Then
            j = j
        Else
            j = j + 12
        End If
        m123 = Mid(alt, j, 1)
        If m123 = otherDZ Then
            chengfuGZ = "浮沉煞"
            nianGZ = chengfuGZ
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' alt lists the branches in 子-to-亥 order, twice over. j = position of the year branch −
    ''' position of the month branch + 1, plus 12 when that is 0 or less. Month 寅 (3) with year 子
    ''' (1) gives j = −1 → 11 → 戌, so "流血煞" appears for a target branch of 戌. Month 子 with year 子
    ''' gives j = 1 → 子.
    ''' </summary>
    Private Function liuxueStars(ByVal yueDZ As String, ByVal nianDZ As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", m123 As String = ""
        Dim alt As String = "子丑寅卯辰巳午未申酉戌亥子丑寅卯辰巳午未申酉戌亥"
        Dim j As Integer, i As Integer, chengfuGZ As String
        i = InStr(alt, yueDZ)
        j = InStr(alt, nianDZ) - i + 1
        If j > 0 Then
            j = j
        Else
            j = j + 12
        End If
        m123 = Mid(alt, j, 1)
        If m123 = otherDZ Then
            chengfuGZ = "流血煞"
            nianGZ = chengfuGZ
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Runs two tests in turn. The element is the character after the pillar in alt (three
    ''' characters per entry, read at mz+2) and is tested against the target branch: 金 or 木 with 午
    ''' or 卯, 水 or 火 with 酉 or 戌, and 土 with 辰 or 巳. For example, 甲子 reads 金, and a target of 午
    ''' gives "童子". The month-branch test runs only when none of these match.
    ''' </summary>
    Private Function tongziStars(ByVal nianTG As String, ByVal nianDZ As String, ByVal yueDZ As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", fanbenGZ As String = "", tongyin As String = "", z As String = ""
        Dim alt As String = "甲子金乙丑金丙寅火丁卯火戊辰木己巳木庚午土辛未土壬申金癸酉金甲戌火乙亥火丙子水丁丑水戊寅土己卯土庚辰金辛巳金壬午木癸未木甲申水乙酉水丙戌土丁亥土戊子火己丑火庚寅木辛卯木壬辰水癸巳水甲午金乙未金丙申火丁酉火戊戌木己亥木庚子土辛丑土壬寅金癸卯金甲辰火乙巳火丙午水丁未水戊申土己酉土庚戌金辛亥金壬子木癸丑木甲寅水乙卯水丙辰土丁巳土戊午火己未火庚申木辛酉木壬戌水癸亥水 "
        Dim mz As Integer
        z = nianTG + nianDZ
        ' When no year pillar is passed, tongyin keeps its initial value, and none of the element
        ' tests can pass.
        If z <> "" Then mz = InStr(alt, z) : tongyin = Mid(alt, mz + 2, 1)
        If (tongyin = "金" Or tongyin = "木") And (otherDZ = "午" Or otherDZ = "卯") Then
            fanbenGZ = "童子" : nianGZ = fanbenGZ
        ElseIf (tongyin = "水" Or tongyin = "火") And (otherDZ = "酉" Or otherDZ = "戌") Then
            fanbenGZ = "童子" : nianGZ = fanbenGZ
        ElseIf tongyin = "土" And (otherDZ = "辰" Or otherDZ = "巳") Then
            fanbenGZ = "童子" : nianGZ = fanbenGZ
        Else
            ' A month in 寅卯辰 or 申酉戌 pairs with a target of 寅 or 子. A month in 亥子丑 or 巳午未 pairs
            ' with 卯, 未 or 辰.
            If ((yueDZ = "寅" Or yueDZ = "卯" Or yueDZ = "辰") Or (yueDZ = "申" Or yueDZ = "酉" Or yueDZ = "戌")) And (otherDZ = "寅" Or otherDZ = "子") Then
                fanbenGZ = "童子" : nianGZ = fanbenGZ
            ElseIf ((yueDZ = "亥" Or yueDZ = "子" Or yueDZ = "丑") Or (yueDZ = "巳" Or yueDZ = "午" Or yueDZ = "未")) And (otherDZ = "卯" Or otherDZ = "未" Or otherDZ = "辰") Then
                fanbenGZ = "童子" : nianGZ = fanbenGZ
            End If
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' The day pillar's element comes from alt, whose entries are four characters ending in a
    ''' full-width comma, with the element at mm1+2. The other pillar's element comes from alt0,
    ''' whose entries are three characters. Both must be found and equal: day 甲子 reads 水 in alt and
    ''' other 丙子 reads 水 in alt0, giving "四大空亡". alt lists 40 day pillars, and any other day pillar
    ''' returns "".
    ''' </summary>
    Private Function sidakongwangStars(ByVal riG As String, ByVal riZ As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim alt As String = "甲子水，乙丑水，丙寅水，丁卯水，戊辰水，己巳水，庚午水，辛未水，壬申水，癸酉水，甲申金，乙酉金，丙戌金，丁亥金，戊子金，己丑金，庚寅金，辛卯金，壬辰金，癸巳金，甲午水，乙未水，丙申水，丁酉水，戊戌水，己亥水，庚子水，辛丑水，壬寅水，癸卯水，甲寅金，乙卯金，丙辰金，丁巳金，戊午金，己未金，庚申金，辛酉金，壬戌金，癸亥金"
        Dim alt0 As String = "甲子金乙丑金丙寅火丁卯火戊辰木己巳木庚午土辛未土壬申金癸酉金甲戌火乙亥火丙子水丁丑水戊寅土己卯土庚辰金辛巳金壬午木癸未木甲申水乙酉水丙戌土丁亥土戊子火己丑火庚寅木辛卯木壬辰水癸巳水甲午金乙未金丙申火丁酉火戊戌木己亥木庚子土辛丑土壬寅金癸卯金甲辰火乙巳火丙午水丁未水戊申土己酉土庚戌金辛亥金壬子木癸丑木甲寅水乙卯水丙辰土丁巳土戊午火己未火庚申木辛酉木壬戌水癸亥水 "
        Dim mm1 As Integer, mm2 As Integer, z123 As String, z321 As String
        mm1 = InStr(alt, riG + riZ) : mm2 = InStr(alt0, otherTG + otherDZ)
        If mm1 <> 0 And mm2 <> 0 Then
            z123 = Mid(alt, mm1 + 2, 1) : z321 = Mid(alt0, mm2 + 2, 1)
            If z123 = z321 Then nayintongyin = "四大空亡" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Entries such as "甲遇丑卯，" are five characters long, and stems occur only at entry starts. The
    ''' stem's position plus 2 and plus 3 give the two required branches, which must equal otherDZ1
    ''' and otherDZ2 in that order. For example, 甲 needs 丑 then 卯. An unlisted stem returns "".
    ''' </summary>
    Private Function jialuStars(ByVal YorRTG As String, ByVal otherDZ1 As String, ByVal otherDZ2 As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim alt As String = "甲遇丑卯，乙遇寅辰，丙遇辰午，丁遇巳未，戊遇辰午，己遇巳未，庚遇未酉，辛遇申戌，壬遇戌子，癸遇亥丑"
        Dim mm As Integer, z1 As String, z2 As String
        mm = InStr(alt, YorRTG)
        If mm <> 0 Then
            z1 = Mid(alt, mm + 2, 1) : z2 = Mid(alt, mm + 3, 1)
            If z1 = otherDZ1 And z2 = otherDZ2 Then nayintongyin = "夹禄" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Entries are three characters long, stem then branch, so the branch sits right after the
    ''' stem's position. For example, 甲 requires 亥 and 庚 requires 巳.
    ''' </summary>
    Private Function anluStars(ByVal YorRTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim alt As String = "甲亥，乙戌，丙申，丁未，戊申，己未，庚巳，辛辰，壬寅，癸丑"
        Dim mm As Integer, zz As String
        mm = InStr(alt, YorRTG)
        If mm <> 0 Then
            zz = Mid(alt, mm + 1, 1)
            If zz = otherDZ Then nayintongyin = "暗禄" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' zs is prefixed with the full-width comma so that InStr can only hit an entry start. Each
    ''' entry is the comma, the pillar, 见 and the partner, so Mid at mm+4 for two characters is the
    ''' partner: 甲申 at 1 gives 庚寅. InStr returns only the first hit, so alt yields one partner per
    ''' pillar. alt2 is searched separately and can give a second partner: 丁巳 gives 丙午 from alt and
    ''' 戊午 from alt2. Either match sets "交禄".
    ''' </summary>
    Private Function jiaoluStars(ByVal YorRTG As String, ByVal YorRDZ As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim alt As String = "，甲申见庚寅，庚寅见甲申，乙酉见辛卯，辛卯见乙酉，丁巳见丙午，丙午见丁巳，丁巳见戊午，戊午见丁巳，己巳见丙午，丙午见己巳，壬午见丁亥，丁亥见壬午，丙子见癸巳，癸巳见丙子，壬子见癸亥，癸亥见壬子"
        Dim alt2 As String = "，丁巳见戊午，戊午见丁巳，己巳见戊午，戊午见己巳，壬午见己亥，己亥见壬午，戊子见癸巳，癸巳见戊子"
        Dim zs As String = "，" + YorRTG + YorRDZ, zx As String = otherTG + otherDZ
        Dim mm As Integer, mmz As Integer, z1 As String, z2 As String
        mm = InStr(alt, zs) : mmz = InStr(alt2, zs)
        z1 = Mid(alt, mm + 4, 2) : z2 = Mid(alt2, mmz + 4, 2)
        If z1 = zx Or z2 = zx Then nayintongyin = "交禄" : nianGZ = nayintongyin
        Return nianGZ
    End Function

    ''' <summary>
    ''' Only two pillar pairs count, 戊辰 with 丙午 and 丁巳 with 己未, each accepted in either order.
    ''' </summary>
    Private Function gongluStars(ByVal YorRTG As String, ByVal YorRDZ As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim z1 As String = YorRTG + YorRDZ, z2 As String = otherTG + otherDZ
        If (z1 = "戊辰" And z2 = "丙午") Or (z1 = "丙午" And z2 = "戊辰") Or (z1 = "丁巳" And z2 = "己未") Or (z1 = "己未" And z2 = "丁巳") Then
            nayintongyin = "拱禄" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Reads the time pillar alone; any of the four listed pillars gives "金神".
    ''' </summary>
    Private Function jinshenshaStars(ByVal shiTG As String, ByVal shiDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = "", z As String = shiTG + shiDZ
        If z = "癸酉" Or z = "己巳" Or z = "乙丑" Or z = "辛巳" Then
            nayintongyin = "金神" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' The month branch's group (寅卯辰, 巳午未, 申酉戌 or 亥子丑) selects which day pillar each label needs.
    ''' The labels are tried in order, and the first match wins. Month 卯 with day 乙卯 gives "天转", and
    ''' month 子 with day 丙午 gives "四废日". The result is "" when nothing matches.
    ''' </summary>
    Private Function yueteshuStars(ByVal yueDZ As String, ByVal riTG As String, ByVal riDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim z As String = riTG + riDZ
        If (InStr("寅卯辰", yueDZ) > 0 And z = "乙卯") Or (InStr("巳午未", yueDZ) > 0 And z = "丙午") Or
                (InStr("申酉戌", yueDZ) > 0 And z = "辛酉") Or (InStr("亥子丑", yueDZ) > 0 And z = "壬子") Then
            nayintongyin = "天转"
        ElseIf (InStr("寅卯辰", yueDZ) > 0 And z = "辛卯") Or (InStr("巳午未", yueDZ) > 0 And z = "戊午") Or
                (InStr("申酉戌", yueDZ) > 0 And z = "癸酉") Or (InStr("亥子丑", yueDZ) > 0 And z = "丙子") Then
            nayintongyin = "地转"
        ElseIf (InStr("寅卯辰", yueDZ) > 0 And z = "庚申") Or (InStr("巳午未", yueDZ) > 0 And z = "壬子") Or
                (InStr("申酉戌", yueDZ) > 0 And z = "甲寅") Or (InStr("亥子丑", yueDZ) > 0 And z = "丙午") Then
            nayintongyin = "四废日"
        ElseIf (InStr("寅卯辰", yueDZ) > 0 And z = "戊寅") Or (InStr("巳午未", yueDZ) > 0 And z = "甲午") Or
                (InStr("申酉戌", yueDZ) > 0 And z = "戊申") Or (InStr("亥子丑", yueDZ) > 0 And z = "甲子") Then
            nayintongyin = "天赦日"
        End If
        nianGZ = nayintongyin
        Return nianGZ
    End Function

    ''' <summary>
    ''' Entries such as "甲申酉," are four characters long, and each stem occurs once, so the two
    ''' characters after the stem are its branches. For example, 甲 gives 申 and 酉, and a time branch
    ''' of either one gives "截路空亡".
    ''' </summary>
    Private Function jielukwStars(ByVal riTG As String, ByVal shiDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim alt As String = "甲申酉,己申酉,乙午未,庚午未,丙辰巳,辛辰巳,丁寅卯,壬寅卯,戊子丑,癸子丑", dz1 As String, dz2 As String
        Dim mm As Integer
        mm = InStr(alt, riTG)
        dz1 = Mid(alt, mm + 1, 1) : dz2 = Mid(alt, mm + 2, 1)
        If shiDZ = dz1 Or shiDZ = dz2 Then
            nayintongyin = "截路空亡" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' dz1 is read from alt2 at the stem's position in alt, so 甲 gives 亥. dz2 is the character
    ''' right after the first occurrence of the day branch in alt3. The label needs otherDZ equal to
    ''' dz1 and dz2 equal to dz1's fixed partner in the condition: 子-丑, 寅-亥, 卯-戌, 辰-酉, 巳-申, 午-未, or
    ''' the reverse. For day 甲申, dz1 is 亥; 申 opens alt3, so dz2 is 寅, and other branch 亥 gives "垣城".
    ''' </summary>
    Private Function yuanchengStars(ByVal Rtg As String, ByVal Rdz As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", nayintongyin As String = ""
        Dim alt As String = "甲乙丙丁戊己庚辛壬癸"
        Dim alt2 As String = "亥午寅酉寅酉巳子申卯"
        Dim alt3 As String = "申寅子寅辰寅" & vbCrLf & "                           亥巳卯巳未巳" & vbCrLf & "                           寅申午申戌申" & vbCrLf & "                           巳亥酉亥丑亥"
        Dim dz1 As String, dz2 As String, mm1 As Integer, mm2 As Integer
        mm1 = InStr(alt, Rtg) : dz1 = Mid(alt2, mm1, 1)
        mm2 = InStr(alt3, Rdz) : dz2 = Mid(alt3, mm2 + 1, 1)
        If (dz1 = "子" And otherDZ = "子" And dz2 = "丑") Or (dz1 = "寅" And otherDZ = "寅" And dz2 = "亥") _
                        Or (dz1 = "卯" And otherDZ = "卯" And dz2 = "戌") Or (dz1 = "辰" And otherDZ = "辰" And dz2 = "酉") Or (dz1 = "巳" And otherDZ = "巳" And dz2 = "申") _
                        Or (dz1 = "午" And otherDZ = "午" And dz2 = "未") Or (dz1 = "丑" And otherDZ = "丑" And dz2 = "子") Or (dz1 = "亥" And otherDZ = "亥" And dz2 = "寅") _
                        Or (dz1 = "戌" And otherDZ = "戌" And dz2 = "卯") Or (dz1 = "酉" And otherDZ = "酉" And dz2 = "辰") Or (dz1 = "申" And otherDZ = "申" And dz2 = "巳") _
                        Or (dz1 = "未" And otherDZ = "未" And dz2 = "午") Then
            nayintongyin = "垣城" : nianGZ = nayintongyin
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' A plain membership test of the day pillar in the list. The 、 separators keep two
    ''' neighbouring entries from forming a false pillar, so 丙子 gives "阴阳差错".
    ''' </summary>
    Private Function yinchayangcuoStars(ByVal riTG As String, ByVal riDZ As String) As String
        Dim nianGZ As String = ""
        Dim alt As String = "丙子、丁丑、戊寅、辛卯、壬辰、癸巳、丙午、丁未、戊申、辛酉、壬戌、癸亥", z As String = riTG + riDZ
        If InStr(alt, z) > 0 Then
            nianGZ = "阴阳差错"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Same membership test over a shorter list. For example, 乙巳 or 壬子 gives "孤鸾寡鹊".
    ''' </summary>
    Private Function guluanguaqueStars(ByVal riTG As String, ByVal riDZ As String) As String
        Dim nianGZ As String = ""
        Dim alt As String = "乙巳、丁巳、辛亥、戊申、甲寅、丙午、戊午、壬子", z As String = riTG + riDZ
        If InStr(alt, z) > 0 Then
            nianGZ = "孤鸾寡鹊"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' The search runs over the whole string, so pillars in both the "八专" and the "九丑" lists count.
    ''' A pillar listed in both, such as 乙卯, still produces one label.
    ''' </summary>
    Private Function yingyufhStars(ByVal riTG As String, ByVal riDZ As String) As String
        Dim nianGZ As String = ""
        Dim alt As String = "八专甲寅、乙卯、己未、丁未、庚申、辛酉、戊戌、癸丑,九丑壬子、壬午、戊子、戊午、己酉、己卯、乙卯、辛酉、辛卯", z As String = riTG + riDZ
        If InStr(alt, z) > 0 Then
            nianGZ = "淫欲妨害"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' nanNv must be exactly "女", and only the pillar 戊午 qualifies. Each pillar is tested on its
    ''' own.
    ''' </summary>
    Private Function yinyangStars(ByVal tianGan As String, ByVal diZhi As String, ByVal nanNv As String) As String
        Dim nianGZ As String = ""
        If nanNv = "女" And tianGan + diZhi = "戊午" Then
            nianGZ = "阴阳煞"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Entries such as "甲子剑辰锋戌" are six characters long, so the branches sit at mm+3 and mm+5. Both
    ''' must appear among the year, month, time, selDXY and selLN branches joined in dz; the day
    ''' branch itself is not included. Day 甲子 needs both 辰 and 戌.
    ''' </summary>
    Private Function jianfengStars(ByVal riTG As String, ByVal riDZ As String, ByVal nianDZ As String, ByVal yueDZ As String, ByVal shiDZ As String, ByVal dayunDZ As String, ByVal linianDZ As String) As String
        Dim nianGZ As String = ""
        Dim alt As String = "甲子剑辰锋戌乙丑剑辰锋戌丙寅剑辰锋戌丁卯剑辰锋戌戊辰剑辰锋戌己巳剑辰锋戌庚午剑辰锋戌辛未剑辰锋戌壬申剑辰锋戌癸酉剑辰锋戌甲戌剑寅锋子乙亥剑寅锋子丙子剑寅锋子丁丑剑寅锋子戊寅剑寅锋子己卯剑寅锋子庚辰剑寅锋子辛巳剑寅锋子壬午剑寅锋子癸未剑寅锋子甲申剑子锋寅乙酉剑子锋寅丙戌剑子锋寅丁亥剑子锋寅戊子剑子锋寅己丑剑子锋寅庚寅剑子锋寅辛卯剑子锋寅壬辰剑子锋寅癸巳剑子锋寅甲午剑戌锋辰乙未剑戌锋辰丙申剑戌锋辰丁酉剑戌锋辰戊戌剑戌锋辰己亥剑戌锋辰庚子剑戌锋辰辛丑剑戌锋辰壬寅剑戌锋辰癸卯剑戌锋辰甲辰剑申锋午乙巳剑申锋午丙午剑申锋午丁未剑申锋午戊申剑申锋午己酉剑申锋午庚戌剑申锋午辛亥剑申锋午壬子剑申锋午癸丑剑申锋午甲寅剑午锋申乙卯剑午锋申丙辰剑午锋申丁巳剑午锋申戊午剑午锋申己未剑午锋申庚申剑午锋申辛酉剑午锋申壬戌剑午锋申癸亥剑午锋申"
        Dim mm As Integer, dz As String, dz1 As String, dz2 As String
        dz = nianDZ + yueDZ + shiDZ + dayunDZ + linianDZ
        mm = InStr(alt, riTG + riDZ) : dz1 = Mid(alt, mm + 3, 1) : dz2 = Mid(alt, mm + 5, 1)
        If InStr(dz, dz1) > 0 And InStr(dz, dz2) > 0 Then
            nianGZ = "剑锋煞"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' shuju1 and shuju2 hold eight-character groups (three branches, four stems, a comma) starting
    ''' at 1, 9, 17 and 25. p is moved back to its group's start, and then the 4th and 6th
    ''' characters of that group are read from each table. One stem from the shuju1 pair and one
    ''' from the shuju2 pair must both appear among the six stems in s. Month 午 gives p 2 → 1, t1 =
    ''' t2 = 丙 and u = g2 = 戊, so both 丙 and 戊 are required.
    ''' </summary>
    Private Function dexiuguirenStars(yueDZ As String, nianTG As String, yueTG As String, riTG As String, shiTG As String, dayunTG As String, liunianTG As String) As String
        Dim nianGZ As String = ""
        '亥、卯、未三合是木相关时间，申、子、辰三合是都是水相关时间，寅、午、戌三合是火相关时间，巳、酉、丑是金相关时间
        Dim shuju1 As String = "寅午戌丙丁丙丁,申子辰壬癸戊己,巳酉丑庚辛庚辛,亥卯未甲乙甲乙"
        Dim shuju2 As String = "寅午戌戊癸戊癸,申子辰丙辛甲己,巳酉丑乙庚乙庚,亥卯未丁壬丁壬"
        Dim t1 As String, s As String, t2 As String, u As String, g2 As String
        Dim p As Integer
        s = nianTG + yueTG + riTG + shiTG + dayunTG + liunianTG
        p = InStr(shuju1, yueDZ)
        If p = 2 Or p = 3 Then p = 1
        If p = 10 Or p = 11 Then p = 9
        If p = 18 Or p = 19 Then p = 17
        If p = 26 Or p = 27 Then p = 25
        t1 = Mid(shuju1, p + 3, 1) : t2 = Mid(shuju1, p + 5, 1)
        u = Mid(shuju2, p + 3, 1) : g2 = Mid(shuju2, p + 5, 1)
        If (InStr(s, t1) > 0 Or InStr(s, t2) > 0) And (InStr(s, u) > 0 Or InStr(s, g2) > 0) Then nianGZ = "德秀贵人"
        Return nianGZ
    End Function

    ''' <summary>
    ''' alt1 and alt2 are parallel, so the month branch's position picks one character: 寅 gives 丁
    ''' and 卯 gives 申. The label is set when either the target stem or the target branch equals it.
    ''' An unlisted month branch returns "".
    ''' </summary>
    Private Function tiandeguirenStars(ByVal yueDZ As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", tiandegui As String, m As Integer
        Dim alt1 As String = "寅卯辰巳午未申酉戌亥子丑", alt2 As String = "丁申壬辛亥甲癸寅丙乙巳庚"
        m = InStr(alt1, yueDZ)
        If m <> 0 Then
            tiandegui = Mid(alt2, m, 1)
            If otherTG = tiandegui Or otherDZ = tiandegui Then nianGZ = "天德贵人"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' alt1 and alt2 are parallel by position: 子 maps to 乙 and 午 to 癸. The label is set when the
    ''' time stem equals the mapped stem.
    ''' </summary>
    Private Function tianxingStars(ByVal nianridz As String, ByVal shiTG As String) As String
        Dim nianGZ As String = "", tianxingr As String, m As Integer
        Dim alt1 As String = "子丑寅卯辰巳午未申酉戌亥" : Dim alt2 As String = "乙乙庚辛辛壬癸癸丙丁丁戊"
        m = InStr(alt1, nianridz)
        tianxingr = Mid(alt2, m, 1)
        If shiTG = tianxingr Then nianGZ = "天刑煞"
        Return nianGZ
    End Function

    ''' <summary>
    ''' alt2 is alt1 with each adjacent pair swapped, so the day branch maps to its partner: 子↔午,
    ''' 丑↔亥, 寅↔戌, 卯↔酉, 辰↔申, 巳↔未. The label is set when the time branch is that partner.
    ''' </summary>
    Private Function tiantuStars(ByVal riDZ As String, ByVal shiDZ As String) As String
        Dim nianGZ As String = "", tiantuz As String, m As Integer
        Dim alt1 As String = "子午丑亥寅戌卯酉辰申巳未" : Dim alt2 As String = "午子亥丑戌寅酉卯申辰未巳"
        m = InStr(alt1, riDZ)
        tiantuz = Mid(alt2, m, 1)
        If shiDZ = tiantuz Then nianGZ = "天屠煞"
        Return nianGZ
    End Function

    ''' <summary>
    ''' All of 寅, 午 and 戌 must be among the four branches, and both 丙 and 丁 among the four stems. In
    ''' addition, none of 子 or 亥 may be present among the branches and none of 壬 or 癸 among the
    ''' stems.
    ''' </summary>
    Private Function tianhuoStars(ByVal nianTG As String, ByVal nianDZ As String, ByVal yueTG As String, ByVal yueDZ As String, ByVal riTG As String, ByVal riDZ As String, ByVal shiTG As String, ByVal shiDZ As String) As String
        Dim nianGZ As String = "", tiantuzhi As String = ""
        Dim tg As String = nianTG + yueTG + riTG + shiTG
        Dim dz As String = nianDZ + yueDZ + riDZ + shiDZ
        If InStr(dz, "寅") > 0 And InStr(dz, "午") > 0 And InStr(dz, "戌") > 0 And InStr(tg, "丙") > 0 And InStr(tg, "丁") > 0 Then
            If InStr(dz, "子") = 0 And InStr(dz, "亥") = 0 And InStr(tg, "壬") = 0 And InStr(tg, "癸") = 0 Then
                tiantuzhi = "天火煞"
            End If
        End If
        nianGZ = tiantuzhi
        Return nianGZ
    End Function

    ''' <summary>
    ''' With only four branches and four distinct required ones, each of 巳, 酉, 丑 and 申 must appear
    ''' exactly once.
    ''' </summary>
    Private Function guajianStars(ByVal nianDZ As String, ByVal yueDZ As String, ByVal riDZ As String, ByVal shiDZ As String) As String
        Dim nianGZ As String = "", dzs As String
        dzs = nianDZ + yueDZ + riDZ + shiDZ
        If InStr(dzs, "巳") > 0 And InStr(dzs, "酉") > 0 And InStr(dzs, "丑") > 0 And InStr(dzs, "申") > 0 Then
            nianGZ = "挂剑煞"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' The target branch's position in "子未丑" picks the required stem from alt: 子 needs 丙, and 未 or
    ''' 丑 needs 癸. Any other branch returns "".
    ''' </summary>
    Private Function shuiniStars(ByVal nianriTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", shuini As String, mm As Integer
        Dim alt As String = "丙癸癸"
        mm = InStr("子未丑", otherDZ)
        If mm <> 0 Then
            shuini = Mid(alt, mm, 1)
            If nianriTG = shuini Then nianGZ = "水溺煞"
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' Plain membership of the day pillar in the ten listed pillars. Every entry starts with a
    ''' stem, so a hit cannot straddle two entries.
    ''' </summary>
    Private Function shiedabaiStars(ByVal riTG As String, ByVal riDZ As String) As String
        Dim nianGZ As String = "", shiedabaiGZ As String
        Dim alt As String = "甲辰乙巳丙申丁亥戊戌己丑庚辰辛巳壬申癸亥", riZhu As String = riTG + riDZ
        If InStr(alt, riZhu) > 0 Then
            shiedabaiGZ = "十恶大败" : nianGZ = shiedabaiGZ
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' alt holds three pillars back to back, and zh1 and zh2 are the two pairs following the source
    ''' pillar. So 甲子 accepts 壬戌 or 丙寅, and 壬戌 accepts only 丙寅. 丙寅 has no pair after it. The test is
    ''' one-way: 壬戌 as the source does not accept 甲子.
    ''' </summary>
    Private Function wenyuStars(ByVal nianriTG As String, ByVal nianridz As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", wenyutongziu As String
        Dim alt As String = "甲子壬戌丙寅"
        Dim nianriD As String = nianriTG + nianridz
        Dim zh1 As String, zh2 As String, zh3 As String
        Dim m As Integer
        m = InStr(alt, nianriD) : zh1 = Mid(alt, m + 2, 2) : zh2 = Mid(alt, m + 4, 2)
        zh3 = otherTG + otherDZ
        If zh3 = zh1 Or zh3 = zh2 Then wenyutongziu = "文誉贵人" : nianGZ = wenyutongziu
        Return nianGZ
    End Function

    ''' <summary>
    ''' For a 戊 or 己 stem, all four of 辰, 戌, 丑 and 未 must be among the branches. Other stems read
    ''' the two branches after the stem in the three-character entries of taiji, and both must
    ''' appear: 甲 needs 子 and 午, and 壬 needs 申 and 巳.
    ''' </summary>
    Private Function taijigrStars(ByVal nianriTG As String, ByVal nianDZ As String, ByVal yueDZ As String, ByVal riDZ As String, ByVal shiDZ As String) As String
        Dim nianGZ As String = ""
        Dim taiji As String = "甲子午乙子午丙卯酉丁卯酉庚寅亥辛寅亥壬申巳癸申巳"
        Dim zhi As String = nianDZ + yueDZ + riDZ + shiDZ
        If nianriTG = "戊" Or nianriTG = "己" Then
            If InStr(zhi, "辰") > 0 And InStr(zhi, "戌") > 0 And InStr(zhi, "丑") > 0 And InStr(zhi, "未") > 0 Then nianGZ = "太极贵人"
        Else
            Dim p As Integer, taiji2 As String, taiji3 As String, i As Integer
            p = InStr(taiji, nianriTG) : taiji2 = Mid(taiji, p + 1, 1) : taiji3 = Mid(taiji, p + 2, 1)
            If nianriTG <> "" And InStr(zhi, taiji2) > 0 And InStr(zhi, taiji3) > 0 Then
                nianGZ = "太极贵人"
            ElseIf nianriTG = "戊" Or nianriTG = "己" Then
                For i = 1 To 4
                    taiji2 = Mid("辰戌丑未", i, 1)
                    If InStr(zhi, "申") > 0 And InStr(zhi, taiji2) > 0 Then
                        nianGZ = "太极贵人" : Exit For
                    End If
                Next i
            End If
        End If
        Return nianGZ
    End Function

    ''' <summary>
    ''' s covers year, month and day stems, and z covers month, day and time stems. The three
    ''' targets start with different stems, and a match in one window would force the other window
    ''' to start with 戊, 丙 or 壬, so at most one label can be set.
    ''' </summary>
    Private Function sanqiStars(ByVal nianTG As String, ByVal yueTG As String, ByVal riTG As String, ByVal shiTG As String) As String
        Dim nianGZ As String = ""
        Dim s As String = nianTG + yueTG + riTG, z As String = yueTG + riTG + shiTG
        If s = "甲戊庚" Or z = "甲戊庚" Then nianGZ = "天上三奇"
        If s = "乙丙丁" Or z = "乙丙丁" Then nianGZ = "地上三奇"
        If s = "辛壬癸" Or z = "辛壬癸" Then nianGZ = "人间（水中）三奇"
        Return nianGZ
    End Function

    ''' <summary>
    ''' The source pillar's element is the character after it in alt. A target branch tied to that
    ''' element gives a 学堂 or 词馆 label: 正 for the one exact pillar listed and 偏 otherwise. A fixed
    ''' target pillar gives "正印贵人". For a source of 甲子 (金), 辛巳 gives "正学堂", 癸巳 gives "偏学堂" and 乙丑
    ''' gives "正印贵人". The branch sets of the three tests do not overlap, so at most one label
    ''' results.
    ''' </summary>
    Private Function nayinStars(ByVal nianriTG As String, ByVal nianridz As String, ByVal otherTG As String, ByVal otherDZ As String) As String
        Dim nianGZ As String = "", nayinxueT As String = "", nayintongyin As String = ""
        Dim alt As String = "甲子金乙丑金丙寅火丁卯火戊辰木己巳木庚午土辛未土壬申金癸酉金甲戌火乙亥火丙子水丁丑水戊寅土己卯土庚辰金辛巳金壬午木癸未木甲申水乙酉水丙戌土丁亥土戊子火己丑火庚寅木辛卯木壬辰水癸巳水甲午金乙未金丙申火丁酉火戊戌木己亥木庚子土辛丑土壬寅金癸卯金甲辰火乙巳火丙午水丁未水戊申土己酉土庚戌金辛亥金壬子木癸丑木甲寅水乙卯水丙辰土丁巳土戊午火己未火庚申木辛酉木壬戌水癸亥水 "
        Dim m As Integer, z As String, z2 As String
        z = nianriTG + nianridz : z2 = otherTG + otherDZ
        m = InStr(alt, z) : nayinxueT = Mid(alt, m + 2, 1)
        If (nayinxueT = "金" And otherDZ = "巳") Or (nayinxueT = "木" And otherDZ = "亥") Or
                (nayinxueT = "水" And otherDZ = "申") Or (nayinxueT = "土" And otherDZ = "申") Or (nayinxueT = "火" And otherDZ = "寅") Then
            If (nayinxueT = "金" And z2 = "辛巳") Or (nayinxueT = "木" And z2 = "己亥") Or (nayinxueT = "水" And z2 = "甲申") Or
                    (nayinxueT = "土" And z2 = "戊申") Or (nayinxueT = "火" And z2 = "丙寅") Then
                nayintongyin = "正学堂"
            Else
                nayintongyin = "偏学堂"
            End If
        End If
        If (nayinxueT = "金" And otherDZ = "申") Or (nayinxueT = "木" And otherDZ = "寅") Or
                (nayinxueT = "水" And otherDZ = "亥") Or (nayinxueT = "土" And otherDZ = "亥") Or (nayinxueT = "火" And otherDZ = "巳") Then
            If (nayinxueT = "金" And z2 = "壬申") Or (nayinxueT = "木" And z2 = "庚寅") Or
                    (nayinxueT = "水" And z2 = "癸亥") Or (nayinxueT = "土" And z2 = "丁亥") Or (nayinxueT = "火" And z2 = "乙巳") Then
                nayintongyin = "正词馆"
            Else
                nayintongyin = "偏词馆"
            End If
        End If
        If (nayinxueT = "水" And z2 = "壬辰") Or (nayinxueT = "土" And z2 = "壬辰") Or (nayinxueT = "水" And z2 = "丙辰") Or (nayinxueT = "土" And z2 = "丙辰") Or (nayinxueT = "金" And z2 = "乙丑") Or
                (nayinxueT = "木" And z2 = "癸未") Or (nayinxueT = "火" And z2 = "甲戌") Then
            nayintongyin = "正印贵人"
        End If
        nianGZ = nayintongyin : Return nianGZ
    End Function

    ''' <summary>
    ''' Only the four listed day pillars give "魁罡".
    ''' </summary>
    Private Function kuigangStars(ByVal riTG As String, ByVal riDZ As String) As String
        Dim nianGZ As String = "", z As String = riTG + riDZ
        If z = "庚辰" Or z = "壬辰" Or z = "戊戌" Or z = "庚戌" Then nianGZ = "魁罡"
        Return nianGZ
    End Function

#End Region

#Region "  求年上神煞的所有函数"
    ''' <summary>
    ''' n and k are 1-based positions in diZhi, and the difference is wrapped into 1..12, so equal
    ''' branches give 12. Source 子 (1) with target 卯 (4) gives k = 3, which reads as "勾煞" for 阳男 or
    ''' 阴女 and as "绞煞" otherwise. The second branch mirrors the first, with k and 12 − k swapping
    ''' roles, so 7 becomes 5 and 3 and 9 trade labels.
    ''' </summary>
    Private Function TGYYluStars(ByVal YoR As String, ByVal otherDZ As String, ByVal NVaYY As String) As String
        Dim nianGZ As String = "", n As Integer, k As Integer
        Dim TGYYlu As String = ""
        n = InStr(diZhi, otherDZ)
        k = InStr(diZhi, YoR)
        If n - k > 0 Then
            k = (n - k)
        Else
            k = (n - k) + 12
        End If

        If NVaYY = "阳男" Or NVaYY = "阴女" Then
            If k = 3 Then TGYYlu = "勾煞"
            If k = 7 Then TGYYlu = "元辰"
            If k = 9 Then TGYYlu = "绞煞"
        Else
            If k = 3 Then TGYYlu = "绞煞"
            If k = 5 Then TGYYlu = "元辰"
            If k = 9 Then TGYYlu = "勾煞"
        End If
        nianGZ = TGYYlu
        Return nianGZ
    End Function

#End Region

    ''' <summary>
    ''' For each array, joins the non-empty entries from slot 1 up to its counter with single spaces
    ''' and puts the result into one text box on SubMain.Form_StarsList. The counters must still
    ''' hold the values GetStars left, and the arrays must have been cleared by ShuchuStars first.
    ''' </summary>
    Private Sub printStars()
        Dim z As String, y As Integer
        z = ""
        ' The loop runs up to the counter inclusive. That slot is one past the last write and was
        ' cleared to "", so the filter skips it along with every empty rule result.
        For y = 1 To aa
            If StarsYy(y) <> "" Then z = z & StarsYy(y) & " "
        Next
        ' Trim removes the space left after the final entry, and an all-empty list leaves the box
        ' blank.
        SubMain.Form_StarsList.YgzY.Text = Trim(z)

        z = ""
        For y = 1 To bb
            If StarsYm(y) <> "" Then z = z & StarsYm(y) & " "
        Next
        SubMain.Form_StarsList.YgzM.Text = Trim(z)

        z = ""
        For y = 1 To cc
            If StarsYd(y) <> "" Then z = z & StarsYd(y) & " "
        Next
        SubMain.Form_StarsList.YgzD.Text = Trim(z)

        z = ""
        For y = 1 To dd
            If StarsYt(y) <> "" Then z = z & StarsYt(y) & " "
        Next
        SubMain.Form_StarsList.YgzT.Text = Trim(z)

        z = ""
        For y = 1 To ee
            If StarsYdy(y) <> "" Then z = z & StarsYdy(y) & " "
        Next
        SubMain.Form_StarsList.YgzDY.Text = Trim(z)

        z = ""
        For y = 1 To ff
            If StarsYln(y) <> "" Then z = z & StarsYln(y) & " "
        Next
        SubMain.Form_StarsList.YgzLN.Text = Trim(z)

        z = ""
        For y = 1 To gg
            If StarsDy(y) <> "" Then z = z & StarsDy(y) & " "
        Next
        SubMain.Form_StarsList.DgzY.Text = Trim(z)

        z = ""
        For y = 1 To hh
            If StarsDm(y) <> "" Then z = z & StarsDm(y) & " "
        Next
        SubMain.Form_StarsList.DgzM.Text = Trim(z)

        z = ""
        For y = 1 To ii
            If StarsDd(y) <> "" Then z = z & StarsDd(y) & " "
        Next
        SubMain.Form_StarsList.DgzD.Text = Trim(z)

        z = ""
        For y = 1 To jj
            If StarsDt(y) <> "" Then z = z & StarsDt(y) & " "
        Next
        SubMain.Form_StarsList.DgzT.Text = Trim(z)

        z = ""
        For y = 1 To kk
            If StarsDdy(y) <> "" Then z = z & StarsDdy(y) & " "
        Next
        SubMain.Form_StarsList.DgzDY.Text = Trim(z)

        z = ""
        For y = 1 To ll
            If StarsDln(y) <> "" Then z = z & StarsDln(y) & " "
        Next
        SubMain.Form_StarsList.DgzLN.Text = Trim(z)

        ' The month-keyed lists use counters pp to uu, which were filled by the month table scans
        ' and the month rules.
        z = ""
        For y = 1 To pp
            If StarsMy(y) <> "" Then z = z & StarsMy(y) & " "
        Next
        SubMain.Form_StarsList.MgzY.Text = Trim(z)

        z = ""
        For y = 1 To qq
            If StarsMm(y) <> "" Then z = z & StarsMm(y) & " "
        Next
        SubMain.Form_StarsList.MgzM.Text = Trim(z)

        z = ""
        For y = 1 To rr
            If StarsMd(y) <> "" Then z = z & StarsMd(y) & " "
        Next
        SubMain.Form_StarsList.MgzD.Text = Trim(z)

        z = ""
        For y = 1 To ss
            If StarsMt(y) <> "" Then z = z & StarsMt(y) & " "
        Next
        SubMain.Form_StarsList.MgzT.Text = Trim(z)

        z = ""
        For y = 1 To tt
            If StarsMdy(y) <> "" Then z = z & StarsMdy(y) & " "
        Next
        SubMain.Form_StarsList.MgzDY.Text = Trim(z)

        z = ""
        For y = 1 To uu
            If StarsMln(y) <> "" Then z = z & StarsMln(y) & " "
        Next
        SubMain.Form_StarsList.MgzLN.Text = Trim(z)

        '年日上的神煞
        z = ""
        ' StarsNianTs holds only the year-stem run of taijigrStars.
        For y = 1 To nn
            If StarsNianTs(y) <> "" Then z = z & StarsNianTs(y) & " "
        Next
        SubMain.Form_StarsList.YgzQT.Text = Trim(z)

        z = ""
        ' StarsRiTs holds the day-stem run of taijigrStars and then jianfengStars, in that order.
        For y = 1 To oo
            If StarsRiTs(y) <> "" Then z = z & StarsRiTs(y) & " "
        Next
        SubMain.Form_StarsList.DgzQT.Text = Trim(z)

        '特殊神煞
        z = ""
        ' StarsTs is shown last, in the TeShu box, in the order GetStars appended its rules.
        For y = 1 To mm
            If StarsTs(y) <> "" Then z = z & StarsTs(y) & " "
        Next
        SubMain.Form_StarsList.TeShu.Text = Trim(z)
    End Sub

End Module
End Namespace
