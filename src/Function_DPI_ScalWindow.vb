' Scales a form's controls in proportion to new size factors. setTag records each control's
' original geometry and font size in its Tag, recursing into containers, and setControls later
' reads those back. setTag must run first, because setControls parses every Tag.
Namespace telneria
Module Function_DPI_ScalWindow

    '设置窗体大小，当窗体最大化的时候，窗体自动调整
    Public Sub setTag(ByVal obj As Control)
        For Each con As Control In obj.Controls
            ' The field order width:height:left:top:fontsize is what setControls reads back by
            ' index.
            con.Tag = con.Width & ":" & con.Height & ":" & con.Left & ":" & con.Top & ":" & con.Font.Size
            If con.Controls.Count > 0 Then
                setTag(con)
            End If
        Next
    End Sub

    '动态设置控件的大小和字体的大小 根据窗体
    Public Sub setControls(ByVal newx As Double, ByVal newy As Double, ByVal obj As Control)
        Dim a() As String
        For Each con As Control In obj.Controls
            con.AutoSize = False

            ' Values are taken from the stored originals, not from current sizes, so repeated
            ' calls do not compound.
            a = con.Tag.ToString().Split(":")
            con.Width = CDbl(a(0)) * newx
            con.Height = CDbl(a(1)) * newy
            con.Left = CDbl(a(2)) * newx
            con.Top = CDbl(a(3)) * newy
            Dim currentSize As Double
            ' Height cancels out, leaving original font size times newy; 9 pt at newy 1.5 gives
            ' 13.5, which CInt rounds to 14.
            currentSize = CDbl(a(1)) * newy * CDbl(a(4)) / CDbl(a(1))
            con.Font = New Drawing.Font(con.Font.Name, CInt(currentSize), con.Font.Style, con.Font.Unit)

            If con.Controls.Count > 0 Then
                setControls(newx, newy, con)
            End If
        Next
    End Sub
End Module
End Namespace
