Namespace telneria
''' <summary>
''' 简盘: the simple chart picture, hosted on page 1 of Main_Window.TabControl.
''' </summary>
Public Class Plate_Simple_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox_Main As System.Windows.Forms.PictureBox

    Public Sub New()
        PictureBox_Main = New System.Windows.Forms.PictureBox()
        PictureBox_Main.Location = New System.Drawing.Point(0, 0)
        PictureBox_Main.Size = New System.Drawing.Size(1000, 750)
        Me.AutoScroll = True
        Me.Controls.Add(PictureBox_Main)
    End Sub

    Public Sub DrawPicture_SimplePlate()
    End Sub
End Class
End Namespace
