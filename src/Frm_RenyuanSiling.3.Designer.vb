Namespace telneria
Partial Class Frm_RenyuanSiling
    Inherits System.Windows.Forms.Form

End Class
End Namespace
