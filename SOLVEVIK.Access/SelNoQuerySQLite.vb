Imports System.Data.SQLite
Imports SOLVEVIK.Values.Variables

Public Class SelNoQuerySQLite

    ''' <summary>Rows affected; 0 on failure.</summary>
    Public Shared Function sel(tmp_SQLitecommand As SQLiteCommand) As Integer
        Try
            ' Each call opens its own connection on CONSQLite, and the Using disposes it before
            ' the result reaches the caller.
            Using tmp_connection As New SQLiteConnection(CONSQLite)
                tmp_connection.Open()
                tmp_SQLitecommand.CommandType = CommandType.Text
                tmp_SQLitecommand.Connection = tmp_connection
                Return tmp_SQLitecommand.ExecuteNonQuery
            End Using
        Catch ex As Exception
            ' A failure and a statement that changes nothing both return 0.
            Return 0
        End Try
    End Function

End Class
