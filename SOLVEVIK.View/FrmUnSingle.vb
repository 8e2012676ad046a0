' Builds a unit-picker dialog for one quantity, given a form name, a tag, an edit flag and a
' value. The constructor loads one row per unit from GetUnTable and stacks a radio button per row,
' each tagged with that row's Un. In read-only mode it also places a text box beside each button
' showing the value converted into that unit. It pre-checks the button whose IdUn matches the
' UnDic entry for "FORMNAME TAG". Saving stores the checked IdUn through CLSconnection, and only
' on success refreshes UnDic through FillDic.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values
Imports SOLVEVIK.Values.GlobalVariables
Public Class FrmUnSingle

#Region "VARIABLE"
    Private Property Cls_FormName As String
    Private Property Cls_Tag As String
    Private Property Cls_EnableToEdit As Boolean
#End Region

#Region "FRMLOAD"
    Public Sub New(ByVal Cls_FormName As String, ByVal Cls_Tag As String, ByVal Cls_EnableToEdit As Boolean, ByVal Cls_Valor As Double)

        ' This call is required by the designer.
        InitializeComponent()

        ' All setup is skipped unless Con_Type is exactly "SQL" or "SQLITE" (case-sensitive),
        ' leaving the form as designed with no rows.
        If Con_Type = "SQL" OrElse Con_Type = "SQLITE" Then
            Me.Cls_FormName = Cls_FormName
            Me.Cls_Tag = Cls_Tag
            Me.Cls_EnableToEdit = Cls_EnableToEdit

            ' This assigns Language itself, not a local copy, so later reads also see "ENG".
            If String.IsNullOrWhiteSpace(Language) Then Language = "ENG"
            Dim VarVariablesGlb As New CLSopenAllObjects()

            Dim GetLanguageObj As New ObjectLookUp
            Dim oConfig As New CLSconnection()

            GetLanguageObj.ControlReturn(Me, Language, Me.Name, GetLanguageObj.GetObjectsLanguages(Cls_FormName, Language, ""), 0, " ( " + VarVariablesGlb.str_Version + " )", False)

            For Each element As Control In Me.Controls
                ' Me.Controls holds only top-level controls, so anything inside a group box is not
                ' visited here.
                If Not element.GetType = GetType(GroupBox) Then GetLanguageObj.ControlReturn(element, Language, Me.Name, "", 0, "", False)
            Next

            BTSave.Visible = Cls_EnableToEdit
            ' Rows start at y = 12. The value 147 is the base width that button widths are
            ' measured against when widening the form.
            Dim y As Short = 12
            Dim xSbtn As Short = 147
            Dim xMbtn As Short = xSbtn

            For Each row As DataRow In GetLanguageObj.GetUnTable(Cls_Tag, Language).Rows
                Dim Un As New Un
                Un.IdUn = row("IdUn") : Un.IdUnType = row("IdUnType") : Un.CoefToMultiple = row("CoefToMultiple") : Un.CoefToAdd = row("CoefToAdd")
                Dim SelectedUn As Un = Un
                ' Value boxes exist only in read-only mode.
                If Not Cls_EnableToEdit Then
                    Dim tb As TextBox = Nothing, Val_Value As String = Nothing
                    ' A tag outside these cases, or any exception in the conversion, leaves
                    ' Val_Value Nothing, so the box shows empty text.
                    Try
                        Select Case Cls_Tag
                            ' Each case converts Cls_Valor twice, first with the quantity's own id
                            ' as both ids, then into this row's unit, and rounds to 4 decimals.
                            Case 1 : Val_Value = Math.Round(AtmPress(Convert.ToDouble(AtmPress(Cls_Valor, 1, 1, Nothing, Cls_FormName, Nothing)), 1, row("IdUn"), SelectedUn, Nothing, Nothing), 4).ToString()
                            Case 2 : Val_Value = Math.Round(Flow(Convert.ToDouble(Flow(Cls_Valor, 2, 2, Nothing, Cls_FormName, Nothing)), 2, row("IdUn"), SelectedUn, Nothing, Nothing), 4).ToString()
                            Case 3 : Val_Value = Math.Round(Temperature(Convert.ToDouble(Temperature(Cls_Valor, 3, 3, Nothing, Cls_FormName, Nothing)), 3, row("IdUn"), SelectedUn, Nothing, Nothing), 4).ToString()
                            Case 4 : Val_Value = Math.Round(Pressure(Convert.ToDouble(Pressure(Cls_Valor, 4, 4, Nothing, Cls_FormName, Nothing)), 4, row("IdUn"), SelectedUn, Nothing, Nothing), 4).ToString()
                            Case 5 : Val_Value = Math.Round(Altitude(Convert.ToDouble(Altitude(Cls_Valor, 5, 5, Nothing, Cls_FormName, Nothing)), 5, row("IdUn"), SelectedUn, Nothing, Nothing), 4).ToString()
                            Case 18 : Val_Value = Math.Round(Power(Convert.ToDouble(Power(Cls_Valor, 18, 18, Nothing, Cls_FormName, Nothing)), 18, row("IdUn"), SelectedUn, Nothing, Nothing), 4).ToString()
                        End Select
                    Catch ex As Exception
                    End Try
                    ' The box spans x 12 to 112 and the radio button starts at 118, leaving a
                    ' 6-pixel gap.
                    tb = New TextBox() With {.Font = New Font("Arial", (9.75)), .Location = New Point(12, y), .Name = "TB_" + row("IdUn").ToString(), .Size = New Size((100), (22)), .AutoSize = False, .TabStop = False, .ReadOnly = True, .Text = Val_Value, .TextAlign = HorizontalAlignment.Center}
                    If Not DefaultColor Then tb.BackColor = Color.FromArgb(200, 200, 200) : tb.ForeColor = Color.FromArgb(0, 0, 0)
                    Me.Controls.Add(tb)
                End If

                ' Tag carries the row's Un so that saving and FillDic can read the unit back from
                ' whichever button is checked.
                Dim rb As RadioButton = New Windows.Forms.RadioButton() With {.Font = New Font("Arial", (9.75!)), .Location = New Point(118, y), .Name = "RB_" + row("IdUn").ToString(), .Enabled = Cls_EnableToEdit, .AutoSize = True, .TabStop = False, .Tag = SelectedUn, .Text = row("Text"), .UseVisualStyleBackColor = True, .Anchor = System.Windows.Forms.AnchorStyles.Left + System.Windows.Forms.AnchorStyles.Top}
                If Not DefaultColor Then rb.BackColor = Color.FromArgb(200, 200, 200) : rb.ForeColor = Color.FromArgb(0, 0, 0)
                Me.Controls.Add(rb)
                ' For example, with buttons 20 high, rows sit at y 12, 37, 62 and the form grows
                ' 25 per row.
                y += (rb.Height + 5)
                Me.Height += (rb.Height + 5)
                xMbtn = IIf(xMbtn > rb.Width, xMbtn, rb.Width)
            Next

            ' For example, if the widest button is 180, the form widens by 33 + 50 = 83. If no
            ' button exceeds 147, it widens by 50.
            Me.Width += ((IIf(xMbtn > xSbtn, xMbtn - xSbtn, 0)) + (50))

            For Each rb As RadioButton In Controls.OfType(Of RadioButton)()
                Dim c As Un = If(rb.Tag, New Un)
                ' Only the first matching button is checked; the loop stops there.
                If UnDic(Cls_FormName.ToUpper() & " " & Cls_Tag).IdUn = c.IdUn Then rb.Checked = True : Exit For
            Next
        End If
    End Sub
