' Lets the user view, edit and save the SQLite connection string held in Values.Variables, or pick
' a default database file in the program's folder. The constructor shows the stored string cut
' before its password part, locks the form in view mode and sets the title with the version. When
' Con_Type is set, it translates the captions through ObjectLookUp. Edit unlocks the fields, and
' Save or Cancel reload the box from memory and lock them again. Save writes through
' CLSconnection.ChangeTXT before updating the shared variables.
Imports SOLVEVIK
Public Class FRMconnection
    Public Sub New()
        InitializeComponent()
        ' Shows only the text before the first ";Password", so "Data Source=a.db;
        ' Version=3;;Password = x" displays "Data Source=a.db; Version=3;". If that part still
        ' contains "Password", the box is left empty.
        TBSQLITEconnection.Text = IIf(Split(Values.Variables.CONSQLite, ";Password")(0) Like "*Password*", Nothing, Split(Values.Variables.CONSQLite, ";Password")(0))

        CbDefaultConnection.Checked = Values.Variables.CONSQLiteUseDefaultConnection
        ' The form opens in view mode until Edit is pressed.
        EnableButtons(False)

        Dim tmp_version As New CLSopenAllObjects()

        ' An empty Con_Type means no translation is done, so a plain English title is used.
        If IsNothing(Values.Variables.Con_Type) OrElse String.IsNullOrWhiteSpace(Values.Variables.Con_Type.ToUpper()) Then
            Me.Text = "Connection ( " + tmp_version.str_Version + " )"
        Else
            Dim tmp_look As New [Module].ObjectLookUp

            tmp_look.ControlReturn(Me, Values.Variables.Language, Me.Name, "", 0, " ( " + tmp_version.str_Version + " )", False)

            ' Only the form's direct child controls are translated here.
            For Each tmp_Control As Control In Me.Controls
                tmp_look.ControlReturn(tmp_Control, Values.Variables.Language, Me.Name, "", 0, "", False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' With True, Save, Cancel, text boxes and check boxes are enabled and the other buttons
    ''' disabled. False reverses this, and the example button stays enabled either way.
    ''' </summary>
    Private Sub EnableButtons(ByVal tmp_Enable As Boolean)
        For Each tmpButton As Button In Me.Controls.OfType(Of Button)()
            Select Case tmpButton.Name
                Case "BTSQLITEsave", "BTSQLITEcancel"
                    tmpButton.Enabled = tmp_Enable
                Case "BTSQLITEexample"
                    tmpButton.Enabled = True
                Case Else
                    tmpButton.Enabled = Not tmp_Enable
            End Select
        Next

        For Each tmpText As TextBox In Me.Controls.OfType(Of TextBox)()
            tmpText.Enabled = tmp_Enable
        Next

        For Each tmpCheckBox As CheckBox In Me.Controls.OfType(Of CheckBox)()
            tmpCheckBox.Enabled = tmp_Enable
        Next
    End Sub

    Private Sub BTSQLITEexample_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTSQLITEexample.Click
        If IsNothing(Values.Variables.Con_Type) OrElse String.IsNullOrWhiteSpace(Values.Variables.Con_Type.ToUpper()) Then
            TBSQLITEconnection.Text = "Data Source=Folder file address ...\SOLVEVIK_DB.db; Version=3;"
        Else
            Dim tmp_look As New [Module].ObjectLookUp

            ' When a language is set, the folder placeholder is taken from the lookup text for
            ' that language.
            TBSQLITEconnection.Text = "Data Source=" + tmp_look.GetText(24, Values.Variables.Language) + "\SOLVEVIK_DB.db; Version=3;"
        End If
    End Sub

    Private Sub BTSQLITEchange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTSQLITEedit.Click
        TBSQLITEconnection.ReadOnly = False
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Click runs after Checked has toggled, so checking fills the box with the default path and
    ''' unchecking leaves the text as it is.
    ''' </summary>
    Private Sub CbDefaultConnection_Click(sender As Object, e As EventArgs) Handles CbDefaultConnection.Click
        If CbDefaultConnection.Checked Then
            TBSQLITEconnection.Text = "Data Source=" & IO.Path.Combine(Application.StartupPath, "SOLVEVIK_DB.db") & "; Version=3;"
        End If
    End Sub

    ''' <summary>
    ''' Any typed key clears the default flag, so a hand-edited string is saved as a custom one.
    ''' </summary>
    Private Sub TBSQLITEconnection_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TBSQLITEconnection.KeyPress
        CbDefaultConnection.CheckState = CheckState.Unchecked
    End Sub

    Private Sub BTSQLITEsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTSQLITEsave.Click
        Dim tmp_conec As New [Module].CLSconnection

        ' When checked, the box content is ignored and the catalogue in the program's folder is saved.
        If CbDefaultConnection.Checked Then
            ' The stored text omits the password suffix, which is only appended to the in-memory
            ' string. That string changes only when the write reports success.
            If tmp_conec.ChangeTXT(New Dictionary(Of String, String) From {{"SQLite connection string", "Data Source=" & IO.Path.Combine(Application.StartupPath, "SOLVEVIK_DB.db") & "; Version=3;"}}) Then
                Values.Variables.CONSQLite = "Data Source=" & IO.Path.Combine(Application.StartupPath, "SOLVEVIK_DB.db") & "; Version=3;;Password = SOLVEVIK_Catalogue_2026"
            End If
            ' The flag is written whether or not the string write succeeded.
            tmp_conec.ChangeTXT(New Dictionary(Of String, String) From {{"SQLite use default connection", "1"}})
            Values.Variables.CONSQLiteUseDefaultConnection = True
        Else
            ' A blank box saves Nothing and clears the in-memory string.
            If tmp_conec.ChangeTXT(New Dictionary(Of String, String) From {{"SQLite connection string", IIf(String.IsNullOrWhiteSpace(TBSQLITEconnection.Text), Nothing, TBSQLITEconnection.Text)}}) Then
                Values.Variables.CONSQLite = IIf(String.IsNullOrWhiteSpace(TBSQLITEconnection.Text), Nothing, TBSQLITEconnection.Text & ";Password = SOLVEVIK_Catalogue_2026")
            End If
            tmp_conec.ChangeTXT(New Dictionary(Of String, String) From {{"SQLite use default connection", "0"}})
            Values.Variables.CONSQLiteUseDefaultConnection = False
        End If

        ' Reloads from memory, so a failed write leaves the previous value showing.
        TBSQLITEconnection.Text = IIf(Split(Values.Variables.CONSQLite, ";Password")(0) Like "*Password*", Nothing, Split(Values.Variables.CONSQLite, ";Password")(0))
        EnableButtons(False)
    End Sub

    Private Sub BTSQLITEcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTSQLITEcancel.Click
        ' Discards unsaved edits by reloading the in-memory string.
        TBSQLITEconnection.Text = IIf(Split(Values.Variables.CONSQLite, ";Password")(0) Like "*Password*", Nothing, Split(Values.Variables.CONSQLite, ";Password")(0))
        EnableButtons(False)
    End Sub

    ''' <summary>
    ''' The form stays on top only while the pointer is over it.
    ''' </summary>
    Private Sub FRM_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        Me.TopMost = False
    End Sub
End Class
