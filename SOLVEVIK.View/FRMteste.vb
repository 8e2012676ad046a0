''' <summary>
''' A settings form that switches the shared flag Values.Variables.IsTeste between production and
''' test with two radio buttons. The constructor sets translated control texts for the current
''' language and adds a version suffix to the form's own text. EnableButtons toggles between view
''' mode and edit mode: Edit unlocks the radios, Save writes RbTest's state to the flag, and Cancel
''' reloads the radios from the flag.
''' </summary>
Public Class FRMteste

    ''' <summary>
    ''' CONSTRUCTOR of the class: set language, show Screen
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Dim loginCLS As New SOLVEVIK.Module.CLSconnection

        ' Add any initialization after the InitializeComponent() call.
        EnableButtons(True)

        'definir valor no label que contêm versão geral para todos os objectos

        Dim TMPcls As New CLSopenAllObjects
        Dim TMP_CLSobjlookup As New [Module].ObjectLookUp
        TMP_CLSobjlookup.ControlReturn(Me, Values.Variables.Language, Me.Name, "", 0, " ( " + TMPcls.str_Version + " )", False)

        '-------------------------------------------------------------------------------
        'Feed controls from all objects
        Dim TMP_CTRL As System.Windows.Forms.Control
        ' Only the form's direct child controls are passed here.
        For Each TMP_CTRL In Me.Controls
            TMP_CLSobjlookup.ControlReturn(TMP_CTRL, Values.Variables.Language, Me.Name, "", 0, "", False)
        Next


        RbProduction.Checked = Not Values.Variables.IsTeste
        RbTest.Checked = Values.Variables.IsTeste

    End Sub

    ''' <summary>
    ''' With True (view mode), Save and Cancel are disabled, every other button is enabled, and both
    ''' radios are locked. False gives the reverse.
    ''' </summary>
    Private Sub EnableButtons(ByVal tmp_Enable As Boolean)
        'define enable/disable value
        For Each tmp_bttn As Button In Controls.OfType(Of Button)()
            Select Case tmp_bttn.Name
                Case "BTSave", "BTCancel"
                    tmp_bttn.Enabled = Not tmp_Enable
                Case Else
                    tmp_bttn.Enabled = tmp_Enable
            End Select
        Next
        RbProduction.Enabled = Not tmp_Enable
        RbTest.Enabled = Not tmp_Enable


    End Sub

    Private Sub BTedit_Click(sender As Object, e As EventArgs) Handles BTedit.Click
        EnableButtons(False)
    End Sub

    Private Sub BTSave_Click(sender As Object, e As EventArgs) Handles BTSave.Click
        ' RbTest alone decides the flag, so a production choice stores False.
        Values.Variables.IsTeste = RbTest.Checked
        EnableButtons(True)
    End Sub

    Private Sub BTcancel_Click(sender As Object, e As EventArgs) Handles BTCancel.Click
        EnableButtons(True)
        RbProduction.Checked = Not Values.Variables.IsTeste
        RbTest.Checked = Values.Variables.IsTeste
    End Sub

    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        ' The form stays above other windows only while the pointer is over it.
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        Me.TopMost = False
    End Sub


End Class
