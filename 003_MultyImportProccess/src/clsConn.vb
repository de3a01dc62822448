Imports System.Data.OleDb

Public Class clsConn

    Dim myCommand As New OleDbCommand()
    Dim da As New OleDbDataAdapter()
    Dim ds As DataSet
    Dim transaction As OleDbTransaction
    Dim _isMyConnOpen As Boolean
    Dim _CurFilePath As String
    Public Property isMyConnOpen() As Boolean
        Get
            Return _isMyConnOpen
        End Get
        Set(ByVal value As Boolean)
            _isMyConnOpen = value
        End Set
    End Property

    Dim _Conn As OleDbConnection
    Public Property Conn() As OleDbConnection
        Get
            Return _Conn
        End Get
        Set(ByVal value As OleDbConnection)
            _Conn = value
        End Set
    End Property

    Public Property CurFilePath() As String
        Get
            Return _CurFilePath
        End Get
        Set(ByVal value As String)
            _CurFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Opens a new connection to CurFilePath on every call and closes it again, also when the SQL
    ''' text fails. Text starting with SELECT and without the word INTO fills and returns a
    ''' DataSet. Anything else runs as a non-query, and the function then returns Nothing.
    ''' </summary>
    Public Function Execute(ByVal SqlCommand As String) As DataSet
        _Conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _CurFilePath & ";Mode=ReadWrite; Persist Security Info=False;")
        _Conn.Open()
        Try
            ds = New DataSet()
            ' InStr is 1-based, so 1 means the text starts with SELECT. A SELECT ... INTO (the word,
            ' not the letters inside a name) writes, so it takes the non-query path.
            If InStr(SqlCommand, "SELECT", vbTextCompare) = 1 And Not Text.RegularExpressions.Regex.IsMatch(SqlCommand, "\bINTO\b", Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                If IsNothing(transaction) = True Then
                    da = New OleDbDataAdapter(SqlCommand, _Conn)
                    da.Fill(ds)
                    _Conn.Close()
                    Return ds
                Else
                    myCommand = New OleDbCommand(SqlCommand, _Conn)
                    da.SelectCommand = myCommand
                    ' While a transaction is set, each command is attached to it and detached again
                    ' afterwards.
                    da.SelectCommand.Transaction = transaction
                    da.SelectCommand.ExecuteNonQuery()
                    da.Fill(ds)
                    da.SelectCommand.Transaction = Nothing
                    _Conn.Close()
                    Return ds
                End If
            Else
                If IsNothing(transaction) = True Then
                    myCommand = New OleDbCommand(SqlCommand, _Conn)
                    da.UpdateCommand = myCommand
                    da.UpdateCommand.ExecuteNonQuery()
                Else
                    myCommand = New OleDbCommand(SqlCommand, _Conn)
                    da.UpdateCommand = myCommand
                    da.UpdateCommand.Transaction = transaction
                    da.UpdateCommand.ExecuteNonQuery()
                    da.UpdateCommand.Transaction = Nothing
                End If

            End If
        Finally
            ' Closes the connection also when the SQL text fails.
            _Conn.Close()
        End Try
    End Function

End Class
