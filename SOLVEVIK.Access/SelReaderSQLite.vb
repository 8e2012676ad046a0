Imports System.Data.SQLite
Imports SOLVEVIK.Values.Variables

''' <summary>
''' Reads whole result sets from the SQLite catalogue. Every failure gives an empty result, never
''' Nothing, because callers use .Rows and For Each directly.
''' </summary>
Public Class SelReaderSQLite

    Public Shared Function SelDataTable(tmp_SQLitecommand As SQLiteCommand) As DataTable
        Dim tmp_DataTable As New DataTable
        Try
            Using tmp_connection As New SQLiteConnection(CONSQLite)
                tmp_connection.Open()
                tmp_SQLitecommand.CommandType = CommandType.Text
                tmp_SQLitecommand.Connection = tmp_connection
                Using tmp_adapter As New SQLiteDataAdapter(tmp_SQLitecommand)
                    tmp_adapter.Fill(tmp_DataTable)
                End Using
            End Using
        Catch ex As Exception
            tmp_DataTable = New DataTable
        End Try
        Return tmp_DataTable
    End Function

    ''' <summary>The first column of every row, as text.</summary>
    Public Shared Function SelStringList(tmp_SQLitecommand As SQLiteCommand) As List(Of String)
        Return (From row As DataRow In SelDataTable(tmp_SQLitecommand).Rows Select Convert.ToString(row(0))).ToList
    End Function

End Class
