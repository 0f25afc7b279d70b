' Forces a full garbage collection, but only when the shared Setting_GCcollect flag is on.
Imports telneria.SubMain

Namespace telneria
Module Module_Gongyong

#Region "工程程序所用公共函数"

    Sub App_GCcollect()
        If Setting_GCcollect Then
            GC.Collect()
        End If
    End Sub

#End Region

End Module

End Namespace
