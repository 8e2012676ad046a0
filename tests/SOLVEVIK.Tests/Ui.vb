Imports System.Reflection

''' <summary>
''' Drives the forms as a user would: controls found by name, buttons clicked, and every modal
''' window (message boxes and dialogs) that opens meanwhile handed to a callback, then closed.
''' </summary>
Public Module Ui

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True).Single, T)
    End Function

    ''' <summary>The text a message box shows (Mono draws it itself), or the window's title.</summary>
    Public Function TextOf(f As Form) As String
        Dim field = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field IsNot Nothing, CStr(field.GetValue(f)), f.Text)
    End Function

    ''' <summary>
    ''' Runs the action; each modal window that opens is passed once to onDialog (which may work
    ''' with it and set its DialogResult) and closed with Cancel when it is still open. Returns the
    ''' texts of the windows, in order.
    ''' </summary>
    Public Function WithDialogs(action As Action, Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                                           texts.Add(TextOf(f))
                                           Try
                                               If onDialog IsNot Nothing Then onDialog(f)
                                           Finally
                                               If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                           End Try
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

End Module
