Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Namespace telneria.Tests
''' <summary>
''' Starts the program once per test run through its own Sub main, on an STA thread that then
''' keeps Application.Run's message loop going; tests run their steps on that thread with OnUI.
''' Message boxes the program shows are answered with AnswerToMessages, closed, and their texts
''' kept in Messages.
''' </summary>
Public Module TestProgram
    Private started As Boolean
    Private startFailure As Exception
    Private messageCloser As Timer
    Public ReadOnly Messages As New List(Of String)
    Public AnswerToMessages As DialogResult = DialogResult.OK

    Public Sub Start()
        If started Then Return
        started = True
        ' The program reads Appdata\ and Config\ beside the entry assembly, which under the test
        ' runner is the runner's own folder.
        Dim here As String = AppDomain.CurrentDomain.BaseDirectory
        For Each folder In {"Appdata", "Config"}
            Dim target As String = Path.Combine(Application.StartupPath, folder)
            Directory.CreateDirectory(target)
            For Each f In Directory.GetFiles(Path.Combine(here, folder))
                File.Copy(f, Path.Combine(target, Path.GetFileName(f)), True)
            Next
        Next
        Dim t As New Thread(Sub()
                                Try
                                    SubMain.main()
                                Catch ex As Exception
                                    startFailure = ex
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Dim until As Date = Now.AddMinutes(2)
        Do Until startFailure IsNot Nothing OrElse Now > until OrElse
                (SubMain.Main_Window IsNot Nothing AndAlso SubMain.Main_Window.IsHandleCreated AndAlso SubMain.Form_StartApp.IsDisposed AndAlso SubMain.Main_Window.Visible)
            Thread.Sleep(100)
        Loop
        If startFailure IsNot Nothing Then Throw New Exception("start failed", startFailure)
        Assert.True(SubMain.Main_Window.Visible, "the main window did not open")
        messageCloser = New Timer(Sub() SubMain.Main_Window.BeginInvoke(New Action(AddressOf CloseMessageBoxes)), Nothing, 300, 300)
    End Sub

    Private Sub CloseMessageBoxes()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                SyncLock Messages
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                End SyncLock
                f.DialogResult = AnswerToMessages
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the program's UI thread and hands back its exception, if any.</summary>
    Public Sub OnUI(action As Action)
        Start()
        Dim failure As Exception = Nothing
        SubMain.Main_Window.Invoke(Sub()
                                       Try
                                           action()
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                   End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub
End Module
End Namespace
