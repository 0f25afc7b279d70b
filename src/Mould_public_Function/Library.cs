/*
 * Loads a native library once and exposes its functions through thin static wrappers. The static
 * constructor picks the X64 or X86 subfolder to match the process bitness and loads the library
 * from there; every DllImport after that binds by bare file name to the module already in the
 * process. Most wrappers follow one pattern. They format DateTime inputs as slash-separated text,
 * pass a StringBuilder sized for the expected answer as an output buffer, and turn the filled text
 * into a string, a DateTime or an array by splitting on 'Q' or '；'. Those wrappers catch any
 * exception, show a message box, and return null, false or DateTime.Now. WuHuDunAllYear and
 * WuShuDunAllDay also read App_Const.Const_NayinArr.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using telneria.Mould_Public_Function;

namespace telneria.Mould_public_Function {
    public static class Library {
        /// <summary>
        /// Serves both as the DllImport target of every native entry point below and as the file
        /// name the static constructor loads. Once a module with this base name is in the process,
        /// the Windows loader resolves later imports by that name to it instead of searching again.
        /// Renaming the file means changing only this constant.
        /// </summary>
        private const string CurrentDll = "LorlaviaBaziBasic.dll";

        /// <summary>
        /// Runs once, before the first access to any member of Library, so the native module is
        /// loaded ahead of the first P/Invoke no matter which wrapper is called first.
        /// </summary>
        static Library() {
            try {
                // A 64-bit process gets "X64" joined to CurrentDll and a 32-bit process gets
                // "X86". The path is relative and is not joined to the executable's folder here,
                // so the Windows loader's search rules decide where it is found.
                string file = Path.Combine(Environment.Is64BitProcess ? "X64" : "X86", CurrentDll);
                // The returned module handle is not kept; the call only needs to happen so that
                // the module is already present when the imports bind. LoadLibraryA reports a
                // failed load by returning zero rather than by throwing, so the catch below only
                // sees exceptions raised on the managed side, such as in string marshalling.
                LoadLibraryA(file);
            }
            catch(Exception) {
                // Ends the whole process with exit code 1 instead of letting the static
                // constructor fail, which would turn every later use of Library into a
                // TypeInitializationException.
                Environment.Exit(1);
            }
        }


        //dateGLtoNLC-公历转农历
        #region ====================================================================dateGLtoNLC
        [DllImport("kernel32", EntryPoint = "LoadLibraryA")]
        private static extern nint LoadLibraryA([MarshalAs(UnmanagedType.LPStr)] string fileName);

        /// <summary>
        /// Every import in this class uses stdcall and Unicode strings. A StringBuilder parameter
        /// marked Out and LPWStr becomes a native wide-character buffer sized from the builder's
        /// capacity, and the native side writes into it. The int result of these imports is ignored
        /// by all wrappers that call them.
        /// </summary>
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int dateGLtoNLC(string strDate,
                                            [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                StringBuilder output);

        /// <summary>
        /// 公历日期转农历日期字符串。
        /// </summary>
        /// <param name="strDate">公历日期。</param>
        /// <returns></returns>
        public static string dateGLtoNL(DateTime strDate) {
            // The try covers the native call as well. A missing entry point or a failing call
            // surfaces as a message box and a null result rather than propagating.
            try {
                // The capacity sets the size of the buffer handed to native code, so it must hold
                // the longest text the native function writes for this call.
                StringBuilder output = new StringBuilder(18);
                // The backslash-escaped slashes make the separator a literal '/' whatever the
                // current culture's date separator is. HH gives a 24-hour clock, so nine in the
                // evening is sent as 21:00:00 after the four-digit year, two-digit month and
                // two-digit day.
                dateGLtoNLC(strDate.ToString("yyyy\\/MM\\/dd HH:mm:ss"), output);
                string strResult;
                // ToString copies the buffer into a new string, so clearing the builder on the
                // next lines does not touch the value returned.
                strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(System.Exception) {
                // The message asks the user to check the entered date. Callers have to handle the
                // null that follows.
                MessageBox.Show("程序无法计算农历日期，请检查您输入的公历日期是否正确。");
                return null;
            }
        }

        #endregion

        //dateNLtoGLC-农历转公历
        #region ====================================================================dateNLtoGLC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int dateNLtoGLC(int tYear, int tMonth, int tDay, bool secondMonth,
                                            [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                StringBuilder output);

        /// <summary>
        /// 农历日期转公历日期。
        /// </summary>
        /// <param name="tYear">农历年。</param>
        /// <param name="tMonth">农历月。</param>
        /// <param name="tDay">农历日。</param>
        /// <param name="secondMonth">是否闰月，默认false</param>
        /// <returns></returns>
        public static DateTime dateNLtoGL(int tYear, int tMonth, int tDay, bool secondMonth = false) {
            // Parses the native output into a DateTime. Any failure in the call or in the parse
            // ends in the catch, which returns the current local time.
            try {
                // Holds 25 characters, enough for the native date text that DateTime.Parse reads
                // back.
                StringBuilder output = new StringBuilder(25);
                dateNLtoGLC(tYear, tMonth, tDay, secondMonth, output);
                // DateTime.Parse uses the current thread culture, so the text the native side
                // writes must be a date format that culture accepts; otherwise a FormatException
                // lands in the catch.
                DateTime GLDateTime = DateTime.Parse(output.ToString());
                output.Clear();
                output = null;
                return GLDateTime;
            }
            catch(System.Exception) {
                MessageBox.Show("程序无法计算公历日期，请检查您输入的农历日期是否正确。");
                // A failure yields DateTime.Now, which has the same type as a real answer, so
                // callers cannot tell it apart from a computed date by type alone.
                return DateTime.Now;
            }
        }

        #endregion

        //NLMonDaysC-农历某月天数
        #region ====================================================================NLMonDaysC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int NLMonDaysC(int tYear, int tMonth, bool secondMonth);

        #endregion

        //GLMonthDaysC-公历某月天数
        #region ====================================================================GLMonthDaysC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int GLMonthDaysC(int nian, int yue);

        #endregion

        //AnyYearJieqiC-立春年
        #region ====================================================================AnyYearJieqiC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int AnyYearJieqiC(int PersonBirthdayYear,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 立春年，通过输入年份得到所有节气公历日期字符串。
        /// </summary>
        /// <param name="PersonBirthdayYear">年。</param>
        /// <returns></returns>
        public static DateTime[] AllJieqi(int PersonBirthdayYear) {
            // Asks the native side for a list of dates for the given year and returns them as a
            // 17-slot array whose meaningful entries are indexes 1 through 16.
            try {
                // Sized at 350 characters for sixteen date strings plus their 'Q' separators.
                StringBuilder output = new StringBuilder(350);
                AnyYearJieqiC(PersonBirthdayYear, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                string[] OutPutTemp = new string[17];
                // Splitting on 'Q' gives one piece per date. Pieces after the sixteenth are never
                // read, and fewer than sixteen pieces throw IndexOutOfRangeException inside the
                // loop, which ends in the null return.
                OutPutTemp = strResult.Split('Q');
                // Index 0 is never assigned, so it stays at default(DateTime), which is
                // DateTime.MinValue. Piece k lands in slot k+1; for example piece 0 goes to
                // AllDate[1] and piece 15 to AllDate[16].
                DateTime[] AllDate = new DateTime[17];
                for(int i = 1; i <= 16; i++) {
                    // Only space characters are trimmed. Convert.ToDateTime parses with the
                    // current culture, so a piece it cannot read throws and the method returns
                    // null.
                    AllDate[i] = Convert.ToDateTime(OutPutTemp[i - 1].Trim(' '));
                }
                return AllDate;
            }
            catch(System.Exception) {
                MessageBox.Show("程序无法计算立春年，请检查您输入的日期格式是否正确。");
                return null;
            }
        }


        #endregion


        //EveryYearTrueLichunTimeForXiaoyunC-求以出生日期为基准,向后100年内每年立春的具体真实时间
        #region ===============================================================EveryYearTrueLichunTimeForXiaoyunC

        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int EveryYearTrueLichunTimeForXiaoyunC(string Riqi,
                                                            [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                                StringBuilder output);

        /// <summary>
        /// 输出保存一百零一年的小运开始公历日期的日期数组，通过出生日期计算得出。
        /// </summary>
        /// <param name="Riqi">出生日期</param>
        /// <returns></returns>
        public static DateTime[] EveryYearTrueLichunTimeForXiaoyun(DateTime Riqi) {
            // Sends the formatted birth date and gets back 101 dates joined by 'Q'. Unlike
            // AllJieqi, the array is filled from index 0.
            try {
                // Sized at 2200 characters for the whole 'Q'-separated list of 101 dates.
                StringBuilder output = new StringBuilder(2200);
                EveryYearTrueLichunTimeForXiaoyunC(Riqi.ToString("yyyy\\/MM\\/dd HH:mm:ss"), output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                string[] OutPutTemp = new string[13];
                OutPutTemp = strResult.Split('Q');
                // Slot i takes piece i for i from 0 to 100, so the native text must contain at
                // least 101 pieces. With fewer, the loop throws and the method returns null; extra
                // pieces are ignored.
                DateTime[] AllDate = new DateTime[101];
                for(int i = 0; i <= 100; i++) {
                    // Surrounding spaces are trimmed before culture-dependent parsing by
                    // Convert.ToDateTime.
                    AllDate[i] = Convert.ToDateTime(OutPutTemp[i].Trim(' '));
                }
                return AllDate;
            }
            catch(System.Exception) {
                MessageBox.Show("程序无法计算立春年，请检查您输入的日期格式是否正确。");
                return null;
            }
        }


        #endregion


        //SizhuGanzhiC-四柱干支
        #region ====================================================================SizhuGanzhiC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int SizhuGanzhiC(string PersonBirthday, int ZishiType,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 四柱干支。
        /// </summary>
        /// <param name="strDate">公历日期。</param>
        /// <param name="ZishiType">子时类型，0为安子初换日，1为夜半换日。</param>
        /// <returns></returns>
        public static string SizhuGanzhi(DateTime strDate, int ZishiType) {
            // Returns the native text as is, after formatting the date and passing ZishiType
            // through unchanged.
            try {
                StringBuilder output = new StringBuilder(10);
                // The date string uses the same culture-independent slash format as the other date
                // inputs, and ZishiType is forwarded without checking its range.
                SizhuGanzhiC(strDate.ToString("yyyy\\/MM\\/dd HH:mm:ss"), ZishiType, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法转换四柱干支，请检查您输入的日期格式是否正确。");
                return null;
            }
        }


        #endregion

        //QiyunDescribeC-起运时间和起运概述
        #region ====================================================================QiyunDescribeC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int QiyunDescribeC(string PersonBirthday, string NVandYY, int outType,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 起运时间。
        /// </summary>
        /// <param name="PersonBirthday">公历日期。</param>
        /// <param name="NVandYY">阴阳男／阴阳女。</param>
        /// <returns></returns>
        public static DateTime QiyunShijian(DateTime PersonBirthday, string NVandYY) {
            // Shares QiyunDescribeC with QiyunGaishu. The outType argument picks the form of the
            // reply, and this method sends 0 and parses the reply as a DateTime.
            try {
                StringBuilder output = new StringBuilder(18);
                // NVandYY is passed straight through. The 0 here is what makes the native reply a
                // parseable date rather than descriptive text.
                QiyunDescribeC(PersonBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), NVandYY, 0, output);
                // Parsed with the current culture. A failure in the call or the parse returns
                // DateTime.Now from the catch.
                DateTime strResult = DateTime.Parse(output.ToString());
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("起运时间输出错误！");
                return DateTime.Now;
            }
        }

        /// <summary>
        /// 起运概述。
        /// </summary>
        /// <param name="PersonBirthday">公历日期。</param>
        /// <param name="NVandYY">阴阳男／阴阳女。</param>
        /// <returns></returns>
        public static string QiyunGaishu(DateTime PersonBirthday, string NVandYY) {
            // Same native call as QiyunShijian but with outType 1, and the reply is returned as
            // text without parsing.
            try {
                StringBuilder output = new StringBuilder(120);
                // outType 1 selects the text form; the buffer is sized at 120 characters for it.
                QiyunDescribeC(PersonBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), NVandYY, 1, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("起运概述输出错误！");
                return null;
            }
        }


        #endregion


        #region ======================================================================四柱基础====

        /// <summary>
        /// Takes one input string and fills the output buffer; only TianganYingyang below calls it.
        /// </summary>
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int TianganYingyangC(string inputTianGan,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// Takes two input strings and writes its answer into the output buffer; only TGshishen
        /// below calls it.
        /// </summary>
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int TGshishenC(string DayTianGan, string otherTianGan,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        //TianganYingyang-天干阴阳
        /// <summary>
        /// 天干阴阳。
        /// </summary>
        /// <param name="inputTianGan">天干。</param>
        /// <returns></returns>
        public static string TianganYingyang(string inputTianGan) {
            try {
                // A three-character buffer, so only a very short native answer fits.
                StringBuilder output = new StringBuilder(3);
                TianganYingyangC(inputTianGan, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算天干阴阳！");
                return null;
            }
        }

        //TGshishenC-天干十神
        /// <summary>
        /// 天干十神。
        /// </summary>
        /// <param name="DayTianGan">八字日干。</param>
        /// <param name="otherTianGan">其他干。</param>
        /// <returns></returns>
        public static string TGshishen(string DayTianGan, string otherTianGan) {
            try {
                // The parameterless StringBuilder constructor starts with a capacity of 16, which
                // becomes the size of the native output buffer.
                StringBuilder output = new StringBuilder();
                TGshishenC(DayTianGan, otherTianGan, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算天干十神！");
                return null;
            }
        }


        //AllZhuPaipanListC-六柱排盘清单
        #region ====================================================================AllZhuPaipanListC====
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int AllZhuPaipanListC(string SizhuGZ, string FlowZhuGZ, string Sex, bool ifFirstPaipan,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 六柱排盘清单
        /// </summary>
        /// <param name="SizhuGZ">八字完整干支</param>
        /// <param name="FlowZhuGZ">无需特意注明,数组最后一个要求填写“！”作为结束标志</param>
        /// <param name="Sex">男/女</param>
        /// <param name="ifFirstPaipan">用于判断计算哪一个数组</param>
        /// <returns></returns>
        public static string[,] AllZhuPaipanList(string SizhuGZ, string FlowZhuGZ, string Sex, bool ifFirstPaipan) {
            // Turns the native chart text into a two-dimensional array. ifFirstPaipan chooses both
            // what the native side computes and the shape of the result: 10 rows when true, 4 rows
            // when false, each with 15 columns.
            try {
                StringBuilder output = new StringBuilder(1200);
                AllZhuPaipanListC(SizhuGZ, FlowZhuGZ, Sex, ifFirstPaipan, output);
                // Ten bracketed labels are removed before splitting, so that only the values
                // remain between the full-width '；' separators. Removing them changes nothing else
                // in the text, so the pieces left must line up exactly with the cells filled
                // below.
                string[] splitTemp = output.ToString().Replace("[年柱]", "").Replace("[月柱]", "").Replace("[日柱]", "").Replace("[时柱]", "").Replace("[胎元]", "").Replace("[命宫]", "").Replace("[流年]", "").Replace("[流月]", "").Replace("[流日]", "").Replace("[流时]", "").Split('；');
                // True needs at least 150 pieces (10 × 15). With fewer, the copy loop throws and
                // the method ends at the catch with null.
                if(ifFirstPaipan) {
                    string[,] strResult = new string[10, 15];
                    int temp = 0;
                    for(int i = 0; i <= 9; i++) {
                        for(int j = 0; j <= 14; j++) {
                            // Pieces are laid out row by row: piece k goes to row k / 15 and
                            // column k % 15, so piece 17 becomes strResult[1, 2]. Pieces past the
                            // last cell are ignored.
                            strResult[i, j] = splitTemp[temp];
                            temp++;
                        }
                    }
                    return strResult;
                } else if(!ifFirstPaipan) {
                    // False needs at least 60 pieces (4 × 15), copied in the same row-by-row
                    // order.
                    string[,] strResult = new string[4, 15];
                    int temp = 0;
                    for(int i = 0; i <= 3; i++) {
                        for(int j = 0; j <= 14; j++) {
                            strResult[i, j] = splitTemp[temp];
                            temp++;
                        }
                    }
                    return strResult;
                }
                output.Clear();
                output = null;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算排盘清单！");
            }
            // Both branches return their array directly, so this null is the result only after an
            // exception has been reported.
            return null;
        }

        #endregion


        #endregion


        #region ====================================================================晚子时五虎遁五鼠遁独立算法====


        //WuHuDunC-五虎遁
        #region ====================================================================WuHuDunC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int WuHuDunC(string InputTG, string MonthDZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 五虎遁。
        /// </summary>
        /// <param name="InputTG">年干。</param>
        /// <param name="MonthDZ">月支。</param>
        /// <returns></returns>
        public static string WuHuDun(string InputTG, string MonthDZ) {
            try {
                // A three-character buffer for a short native answer. The result is also used by
                // WuHuDunAllYear to look up a table position.
                StringBuilder output = new StringBuilder(3);
                WuHuDunC(InputTG, MonthDZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算五虎遁！");
                return null;

            }
        }



        #endregion


        #region ===================================================================== 五虎遁列表 =====

        /// <summary>
        /// 五虎遁生成今年12个月纳音列表
        /// </summary>
        /// <param name="YearTG">年干</param>
        /// <returns>List<string></returns>
        public static List<string> WuHuDunAllYear(string YearTG) {
            // Appends "寅" to the WuHuDun result to form a key for the table lookup. If WuHuDun
            // fails, it has already shown a message and returned null; null plus "寅" is just "寅",
            // the lookup then finds no match and the list starts at index 0.
            var strTemp = WuHuDun(YearTG, "寅") + "寅";
            int InitialPoint = 0;
            // Linear scan of 60 entries of App_Const.Const_NayinArr, so that table must have at
            // least 60 elements. If the key occurs more than once, the last match wins because the
            // loop does not break.
            for(int i = 0; i <= 59; i++) {
                // Plain ordinal string equality, so the key must match a table entry character for
                // character, with no trimming.
                if(strTemp == App_Const.Const_NayinArr[i]) {
                    InitialPoint = i;
                }
            }
            int temp = InitialPoint;
            List<string> strResult = new List<string>();
            // Takes 12 consecutive table entries starting at the match and wraps from 59 back to
            // 0. A start of 55 yields indexes 55, 56, 57, 58, 59, 0, 1, 2, 3, 4, 5, 6.
            for(int i = 0; i <= 11; i++) {
                strResult.Add(App_Const.Const_NayinArr[temp]);
                temp++;
                // Resetting at 60 keeps the index inside the 60 entries that were searched above.
                if(temp == 60) {
                    temp = 0;
                }
            }
            return strResult;
        }

        #endregion

        //WuShuDunC-五鼠遁
        #region ====================================================================WuShuDunC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int WuShuDunC(string DayTG, string TimeDZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 五鼠遁。
        /// </summary>
        /// <param name="DayTG">日干。</param>
        /// <param name="TimeDZ">时支。</param>
        /// <returns></returns>
        public static string WuShuDun(string DayTG, string TimeDZ) {
            try {
                StringBuilder output = new StringBuilder(3);
                WuShuDunC(DayTG, TimeDZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算五鼠遁！");
                return null;
            }
        }



        /// <summary>
        /// 五鼠遁生成今日24小时纳音列表
        /// </summary>
        /// <param name="DayTG">日干</param>
        /// <returns>List<string></returns>
        public static List<string> WuShuDunAllDay(string DayTG) {
            // Same as WuHuDunAllYear, but the key is the WuShuDun result plus "子". A null result
            // from WuShuDun gives the key "子", which can leave the start at 0.
            var strTemp = WuShuDun(DayTG, "子") + "子";
            int InitialPoint = 0;
            for(int i = 0; i <= 59; i++) {
                // Searches the same 60-entry table. The last equal entry decides the start
                // position.
                if(strTemp == App_Const.Const_NayinArr[i]) {
                    InitialPoint = i;
                }
            }
            int temp = InitialPoint;
            List<string> strResult = new List<string>();
            // Collects exactly 12 entries, wrapping past index 59 back to 0, the same walk as in
            // WuHuDunAllYear.
            for(int i = 0; i <= 11; i++) {
                strResult.Add(App_Const.Const_NayinArr[temp]);
                temp++;
                if(temp == 60) {
                    temp = 0;
                }
            }
            return strResult;
        }


        #endregion

        #endregion


        //IfTiankeDichongBetweenTwoGZsC-天克地冲
        #region ====================================================================IfTiankeDichongBetweenTwoGZsC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern bool IfTiankeDichongBetweenTwoGZsC(string Zhu1, string Zhu2);

        /// <summary>
        /// 天克地冲。
        /// </summary>
        /// <param name="Zhu1">第一柱。</param>
        /// <param name="Zhu2">第二柱。</param>
        /// <returns></returns>
        public static bool IfTiankeDichong(string Zhu1, string Zhu2) {
            try {
                // The native bool is marshalled with the default four-byte Windows BOOL rules.
                // Convert.ToBoolean on a bool returns it unchanged.
                bool strResult = Convert.ToBoolean(IfTiankeDichongBetweenTwoGZsC(Zhu1, Zhu2));
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("天克地冲无法计算！");
                // A failure returns false, which looks the same to callers as a real negative
                // answer.
                return false;
            }
        }


        #endregion


        //IfTidndiXiangheBetweenTwoGZsC-天地相合
        #region ====================================================================IfTidndiXiangheBetweenTwoGZsC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern bool IfTidndiXiangheBetweenTwoGZsC(string Zhu1, string Zhu2);

        /// <summary>
        /// 天干地支相合。
        /// </summary>
        /// <param name="Zhu1">第一柱。</param>
        /// <param name="Zhu2">第二柱。</param>
        /// <returns></returns>
        public static bool IfTidndiXianghe(string Zhu1, string Zhu2) {
            try {
                // Same marshalling as IfTiankeDichong. A failure is reported and then treated as
                // false.
                bool strResult = Convert.ToBoolean(IfTidndiXiangheBetweenTwoGZsC(Zhu1, Zhu2));
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("天地相合无法计算！");
                return false;
            }
        }

        #endregion


        #region ulNianservants       

        //GZhechongDescribeC-干支合冲
        #region ====================================================================GZhechongDescribeC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int GZhechongDescribeC(string AllGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 干支合冲，分析中若有“天克地冲”“引”则表示不合。
        /// </summary>
        /// <param name="AllGZ">六柱顺序干支一行字符串。</param>
        /// <returns></returns>
        public static string GZhechongDescribe(string AllGZ) {
            try {
                // A 1500-character buffer for the native description text. The result string is
                // copied out by ToString before the builder reference is dropped.
                StringBuilder output = new StringBuilder(1500);
                GZhechongDescribeC(AllGZ, output);
                var strResult = output.ToString();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("干支合冲无法计算！");
                return null;
            }
        }


        #endregion

        //FuyinFanyinRemarkC-伏吟反吟
        #region ===================================================================FuyinFanyinRemarkC

        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int FuyinFanyinRemarkC(string inputGZ, string XyOrDyOrLn, bool IfIncludeDayun,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 伏吟反吟提示
        /// </summary>
        /// <param name="inputGZ">原局或者小运等</param>
        /// <param name="XyOrDyOrLn">XY小运,DY大运,LN流年</param>
        /// <param name="IfIncludeDayun">是否决定大运的天干</param>
        /// <returns></returns>
        public static string FuyinFanyinRemark(string inputGZ, string XyOrDyOrLn, bool IfIncludeDayun) {
            try {
                // A 500-character buffer for the native remark text.
                StringBuilder output = new StringBuilder(500);
                // All three arguments are forwarded unchanged. The code here does not check which
                // values XyOrDyOrLn accepts.
                FuyinFanyinRemarkC(inputGZ, XyOrDyOrLn, IfIncludeDayun, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算伏吟反吟提示！");
                return null;
            }
        }


        #endregion


        //Remark_HuankongC-换空提示
        #region ===================================================================Remark_HuankongC

        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int Remark_HuankongC(string inputGZ, bool IfIncludeDayun, bool IfIncludeXiaoyun,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 换空提示。
        /// </summary>
        /// <param name="inputGZ">原局干支。</param>
        /// <param name="IfIncludeDayun">是否包括大运。</param>
        /// <param name="IfIncludeXiaoyun">是否包括小运。</param>
        /// <returns></returns>
        public static string Remark_Huankong(string inputGZ, bool IfIncludeDayun, bool IfIncludeXiaoyun) {
            try {
                // Same 500-character buffer size as FuyinFanyinRemark. The two flags go straight
                // to the native call.
                StringBuilder output = new StringBuilder(500);
                Remark_HuankongC(inputGZ, IfIncludeDayun, IfIncludeXiaoyun, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算换空提示！");
                return null;
            }
        }

        #endregion


        //jjtfAndWxDescribeC-进交退伏绝和变五行
        #region ===================================================================jjtfAndWxDescribeC

        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int jjtfAndWxDescribeC(string SizhuGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 进交退绝五行状态描述（进神 交神 退神 绝神 稳定四柱）。
        /// </summary>
        /// <param name="SizhuGZ">原局干支。</param>
        /// <returns></returns>
        public static string jjtfAndWxDescribe(string SizhuGZ) {
            try {
                // An 80-character buffer; longer native text would have to fit within this
                // capacity.
                StringBuilder output = new StringBuilder(80);
                jjtfAndWxDescribeC(SizhuGZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算进交退伏等！");
                return null;
            }
        }


        #endregion

        //WuxingShuliangC-五行数量
        #region ====================================================================WuxingShuliangC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int WuxingShuliangC(string Tongji_AllGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 五行数量，通过八字干支字符串，统计金木水火土五行数量与多少。
        /// </summary>
        /// <param name="Tongji_AllGZ">八字干支。</param>
        /// <returns></returns>
        public static string WuxingShuliang(string Tongji_AllGZ) {
            try {
                // A 120-character buffer for the native count text, returned without parsing.
                StringBuilder output = new StringBuilder(120);
                WuxingShuliangC(Tongji_AllGZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算五行数量！");
                return null;
            }
        }


        #endregion

        //TaiyuanMinggongDescribeC-胎元命宫描述
        #region ====================================================================TaiyuanMinggongDescribeC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int TaiyuanMinggongDescribeC(string All_SizhuGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 胎元命宫描述。
        /// </summary>
        /// <param name="All_SizhuGZ">原局干支。</param>
        /// <returns></returns>
        public static string TaiyuanMinggongDescribe(string All_SizhuGZ) {
            try {
                // A 30-character buffer for a short native description.
                StringBuilder output = new StringBuilder(30);
                TaiyuanMinggongDescribeC(All_SizhuGZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算胎元命宫等！");
                return null;
            }
        }

        #endregion

        //RenyuansilingfenyeDescribeC-人元司令分野
        #region ====================================================================RenyuansilingfenyeDescribeC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int RenyuansilingfenyeDescribeC(string glBirthday, int Setting_RenYuanfenyeMode, string DiyRenyuansilingfenyeString,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 人元司令分野描述，通过出生公历日期，得到当前该出生日期的人元官员名称。
        /// </summary>
        /// <param name="glBirthday">出生公历日期。</param>
        /// <param name="Setting_RenYuanfenyeMode">用于判断判断计算内置或自定义的人元分野数据。</param>
        /// <param name="DiyRenyuansilingfenyeString">自定义人元分野数据。</param>
        /// <returns></returns>
        public static string RenyuansilingfenyeDescribe(DateTime glBirthday, int Setting_RenYuanfenyeMode, string DiyRenyuansilingfenyeString) {
            try {
                StringBuilder output = new StringBuilder(120);
                // The date is formatted with the shared slash pattern. The mode and the custom
                // data string are forwarded unchanged, so choosing between built-in and custom
                // data happens on the native side.
                RenyuansilingfenyeDescribeC(glBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), Setting_RenYuanfenyeMode, DiyRenyuansilingfenyeString, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算人元司令分野！");
                return null;
            }
        }

        #endregion


        //InputBirthdayStandardC-输入时间标准化
        #region ====================================================================InputBirthdayStandardC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int InputBirthdayStandardC(string inputText,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder ErrInfo);

        /// <summary>
        /// 输入时间标准化子程序，由于手动输入生日存在误差，程序无法判断输入时间是公历还是农历，通过该程序标准化。
        /// </summary>
        /// <param name="inputText">输入生日字符串。</param>
        /// <returns></returns>
        public static string InputBirthdayStandard(string inputText) {
            try {
                // Two buffers are passed: one for the standardized value (50 characters) and one
                // for an error message (100 characters) that the native side may fill.
                StringBuilder output = new StringBuilder(50);
                StringBuilder ErrInfo = new StringBuilder(100);
                InputBirthdayStandardC(inputText, output, ErrInfo);
                var strResult = output.ToString();
                // A non-empty error text is shown to the user, but the method still goes on to
                // return whatever was written to output, so a caller can get a result and a
                // warning together.
                if(!string.IsNullOrEmpty(ErrInfo.ToString())) {
                    MessageBox.Show(ErrInfo.ToString());
                }
                output.Clear();
                ErrInfo.Clear();
                output = null;
                ErrInfo = null;
                // An empty output buffer comes back as an empty string, not null. Null is returned
                // only when an exception was caught.
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行生日手动输入标准化！");
                return null;
            }
        }


        #endregion


        #endregion


        #region ulmodernUAIservants


        //ShuruGZcleanC-四柱干支标准化
        #region ====================================================================ShuruGZcleanC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int ShuruGZcleanC(string inputText,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder ErrInfo);

        /// <summary>
        /// 四柱干支标准化
        /// </summary>
        /// <param name="inputText">输入四柱干支</param>
        /// <returns></returns>
        public static string ShuruGZclean(string inputText) {
            try {
                // A 20-character result buffer and a 60-character error buffer. The native
                // signature requires both.
                StringBuilder output = new StringBuilder(20);
                StringBuilder ErrInfo = new StringBuilder(60);
                // Only the output buffer is read afterwards; the error buffer is cleared without
                // being shown, unlike in InputBirthdayStandard.
                ShuruGZcleanC(inputText, output, ErrInfo);
                var strResult = output.ToString();
                output.Clear();
                ErrInfo.Clear();
                output = null;
                ErrInfo = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行四柱干支标准化！");
                return null;
            }
        }


        #endregion

        //TrueSolartimeC-真太阳时
        #region ====================================================================TrueSolartimeC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int TrueSolartimeC(string Time_GL, double InputLongitude,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 真太阳时，输出由公历日期加上当地经纬度计算后的的真太阳时日期
        /// </summary>
        /// <param name="Time_GL">公历日期</param>
        /// <param name="InputLongitude">经度</param>
        /// <returns></returns>
        public static DateTime TrueSolartime(DateTime Time_GL, double InputLongitude) {
            try {
                StringBuilder output = new StringBuilder(25);
                // The longitude travels as a double, and the date uses the same
                // culture-independent slash format as the other inputs.
                TrueSolartimeC(Time_GL.ToString("yyyy\\/MM\\/dd HH:mm:ss"), InputLongitude, output);
                // The reply is parsed with the current culture. Any failure gives DateTime.Now
                // from the catch.
                DateTime strResult = DateTime.Parse(output.ToString());
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行真太阳时计算！");
                return DateTime.Now;
            }
        }


        #endregion

        //StarsListC-神煞列表
        #region ====================================================================StarsListC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int StarsListC(string AllGZ, string Sex,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 神煞列表，计算：天德、月德、天乙贵人、文昌、禄神、羊刃、勾绞煞、催官、生死簿、惊神、亡神、天医、孤辰寡宿、驿马、交轴囚。从0开始按顺序逐柱排列。
        /// </summary>
        /// <param name="AllGZ">原局干支</param>
        /// <param name="Sex">阴阳男/阴阳女</param>
        /// <returns></returns>
        public static string StarsList(string AllGZ, string Sex) {
            try {
                // A 3800-character buffer, the largest plain-text reply in this class apart from
                // the Xiaoyun list.
                StringBuilder output = new StringBuilder(3800);
                StarsListC(AllGZ, Sex, output);
                var strResult = output.ToString();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行神煞列表计算！");
                return null;
            }
        }


        #endregion


        //GejusListC-格局列表
        #region ====================================================================GejusListC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int GejusListC(string NianYueRiShiTaiGZ, string Sex,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 六柱格局列表。
        /// </summary>
        /// <param name="NianYueRiShiTaiGZ">六柱或四柱干支。</param>
        /// <param name="Sex">阴阳男/阴阳女。</param>
        /// <returns></returns>
        public static string GejusList(string NianYueRiShiTaiGZ, string Sex) {
            try {
                // A 2000-character buffer for the native list text, returned as is.
                StringBuilder output = new StringBuilder(2000);
                GejusListC(NianYueRiShiTaiGZ, Sex, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行格局列表计算！");
                return null;
            }
        }

        #endregion


        //OutputXiaoyunGanzhiYearAgeC-小运干支与年龄输出
        #region ====================================================================OutputXiaoyunGanzhiYearAgeC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int OutputXiaoyunGanzhiYearAgeC(string PersonBirthday, string SizhuGZ, string Sex, int XiaoYunStyle, bool ifSimpleType, bool ifChunGZPaipan,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 小运干支与年龄输出，年龄从0-99，一百柱呈一维排列。
        /// </summary>
        /// <param name="PersonBirthday">公历日期。</param>
        /// <param name="SizhuGZ">八字干支。</param>
        /// <param name="Sex">阴阳男/阴阳女。</param>
        /// <param name="XiaoYunStyle">小运类型，0为用大运15日起运算小运，1为用满8岁起运算小运。</param>
        /// <param name="ifSimpleType">是简简易类型还是全部类型，简易类型只显示岁数决干支，全部类型包含干支与干支十神和藏干天干十神等。</param>
        /// <param name="ifChunGZPaipan">是否用春节干支月排盘。</param>
        /// <returns></returns>
        public static string[,] OutputXiaoyunGanzhiYearAge(DateTime PersonBirthday, string SizhuGZ, string Sex, int XiaoYunStyle, bool ifSimpleType, bool ifChunGZPaipan) {
            try {
                // An 8000-character buffer for 100 entries. The shape of the array returned
                // depends on ifSimpleType.
                StringBuilder output = new StringBuilder(8000);
                OutputXiaoyunGanzhiYearAgeC(PersonBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), SizhuGZ, Sex, XiaoYunStyle, ifSimpleType, ifChunGZPaipan, output);
                string splitTemp = output.ToString();
                // In the simple form, each of the first 100 pieces split on '；' is cut by position
                // into three columns. Fewer than 100 pieces throw inside the loop and the method
                // returns null.
                if(ifSimpleType) {
                    string[] splitTemp_Simple = splitTemp.Split('；');
                    string[,] strResult_Simple = new string[100, 3];
                    for(int i = 0; i <= 99; i++) {
                        // Column 0 is the first two characters of each piece. A piece shorter than
                        // 2 characters makes Substring throw, and the catch returns null.
                        strResult_Simple[i, 0] = splitTemp_Simple[i].Substring(0, 2);
                        if(!ifChunGZPaipan) {
                            // Column 1 is the four characters at positions 2 to 5 and column 2 is
                            // the remainder from position 6. For a piece "AB1234XYZ" the columns
                            // are "AB", "1234" and "XYZ". A piece shorter than 6 characters
                            // throws.
                            strResult_Simple[i, 1] = splitTemp_Simple[i].Substring(2, 4);
                            strResult_Simple[i, 2] = splitTemp_Simple[i].Substring(6);
                        } else {
                            strResult_Simple[i, 1] = "";
                            strResult_Simple[i, 2] = "";
                        }
                    }
                    output.Clear();
                    output = null;
                    return strResult_Simple;
                } else if(!ifSimpleType) {
                    // Removes the ten labels "[运0]" through "[运9]" so they do not end up inside
                    // the pieces that are split out next.
                    for(int i = 0; i <= 9; i++) {
                        splitTemp = splitTemp.Replace($"[运{i}]", "");
                    }
                    string[] splitTemp_All = splitTemp.Split('；');
                    // The full form is 100 rows by 14 columns and needs at least 1400 pieces after
                    // splitting.
                    string[,] strResult_All = new string[100, 14];
                    int temp = 0;
                    for(int i = 0; i <= 99; i++) {
                        for(int j = 0; j <= 13; j++) {
                            // Pieces fill the array row by row: piece k goes to row k / 14 and
                            // column k % 14, so piece 30 lands at [2, 2].
                            strResult_All[i, j] = splitTemp_All[temp];
                            temp++;
                        }
                    }
                    output.Clear();
                    output = null;
                    return strResult_All;
                }
                return null;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行小运干支列表列表计算！");
                return null;
            }
        }


        #endregion

        //FlowYearListC-流年列表
        #region ====================================================================FlowYearListC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int FlowYearListC(string PersonBirthday, string Sex, int outType,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 流年列表。
        /// </summary>
        /// <param name="PersonBirthday">公历日期。</param>
        /// <param name="Sex">阴阳男/阴阳女。</param>
        /// <param name="outType">输出类型。</param>
        /// <returns></returns>
        public static string[,] FlowYearList(DateTime PersonBirthday, string Sex, int outType) {
            try {
                StringBuilder output = new StringBuilder(1000);
                FlowYearListC(PersonBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), Sex, outType, output);
                // Each of the first 100 pieces split on '；' becomes one row. outType is forwarded
                // without checking.
                string[] splitTemp = output.ToString().Split('；');
                string[,] strResult = new string[100, 2];
                for(int i = 0; i <= 99; i++) {
                    // Column 0 is the first two characters and column 1 is the rest. A piece "XY…"
                    // splits into "XY" and the remaining text, and a piece shorter than 2
                    // characters throws.
                    strResult[i, 0] = splitTemp[i].Substring(0, 2);
                    strResult[i, 1] = splitTemp[i].Substring(2);
                }
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行流年干支列表列表计算！");
                return null;
            }
        }

        #endregion

        #endregion


        //OutputDayunGanzhiC-大运干支
        #region ==============================================================大运====

        #region ===================================================OutputDayunGanzhiC   

        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int OutputDayunGanzhiC(string AllGZ, string Sex,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 大运干支，按顺序从0开始执行。
        /// </summary>
        /// <param name="AllGZ">原局干支。</param>
        /// <param name="Sex">阴阳男/阴阳女。</param>
        /// <returns></returns>
        public static string[] OutputDayunGanzhi(string AllGZ, string Sex) {
            try {
                // A 60-character buffer; only the first 20 characters are used below.
                StringBuilder output = new StringBuilder(60);
                OutputDayunGanzhiC(AllGZ, Sex, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                string[] strArray = new string[10];
                for(int i = 0; i <= 9; i++) {
                    // Cuts the text into ten consecutive two-character pairs; entry i comes from
                    // positions i*2 and i*2+1, so entry 3 is characters 6 and 7. Text shorter than
                    // 20 characters throws ArgumentOutOfRangeException and the method returns
                    // null.
                    strArray[i] = strResult.Substring(i * 2, 2);
                }
                return strArray;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行大运干支列表列表计算！");
                return null;
            }
        }

        #endregion

        //DayunPaipanListC-大运排盘列表
        #region ===================================================DayunPaipanListC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int DayunPaipanListC(string SizhuGZ, string PersonBirthday, string Sex, bool ifChunGZPaipan,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 大运排盘列表，按顺序计算十柱排盘列表后放入一个二维数组。
        /// </summary>
        /// <param name="SizhuGZ">八字干支。</param>
        /// <param name="PersonBirthday">公历日期。</param>
        /// <param name="Sex">阴阳男/阴阳女。</param>
        /// <param name="ifChunGZPaipan">是否用春节干支月排盘。</param>
        /// <returns></returns>
        public static string[,] DayunPaipanList(string SizhuGZ, DateTime PersonBirthday, string Sex, bool ifChunGZPaipan) {
            try {
                StringBuilder output = new StringBuilder(1200);
                DayunPaipanListC(SizhuGZ, PersonBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), Sex, ifChunGZPaipan, output);
                // The text is split on the full-width '；' with no labels removed first, unlike
                // AllZhuPaipanList.
                string[] splitTemp = output.ToString().Split('；');
                // 10 rows by 16 columns, so at least 160 pieces are needed; pieces after the 160th
                // are ignored.
                string[,] strResult = new string[10, 16];
                int Temp = 0;
                for(int i = 0; i <= 9; i++) {
                    for(int j = 0; j <= 15; j++) {
                        // Row-by-row copy: piece k lands at [k / 16, k % 16], so piece 20 becomes
                        // strResult[1, 4].
                        strResult[i, j] = splitTemp[Temp];
                        Temp++;
                    }
                }
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行大运排盘列表列表计算！");
                return null;
            }
        }

        #endregion

        #endregion


        #region ulNianservants====================================================================DayunPaipanAnyZhuListC单独运

        //DayunPaipanAnyZhuListC-独立大运
        #region ====================================================================DayunPaipanAnyZhuListC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int DayunPaipanAnyZhuListC(string SizhuGZ, string PersonBirthday, string Sex, bool ifChunGZPaipan, int ZhuNumber,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);



        /// <summary>
        /// 万年历独有功能，单柱大运排盘列表
        /// </summary>
        /// <param name="SizhuGZ">八字干支</param>
        /// <param name="PersonBirthday">公历日期</param>
        /// <param name="Sex">男/女</param>
        /// <param name="ZhuNumber">二维排盘数组第几行</param>
        /// <returns></returns>
        public static string[] DayunPaipanAnyZhuList(string SizhuGZ, DateTime PersonBirthday, string Sex, bool ifChunGZPaipan, int ZhuNumber) {
            try {
                StringBuilder output = new StringBuilder(200);
                // ZhuNumber and ifChunGZPaipan are forwarded unchanged; the native side decides
                // which row of the chart it returns.
                DayunPaipanAnyZhuListC(SizhuGZ, PersonBirthday.ToString("yyyy\\/MM\\/dd HH:mm:ss"), Sex, ifChunGZPaipan, ZhuNumber, output);
                var strResult = output.ToString();
                string[] OutPutTemp = new string[16];
                string[] strTemp = strResult.Split('；');
                // Copies the first 16 pieces into a fresh array. Fewer pieces throw and the method
                // returns null, and extra pieces are dropped.
                for(int i = 0; i <= 15; i++) {
                    OutPutTemp[i] = strTemp[i];
                }
                output.Clear();
                output = null;
                return OutPutTemp;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行单独大运排盘列表列表计算！");
                return null;
            }
        }


        #endregion


        #endregion


        #region ===== 当日纳音 单柱纳音 排盘 =====

        #region SingleZhuPaipanListC

        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int SingleZhuPaipanListC(string BenzhuTG, string BenzhuDZ, string nianTG, string yueTG, string riTG, string shiTG, string Sex, string ZhuName,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 单柱纳音排盘(本朱干支,年干,月干,日干,时干,男/女,柱名),最后一个必须为！
        /// </summary>
        /// <param name="BenzhuTG">本朱天干</param>
        /// <param name="BenzhuDZ">本朱地支</param>
        /// <param name="nianTG">年干</param>
        /// <param name="yueTG">月干</param>
        /// <param name="riTG">日干</param>
        /// <param name="shiTG">时干</param>
        /// <param name="Sex">男/女</param>
        /// <param name="ZhuName">柱名</param>
        /// <returns>string[]</returns>
        public static string[] SingleZhuPaipanList(string BenzhuTG, string BenzhuDZ, string nianTG, string yueTG, string riTG, string shiTG, string Sex, string ZhuName) {
            try {
                // A 100-character buffer for one row of 15 '；'-separated values.
                StringBuilder output = new StringBuilder(100);
                SingleZhuPaipanListC(BenzhuTG, BenzhuDZ, nianTG, yueTG, riTG, shiTG, Sex, ZhuName, output);
                var strResult = output.ToString();
                string[] OutPutTemp = new string[15];
                // Exactly 15 pieces are copied into the result. A shorter reply throws inside the
                // loop and ends in the null return.
                string[] strTemp = strResult.Split('；');
                for(int i = 0; i <= 14; i++) {
                    OutPutTemp[i] = strTemp[i];
                }
                output.Clear();
                output = null;
                return OutPutTemp;
            }
            catch(Exception) {
                MessageBox.Show("程序无法进行单独纳音排盘列表计算！");
                return null;
            }
        }

        #endregion

        #region ZhangShengC

        /// <summary>
        /// Takes two input strings whose expected layout is described in the wrapper's
        /// documentation, and fills the output buffer.
        /// </summary>
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int ZhangShengC(string mainTG, string bdDiZhi,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 长生算法(天干8个字符,最后一个为！请勿漏掉空格)
        /// </summary>
        /// <param name="mainTG">天干八个字符最后一个为！，天干8个字符,最后一个为！请勿漏掉空格</param>
        /// <param name="bdDiZhi">地支八个字符最后一个为！，天干8个字符,最后一个为！请勿漏掉空格</param>
        /// <returns>string</returns>
        public static string ZhangSheng(string mainTG, string bdDiZhi) {
            try {
                // Default capacity of 16 characters for the native reply.
                StringBuilder output = new StringBuilder();
                ZhangShengC(mainTG, bdDiZhi, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法长生数据！");
                return null;
            }
        }

        /// <summary>
        /// Takes one combined input string and writes a '；'-separated reply that AloneZhangShengs
        /// reshapes into 12 rows.
        /// </summary>
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int AloneZhangShengsC(string allGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 长生算法仅支持纳音
        /// </summary>
        /// <param name="allGZ">纳音</param>
        /// <returns>二维数据 string[12,8]</returns>
        public static string[,] AloneZhangShengs(string allGZ) {
            try {
                StringBuilder output = new StringBuilder(400);
                AloneZhangShengsC(allGZ, output);
                // Splitting on '；' must yield at least 96 pieces for the 12 × 8 grid that follows.
                string[] splitTemp = output.ToString().Split('；');
                // Filled row by row: piece k goes to [k / 8, k % 8], so piece 9 is strResult[1,
                // 1]. A shorter reply throws and the method returns null.
                string[,] strResult = new string[12, 8];
                int Temp = 0;
                for(int i = 0; i <= 11; i++) {
                    for(int j = 0; j <= 7; j++) {
                        strResult[i, j] = splitTemp[Temp];
                        Temp++;
                    }
                }
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法长生数据！");
                return null;
            }
        }
        #endregion

        #endregion

        //XunKongC-旬空展示
        #region ====================================================================XunKongC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int XunKongC(string Ganzhi,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 旬空。
        /// </summary>
        /// <param name="Ganzhi">本朱干支。</param>
        /// <returns></returns>
        public static string XunKong(string Ganzhi) {
            try {
                // Default capacity of 16 characters; the native text is returned unparsed.
                StringBuilder output = new StringBuilder();
                XunKongC(Ganzhi, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算旬空！");
                return null;
            }
        }

        #endregion


        //NaYinC-纳音
        #region ====================================================================NaYinC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int NaYinC(string Ganzhi,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 纳音。
        /// </summary>
        /// <param name="Ganzhi">本朱干支。</param>
        /// <returns></returns>
        public static string NaYin(string Ganzhi) {
            try {
                // A six-character buffer for a short native answer.
                StringBuilder output = new StringBuilder(6);
                NaYinC(Ganzhi, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算纳音！");
                return null;
            }
        }


        #endregion

        //yearGanzhiC-某年干支
        #region ====================================================================yearGanzhiC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int yearGanzhiC(int inputYear,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 某年干支。
        /// </summary>
        /// <param name="inputYear">阳历年数字。</param>
        /// <returns></returns>
        public static string yearGanzhi(int inputYear) {
            try {
                StringBuilder output = new StringBuilder();
                // The year goes to native code as a plain int with no range check here; the
                // default 16-character buffer receives the answer.
                yearGanzhiC(inputYear, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算某年干支！");
                return null;
            }
        }


        #endregion


        //XingzuoC-星座
        #region ====================================================================XingzuoC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int XingzuoC(string Birthday_GL,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 星座。
        /// </summary>
        /// <param name="Birthday_GL">公历日期。</param>
        /// <returns></returns>
        internal static string Xingzuo(DateTime Birthday_GL) {
            // Internal rather than public. Formats the date with the same slash pattern and
            // returns the native text, or null after a message box on failure.
            try {
                StringBuilder output = new StringBuilder();
                XingzuoC(Birthday_GL.ToString("yyyy\\/MM\\/dd HH:mm:ss"), output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法转换四柱干支，请检查您输入的日期格式是否正确。");
                return null;
            }
        }

        #endregion


        //QiangruoWangshuaiC-强弱旺衰
        #region ====================================================================QiangruoWangshuaiC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int QiangruoWangshuaiC(string AllSizhuGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 强弱旺衰计算。
        /// </summary>
        /// <param name="AllSizhuGZ">所有四柱干支。</param>
        /// <returns></returns>
        internal static string QiangruoWangshuai(string AllSizhuGZ) {
            // Internal wrapper over QiangruoWangshuaiC with a default 16-character buffer. The
            // failure message asks the user to reopen the program before charting again.
            try {
                StringBuilder output = new StringBuilder();
                QiangruoWangshuaiC(AllSizhuGZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算强弱旺衰，请重新打开程序后再排盘。");
                return null;
            }
        }


        #endregion


        //QiangruoC-强弱
        #region ====================================================================QiangruoC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int QiangruoC(string AllSizhuGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 强弱计算。
        /// </summary>
        /// <param name="AllSizhuGZ">所有四柱干支。</param>
        /// <returns></returns>
        internal static string Qiangruo(string AllSizhuGZ) {
            // Same pattern as QiangruoWangshuai but calls QiangruoC, again with a default
            // 16-character buffer.
            try {
                StringBuilder output = new StringBuilder();
                QiangruoC(AllSizhuGZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算强弱，请重新打开程序后再排盘。");
                return null;
            }
        }

        #endregion


        //WangshuaiC-旺衰
        #region ====================================================================WangshuaiC
        [DllImport(CurrentDll, CharSet = CharSet.Unicode, CallingConvention = CallingConvention.StdCall)]
        internal static extern int WangshuaiC(string AllSizhuGZ,
                                                [Out, MarshalAs(UnmanagedType.LPWStr)]
                                                    StringBuilder output);

        /// <summary>
        /// 旺衰计算。
        /// </summary>
        /// <param name="AllSizhuGZ">所有四柱干支。</param>
        /// <returns></returns>
        internal static string Wangshuai(string AllSizhuGZ) {
            // Same pattern as Qiangruo but calls WangshuaiC. It shows the same failure message
            // text as QiangruoWangshuai.
            try {
                StringBuilder output = new StringBuilder();
                WangshuaiC(AllSizhuGZ, output);
                var strResult = output.ToString();
                output.Clear();
                output = null;
                return strResult;
            }
            catch(Exception) {
                MessageBox.Show("程序无法计算强弱旺衰，请重新打开程序后再排盘。");
                return null;
            }
        }


        #endregion





    }
}
