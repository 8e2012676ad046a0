' Runs single-value SQLite queries and returns the first column of the first row as a string,
' Double, Int32 or Boolean, and also offers a connection check. Each method builds its own
' connection from a factory, applies the shared connection string CONSQLite, opens it, and closes
' and disposes it in a Finally block before returning. Callers pass a prepared SQLiteCommand, and
' the methods set its command type and connection themselves. Errors are caught inside and become
' a default return value instead of reaching the caller.
Imports System.Data.Common
Imports System.Data.SQLite
Imports SOLVEVIK.Values.Variables

Public Class SelScalarSQLite

    ''' <summary>
    ''' Returns True only when Open succeeds with CONSQLite. Any failure returns False, and a dialog
    ''' appears for an ArgumentException, a SQLite type that fails to initialize, or any other error
    ''' caught by the outer handler.
    ''' </summary>
    Public Shared Function ConnectionCorrect() As Boolean
        Dim ConnectionCorrect_ As Boolean = False
        Try

            Using tmp_SQLitefactory As New System.Data.SQLite.SQLiteFactory
                Using tmp_connection As DbConnection = tmp_SQLitefactory.CreateConnection
                    Try

                        ' ConnectionString must be set before Open, and an ArgumentException
                        ' raised here is the one the inner handler reports.
                        tmp_connection.ConnectionString = CONSQLite
                        tmp_connection.Open()
                        ConnectionCorrect_ = True

                    Catch ex_Argument As ArgumentException
                        MsgBox("Invalid connection string to DB! Wrong password!", MsgBoxStyle.Exclamation, "Example Company")

                    Catch ex As Exception

                    Finally
                        ' Close runs only when the connection left the Closed state, and then both
                        ' objects are disposed before the Using blocks dispose them again.
                        If tmp_connection.State <> ConnectionState.Closed Then
                            tmp_connection.Close()
                        End If
                        tmp_connection.Dispose()
                        tmp_SQLitefactory.Dispose()
                    End Try
                End Using
            End Using

        Catch ex_TypeInit As TypeInitializationException
            ' A TypeInitializationException means the SQLite types could not initialize. The
            ' dialog names a native file to copy and adds the inner exception's details.
            MsgBox("You have to copy the file" & vbNewLine & vbNewLine &
                   "\\fileserver.example\Public\ACCESS\ExampleApp\SQLite.Interop.dll" & vbNewLine & vbNewLine &
                   "to C:/WINDOWS/SYSTEM32 and C:/WINDOWS/WOW64" & vbNewLine & vbNewLine &
                   ex_TypeInit.InnerException.ToString,
                   MsgBoxStyle.Exclamation, "Example Company")
        Catch ex As Exception
            ' Shows the inner exception text, or an empty string when there is none, followed by
            ' the full exception and its message.
            MsgBox("Erro : " & vbNewLine & vbNewLine &
                           If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, "") & vbNewLine & vbNewLine &
                           ex.ToString & vbNewLine & vbNewLine &
                           ex.Message)
        End Try

        Return ConnectionCorrect_
    End Function

    ''' <summary>
    ''' Returns Nothing when the query fails or when CStr cannot convert the result, such as a SQL
    ''' NULL that arrives as DBNull. A result of 42 comes back as "42".
    ''' </summary>
    Public Shared Function sel(tmp_SQLitecommand As SQLiteCommand) As String
        Dim tmp_resultado As Object = Nothing

        Try
            Using tmp_SQLitefactory As New System.Data.SQLite.SQLiteFactory
                Using tmp_connection As DbConnection = tmp_SQLitefactory.CreateConnection
                    tmp_connection.ConnectionString = CONSQLite
                    ' Open is outside the inner Try, so a failure here skips the inner handlers
                    ' and reaches the silent outer Catch, which leaves tmp_resultado as Nothing.
                    tmp_connection.Open()
                    Try
                        tmp_SQLitecommand.CommandType = CommandType.Text
                        ' The caller's command is bound to this per-call connection, which is
                        ' disposed before the method returns, so afterwards the command's
                        ' Connection refers to a closed connection.
                        tmp_SQLitecommand.Connection = tmp_connection
                        ' ExecuteScalar returns Nothing when the query produces no rows.
                        tmp_resultado = tmp_SQLitecommand.ExecuteScalar

                    Catch ex_Argument As ArgumentException
                        MsgBox("Invalid connection string to DB! Wrong password!", MsgBoxStyle.Exclamation, "Example Company")
                    Catch ex As Exception

                    Finally
                        If tmp_connection.State <> ConnectionState.Closed Then
                            tmp_connection.Close()
                        End If
                        tmp_connection.Dispose()
                        tmp_SQLitefactory.Dispose()
                    End Try
                End Using
            End Using

        Catch ex As Exception

        End Try

        Try
            sel = CStr(tmp_resultado)
        Catch ex As Exception
            sel = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Follows the same flow as sel, but the Object result is converted implicitly. A stored 2.5
    ''' returns 2.5, and a NULL result, no rows or any failure returns 0.
    ''' </summary>
    Public Shared Function selDouble(tmp_SQLitecommand As SQLiteCommand) As Double
        Dim tmp_Double As Double = 0
        Try

            Using tmp_SQLitefactory As New System.Data.SQLite.SQLiteFactory
                Using tmp_connection As DbConnection = tmp_SQLitefactory.CreateConnection
                    tmp_connection.ConnectionString = CONSQLite
                    tmp_connection.Open()
                    Try
                        tmp_SQLitecommand.CommandType = CommandType.Text
                        tmp_SQLitecommand.Connection = tmp_connection
                        tmp_Double = tmp_SQLitecommand.ExecuteScalar

                    Catch ex_Argument As ArgumentException
                        MsgBox("Invalid connection string to DB! Wrong password!", MsgBoxStyle.Exclamation, "Example Company")
                    Catch ex As Exception

                    Finally
                        If tmp_connection.State <> ConnectionState.Closed Then
                            tmp_connection.Close()
                        End If
                        tmp_connection.Dispose()
                        tmp_SQLitefactory.Dispose()
                    End Try
                End Using
            End Using

        Catch ex As Exception

        End Try

        ' A 0 here may be a real result or a failure, and the caller cannot tell them apart.
        Return tmp_Double

    End Function

    ''' <summary>
    ''' SQLite returns integers as Int64. A result of 7 converts to 7, but 3000000000 overflows
    ''' Int32, and that exception is caught, so the method returns 0.
    ''' </summary>
    Public Shared Function selInt32(tmp_SQLitecommand As SQLiteCommand) As Int32
        Dim tmp_Int32 As Int32 = 0
        Try

            Using tmp_SQLitefactory As New System.Data.SQLite.SQLiteFactory
                Using tmp_connection As DbConnection = tmp_SQLitefactory.CreateConnection
                    tmp_connection.ConnectionString = CONSQLite
                    tmp_connection.Open()
                    Try
                        tmp_SQLitecommand.CommandType = CommandType.Text
                        tmp_SQLitecommand.Connection = tmp_connection
                        tmp_Int32 = tmp_SQLitecommand.ExecuteScalar

                    Catch ex_Argument As ArgumentException
                        MsgBox("Invalid connection string to DB! Wrong password!", MsgBoxStyle.Exclamation, "Example Company")
                    Catch ex As Exception

                    Finally
                        If tmp_connection.State <> ConnectionState.Closed Then
                            tmp_connection.Close()
                        End If
                        tmp_connection.Dispose()
                        tmp_SQLitefactory.Dispose()
                    End Try
                End Using
            End Using

        Catch ex As Exception

        End Try

        Return tmp_Int32

    End Function

    ''' <summary>
    ''' The conversion is numeric: 0 gives False and any other number gives True, so a stored 1
    ''' returns True. A NULL result, no rows or a failed query return False.
    ''' </summary>
    Public Shared Function selBoolean(tmp_SQLitecommand As SQLiteCommand) As Boolean
        Dim tmp_Boolean As Boolean = False
        Try

            Using tmp_SQLitefactory As New System.Data.SQLite.SQLiteFactory
                Using tmp_connection As DbConnection = tmp_SQLitefactory.CreateConnection
                    tmp_connection.ConnectionString = CONSQLite
                    tmp_connection.Open()
                    Try
                        tmp_SQLitecommand.CommandType = CommandType.Text
                        tmp_SQLitecommand.Connection = tmp_connection
                        tmp_Boolean = tmp_SQLitecommand.ExecuteScalar

                    Catch ex_Argument As ArgumentException
                        MsgBox("Invalid connection string to DB! Wrong password!", MsgBoxStyle.Exclamation, "Example Company")
                    Catch ex As Exception

                    Finally
                        If tmp_connection.State <> ConnectionState.Closed Then
                            tmp_connection.Close()
                        End If
                        tmp_connection.Dispose()
                        tmp_SQLitefactory.Dispose()
                    End Try
                End Using
            End Using

        Catch ex As Exception

        End Try

        ' A False here may be a genuine false result or the default left after a failure.
        Return tmp_Boolean

    End Function

End Class
