Imports System.Data.SqlClient
Imports SOLVEVIK.Values.Variables

''' <summary>
''' Single values from SQL Server (Variables.CONSQL). Every failure gives the type's default, as
''' in SelScalarSQLite.
''' </summary>
Public Class SelScalarSQL

    ''' <summary>
    ''' Returns True only when Open succeeds, and the Using closes the connection straight away.
    ''' </summary>
    Public Shared Function ConnectionCorrect() As Boolean
        Try
            Using tmp_connection As New SqlConnection(CONSQL)
                tmp_connection.Open()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' There is no Try here, so exceptions reach the typed wrappers, whose Catch supplies the
    ''' default. ExecuteScalar returns the first column of the first row, or Nothing when there is
    ''' no row.
    ''' </summary>
    Private Shared Function Scalar(tmp_SQLcommand As SqlCommand) As Object
        Using tmp_connection As New SqlConnection(CONSQL)
            tmp_connection.Open()
            tmp_SQLcommand.CommandType = CommandType.Text
            tmp_SQLcommand.Connection = tmp_connection
            Return tmp_SQLcommand.ExecuteScalar
        End Using
    End Function

    Public Shared Function sel(tmp_SQLcommand As SqlCommand) As String
        Try
            Return CStr(Scalar(tmp_SQLcommand))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function selDouble(tmp_SQLcommand As SqlCommand) As Double
        Try
            ' Nothing from an empty result converts to 0, and a value that cannot convert throws
            ' and also yields 0.
            Return Scalar(tmp_SQLcommand)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Shared Function selInt32(tmp_SQLcommand As SqlCommand) As Int32
        Try
            ' The implicit conversion rounds a fractional value half to even, so 2.5 gives 2 and
            ' 3.5 gives 4.
            Return Scalar(tmp_SQLcommand)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Shared Function selBoolean(tmp_SQLcommand As SqlCommand) As Boolean
        Try
            ' No row gives Nothing, which converts to False, the same result as a failure.
            Return Scalar(tmp_SQLcommand)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
