Namespace telneria
''' <summary>
''' Splash window shown by Sub main while the program loads; Label_Start tells the current step.
''' </summary>
Public Class StartApp

End Class
End Namespace
