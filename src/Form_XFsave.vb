' Records a customer consultation. The form shows birth-chart details held in global variables,
' collects contact and consultation fields from its text boxes, and appends one row to a worksheet
' in a fixed Excel workbook through OLE DB. After every save attempt it copies SaveData.mdb from
' the user's application data folder to a fixed directory. A user close only hides the form, so
' the same instance and any text typed into it survive between uses.
Imports System.IO
Imports System.IO.File
Imports System.IO.Directory

Namespace telneria
Public Class Form_XFsave

    ''' <summary>
    ''' Cancelling the close keeps this instance alive so it can be shown again. The labels are
    ''' refreshed each time the form becomes visible, so they match the globals that Save reads.
    ''' </summary>
    Private Sub Form_XFsave_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons, such as application exit or system shutdown, are not cancelled, so
        ' the form can really close then.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Me.Hide()
        Main_Window.Focus()
    End Sub


    Private Sub Form_XFsave_Load(sender As Object, e As EventArgs) Handles MyBase.Load, MyBase.VisibleChanged
        Label_Name.Text = Global_BirPaipan_Name
        Label_Sex.Text = Global_BirPaipan_Sex
        Label_BornDivision.Text = Global_Province_BirPaipan + " " + Global_City_BirPaipan + " " + Global_Country_BirPaipan
        Label_Birthday.Text = Global_BirPaipan_GLBirthday.ToString()
        Label_BZ.Text = Global_BirPaipan_AllsizhuGZ
        ' This date is taken separately from the one saved, so the two can differ by the time the
        ' form stayed open.
        Label_zixunRIQI.Text = Now().ToString()
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        ' Empty or non-numeric text is refused with a message, before any connection opens.
        Dim CiShu As Integer
        Try
            CiShu = CInt(TextBox_zixunCISHU.Text)
        Catch ex As Exception
            MessageBox.Show("咨询次数必须是数字！")
            Exit Sub
        End Try
        Dim Money As Double
        ' Val reads the leading number and ignores the rest, so "12.5元" gives 12.5 and "abc" gives
        ' 0 without an error.
        If TextBox_Money.Text <> "" Then
            Money = Val(TextBox_Money.Text)
        Else
            Money = 0.00
        End If
        Dim strPathedit As String = "D:\2工作\自媒体\1 八字命理\3 客户资料\Customer\CustomerInfo.xls"
        Dim connexcel As New OleDb.OleDbConnection
        ' HDR=YES makes the first sheet row the column names used in the INSERT. Excel 8.0 matches
        ' the .xls format.
        connexcel.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0" & ";Data Source=" & strPathedit & ";Extended Properties='Excel 8.0; HDR=YES; IMEX=0;'"

        ' [2019$] addresses the worksheet named 2019.
        Dim insertstr As String = "INSERT INTO [2019$](客户姓名, 性别, 出生地, 生日（阳历）, 八字, 咨询日期, 咨询次数, 微信号, 微信, 微博, 手机, 其他, 其他信息, 客户信息和咨询问题, 分析结果, 打赏)VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        Dim cmdExcel As New OleDb.OleDbCommand(insertstr, connexcel)
        ' OLE DB binds ? markers by position and ignores these names, so the order of the values
        ' must match the column list exactly.
        cmdExcel.Parameters.AddWithValue("@Name", Global_BirPaipan_Name)
        cmdExcel.Parameters.AddWithValue("@Sex", Global_BirPaipan_Sex)
        cmdExcel.Parameters.AddWithValue("@BornDivision", Global_Province_BirPaipan & " " & Global_City_BirPaipan & " " & Global_Country_BirPaipan)
        cmdExcel.Parameters.AddWithValue("@Birthday", Global_BirPaipan_GLBirthday.ToString())
        cmdExcel.Parameters.AddWithValue("@BZ", Global_BirPaipan_AllsizhuGZ)
        cmdExcel.Parameters.AddWithValue("@zixunRIQI", Now().ToString())
        ' Numbers are sent as text, the same as every other value here.
        cmdExcel.Parameters.AddWithValue("@CiShu", CStr(CiShu))
        cmdExcel.Parameters.AddWithValue("@WechatNumber", TextBox_WechatNumber.Text)
        cmdExcel.Parameters.AddWithValue("@Wechat", TextBox_Wechat.Text)
        cmdExcel.Parameters.AddWithValue("@Weibo", TextBox_Weibo.Text)
        cmdExcel.Parameters.AddWithValue("@Mobile", TextBox_Mobile.Text)
        cmdExcel.Parameters.AddWithValue("@Other", TextBox_Other.Text)
        cmdExcel.Parameters.AddWithValue("@OtherInfo", TextBox_OtherInfo.Text)
        cmdExcel.Parameters.AddWithValue("@KehuZHUXUN", TextBox_KehuZHUXUN.Text)
        cmdExcel.Parameters.AddWithValue("@Fenxi", TextBox_Fenxi.Text)
        cmdExcel.Parameters.AddWithValue("@Money", CStr(Money))
        Try
            connexcel.Open()
            cmdExcel.ExecuteNonQuery()
            MessageBox.Show("保存客户信息成功！")
            Me.Hide()
            Main_Window.Focus()
        Catch ex As Exception
            MessageBox.Show("写入数据失败，请检查文件是否有损坏！")
        End Try
        ' Reached after both success and failure, so the connection is closed either way.
        connexcel.Close()
        connexcel.ConnectionString = Nothing
        cmdExcel.CommandText = Nothing
        cmdExcel = Nothing
        connexcel = Nothing

        ' The backup runs even when the insert failed, and it overwrites any existing copy.
        CopyfiletoCopy()

    End Sub


    Private Sub CopyfiletoCopy()
        Dim sourceFileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\" + "\SaveData.mdb"
        Dim targetDirectory As String = "D:\2工作\自媒体\1 八字命理\1 软件\1 V3.0版\EXE"
        Dim targetFileName As String = targetDirectory + "\SaveData.mdb"
        Try
            System.IO.File.Copy(sourceFileName, targetFileName, True)
        Catch ex As Exception
            MessageBox.Show("文件备份失败")
        End Try

    End Sub

End Class
End Namespace
