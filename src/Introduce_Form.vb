Namespace telneria
''' <summary>
''' Plain introduction window. Sub main creates it and makes Main_Window its owner; nothing shows it.
''' </summary>
Public Class Introduce_Form
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "软件介绍"
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub
End Class
End Namespace
