' Looks up user records in dbo.SISTUsuario through one shared SqlCommand, whose text and
' parameters each method resets before handing it to SelScalarSQL or SelReaderSQL. A method
' queries only when Variables.Con_Type is "SQL" in any letter case. Any other connection type
' returns Nothing without touching the database.
Imports System.Data.SqlClient
Imports SOLVEVIK.Access
Imports SOLVEVIK.Values

Public Class CLSpassword

    ''' <summary>
    ''' Reused by every method, so each call overwrites the previous query text and parameters on
    ''' this instance.
    ''' </summary>
    Private tmp_SQLcommand As New SqlCommand

    Public Function GetUsuarioCodEnviron() As String

        Select Case Variables.Con_Type.ToUpper

            Case "SQL"

                tmp_SQLcommand.CommandText = "SELECT UsuarioCod FROM dbo.SISTUsuario WITH(NOLOCK) WHERE Usuario = @Usuario"

                tmp_SQLcommand.Parameters.Clear()
                ' Matches the Windows login name from the UserName environment variable against
                ' Usuario, sent as a 15-character NVarChar.
                tmp_SQLcommand.Parameters.Add("@Usuario", SqlDbType.NVarChar, 15).Value = Convert.ToString(Environ("UserName"))

                Return SelScalarSQL.sel(tmp_SQLcommand)

            Case Else

                Return Nothing

        End Select

    End Function

    Public Function GetTableUserList() As DataTable

        Select Case Variables.Con_Type.ToUpper

            Case "SQL"

                ' Lists only rows whose Desligado is 0, sorted by Descricao.
                Me.tmp_SQLcommand.CommandText = "SELECT UsuarioCod, Descricao FROM dbo.SISTUsuario WITH(NOLOCK) WHERE Desligado = 0 ORDER BY Descricao"

                tmp_SQLcommand.Parameters.Clear()
                Return SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Else

                Return Nothing

        End Select

    End Function


    Public Function GetPassword(fn_UsuarioCod As String) As String

        Select Case Variables.Con_Type.ToUpper

            Case "SQL"

                Me.tmp_SQLcommand.CommandText = "SELECT ChaveAcceso FROM dbo.SISTUsuario WITH(NOLOCK) WHERE UsuarioCod = @UsuarioCod"

                tmp_SQLcommand.Parameters.Clear()
                ' The user code is sent as a fixed-length 8-character NChar.
                tmp_SQLcommand.Parameters.Add("@UsuarioCod", SqlDbType.NChar, 8).Value = fn_UsuarioCod

                Return SelScalarSQL.sel(tmp_SQLcommand)

            Case Else

                Return Nothing

        End Select


    End Function


End Class
