' Keeps per-user settings in two stores: a text file of "key[:::]value" lines under C:\SOLVEVIK,
' and the BREasyVent.T_UserSetting table keyed by the Windows user name. The file methods create
' the folder and file, merge the file with the embedded CustomSettings template, and load its
' values into Variables and GlobalVariables.UnDic. The SQL methods seed missing rows from the same
' template, load them the same way, and write changes back. All SQL calls reuse one command object
' and rebuild its text and parameters each time. The connection checks record the chosen back end
' in Variables.Con_Type.
Imports System.Data.SqlClient
Imports System.Transactions
Imports SOLVEVIK.Values
Imports System.IO


Public Class CLSconnection
    ''' <summary>
    ''' Every SQL method shares this command and resets CommandText and Parameters before use, so
    ''' calls on one instance must not overlap.
    ''' </summary>
    Dim tmp_SQLcommand As New SqlClient.SqlCommand

    Public Function ChangeSQLlanguage(ByVal fn_Language As Dictionary(Of String, String)) As Boolean
        ChangeSQLlanguage = True
        Try
            ' Complete is reached only after every key is written; an exception skips it, so the
            ' ambient transaction is not committed.
            Using scope As New TransactionScope
                   For Each kvp As KeyValuePair(Of String, String) In fn_Language
                       tmp_SQLcommand.CommandText = "
UPDATE BREasyVent.T_UserSetting SET ValorVar = @ValorVar
WHERE UserName = @UserName AND NomeVar = @NomeVar"
                       tmp_SQLcommand.Parameters.Clear()
                       ' The parameter size of 3 limits stored values to three characters.
                       tmp_SQLcommand.Parameters.Add("@ValorVar", SqlDbType.NVarChar, 3).Value = kvp.Value
                       tmp_SQLcommand.Parameters.Add("@UserName", SqlDbType.NVarChar, 30).Value = Convert.ToString(Environ("UserName"))
                       tmp_SQLcommand.Parameters.Add("@NomeVar", SqlDbType.NVarChar, 33).Value = kvp.Key
                       ' A result of zero or less is treated as no existing row for this user and
                       ' key, and the insert reuses the same three parameters.
                       If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) <= 0 Then
                           tmp_SQLcommand.CommandText = "
INSERT INTO BREasyVent.T_UserSetting (UserName, NomeVar, ValorVar)
VALUES (@UserName, @NomeVar, @ValorVar)"
                           ' A failed insert throws into the Catch below, which shows lookup text
                           ' 51 and returns False.
                           If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then Throw New Exception
                       End If
                   Next
                scope.Complete()
            End Using
        Catch ex As Exception
            Dim LU As New ObjectLookUp
            MessageBox.Show(LU.GetText(51, Variables.Language), "Example Company", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            ChangeSQLlanguage = False
        End Try
    End Function
    Public Function ChangeSQLdefaultColor(ByVal fn_DefaultColor As Boolean) As Boolean
        ChangeSQLdefaultColor = True
            tmp_SQLcommand.CommandText = "
UPDATE BREasyVent.T_UserSetting SET ValorVar = @ValorVar
WHERE UserName = @UserName AND NomeVar = 'Default color'"
            tmp_SQLcommand.Parameters.Clear()
        ' The flag is stored as the text "1" or "0".
        tmp_SQLcommand.Parameters.Add("@ValorVar", SqlDbType.NVarChar, 3).Value = IIf(fn_DefaultColor, 1, 0)
            tmp_SQLcommand.Parameters.Add("@UserName", SqlDbType.NVarChar, 30).Value = Convert.ToString(Environ("UserName"))
            If SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) <= 0 Then
                tmp_SQLcommand.CommandText = "
