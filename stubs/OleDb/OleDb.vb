Imports Mono.Data.Sqlite

' Stand-ins for the System.Data.OleDb classes that clsConn uses, compiled into 003 when it is not
' built on Windows: Mono's OleDb throws, and the Access database engine can't be had. In 003's
' root namespace they take precedence over Imports System.Data.OleDb. They do the work through
' SQLite on the file that the connection string's Data Source names, so a flow file here is a
' SQLite file (stubs/flowfile.sql makes one).

Public Class OleDbConnection
    Friend ReadOnly Connection As SqliteConnection

    Public Sub New(ByVal connectionString As String)
        Dim settings As New Data.Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}
        Connection = New SqliteConnection("Data Source=" & CStr(settings("Data Source")) & ";FailIfMissing=True")
    End Sub

    Public Sub Open()
        Connection.Open()
    End Sub

    Public Sub Close()
        Connection.Close()
    End Sub
End Class

Public Class OleDbTransaction
End Class

Public Class OleDbCommand
    Friend ReadOnly Command As SqliteCommand

    Public Property Transaction As OleDbTransaction

    Public Sub New()
    End Sub

    Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
        Command = New SqliteCommand(commandText, connection.Connection)
    End Sub

    Public Function ExecuteNonQuery() As Integer
        Return Command.ExecuteNonQuery()
    End Function
End Class

Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand
    Public Property UpdateCommand As OleDbCommand

    Public Sub New()
    End Sub

    Public Sub New(ByVal selectCommandText As String, ByVal connection As OleDbConnection)
        SelectCommand = New OleDbCommand(selectCommandText, connection)
    End Sub

    Public Function Fill(ByVal dataSet As DataSet) As Integer
        Return New SqliteDataAdapter(SelectCommand.Command).Fill(dataSet)
    End Function
End Class
