Namespace telneria
Partial Public Class Plate_Main_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the main chart into PictureBox_Main with the GDI_data layout and the Global_* chart values.
    ''' </summary>
    Private Sub Paint_MainPlate()
    End Sub
End Class
End Namespace
