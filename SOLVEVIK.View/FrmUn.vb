' Lets the user pick one unit per group box of the Tlp table layout and saves that choice. The
' constructor works only when the connection type is SQL or SQLITE. It translates the form's
' controls, fills each group with radio buttons from the unit table for that group's Tag, resizes
' the columns, then checks the buttons recorded in GlobalVariables.UnDic. EnableButtons switches
' between a view state and an edit state entered with BTedit. BTSave gathers the checked units,
' stores them, refreshes UnDic through FillDic on success, then returns to view state; BTCancel
' only restores the view state and the stored choice.
Imports System.Windows.Forms
Imports SOLVEVIK.View.Module_Library.LibFct
Imports SOLVEVIK.Values
Public Class FrmUn
#Region "Variable"
    ''' <summary>
    ''' Form key prefix; joined with each group's Tag to form the key of the stored unit choice.
    ''' </summary>
    Private Property Cls_FormName As String

#End Region
    Public Sub New(Cls_FormName As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        If Variables.Con_Type = "SQL" OrElse Variables.Con_Type = "SQLITE" Then
            Me.Cls_FormName = Cls_FormName
            If String.IsNullOrWhiteSpace(Variables.Language) Then Variables.Language = "ENG"

            Dim cls_openAllObjects As New CLSopenAllObjects
            Dim CLO As New SOLVEVIK.Module.ObjectLookUp
            Dim tmpCLSconnexion As New SOLVEVIK.Module.CLSconnection

            ' Starts in view state, so the group boxes stay locked until BTedit is clicked.
            EnableButtons(True)

            CLO.ControlReturn(Me, Variables.Language, Me.Name, CLO.GetObjectsLanguages(Cls_FormName, Variables.Language) _
                              , Nothing, " ( " + cls_openAllObjects.str_Version + " )")

            ' Group boxes are skipped here; each column's box is translated by GroupBoxReturn
            ' below.
            For Each ctrl As Control In Controls
                If ctrl.GetType IsNot GetType(GroupBox) Then
                    CLO.ControlReturn(ctrl, Variables.Language, Me.Name)
                End If
            Next

            For i As Int16 = 0 To Tlp.ColumnCount - 1
                ' Expects a GroupBox in row 0 of every column; its Tag selects the unit rows to
                ' load.
                Dim GB As GroupBox = Tlp.GetControlFromPosition(i, 0)
                CLO.GroupBoxReturn(GB, Variables.Language)

                ' Buttons stack downward from y = 55, each placed 5 pixels below the previous
                ' button's height.
                Dim top_location As Int16 = 55
                Dim width_location As Int16 = 0

                For Each ligne As DataRow In CLO.GetUnTable(GB.Tag, Variables.Language).Rows
                    ' The unit data rides in the button's Tag so GetUnitChoice and the save
                    ' handlers can read it back.
                    Dim un As New GlobalVariables.Un With {
                    .IdUn = ligne("IdUn"),
                    .IdUnType = ligne("IdUnType"),
                    .CoefToMultiple = ligne("CoefToMultiple"),
                    .CoefToAdd = ligne("CoefToAdd")
                    }

                    Dim rb As New RadioButton With {
                        .Font = New Font("Arial", 9.75),
                        .Location = New Point(6, top_location),
                        .Name = "RB_" + ligne("IdUn").ToString,
                        .AutoSize = True,
                        .TabStop = True,
                        .Tag = un,
                        .Text = ligne("Text"),
                        .UseVisualStyleBackColor = True 'La couleur du radiobutton avec le backcolor
                    }
                    With rb
                        If Not Variables.DefaultColor Then
                            .BackColor = Color.FromArgb(200, 200, 200)
                            .ForeColor = Color.FromArgb(0, 0, 0)

                        End If
                    End With

                    GB.Controls.Add(rb)

                    top_location += rb.Height + 5
                    ' Keeps the width of the widest button in the group.
                    width_location = IIf(width_location > rb.Width, width_location, rb.Width)
                Next
                ' Worked example: a widest button of 120 px gives 138; with a column of 100 px the
                ' form grows by 38 px and the column becomes 137 px.
                width_location += 18
                Me.Width += width_location - Tlp.ColumnStyles(i).Width

                Tlp.ColumnStyles(i).Width = width_location - 1
            Next i

            GetUnitChoice()
        End If
    End Sub

    Private Sub GetUnitChoice()
        For Each GB In Tlp.Controls.OfType(Of GroupBox)()
            For Each RB In GB.Controls.OfType(Of RadioButton)()
                Dim unit As GlobalVariables.Un = CType(RB.Tag, GlobalVariables.Un)
                ' Keys are the upper-cased form name plus the group Tag; Exit For leaves only the
                ' inner loop, so each group checks at most one button.
                If GlobalVariables.UnDic(Cls_FormName.ToUpper + " " + GB.Tag).IdUn = unit.IdUn Then
                    RB.Checked = True
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' True is the view state, with Save and Cancel off, other buttons on and groups locked; False
    ''' is the reverse.
    ''' </summary>
    Private Sub EnableButtons(tmp_Enable As Boolean)
        For Each BT As Button In Controls.OfType(Of Button)()
            Select Case BT.Name
                Case "BTSave", "BTCancel"
                    BT.Enabled = Not tmp_Enable
                Case Else
                    BT.Enabled = tmp_Enable
            End Select
        Next
        For Each GB In Tlp.Controls.OfType(Of GroupBox)()
            GB.Enabled = Not tmp_Enable
        Next
    End Sub

    Private Sub BTedit_Click(sender As Object, e As EventArgs) Handles BTedit.Click
        EnableButtons(False)
    End Sub

    Private Sub BTSave_Click(sender As Object, e As EventArgs) Handles BTSave.Click
        Dim RBList As New Dictionary(Of String, String)

        For Each GB In Tlp.Controls.OfType(Of GroupBox)()
            ' FirstOrDefault gives Nothing when no button of the group is checked; a new Un is used then.
            Dim unit As GlobalVariables.Un = If(GB.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)?.Tag, New GlobalVariables.Un)
            ' The key here keeps Cls_FormName's case as given, while FillDic and GetUnitChoice
            ' upper-case it.
            RBList.Add(Cls_FormName + " " + GB.Tag, unit.IdUn.ToString)
        Next

        Dim tmpCLSconnexion As New SOLVEVIK.Module.CLSconnection
        ' Any other type, SQLITE included, goes through ChangeTXT.
        If Variables.Con_Type.ToUpper = "SQL" Then
            If tmpCLSconnexion.ChangeSQLlanguage(RBList) Then
                FillDic()
            End If
        Else
            If tmpCLSconnexion.ChangeTXT(RBList) Then
                FillDic()
            End If
        End If
        ' Runs whether or not storing succeeded; on failure UnDic is unchanged, so GetUnitChoice
        ' puts the radio buttons back to the previous choice.
        EnableButtons(True)
        GetUnitChoice()
    End Sub
    Private Sub FillDic()
        For Each GB As GroupBox In Tlp.Controls.OfType(Of GroupBox)()
            Dim RB As RadioButton = GB.Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)

            If (GlobalVariables.UnDic.ContainsKey(Cls_FormName.ToUpper + " " + GB.Tag)) Then
                ' A group with no button checked stores a new, empty Un.
                GlobalVariables.UnDic(Cls_FormName.ToUpper + " " + GB.Tag) = If(RB?.Tag, New GlobalVariables.Un)

            Else
                GlobalVariables.UnDic.Add(Cls_FormName.ToUpper + " " + GB.Tag, If(RB?.Tag, New GlobalVariables.Un))
            End If
        Next
    End Sub
    Private Sub BTcancel_Click(sender As Object, e As EventArgs) Handles BTCancel.Click
        EnableButtons(True)
        GetUnitChoice()
    End Sub

    Private Sub BTpath_Click(sender As Object, e As EventArgs) Handles BTpath.Click
        MessageBox.Show("C:\SOLVEVIK", "OBRENIX", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)


    End Sub
#Region "Event"
    Private Sub FRM_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Together with MouseLeave, this keeps the form on top only while the pointer is over it.
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.TopMost = False
    End Sub
#End Region

End Class
