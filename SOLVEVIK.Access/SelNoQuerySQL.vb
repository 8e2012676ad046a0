Imports System.Data.SqlClient
Imports SOLVEVIK.Values.Variables

Public Class SelNoQuerySQL

    ''' <summary>Rows affected; 0 on failure. Runs inside the caller's TransactionScope.</summary>
    Public Shared Function sel(tmp_SQLcommand As SqlCommand) As Integer
        Try
            ' A new connection is opened for each call, and the Using closes it even when
            ' ExecuteNonQuery throws or Return exits.
            Using tmp_connection As New SqlConnection(CONSQL)
                tmp_connection.Open()
                tmp_SQLcommand.CommandType = CommandType.Text
                tmp_SQLcommand.Connection = tmp_connection
                Return tmp_SQLcommand.ExecuteNonQuery
            End Using
        Catch ex As Exception
            ' Any exception returns 0, the same value as a statement that matched no rows.
            Return 0
        End Try
    End Function

End Class