INSERT INTO BREasyVent.T_UserSetting (UserName, NomeVar, ValorVar)
VALUES (@UserName, @NomeVar, @ValorVar)"
                ' The update names the key literally, so @NomeVar is added only for the insert.
                ' With no transaction, the result is True when the update hit a row, otherwise
                ' whether the insert did.
                tmp_SQLcommand.Parameters.Add("@NomeVar", SqlDbType.NVarChar, 33).Value = "Default color"
                ChangeSQLdefaultColor = SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand) > 0
            End If
    End Function
    Public Function ChangeTXT(ByVal fn_Language As Dictionary(Of String, String)) As Boolean
        ChangeTXT = False
        ' Read errors are not caught here and reach the caller; only the write is guarded.
        Dim Lines() As String = File.ReadAllLines(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt"))
        For Each kvp As KeyValuePair(Of String, String) In fn_Language
            For w = 0 To UBound(Lines)
                ' Matching is a case-insensitive prefix test, and only the first matching line is
                ' changed; keys with no matching line are ignored.
                If Lines(w).ToUpper Like kvp.Key.ToUpper & "*" Then
                    ' Keeps the text before the separator and replaces everything after it, e.g.
                    ' "Language[:::]EN" with value "PT" becomes "Language[:::]PT".
                    Lines(w) = Split(Lines(w), "[:::]")(0) & "[:::]" & kvp.Value
                    Exit For
                End If
            Next
        Next
        Try
            File.WriteAllLines(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt"), Lines)
            ChangeTXT = True
        Catch ex As Exception
            MsgBox("An error occurred, the modification wasn't be saved.", MsgBoxStyle.Information, "Example")
        End Try

    End Function
    Public Function CreatePropostaFolder() As Boolean
        CreatePropostaFolder = False
        ' Returns True only when the folder was missing and still does not exist after the
        ' attempt, so True means failure.
        If Not Directory.Exists(Variables.Proposta_FileAddress) Then
            Try
                ' Any exception is ignored; the existence check that follows decides the result.
                Directory.CreateDirectory(Variables.Proposta_FileAddress)
            Catch ex As Exception
            End Try
            If Not Directory.Exists(Variables.Proposta_FileAddress) Then
                MessageBox.Show("The folder: [" & Variables.Proposta_FileAddress & "] can´t be created!", "Example Company", MessageBoxButtons.OK)
                CreatePropostaFolder = True
            End If
        End If
    End Function
    Public Function CreateCustomSettingsFolder() As Boolean
        CreateCustomSettingsFolder = False
        If Not Directory.Exists("C:\SOLVEVIK") Then
            Try
                Directory.CreateDirectory("C:\SOLVEVIK")
            Catch ex As Exception
            End Try
            If Not Directory.Exists("C:\SOLVEVIK") Then
                MessageBox.Show("The folder can´t be created! Function CreateCustomSettingsFolder()" &
                                vbCrLf & vbCrLf & "C:\SOLVEVIK", "Example Company", MessageBoxButtons.OK)
                CreateCustomSettingsFolder = True
            End If

        End If
        ' Logs the outcome in PrgInfo, where True means the folder could not be created.
        Variables.PrgInfo.Add(String.Format("CLSconnection.CreateCustomSettingsFolder = {0}", CreateCustomSettingsFolder))
    End Function
    Public Function CreateCustomSettingsTXTfile() As Boolean
        ' A missing file gets the full embedded template and the method returns True only if the
        ' file still does not exist afterwards.
        If Not File.Exists(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt")) Then
            Try
                File.WriteAllText(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt"), My.Resources.CustomSettings)
            Catch ex As Exception
                MessageBox.Show("The file can´t be write! Function CreateCustomSettingsTXTfile() part 1", "Example Company", MessageBoxButtons.OK)
            End Try
            If Not File.Exists(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt")) Then
                MessageBox.Show("The file can´t be created!" & vbCrLf & vbCrLf &
                                 Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt").ToString, "Example Company", MessageBoxButtons.OK)
                Return True
            Else
                Return False
            End If
        Else

            Dim fileReader As StreamReader =
            New StreamReader(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt"), System.Text.Encoding.Default)

            ' When the file exists, it is rebuilt from the template so that new template keys
            ' appear while saved values are kept.
            Dim SR As TextReader = New StringReader(My.Resources.CustomSettings)

            Dim Dic_FileExisting As New Dictionary(Of String, String)
            Dim line As String
            Try
                While fileReader.Peek <> -1
                    line = fileReader.ReadLine
                        ' A repeated key keeps its last line, so reading goes on to the end of the
                        ' file and later saved values are kept.
                        Dic_FileExisting(Trim(Split(line, "[:::]")(0))) = line
                End While
            Catch ex As Exception
            Finally
                fileReader.Dispose()
            End Try

            ' Keys that exist only in the saved file are dropped, and template order wins.
            ' Example: saved "Language[:::]EN" with template lines "Language[:::]PT" and "Default
            ' color[:::]1" yields "Language[:::]EN" CRLF "Default color[:::]1".
            Dim FinalText As String = Nothing
            Try
                While SR.Peek <> -1
                    line = SR.ReadLine
                    If Not Dic_FileExisting.ContainsKey(Trim(Split(line, "[:::]")(0))) Then
                        ' In VB a string compares equal to Nothing when empty, so only the first
                        ' line is written without a leading CRLF.
                        FinalText += IIf(FinalText = Nothing, "", vbCrLf) + line
                    Else
                        FinalText += IIf(FinalText = Nothing, "", vbCrLf) + Dic_FileExisting(Trim(Split(line, "[:::]")(0)))
                    End If
                End While
            Catch ex As Exception
                MessageBox.Show("The file can´t be read! Function CreateCustomSettingsTXTfile() part 2", "Example Company", MessageBoxButtons.OK)
            Finally
                SR.Dispose()
            End Try

            Try
                File.WriteAllText(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt"), FinalText)
            Catch ex As Exception
                MessageBox.Show("The file can´t be write! Function CreateCustomSettingsTXTfile()", "Example Company", MessageBoxButtons.OK)
            End Try

            ' The merge branch always returns False, even if a message was shown.
            Return False
        End If
    End Function
    Public Function GetCustomValuesTXT() As Boolean
        GetCustomValuesTXT = True

        Dim fileReader As StreamReader =
            New StreamReader(Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt"), System.Text.Encoding.Default)


        Dim GetLU As New ObjectLookUp

        Try
            While fileReader.Peek <> -1
                Dim line As String = fileReader.ReadLine

                ' Each line's key is the trimmed text before the separator; named keys fill
                ' Variables and every other key is read as a unit setting.
                Select Case Trim(Split(line, "[:::]")(0))
                    Case "Language"
                        Variables.Language = Trim(Split(line, "[:::]")(1))
                    Case "Language reports"
                        Variables.LanguageReports = Trim(Split(line, "[:::]")(1))
                    Case "SQLite connection string"
                        ' A fixed password clause is appended to the stored connection string.
                        Variables.CONSQLite = Trim(Split(line, "[:::]")(1)) & ";Password = SOLVEVIK_Catalogue_2026"
                    Case "SQLite use default connection"
                        Variables.CONSQLiteUseDefaultConnection = Trim(Split(line, "[:::]")(1))
                    Case "Default color"
                        Variables.DefaultColor = Trim(Split(line, "[:::]")(1))
                    Case Else
                        Dim coeftomultiple As Double = 1
                        Dim coeftoadd As Double = 0
                        ' Coefficients start at 1 and 0 and keep those values unless GetUn changes
                        ' them.
                        GetLU.GetUn(Convert.ToInt16(Trim(Split(line, "[:::]")(1))), coeftomultiple, coeftoadd)

                        ' For a line "X 4[:::]17", IdUn is 17 and IdUnType is 4, taken from the
                        ' second space-separated word of the key.
                        Dim tmp_un As New GlobalVariables.Un With {.IdUn = Convert.ToInt16(Split(line, "[:::]")(1)),
                                                                    .IdUnType = Convert.ToInt16(Trim(Split(Split(line, "[:::]")(0), " ")(1))),
                                                                    .CoefToMultiple = coeftomultiple,
                                                                    .CoefToAdd = coeftoadd}
                        ' Entries are stored under the upper-cased key, and a repeated key
                        ' overwrites the earlier entry.
                        GlobalVariables.UnDic(Trim(Split(line, "[:::]")(0)).ToUpper) = tmp_un
                End Select

            End While
        Catch ex As Exception
            ' A bad line stops the loop, and lines before it stay applied.
            GetCustomValuesTXT = False
            MessageBox.Show("The file can´t be read! Function GetCustomValuesTXT()", "Example Company", MessageBoxButtons.OK)
        Finally
            GetLU = Nothing
            fileReader.Dispose()
        End Try

        ' The flag is inverted, so the method returns True when reading failed and False on
        ' success.
        GetCustomValuesTXT = Not GetCustomValuesTXT
    End Function
    Public Sub GetCustomValuesSQL()

        ' Inserts a template row only when this user has no row for that key, so saved values are
        ' never overwritten.
        tmp_SQLcommand.CommandText = "
IF NOT EXISTS ( SELECT *
                FROM BREasyVent.T_UserSetting WITH(NOLOCK)
                WHERE UserName = @UserName AND NomeVar = @NomeVar)
BEGIN
    INSERT INTO BREasyVent.T_UserSetting (UserName,NomeVar,ValorVar)
    VALUES (@UserName,@NomeVar,@ValorVar)
END"


        Dim fileReader As TextReader =
            New StringReader(My.Resources.CustomSettings)

        Dim line As String
        Try
            While fileReader.Peek <> -1
                line = fileReader.ReadLine

                ' SQLite lines are kept in the text file only and never seeded into the table.
                If Not line Like "SQLite*" Then
                    tmp_SQLcommand.Parameters.Clear()
                    tmp_SQLcommand.Parameters.Add("@UserName", SqlDbType.NVarChar, 30).Value = Convert.ToString(Environ("UserName"))
                    tmp_SQLcommand.Parameters.Add("@NomeVar", SqlDbType.NVarChar, 33).Value = Trim(Split(line, "[:::]")(0))
                    tmp_SQLcommand.Parameters.Add("@ValorVar", SqlDbType.NVarChar, 3).Value = Trim(Split(line, "[:::]")(1))
                    SOLVEVIK.Access.SelNoQuerySQL.sel(tmp_SQLcommand)
                End If
            End While
        Catch ex As Exception
            MessageBox.Show("The file can´t be read! Sub GetCustomValuesSQL()", "Example Company", MessageBoxButtons.OK)
        Finally
            fileReader.Dispose()
        End Try

        ' Errors from here on are not caught inside this method.
        tmp_SQLcommand.CommandText = "
SELECT NomeVar,ValorVar
FROM BREasyVent.T_UserSetting WITH(NOLOCK)
WHERE UserName = @UserName"

        tmp_SQLcommand.Parameters.Clear()
        tmp_SQLcommand.Parameters.Add("@UserName", SqlDbType.NVarChar, 30).Value = Convert.ToString(Environ("UserName"))

        Dim GetLU As New ObjectLookUp

        For Each row As DataRow In SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand).Rows

            ' Mirrors the text-file loader, but SQLite keys never reach this table from the
            ' seeding above.
            Select Case row("NomeVar")
                Case "Language"
                    Variables.Language = row("ValorVar")
                Case "Language reports"
                    Variables.LanguageReports = row("ValorVar")
                Case "Default color"
                    Variables.DefaultColor = row("ValorVar")
                Case Else
                    Dim coeftomultiple As Double = 1
                    Dim coeftoadd As Double = 0
                    GetLU.GetUn(Convert.ToInt16(row("ValorVar")), coeftomultiple, coeftoadd)

                    Dim tmp_un As New GlobalVariables.Un With {.IdUn = Convert.ToInt16(row("ValorVar")),
                                                                .IdUnType = Convert.ToInt16(Trim(Split(row("NomeVar"), " ")(1))),
                                                                .CoefToMultiple = coeftomultiple,
                                                                .CoefToAdd = coeftoadd}
                    ' Add throws when the key already exists, so UnDic must not already hold these
                    ' keys, for example from GetCustomValuesTXT.
                    GlobalVariables.UnDic.Add(Trim(row("NomeVar")).ToUpper, tmp_un)
            End Select
        Next
        GetLU = Nothing
    End Sub
    Public Function SQL_ControlConnection() As Boolean
        If SOLVEVIK.Access.SelScalarSQL.ConnectionCorrect Then
            ' Selects SQL Server as the active back end and logs the outcome in PrgInfo.
            Variables.Con_Type = "SQL"
            Variables.PrgInfo.Add("CLSconnection.SQL_ControlConnection = True")
            Return True
        Else
            Variables.PrgInfo.Add("CLSconnection.SQL_ControlConnection = False")
            Return False
        End If
    End Function
    Public Function SQLite_ControlConnection() As Boolean
        ' Depends on CONSQLite, which GetCustomValuesTXT sets, so that loader must run first; an
        ' empty string returns False without trying to connect.
        If Not String.IsNullOrWhiteSpace(Variables.CONSQLite) Then
            If SOLVEVIK.Access.SelScalarSQLite.ConnectionCorrect Then
                Variables.Con_Type = "SQLITE"
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

End Class