#End Region

#Region "BUTTONS"
    Private Sub BTSave_Click(sender As Object, e As EventArgs) Handles BTSave.Click
        Dim dic As New Dictionary(Of String, String)
        ' FirstOrDefault gives Nothing when no radio button is checked; a new Un is used then.
        Dim c As Un = If(Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)?.Tag, New Un)
        ' The key is the form name as passed, without upper-casing, plus a space and the tag. The
        ' value is IdUn as text.
        dic.Add(Cls_FormName + " " + Cls_Tag, c.IdUn.ToString)

        Dim oConfig As New CLSconnection()
        If Cls_EnableToEdit Then
            ' This compare ignores case, and any other type, SQLITE included, goes to ChangeTXT.
            If Con_Type.ToUpper = "SQL" Then
                ' If the store call returns False, UnDic is left alone and DialogResult stays
                ' unset.
                If oConfig.ChangeSQLlanguage(dic) Then
                    FillDic()
                    DialogResult = DialogResult.OK
                End If
            Else
                If oConfig.ChangeTXT(dic) Then
                    FillDic()
                    DialogResult = DialogResult.OK
                End If

            End If
        Else
            ' A read-only dialog saves nothing and returns Cancel.
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Replaces or adds the upper-cased key's entry with the checked button's Un, or with a new Un
    ''' when none is checked. It runs only after a successful store, so UnDic follows what was
    ''' saved.
    ''' </summary>
    Private Sub FillDic()
        Dim c = Controls.OfType(Of RadioButton)().FirstOrDefault(Function(r) r.Checked)
        If UnDic.ContainsKey(Cls_FormName.ToUpper() & " " & Cls_Tag) Then
            UnDic(Cls_FormName.ToUpper() & " " & Cls_Tag) = If(c?.Tag, New Un)
        Else
            UnDic.Add(Cls_FormName.ToUpper() & " " & Cls_Tag, If(c?.Tag, New Un))
        End If
    End Sub

    Private Sub BTpath_Click(sender As Object, e As EventArgs) Handles BTpath.Click
        MessageBox.Show("C:\SOLVEVIK", "OBRENIX", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "OBJ. FRMS"
    ''' <summary>
    ''' The form stays above other windows only while the pointer is over it.
    ''' </summary>
    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Me.TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        Me.TopMost = False
    End Sub

#End Region
End Class
