'书籍数据库（Book.mdb）
Public Class ClsAccess
    ''' <summary>
    ''' One connection is shared by every method; Open must run before any other call, and Close
    ''' ends it.
    ''' </summary>
    Dim Conn As OleDb.OleDbConnection
    Public Sub Open(ByVal Path As String)
        Conn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path)
        Conn.Open()
    End Sub
    '读取记录
    Public Function Read(ByVal Sql As String) As OleDb.OleDbDataReader
        Dim Cmd As New OleDb.OleDbCommand(Sql, Conn)
        Return Cmd.ExecuteReader()
    End Function
    '执行语句
    Public Sub Written(ByVal Sql As String)
        Dim Cmd As New OleDb.OleDbCommand(Sql, Conn)
        Cmd.ExecuteNonQuery()
    End Sub
    '记录条数
    Public Function Count(ByVal Sql As String) As Integer
        Dim Rs As OleDb.OleDbDataReader = Read(Sql)
        Dim i As Integer = 0
        ' Counts by reading through every row the query returns, so an empty result gives 0.
        Do While Rs.Read()
            i = i + 1
        Loop
        Rs.Close()
        Return i
    End Function
    '是否有记录
    Public Function Isrepeated(ByVal Sql As String) As Boolean
        Dim Rs As OleDb.OleDbDataReader = Read(Sql)
        ' HasRows is taken before the reader is closed and then returned.
        Dim Has As Boolean = Rs.HasRows
        Rs.Close()
        Return Has
    End Function
    Public Sub Close()
        Conn.Close()
    End Sub
End Class
