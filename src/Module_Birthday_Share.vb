Namespace telneria
''' <summary>
''' Typing helpers shared by the date combo boxes.
''' </summary>
Module Module_Birthday_Share
    ''' <summary>
    ''' 键抬起后整理输入：上一键不是数字（回车、方向键、点击后为 0）时，新打的数字重新开始一个值；
    ''' 打出的文字与某一项相同时选中该项。只能手选（DropDownList）的下拉框由控件自己按键查找。
    ''' </summary>
    Public Sub ComboBox_Format_Keyup(cb As ComboBox, e As KeyEventArgs, oldKeyCode As Integer)
        If cb.DropDownStyle = ComboBoxStyle.DropDownList Then Exit Sub
        Dim digit As Integer = KeyDigit(e.KeyCode)
        If digit < 0 Then Exit Sub
        ' Example: after Enter, typing 5 replaces the text with "5"; after 3, typing 5 keeps "35".
        If KeyDigit(oldKeyCode) < 0 And oldKeyCode <> Keys.Back Then
            cb.Text = digit.ToString
        End If
        ' Setting SelectedIndex can move the caret, so it is put back at the end afterwards.
        Dim index As Integer = cb.FindStringExact(cb.Text)
        If index >= 0 Then cb.SelectedIndex = index
        cb.SelectionStart = cb.Text.Length
    End Sub

    ''' <summary>
    ''' 只让数字和退格进入；数字打进去后比下拉项中最长的一项还长时不收。
    ''' </summary>
    Public Sub ComboBox_Format_Kepress(cb As ComboBox, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Back) Then Exit Sub
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
        ' An empty item list leaves maxLength at 0, which means no length limit.
        Dim maxLength As Integer = 0
        For Each item As Object In cb.Items
            maxLength = Math.Max(maxLength, item.ToString.Length)
        Next
        ' This is the text as it would read after the key replaces the selection. Example: longest
        ' item "12", text "12", typing 3 gives "123", which is rejected.
        Dim newText As String = cb.Text.Remove(cb.SelectionStart, cb.SelectionLength).Insert(cb.SelectionStart, e.KeyChar)
        If maxLength > 0 And newText.Length > maxLength Then e.Handled = True
    End Sub

    ' 数字键（主键盘或小键盘）对应的数字，其他键为 -1
    Private Function KeyDigit(keyCode As Integer) As Integer
        ' The digit keys and the keypad keys each run in consecutive codes, so NumPad7 minus
        ' NumPad0 gives 7.
        If keyCode >= Keys.D0 And keyCode <= Keys.D9 Then Return keyCode - Keys.D0
        If keyCode >= Keys.NumPad0 And keyCode <= Keys.NumPad9 Then Return keyCode - Keys.NumPad0
        Return -1
    End Function
End Module
End Namespace
