' Lets the user view and change either the application language or the report language, depending
' on whether Set_LanguageType was given "APP" or "REP". Radio buttons in GBinitial hold language
' codes in their Tag, and GetLanguageChoice checks the one that matches the stored value. Edit
' unlocks the group and Save/Cancel. Save writes the checked tag through CLSconnection, to SQL
' when the connection type is SQL and to text otherwise, and copies it into Values.Variables only
' when that write succeeds. Save, Cancel and the setter all reload the stored choice, so the
' radios show what is persisted.
Partial Public Class FRMlanguage

#Region "ClassVariable"
    ''' <summary>
    ''' Holds "APP" or "REP" from the setter; it selects which global value the radios reflect and
    ''' which key Save writes, and with any other value Save writes nothing.
    ''' </summary>
    Private Property Cls_LanguageType() As String

#End Region
    Public Sub New()

        ' chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        Dim TMPappearence As New [Module].CLSconnection

        ' Starts in view mode: the other buttons are enabled, while Save, Cancel and the radio
        ' group are disabled.
        EnableButtons(True)
        GetLanguageChoice()

        '*******************************************************************************************************************

        If Values.Variables.Con_Type = "SQL" OrElse Values.Variables.Con_Type = "SQLITE" Then

            ' Gives the caption lookup a language key when none is stored yet.
            If String.IsNullOrWhiteSpace(Values.Variables.Language) Then
                Values.Variables.Language = "ENG"
            End If

            Dim openClass As New CLSopenAllObjects
            Dim TMP As New [Module].ObjectLookUp
            ' The form caption gets the version appended, as " ( version )".
            TMP.ControlReturn(Me, Values.Variables.Language, Me.Name, "", Nothing, " " + "( " + openClass.str_Version + " )", False)

            Dim tC As Control
            ' Only the form's direct child controls are passed to the lookup here.
            For Each tC In Me.Controls
                TMP.ControlReturn(tC, Values.Variables.Language, Me.Name, "", Nothing, "", False)
            Next

        End If
    End Sub


    Private Sub GetLanguageChoice()
        Dim tmpRadioButton As RadioButton

        For Each tmpRadioButton In GBinitial.Controls
            ' IIf evaluates both arguments, and UCase takes Language or LanguageReports as Nothing
            ' too (a save with none checked leaves it so). Any type other than "APP", including an
            ' unset one, is matched against LanguageReports.
            If tmpRadioButton.Tag.ToUpper = IIf(Cls_LanguageType = "APP", UCase(Values.Variables.Language), UCase(Values.Variables.LanguageReports)) Then
                ' Checking one radio button in a container clears its siblings, so stopping at the
                ' first match is enough.
                tmpRadioButton.Checked = True
                Exit Sub
            Else
                tmpRadioButton.Checked = False
            End If

        Next

    End Sub

    ' Abilita/Disabilita Pulsanti / Enable/Disable buttons
    Private Sub EnableButtons(tmp_Enable As Boolean)
        Dim tmp_Button As Button
        ' True means view mode and False means edit mode; Save and Cancel always take the opposite
        ' state to the other buttons.
        For Each tmp_Button In Me.Controls.OfType(Of Button)
            Select Case tmp_Button.Name
                Case "BTSave", "BTCancel"
                    tmp_Button.Enabled = Not tmp_Enable
                Case Else
                    tmp_Button.Enabled = tmp_Enable
            End Select
        Next
        GBinitial.Enabled = Not tmp_Enable
    End Sub

#Region "Events"
    Private Sub BTedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTedit.Click

        ' Abilita/Disabilita Pulsanti / Enable/Disable buttons
        EnableButtons(False)

        GetLanguageChoice()

    End Sub

    Private Sub BTSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSave.Click

        ' Stays Nothing when no radio is checked, and that Nothing is then written.
        Dim tmpLanguage As String = Nothing

        For Each rdSelected As RadioButton In GBinitial.Controls
            If rdSelected.Checked = True Then
                tmpLanguage = rdSelected.Tag.ToUpper
                Exit For
            End If
        Next

        Dim TMP As New [Module].CLSconnection

        Dim Tmp_Dictionary As New Generic.Dictionary(Of String, String)

        ' The dictionary key names the stored setting: "Language" for the application, "Language
        ' reports" for reports.
        Select Case Cls_LanguageType
            Case "APP"
                Tmp_Dictionary.Add("Language", tmpLanguage)
            Case "REP"
                Tmp_Dictionary.Add("Language reports", tmpLanguage)
        End Select

        ' Only "SQL" goes to the database, so "SQLITE" and any other type are written with
        ' ChangeTXT.
        If Values.Variables.Con_Type.ToUpper = "SQL" Then
            Select Case Cls_LanguageType
                Case "APP"
                    ' The global is updated only when the write returns True, so memory and
                    ' storage stay in step.
                    If TMP.ChangeSQLlanguage(Tmp_Dictionary) Then
                        Values.Variables.Language = tmpLanguage
                    End If
                Case "REP"
                    If TMP.ChangeSQLlanguage(Tmp_Dictionary) Then
                        Values.Variables.LanguageReports = tmpLanguage
                    End If
            End Select

        Else
            Select Case Cls_LanguageType
                Case "APP"
                    If TMP.ChangeTXT(Tmp_Dictionary) Then
                        Values.Variables.Language = tmpLanguage
                    End If
                Case "REP"
                    If TMP.ChangeTXT(Tmp_Dictionary) Then
                        Values.Variables.LanguageReports = tmpLanguage
                    End If
            End Select
        End If
        ' Abilita/Disabilita Pulsanti / Enable/Disable buttons
        EnableButtons(True)

        ' Reloading reverts the radios to the stored value if the write failed.
        GetLanguageChoice()
    End Sub

    Private Sub BTcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCancel.Click

        ' Abilita/Disabilita Pulsanti / Enable/Disable buttons
        EnableButtons(True)

        ' Drops the unsaved radio change by reloading the stored choice.
        GetLanguageChoice()
    End Sub

    Private Sub BTpath_Click(sender As Object, e As EventArgs) Handles BTpath.Click
        MessageBox.Show("C:\SOLVEVIK", "OBRENIX", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region "Form Properties"
    ''' <summary>
    ''' Keeps the form above other windows only while the mouse is over it.
    ''' </summary>
    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        Me.TopMost = False
    End Sub
#End Region

#Region "Setter & Getter"

    ''' <summary>
    ''' The constructor ran GetLanguageChoice with no type set, so setting the type re-runs it to
    ''' show the right value.
    ''' </summary>
    Public WriteOnly Property Set_LanguageType() As String
        Set(value As String)
            Cls_LanguageType = value
            GetLanguageChoice()
        End Set
    End Property
#End Region

End Class
