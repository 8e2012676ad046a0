''' <summary>
''' The attenuator (silencer) selection class that FRMtorque creates; nothing calls a member of it.
''' </summary>
Public Class CLSaten

    Public Sub New()
    End Sub

End Class
