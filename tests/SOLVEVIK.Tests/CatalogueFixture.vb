Imports System.IO
Imports SOLVEVIK.Values
Imports SOLVEVIK.View
Imports Xunit

''' <summary>
''' Makes the shipped catalogue with db/MakeDb in the working folder, then starts the program's
''' set-up as the program does (InitializeProgram), so the settings file and the connection are
''' the program's own.
''' </summary>
Public Class CatalogueFixture

    Public Shared ReadOnly Property Root As String
        Get
            Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            While Not File.Exists(Path.Combine(dir.FullName, "SOLVEVIK.sln"))
                dir = dir.Parent
            End While
            Return dir.FullName
        End Get
    End Property

    Public Shared Sub MakeCatalogue(target As String)
        Dim maker As String = Path.Combine(Root, "db", "MakeDb", "bin", "Debug", "MakeDb.exe")
        Using p = Process.Start(New ProcessStartInfo("mono", """" & maker & """ """ & Path.Combine(Root, "db") & """ """ & target & """") With {.UseShellExecute = False})
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("MakeDb failed")
        End Using
    End Sub

    Public Sub New()
        Dim target As String = Path.Combine(Environment.CurrentDirectory, "SOLVEVIK_DB.db")
        If File.Exists(target) Then File.Delete(target)
        MakeCatalogue(target)
        ' As scripts/start.sh: the code's fixed folder names this file under Mono.
        File.Copy(target, "C:\SOLVEVIK\SOLVEVIK_DB.db", True)
        Dim settings As String = Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt")
        If File.Exists(settings) Then File.Delete(settings)
        If Environment.GetEnvironmentVariable("USERDOMAIN") Is Nothing Then Environment.SetEnvironmentVariable("USERDOMAIN", "TALVILIO")
        If Environment.GetEnvironmentVariable("UserName") Is Nothing Then Environment.SetEnvironmentVariable("UserName", "solvevik")
        Assert.False(New CLSopenAllObjects().InitializeProgram(True))
        Assert.Equal("SQLITE", Variables.Con_Type)
    End Sub

End Class

<CollectionDefinition("Catalogue")>
Public Class CatalogueCollection
    Implements ICollectionFixture(Of CatalogueFixture)
End Class
