' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word), which is not to be had here.
' Only the members that Form_ZeriDetail.vb and word_Xiangpi.vb call. A document is opened as
' UTF-8 text; Find/Replace works on that text, a pasted picture is kept as the marker
' "［图片］", macros run by Application.Run do nothing, and Save writes the text back.
Imports System.IO

Namespace Microsoft.Office.Interop.Word

Public Enum WdWindowState
    wdWindowStateNormal = 0
    wdWindowStateMaximize = 1
    wdWindowStateMinimize = 2
End Enum

Public Enum WdSaveOptions
    wdDoNotSaveChanges = 0
End Enum

Public Class Application
    Public Property Visible As Boolean
    Public Property Width As Integer
    Public Property Height As Integer
    Public Property Left As Integer
    Public Property WindowState As WdWindowState
    Public ReadOnly Property Documents As New Documents(Me)
    Public ReadOnly Property Selection As New Selection(Me)
    Friend ActiveDocument As Document

    ''' <summary>Macros of the template are not run.</summary>
    Public Sub Run(MacroName As String, ParamArray args() As Object)
    End Sub

    ''' <summary>Drops the open document unsaved: its changes never reach the file.</summary>
    Public Sub Quit(SaveChanges As WdSaveOptions)
        ActiveDocument = Nothing
    End Sub
End Class

Public Class Documents
    Private ReadOnly App As Application
    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public Function Open(FileName As Object) As Document
        App.ActiveDocument = New Document(App, CStr(FileName))
        App.Selection.Start = 0
        App.Selection.Length = 0
        Return App.ActiveDocument
    End Function
End Class

Public Class Document
    Private ReadOnly App As Application
    Public ReadOnly FullName As String
    Friend Text As String
    Private ReadOnly Shapes As New List(Of InlineShape)

    Friend Sub New(app As Application, fileName As String)
        Me.App = app
        FullName = fileName
        Text = File.ReadAllText(fileName)
    End Sub

    Public Function Range() As Range
        Return New Range(Me)
    End Function

    Public Sub [Select]()
        App.Selection.WholeStory()
    End Sub

    ''' <summary>1-based, in the order the pictures were pasted.</summary>
    Public ReadOnly Property InlineShapes(Index As Integer) As InlineShape
        Get
            Return Shapes(Index - 1)
        End Get
    End Property

    Friend Sub AddShape()
        Shapes.Add(New InlineShape)
    End Sub

    Public Sub Save()
        File.WriteAllText(FullName, Text)
    End Sub
End Class

Public Class InlineShape
    Public Property Width As Single
    Public Property Height As Single
End Class

Public Class Range
    Public ReadOnly Property Find As Find
    Friend Sub New(doc As Document)
        Find = New Find(doc, Nothing)
    End Sub
End Class

Public Class Selection
    Private ReadOnly App As Application
    Friend Start As Integer, Length As Integer
    Public ReadOnly Property Find As Find

    Friend Sub New(app As Application)
        Me.App = app
        Find = New Find(Nothing, Me)
    End Sub

    Friend ReadOnly Property Document As Document
        Get
            Return App.ActiveDocument
        End Get
    End Property

    Public Sub WholeStory()
        Start = 0
        Length = Document.Text.Length
    End Sub

    Public Sub HomeKey(Optional Unit As Object = Nothing, Optional Extend As Object = Nothing)
        Start = 0
        Length = 0
    End Sub

    ''' <summary>Puts the picture marker in place of the selection.</summary>
    Public Sub Paste()
        Const Marker As String = "［图片］"
        Document.Text = Document.Text.Remove(Start, Length).Insert(Start, Marker)
        Document.AddShape()
        Start += Marker.Length
        Length = 0
    End Sub
End Class

''' <summary>
''' Find of a Range replaces in the whole document; Find of the Selection selects the first match.
''' </summary>
Public Class Find
    Private ReadOnly Doc As Document
    Private ReadOnly Sel As Selection
    Public Property Text As String
    Public Property Forward As Boolean = True
    Public Property MatchCase As Boolean
    Public Property Format As Boolean
    Public Property MatchWholeWord As Boolean
    Public Property MatchByte As Boolean
    Public Property MatchAllWordForms As Boolean
    Public Property MatchFuzzy As Boolean
    Public Property MatchSoundsLike As Boolean
    Public Property MatchWildcards As Boolean

    Friend Sub New(doc As Document, sel As Selection)
        Me.Doc = doc
        Me.Sel = sel
    End Sub

    Public Sub ClearFormatting()
    End Sub

    Public Function Execute(Optional FindText As Object = Nothing, Optional MatchCase As Object = Nothing,
            Optional MatchWholeWord As Object = Nothing, Optional MatchWildcards As Object = Nothing,
            Optional MatchSoundsLike As Object = Nothing, Optional MatchAllWordForms As Object = Nothing,
            Optional Forward As Object = Nothing, Optional Wrap As Object = Nothing, Optional Format As Object = Nothing,
            Optional ReplaceWith As Object = Nothing, Optional Replace As Object = Nothing) As Boolean
        Dim what As String = If(FindText Is Nothing, Text, CStr(FindText))
        If Sel IsNot Nothing Then
            Dim at As Integer = Sel.Document.Text.IndexOf(what, StringComparison.Ordinal)
            If at < 0 Then Return False
            Sel.Start = at
            Sel.Length = what.Length
            Return True
        End If
        If Not Doc.Text.Contains(what) Then Return False
        If Replace IsNot Nothing AndAlso CBool(Replace) Then Doc.Text = Doc.Text.Replace(what, CStr(ReplaceWith))
        Return True
    End Function
End Class

End Namespace
