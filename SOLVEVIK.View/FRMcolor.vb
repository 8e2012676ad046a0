Imports SOLVEVIK
''' <summary>
''' The default colour switch: Variables.DefaultColor, saved in T_UserSetting (SQL) or in the
''' settings file (SQLite).
''' </summary>
Public Class FRMcolor
    ''' <summary>
    ''' The checkbox starts from the current DefaultColor and stays locked until Edit is pressed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        CBxDefaultColor.Checked = Values.Variables.DefaultColor
        EnableButtons(False)

        Dim tmp_version As New CLSopenAllObjects()
        Dim tmp_look As New [Module].ObjectLookUp
        tmp_look.ControlReturn(Me, Values.Variables.Language, Me.Name, "", 0, " ( " + tmp_version.str_Version + " )", False)
        ' Only the form's direct child controls are translated here, so controls nested inside
        ' containers are not visited by this loop.
        For Each tmp_Control As Control In Me.Controls
            tmp_look.ControlReturn(tmp_Control, Values.Variables.Language, Me.Name, "", 0, "", False)
        Next
    End Sub

    ''' <summary>
    ''' Save, Cancel and the checkbox are enabled together while Edit takes the opposite state, so
    ''' the form is either in edit mode or in view mode.
    ''' </summary>
    Private Sub EnableButtons(ByVal tmp_Enable As Boolean)
        BTsave.Enabled = tmp_Enable
        BTcancel.Enabled = tmp_Enable
        BTedit.Enabled = Not tmp_Enable
        CBxDefaultColor.Enabled = tmp_Enable
    End Sub

    Private Sub BTedit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTedit.Click
        EnableButtons(True)
    End Sub

    Private Sub BTsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTsave.Click
        Dim tmp_conec As New [Module].CLSconnection
        Dim tmp_Saved As Boolean
        ' Any Con_Type other than "SQL", in any letter case, writes the "Default color" entry as
        ' "1" or "0" instead.
        If Values.Variables.Con_Type.ToUpper = "SQL" Then
            tmp_Saved = tmp_conec.ChangeSQLdefaultColor(CBxDefaultColor.Checked)
        Else
            tmp_Saved = tmp_conec.ChangeTXT(New Dictionary(Of String, String) From {{"Default color", IIf(CBxDefaultColor.Checked, "1", "0")}})
        End If
        ' The global changes only on a successful save; the next line then resets the box, so a
        ' failed save reverts it.
        If tmp_Saved Then Values.Variables.DefaultColor = CBxDefaultColor.Checked
        CBxDefaultColor.Checked = Values.Variables.DefaultColor
        EnableButtons(False)
    End Sub

    Private Sub BTcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTcancel.Click
        CBxDefaultColor.Checked = Values.Variables.DefaultColor
        EnableButtons(False)
    End Sub
End Class
