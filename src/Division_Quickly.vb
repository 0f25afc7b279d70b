' Lets the user type at least two characters of a place name, finds every cell in the Countrys
' table whose text starts with that input, and shows each hit as a button. SearchDivision fills
' the shared province, city and county arrays, then calls AddControl once per hit, naming each
' button with its row index. Clicking a button reads that index back from the name, sends the
' stored row to the personal-info form, and may trigger its confirm step. The arrays must stay
' unchanged between the search and the click.
Namespace telneria
Public Class Division_Quickly

    '获取输入内容
    Dim InputText As String
    ''' <summary>
    ''' Index of the next button to add; AddControl uses it for the button's name and vertical
    ''' position.
    ''' </summary>
    Dim controlSX As Integer
    Dim outputDivision() As String
    ''' <summary>
    ''' Slots 0 to 100 at first, grown as needed, kept between searches. A clicked result button reads its row from
    ''' these, so they must stay unchanged until the next search.
    ''' </summary>
    Dim tempProvince(100), tempCity(100), tempCountry(100) As String


    Private Sub Form_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        SubMain.Main_Window.Label_Status.Text = "出生地快速输入窗口！"
    End Sub

    Private Sub Division_Quickly_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is turned into a hide, so the form and its current results are reused
        ' the next time it is shown. Other close reasons close the form normally.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        '若要隐藏窗体，不要执行窗口关闭时的操作
        e.Cancel = True
        Me.Hide()
        SubMain.Main_Window.Focus()

    End Sub

    Private Sub Division_Quickly_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_Search_Click(sender As Object, e As EventArgs) Handles Button_Search.Click
        InputText = TextBox_Division.Text
        ' Spaces are removed before the length checks, so "北 京" counts as two characters.
        InputText = Replace(InputText, " ", "")

        '文字太少，不予处理
        If InputText.Length < 2 Then
            MessageBox.Show("输入文字太少，最少2字")
            Exit Sub
        End If

        '文字太多时，不予处理
        If InputText.Length > 16 Then
            MessageBox.Show("输入文字太多，最多15字")
            Exit Sub
        End If

        SearchDivision()


    End Sub

    ''' <summary>
    ''' Pressing Enter runs the same checks and search as the Search button.
    ''' </summary>
    Private Sub TextBox_Division_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Division.KeyPress
        If e.KeyChar = vbCr Then
            InputText = TextBox_Division.Text
            InputText = Replace(InputText, " ", "")

            '文字太少，不予处理
            If InputText.Length < 2 Then
                MessageBox.Show("输入文字太少，最少2字")
                Exit Sub
            End If

            '文字太多时，不予处理
            If InputText.Length > 16 Then
                MessageBox.Show("输入文字太多，最多15字")
                Exit Sub
            End If

            SearchDivision()


        End If
    End Sub


    Private Sub SearchDivision()
        Dim Division_Row, Division_Column As Integer

        Division_Column = mdbDataSet_AppRun.Tables("Countrys").Columns.Count - 1
        Division_Row = mdbDataSet_AppRun.Tables("Countrys").Rows.Count - 1

        '定义临时变量，用于统计符合条件的数据个数，最后帮助定义输出数组
        Dim CountInputDivision As Integer = 0

        '搜索数组中符合条件的数据个数
        For i = 1 To Division_Column

            For j = 0 To Division_Row
                ' A cell shorter than the input cannot match, and this check also keeps the
                ' Substring below from failing.
                If InputText.Length <= mdbDataSet_AppRun.Tables("Countrys").Rows(j)(i).ToString.Length Then
                    ' The cell's prefix of the input's length is the Like pattern, and the input
                    ' is the text tested against it.
                    If InputText Like mdbDataSet_AppRun.Tables("Countrys").Rows(j)(i).ToString.Substring(0, InputText.Length) Then
                        ' Grows the arrays to double the current count. For example, the 102nd hit
                        ' has count 101, above the upper bound of 100, so the bound becomes 202.
                        If CountInputDivision > UBound(tempProvince) Then
                            ReDim Preserve tempProvince(CountInputDivision * 2), tempCity(CountInputDivision * 2), tempCountry(CountInputDivision * 2)
                        End If
                        '将所有满足条件的数据写入临时数组
                        Dim tempcolumnName As String = mdbDataSet_AppRun.Tables("Countrys").Columns.Item(i).ColumnName
                        '只有列名中存在"市级单位"字样才行
                        If tempcolumnName.Substring(tempcolumnName.Length - 4, 4) = "市级单位" Then
                            ' A city column holds its counties in the next column. The province
                            ' name is the column name minus its last six characters.
                            tempProvince(CountInputDivision) = tempcolumnName.Substring(0, tempcolumnName.Length - 6)
                            tempCity(CountInputDivision) = mdbDataSet_AppRun.Tables("Countrys").Rows(j)(i).ToString
                            tempCountry(CountInputDivision) = mdbDataSet_AppRun.Tables("Countrys").Rows(j)(i + 1).ToString
                        End If
                        '只有列名中存在"县级单位"字样才行
                        If tempcolumnName.Substring(tempcolumnName.Length - 4, 4) = "县级单位" Then
                            ' A county column takes its city from the previous column.
                            tempProvince(CountInputDivision) = tempcolumnName.Substring(0, tempcolumnName.Length - 6)
                            tempCity(CountInputDivision) = mdbDataSet_AppRun.Tables("Countrys").Rows(j)(i - 1).ToString
                            tempCountry(CountInputDivision) = mdbDataSet_AppRun.Tables("Countrys").Rows(j)(i).ToString
                        End If

                        CountInputDivision = CountInputDivision + 1
                    End If
                End If
            Next
        Next

        '将搜索到的符合条件的数据一一写入按钮，进行展示
        Panel_Division.Controls.Clear()
        ' Lets the cleared panel repaint before the new buttons are added.
        Application.DoEvents()
        controlSX = 0
        ' Declares count + 1 slots, so outputDivision(0) exists even when nothing matched and the
        ' check below can read it.
        ReDim outputDivision(CountInputDivision)

        For i = 0 To CountInputDivision - 1

            outputDivision(i) = tempProvince(i) & " " & tempCity(i) & " " & tempCountry(i)

            AddControl(outputDivision(i))
            controlSX = controlSX + 1
            Application.DoEvents()
        Next

        If outputDivision(0) = "" Then
            MessageBox.Show("未查询到相关数据，请修改查询文字。")
        End If


    End Sub

    Private Sub AddControl(ButtonText As String)
        Dim myControl As New Button()

        With myControl
            .Name = "Button" & controlSX
            .Font = New Font(myControl.Font.FontFamily, 10, myControl.Font.Style, myControl.Font.Unit)
            .Text = ButtonText
            .TextAlign = ContentAlignment.MiddleLeft
            .AutoSize = True
            .Width = Panel_Division.Width - 20
            .Height = 30
            ' Buttons stack 35 pixels apart, the 30-pixel height plus a 5-pixel gap. For example,
            ' the third button (controlSX = 2) sits at y = 70.
            .Location = New Point(0, (controlSX * (myControl.Height + 5)))
        End With

        Panel_Division.Controls.Add(myControl)

        ' Every result button shares this one handler, which tells the buttons apart only by their
        ' names.
        AddHandler myControl.Click, AddressOf button_Click '添加按钮事件处理器
    End Sub

    Private Sub button_Click(sender As Object, e As EventArgs)


        Dim controlsName As String = CType(sender, Button).Name

        Dim controlsLength As Integer = controlsName.Length
        '取出数组的序号
        Dim controlsNumber As Integer = controlsName.Substring(6, controlsLength - 6)


        '出生地输入值写入出生地输入框

        Dim tempDivision(4) As String
        ' Reads the arrays filled by the latest search. The button index equals the array index
        ' because both count up together.
        tempDivision(0) = tempProvince(controlsNumber)
        tempDivision(1) = tempCity(controlsNumber)
        tempDivision(2) = tempCountry(controlsNumber)
        tempDivision(3) = ""

        SubMain.PersonInfo_Frm.Refresh_BirthdayWin_Auto("Quickly输入Au12bbCD_Division", "", "2599/1/1 12:0:0", 0, 0, 0, 0, 0, tempDivision, False, False, False, False)

        ' With this setting on, the chart is also confirmed right away on the personal-info form.
        If Setting_ZeriYesNo = True Then
            SubMain.PersonInfo_Frm.Paipan_ConfirmKeyDwon()
        End If

        MessageBox.Show("所选出生地已经自动输入到生日排盘界面！")

    End Sub


    Private Sub TextBox_Division_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox_Division.MouseDoubleClick
        TextBox_Division.SelectAll()

    End Sub

    Private Sub ToolStripMenuItem_Help_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Help.Click
        Try
            ' Any error while opening the help page is ignored.
            System.Diagnostics.Process.Start("https://www.software-help.example/software/xfbz/v3/help/searchdivision.html")
        Catch ex As Exception

        End Try


    End Sub

End Class
End Namespace
