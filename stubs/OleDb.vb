' Stand-in for the Microsoft Access engine (System.Data.OleDb with Microsoft.ACE.OLEDB.12.0),
' which Mono does not have. Compiled into the program, these types win over the framework's
' types of the same name. They hand the work on to SQLite through Mono.Data.Sqlite: the
' "Data Source" of the connection string is an SQLite file (an .mdb or .xls made by the build);
' the password and Extended Properties are ignored. Access SQL is turned into SQLite's:
' "TOP n" becomes "LIMIT n" and "DELETE * FROM" becomes "DELETE FROM"; "?" parameters bind by
' position as in OLE DB. Only the members the program calls are here.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

Public Class OleDbConnection
    Implements IDisposable

    Public Property ConnectionString As String
    Friend Inner As SqliteConnection

    ''' <summary>The file named by Data Source, with the path written for this machine.</summary>
    Friend ReadOnly Property FileName As String
        Get
            Dim m As Match = Regex.Match(If(ConnectionString, ""), "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return m.Groups(1).Value.Trim().Replace("\"c, Path.DirectorySeparatorChar)
        End Get
    End Property

    Public Sub Open()
        If Not File.Exists(FileName) Then Throw New OleDbException("找不到文件：" & FileName)
        Inner = New SqliteConnection("Data Source=" & FileName)
        Inner.Open()
        ' A file that is no database fails here, as Access fails to open it.
        Using check As New SqliteCommand("SELECT count(*) FROM sqlite_master", Inner)
            check.ExecuteScalar()
        End Using
    End Sub

    ''' <summary>What the connection runs until Commit is undone if it closes first.</summary>
    Public Function BeginTransaction() As OleDbTransaction
        Return New OleDbTransaction With {.Inner = Inner.BeginTransaction()}
    End Function

    Public Sub Close()
        If Inner IsNot Nothing Then Inner.Dispose()
        Inner = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub
End Class

Public Class OleDbTransaction
    Friend Inner As SqliteTransaction

    Public Sub Commit()
        Inner.Commit()
    End Sub
End Class

Public Class OleDbException
    Inherits Exception
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class OleDbParameterCollection
    Friend ReadOnly Values As New List(Of Object)

    ''' <summary>The name is ignored: values bind to the "?" marks in the order they are added.</summary>
    Public Function AddWithValue(parameterName As String, value As Object) As Object
        Values.Add(If(value, DBNull.Value))
        Return value
    End Function

    Public Sub Clear()
        Values.Clear()
    End Sub
End Class

Public Class OleDbCommand
    Implements IDisposable

    Public Property CommandText As String
    Public Property Connection As OleDbConnection
    Public Property Transaction As OleDbTransaction
    Public Property CommandType As CommandType = CommandType.Text
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(cmdText As String, connection As OleDbConnection)
        CommandText = cmdText
        Me.Connection = connection
    End Sub

    ''' <summary>Access SQL in SQLite's words.</summary>
    Friend Shared Function ToSqlite(sql As String) As String
        sql = Regex.Replace(sql, "^\s*DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
        Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        If top.Success Then sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
        Return sql
    End Function

    Friend Function ToSqliteCommand() As SqliteCommand
        Dim cmd As New SqliteCommand(ToSqlite(CommandText), Connection.Inner)
        If Transaction IsNot Nothing Then cmd.Transaction = Transaction.Inner
        For Each v In Parameters.Values
            cmd.Parameters.Add(New SqliteParameter With {.Value = v})
        Next
        Return cmd
    End Function

    Public Function ExecuteNonQuery() As Integer
        Using cmd = ToSqliteCommand()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function ExecuteReader() As DbDataReader
        Return ToSqliteCommand().ExecuteReader()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class OleDbDataAdapter
    Implements IDisposable

    Public Property SelectCommand As OleDbCommand
    Public Property DeleteCommand As OleDbCommand
    Public Property UpdateCommand As OleDbCommand
    Friend Builder As OleDbCommandBuilder

    Public Sub New()
    End Sub

    Public Sub New(selectCommand As OleDbCommand)
        Me.SelectCommand = selectCommand
    End Sub

    Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
        Using adapter As New SqliteDataAdapter(SelectCommand.ToSqliteCommand())
            Return adapter.Fill(dataSet, srcTable)
        End Using
    End Function

    ''' <summary>
    ''' Writes the table's deleted and changed rows back. As with OLE DB, this needs a command
    ''' builder on the adapter; its DELETE and UPDATE go by the key of the select's table.
    ''' </summary>
    Public Function Update(dataTable As DataTable) As Integer
        If Builder Is Nothing Then Throw New InvalidOperationException("Update requires a valid DeleteCommand/UpdateCommand.")
        Using adapter As New SqliteDataAdapter(SelectCommand.ToSqliteCommand()),
                builder As New SqliteCommandBuilder(adapter)
            builder.ConflictOption = ConflictOption.OverwriteChanges
            Return adapter.Update(dataTable)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class OleDbCommandBuilder
    Public ReadOnly Property DataAdapter As OleDbDataAdapter

    Public Sub New(adapter As OleDbDataAdapter)
        DataAdapter = adapter
        adapter.Builder = Me
    End Sub
End Class

End Namespace
