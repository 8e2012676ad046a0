Imports System.Data.SqlClient
Imports SOLVEVIK.Values.Variables

''' <summary>Whole result sets from SQL Server; an empty result on failure, never Nothing.</summary>
Public Class SelReaderSQL

    Public Shared Function SelDataTable(tmp_SQLcommand As SqlCommand) As DataTable
        Dim tmp_DataTable As New DataTable
        Try
            Using tmp_connection As New SqlConnection(CONSQL)
                tmp_connection.Open()
                tmp_SQLcommand.CommandType = CommandType.Text
                tmp_SQLcommand.Connection = tmp_connection
                ' The connection is already open, so Fill leaves it open and the outer Using
                ' closes it.
                Using tmp_adapter As New SqlDataAdapter(tmp_SQLcommand)
                    tmp_adapter.Fill(tmp_DataTable)
                End Using
            End Using
        Catch ex As Exception
            ' A new table discards anything Fill loaded before failing, so callers get either all
            ' rows or none.
            tmp_DataTable = New DataTable
        End Try
        Return tmp_DataTable
    End Function

    Public Shared Function SelStringList(tmp_SQLcommand As SqlCommand) As List(Of String)
        ' An empty table gives an empty list, and Convert.ToString turns a NULL first column into
        ' an empty string.
        Return (From row As DataRow In SelDataTable(tmp_SQLcommand).Rows Select Convert.ToString(row(0))).ToList
    End Function

End Class
