Imports System.Data.SQLite

''' <summary>
''' Builds the encrypted catalogue SOLVEVIK_DB.db from its SQL text: schema.sql, then every
''' seed*.sql in name order. Usage: MakeDb &lt;folder with the sql files&gt; &lt;output db path&gt;
''' </summary>
Module Program

    Private Const CataloguePassword As String = "SOLVEVIK_Catalogue_2026"

    Function Main(args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("Usage: MakeDb <folder with sql files> <output db path>")
            Return 2
        End If

        Dim sqlFolder As String = args(0)
        Dim dbPath As String = Path.GetFullPath(args(1))
        Dim files As New List(Of String) From {Path.Combine(sqlFolder, "schema.sql")}
        ' schema.sql always runs first, then the seed files in ordinal order of their names, so
        ' "seed10.sql" runs before "seed2.sql".
        files.AddRange(Directory.GetFiles(sqlFolder, "seed*.sql").OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal))

        Try
            ' Deleting an existing file first means every build starts from an empty database
            ' rather than adding to old tables.
            If File.Exists(dbPath) Then File.Delete(dbPath)
            ' The Password keyword makes System.Data.SQLite encrypt the new file, so whatever
            ' opens the catalogue must give the same password.
            Using connection As New SQLiteConnection("Data Source=" & dbPath & ";Version=3;Password=" & CataloguePassword)
                connection.Open()
                ' Every file runs in this one transaction, so nothing is committed unless all of
                ' them succeed.
                Using transaction As SQLiteTransaction = connection.BeginTransaction()
                    For Each sqlFile As String In files
                        ' Each file's whole text runs as one command. A missing schema.sql throws
                        ' here and ends in the Catch below with exit code 1.
                        Using command As New SQLiteCommand(File.ReadAllText(sqlFile), connection, transaction)
                            command.ExecuteNonQuery()
                        End Using
                        Console.WriteLine("applied " & Path.GetFileName(sqlFile))
                    Next
                    transaction.Commit()
                End Using
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("MakeDb failed: " & ex.Message)
            ' The partly written file is removed, so a failed build leaves no catalogue behind.
            If File.Exists(dbPath) Then File.Delete(dbPath)
            Return 1
        End Try

        Console.WriteLine("written " & dbPath)
        Return 0
    End Function

End Module
