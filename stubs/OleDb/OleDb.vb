' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 OLE DB provider, which is Windows only
' (Mono's OleDb cannot open an .mdb). It keeps only the members the program calls and hands the SQL
' to SQLite through Mono.Data.Sqlite (Debian's libmono-sqlite4.0-cil and libsqlite3-0): the
' "Data Source" file of the Jet connection string is an SQLite database.
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb
    Public Class OleDbConnection
        Friend Sqlite As SqliteConnection
        Public Sub New(ByVal ConnectionString As String)
            Dim Jet As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            ' A missing file fails to open, as with Jet. A statement that meets another connection's
            ' lock (the download thread and the reader use one book at the same time) waits for it
            ' up to the Default Timeout (seconds) instead of failing.
            Sqlite = New SqliteConnection("Data Source=" & CStr(Jet("Data Source")) & ";FailIfMissing=True;Default Timeout=30")
        End Sub
        Public Sub Open()
            Sqlite.Open()
        End Sub
        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private Command As SqliteCommand
        Public Sub New(ByVal Sql As String, ByVal Connection As OleDbConnection)
            Command = New SqliteCommand(Sql, Connection.Sqlite)
        End Sub
        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function
        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private Rows As New List(Of Dictionary(Of String, Object))
        Private Index As Integer = -1
        ' The rows are read at once and the SQLite statement ends here: a running statement keeps
        ' its connection's shared lock, which would stop every other connection writing to the book
        ' for as long as a reader stays open (ClsDownBook keeps one open over the whole download).
        Friend Sub New(ByVal Reader As SqliteDataReader)
            Do While Reader.Read()
                Dim Row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To Reader.FieldCount - 1
                    Row(Reader.GetName(i)) = Reader.GetValue(i)
                Next
                Rows.Add(Row)
            Loop
            Reader.Close()
        End Sub
        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property
        Public Function Read() As Boolean
            Index += 1
            Return Index < Rows.Count
        End Function
        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Rows(Index)(Name)
            End Get
        End Property
        Public Sub Close()
            Rows.Clear()
        End Sub
    End Class
End Namespace
