Imports System.Data.OleDb
Namespace telneria
''' <summary>
''' Reference tables (stars, patterns, judgements, equation of time, places) read once at start
''' from Appdata\AppRunData.mdb beside the program, and used by the plates and analysis windows.
''' </summary>
Module Module_AccessDatabase
    Public mdbDataSet_AppRun As New DataSet

    Private ReadOnly AppRunTables() As String = {"Stars_YearDayZsearchZ", "Stars_YearZsearchZ", "Stars_MonthZsearchZ",
        "Stars_MonthZsearchG", "Stars_YearDayGsearchZ", "Stars_ListDetail", "Geju_Panduan", "JianDauan_ShizhuRizhuDuan",
        "JianDauan_YuezhiRiganDuan", "JianDauan_RizhuDuan", "JianDauan_RiganWuxingYuezhi", "TrueSolarTime_Diff", "Citys", "Countrys"}

    Public Sub input_AccessDatabase()
        Dim conn As New OleDbConnection
        conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Appdata\AppRunData.mdb;Persist Security Info=False;"
        Try
            conn.Open()
            For Each tableName As String In AppRunTables
                Dim adapter As New OleDbDataAdapter(New OleDbCommand("select * from " & tableName, conn))
                adapter.Fill(mdbDataSet_AppRun, tableName)
            Next
        Catch ex As Exception
            MessageBox.Show("读取排盘数据失败，请重新安装程序。" & vbCrLf & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
End Module
End Namespace
