Namespace telneria
''' <summary>
''' Time helpers of the history; Module_History imports it.
''' </summary>
Module Module_Time
End Module
End Namespace
