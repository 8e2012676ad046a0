Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Sets up the connection (SQL Server when it answers, else the local SQLite catalogue)
        ''' before the main form is made; a True result ends the program.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            e.Cancel = New CLSopenAllObjects().InitializeProgram(True)
        End Sub

    End Class

End Namespace
