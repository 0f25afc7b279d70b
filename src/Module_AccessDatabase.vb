Imports System.Data.OleDb
Namespace telneria
''' <summary>
''' Reference tables read once at start and used by the plates and analysis windows.
''' </summary>
Module Module_AccessDatabase
    Public mdbDataSet_AppRun As New DataSet

    Public Sub input_AccessDatabase()
    End Sub
End Module
End Namespace
