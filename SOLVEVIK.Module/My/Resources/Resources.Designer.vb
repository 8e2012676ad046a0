Namespace My.Resources

    ''' <summary>The Module project's resources: the default settings file.</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SOLVEVIK.Module.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>Default content of C:\SOLVEVIK\CustomSettingsSOLVEVIK.txt, lines Key[:::]Value.</summary>
        Friend ReadOnly Property CustomSettings() As String
            Get
                Return ResourceManager.GetString("CustomSettings")
            End Get
        End Property

    End Module

End Namespace
