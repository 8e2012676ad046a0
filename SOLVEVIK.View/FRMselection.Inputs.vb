' Covers the input side of the selection form. It resets everything to defaults and keeps the
' pressure, altitude, temperature, R and Ro boxes consistent with each other. It also cascades the
' fan type, series line and arrangement combos, each step rebinding the next combo from
' tmp_ClassFRM queries. Almost every input change calls ClearDataGrid, which empties the result
' table, the detail boxes and the pole choice, so results computed from old inputs never stay on
' screen. Picking an arrangement rebuilds the size toolbar as one item per size with power
' sub-items. SelectPoles turns the selected result row into a checked pole radio button and can
' ask the user to allow an inverter and retry.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values

Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form


#Region "CLEAR ALL"

    ''' <summary>
    ''' Resets the form: atmospheric fields come from My.Settings, the motor combos get fixed
    ''' defaults, results and detail boxes are emptied, and RB3F and RB60 end up checked.
    ''' </summary>
    Private Sub TSBclearAll_Click(sender As Object, e As EventArgs) Handles TSBclearAll.Click
        TB_q.Text = 0
        TB_hs.Text = 0
        TB_t.Text = My.Settings.t
        TB_pb.Text = My.Settings.Pb
        TB_H.Text = My.Settings.H
        TB_R.Text = My.Settings.R
        TB_Ro.Text = My.Settings.Ro

        CBmotorType.SelectedItem = "IR3"
        CBtensao.SelectedItem = "220/380"
        CBgrauProtecao.SelectedItem = "IP55"
        CBisolamento.SelectedItem = "F"
        CBmarcaMot.SelectedItem = "WEG"

        If Not IsNothing(frm_Flow) Then
            TB_q.Text = frm_Flow
        End If
        If Not IsNothing(frm_Pressure) Then
            TB_hs.Text = frm_Pressure
        End If

        ' Unlike ClearDataGrid, this clears the table without a Nothing check, so
        ' tmp_TableDGVresult must already exist when the button is clicked.
        tmp_TableDGVresult.Clear()

        ' Combos inside GBSelection lose any default set above if they are among them. A bound
        ' combo on Mono lands on its first row at the first -1; clearing its text empties it.
        For Each cb As ComboBox In GBSelection.Controls.OfType(Of ComboBox)
            cb.SelectedIndex = -1
            cb.Text = Nothing
        Next
        For Each ch As CheckBox In GBinformations.Controls.OfType(Of CheckBox)
            ch.Checked = False
        Next
        For Each rb As RadioButton In GBpoles.Controls.OfType(Of RadioButton)
            rb.Checked = False
        Next
        ' Setting Checked from code does not raise the Click event, so RBHz_Click does not run
        ' here and the pole tooltips and arrangement list are not refreshed by this reset.
        RB3F.Checked = True
        RB60.Checked = True

        TbObservation.Text = Nothing

        For Each tb As TextBox In GBinformations.Controls.OfType(Of TextBox)
            tb.Text = Nothing
        Next

        ' Only the runtime size items are removed; the fixed toolbar items tagged "NONE" or "ALL"
        ' stay.
        ClearToolBarSize()

        TB_t.Focus()
    End Sub

#End Region

#Region "SELECTION"

#Region "CONTROL"

    ''' <summary>
    ''' Rebinds the series line list for the fan type currently committed in CBfanType, then leaves
    ''' both the series line and the arrangement without a selection so the user must choose again.
    ''' </summary>
    Private Sub InitializeSerieLine()

        ' The old binding is dropped before the new table is assigned. CBserieLine_TextChanged may
        ' run during these assignments, which is why its parsing sits in a Try block.
        If Not IsNothing(CBserieLine.DataSource) Then
            CBserieLine.DataSource = Nothing
        End If

        Dim m_OBJresource As New ObjectLookUp()
        Dim m_DTserieLine As DataTable = tmp_ClassFRM.GetSerieLine(CBfanType.SelectedValue)

        With CBserieLine
            .DataSource = m_DTserieLine
            .DisplayMember = "SerieLinha"
            ' Each series line value is a "|"-separated string; CBserieLine_TextChanged reads its
            ' second part as a numeric mode.
            .ValueMember = "NJOB"
            .SelectedIndex = -1
        End With

        ClearToolBarSize()

        If Not IsNothing(CBarrangement.DataSource) Then
            CBarrangement.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Always disables GBactions, whatever the arguments. tmp_Enable controls the air-condition
    ''' boxes, TB_hs and BTrotation, while tmp_EnableNoise controls BTnoise alone. TB_q is never
    ''' touched.
    ''' </summary>
    Private Sub EnableCommands(ByVal tmp_Enable As Boolean, ByVal tmp_EnableNoise As Boolean)
        GBactions.Enabled = False

        TB_t.Enabled = tmp_Enable
        TB_pb.Enabled = tmp_Enable
        TB_H.Enabled = tmp_Enable
        TB_R.Enabled = tmp_Enable
        TB_Ro.Enabled = tmp_Enable
        TB_hs.Enabled = tmp_Enable

        BTnoise.Enabled = tmp_EnableNoise
        BTrotation.Enabled = tmp_Enable
    End Sub

    ''' <summary>
    ''' Common reset run after most input changes. It empties the results, sets GBactions to the
    ''' given state, blanks the detail boxes, tags TSDDsize as "ALL" and unchecks the poles, but it
    ''' leaves the size toolbar items in place.
    ''' </summary>
    Private Sub ClearDataGrid(ByVal sb_GBactionsEnabled As Boolean)

        If Not IsNothing(tmp_TableDGVresult) Then
            tmp_TableDGVresult.Clear()
        End If

        GBactions.Enabled = sb_GBactionsEnabled

        For Each tb As TextBox In GBinformations.Controls.OfType(Of TextBox)
            tb.Text = Nothing
        Next

        TSDDsize.Tag = "ALL"
        ClearPolesSelection()
    End Sub

    Private Sub TBdoubleUp0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
         Handles TB_H.KeyPress, TB_pb.KeyPress, TB_R.KeyPress, _
                 TB_hs.KeyPress, TB_q.KeyPress

        ' Setting e.Handled to True discards the typed character; the check gets the box's current
        ' text as well as the key.
        e.Handled = STRvalControlNumeric.ControlValueDoubleH(e, sender.Text.ToString(), 0)                                  'Only numeric and dot in zero
    End Sub

    Private Sub TBdouble_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles TB_Ro.KeyPress, TB_t.KeyPress

        e.Handled = STRvalControlNumeric.ControlValueDouble(e, sender.Text.ToString())                                      'Only numeric and dot
    End Sub

    ''' <summary>
    ''' A new temperature changes only Ro. Convert.ToDecimal throws on an empty or non-numeric TB_R,
    ''' so R must hold a number before this runs.
    ''' </summary>
    Private Sub TB_t_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_t.Validated

        TB_Ro.Text = tmp_ClassFRM.CalculateRo(GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing), _
                                              GlobalVariables.Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing), _
                                              Convert.ToDecimal(TB_R.Text))

        ClearDataGrid(False)
    End Sub

    ''' <summary>
    ''' A new barometric pressure yields both a new altitude and a new Ro. Writing TB_H.Text from
    ''' code does not raise TB_H.Validated, so the pressure and altitude handlers cannot trigger
    ''' each other in a loop.
    ''' </summary>
    Private Sub TB_pb_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_pb.Validated

        ' The altitude is rounded to one decimal, so a computed 812.46 is shown as 812.5.
        TB_H.Text = Math.Round(GlobalVariables.Altitude(tmp_ClassFRM.CalculateH(GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing)), _
                                                        5, 5, Nothing, Me.Name, Nothing), 1)
        TB_Ro.Text = tmp_ClassFRM.CalculateRo(GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing), _
                                              GlobalVariables.Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing), _
                                              Convert.ToDecimal(TB_R.Text))
        ClearDataGrid(False)
    End Sub

    Private Sub TB_H_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_H.Validated

        ' The pressure must be written first because the Ro calculation on the next line reads it
        ' back from TB_pb.Text.
        TB_pb.Text = Math.Round(GlobalVariables.AtmPress(tmp_ClassFRM.CalculatePb(GlobalVariables.Altitude(TB_H.Text, 5, 5, Nothing, Me.Name, Nothing)), 1, 1, Nothing, Nothing, Me.Name), 1)
        TB_Ro.Text = tmp_ClassFRM.CalculateRo(GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing), _
                                              GlobalVariables.Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing), _
                                              Convert.ToDecimal(TB_R.Text))
        ClearDataGrid(False)
    End Sub

    Private Sub TB_R_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_R.Validated

        TB_Ro.Text = tmp_ClassFRM.CalculateRo(GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing), _
                                              GlobalVariables.Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing), _
                                              Convert.ToDecimal(TB_R.Text))

        ClearDataGrid(False)
    End Sub

    ''' <summary>
    ''' Inverse of the Ro calculation: R is solved from the entered Ro, temperature and pressure and
    ''' rounded to one decimal. Editing either R or Ro therefore updates the other.
    ''' </summary>
    Private Sub TB_Ro_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_Ro.Validated

        TB_R.Text = Math.Round(tmp_ClassFRM.CalculateRRo(Convert.ToDecimal(TB_Ro.Text), _
                                                         GlobalVariables.Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing), _
                                                         GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing)), 1)
        ClearDataGrid(False)
    End Sub

    ''' <summary>
    ''' Flow and pressure do not feed any derived field; changing them only invalidates the current
    ''' results.
    ''' </summary>
    Private Sub TB_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_hs.Validated, TB_q.Validated
        ClearDataGrid(False)
    End Sub

    ''' <summary>
    ''' Shows a nominal speed on each pole button for the checked frequency; for example, 4 poles at
    ''' 60 Hz shows "± 1750 rpm". If neither frequency is checked, the tooltips stay as they were.
    ''' </summary>
    Private Sub SetRBpToolTip()
        Select Case True
            Case RB50.Checked
                RBpToolTip.SetToolTip(RBp2, String.Format("± {0} rpm", CShort(2900)))
                RBpToolTip.SetToolTip(RBp4, String.Format("± {0} rpm", CShort(1450)))
                RBpToolTip.SetToolTip(RBp6, String.Format("± {0} rpm", CShort(950)))
                RBpToolTip.SetToolTip(RBp8, String.Format("± {0} rpm", CShort(720)))
            Case RB60.Checked
                RBpToolTip.SetToolTip(RBp2, String.Format("± {0} rpm", CShort(3500)))
                RBpToolTip.SetToolTip(RBp4, String.Format("± {0} rpm", CShort(1750)))
                RBpToolTip.SetToolTip(RBp6, String.Format("± {0} rpm", CShort(1150)))
                RBpToolTip.SetToolTip(RBp8, String.Format("± {0} rpm", CShort(850)))
        End Select
    End Sub

    ''' <summary>
    ''' On a frequency change, the motor type follows the frequency and the arrangement list is
    ''' rebound, keeping the previous arrangement when the assignment succeeds.
    ''' </summary>
    Private Sub RBHz_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles RB60.Click, RB50.Click

        ModifyTensao()
        SetRBpToolTip()

        ClearDataGrid(False)

        Dim ib_Hz As Short

        Select Case True
            Case RB50.Checked
                ib_Hz = Convert.ToInt16(RB50.Tag)
                CBmotorType.SelectedItem = "IR1"
            Case RB60.Checked
                ib_Hz = Convert.ToInt16(RB60.Tag)
                CBmotorType.SelectedItem = "IR3"
        End Select

        'Arrangement
        Dim m_DTarrangement As DataTable = tmp_ClassFRM.GetModeloArranjo(CBserieLine.Text)

        ' The current text is captured before rebinding, because assigning DataSource changes the
        ' combo's selection and text.
        Dim tmp_ArrangementValue As String = CBarrangement.Text

        With CBarrangement
            .DataSource = m_DTarrangement
            .DisplayMember = "Arranjo"
            .ValueMember = "Arranjo"

            ' If assigning the old value throws, the arrangement is left unselected instead.
            Try
                .SelectedValue = tmp_ArrangementValue
            Catch ex As Exception
                .SelectedIndex = -1
            End Try
        End With

        ' Called directly so the size toolbar is rebuilt for the new frequency even when rebinding
        ' leaves the arrangement text unchanged. The handler ignores its sender and event
        ' arguments, so passing Nothing is enough.
        CBarrangement_TextChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires on user choices, not on assignments from code, so rebinding
    ''' here cannot loop back into this handler.
    ''' </summary>
    Private Sub CB_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CBfanType.SelectionChangeCommitted

        ClearDataGrid(False)

        InitializeSerieLine()
    End Sub

    ''' <summary>
    ''' Also fires while InitializeSerieLine rebinds the combo. Each change switches which commands
    ''' are editable, clears the results and rebinds the arrangement list with no selection.
    ''' </summary>
    Private Sub CBserieLine_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CBserieLine.TextChanged

        Try
            ' Worked example for the second part of the value: 0 gives EnableCommands(True, True),
            ' 3 gives (True, False), and any other number gives (False, True). A missing value or
            ' missing part throws, and the enable states are then left unchanged.
            EnableCommands(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 0 OrElse _
                           Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 3, _
                           Not Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 3)
        Catch ex As Exception
        End Try

        ClearDataGrid(False)

        ' Ro is filled in only when it is zero, so a density the user typed is kept. An empty
        ' TB_Ro makes Convert.ToDecimal throw here.
        If Convert.ToDecimal(TB_Ro.Text) = 0 Then
            TB_Ro.Text = tmp_ClassFRM.CalculateRo(GlobalVariables.AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing), _
                                                  GlobalVariables.Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing), _
                                                  Convert.ToDecimal(TB_R.Text))
        End If

        If Not IsNothing(CBarrangement.DataSource) Then
            CBarrangement.DataSource = Nothing
        End If

        With CBarrangement
            .DataSource = tmp_ClassFRM.GetModeloArranjo(CBserieLine.Text)
            .DisplayMember = "Arranjo"
            .ValueMember = "Arranjo"
            .SelectedIndex = -1
        End With

        ClearToolBarSize()
    End Sub

    ''' <summary>
    ''' Returns True only when one of the four pole buttons ends up checked. With fn_StopOnError the
    ''' user sees messages and can accept an inverter; without it the function stays silent.
    ''' fn_Inversor is passed to GetPoles and is set to True here if the user accepts, so the caller
    ''' sees that choice.
    ''' </summary>
    Private Function SelectPoles(ByVal fn_StopOnError As Boolean, _
                                 ByRef fn_Inversor As Boolean) As Boolean

        ' Nothing is attempted when no result row is selected or the motor type is "EC".
        If DGVresult.SelectedRows.Count = 0 OrElse CBmotorType.Text = "EC" Then
            Return False
        Else
            Dim m_OBJresource As New ObjectLookUp()
            Dim ib_ret As Short = 0

            ' The arrangement check runs only in interactive mode; in silent mode GetPoles is
            ' called even with no arrangement selected.
            If fn_StopOnError AndAlso CBarrangement.SelectedIndex = -1 Then 'Select some item?
                MessageBox.Show(m_OBJresource.GetText(37, Variables.Language), _
                                "Contoso Ventilation", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button1)
                ClearPolesSelection()
                Return False
            Else
                ' GetPoles returns a pole count for the checked frequency, with 0 meaning no
                ' match.
                Select Case True
                    Case RB50.Checked
                        ib_ret = tmp_ClassFRM.GetPoles(50, _
                                                       CBarrangement.Text, _
                                                       fn_Inversor, _
                                                       Convert.ToDouble(TBinfo_R2.Text))
                    Case RB60.Checked
                        ib_ret = tmp_ClassFRM.GetPoles(60, _
                                                       CBarrangement.Text, _
                                                       fn_Inversor, _
                                                       Convert.ToDouble(TBinfo_R2.Text))
                    Case Else 'Select Hertz to work?
                        If fn_StopOnError Then
                            MessageBox.Show(m_OBJresource.GetText(39, Variables.Language), _
                                            "Contoso Ventilation", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, _
                                            MessageBoxDefaultButton.Button1)
                        End If
                        ClearPolesSelection()
                        Return False
                End Select

                ' On 0, an inverter is offered only if the series line and arrangement allow one.
                ' In silent mode, or if the user answers No, execution falls through to the second
                ' zero check and returns False.
                If ib_ret = 0 Then
                    'Return Inverter Release?
                    If tmp_ClassFRM.GetCanUseInverter(CBserieLine.Text, CBarrangement.Text) = False Then
                        If fn_StopOnError Then
                            MessageBox.Show(m_OBJresource.GetText(38, Variables.Language), _
                                            "Contoso Ventilation", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, _
                                            MessageBoxDefaultButton.Button1)
                        End If
                        ClearPolesSelection()
                        Return False
                    ElseIf fn_StopOnError AndAlso _
                           MessageBox.Show(m_OBJresource.GetText(40, Variables.Language), _
                                           "Contoso Ventilation", _
                                           MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Exclamation, _
                                           MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        fn_Inversor = True

                        'Try again
                        Select Case True
                            Case RB50.Checked
                                ib_ret = tmp_ClassFRM.GetPoles(50, _
                                                               CBarrangement.Text, _
                                                               fn_Inversor, _
                                                               Convert.ToDouble(TBinfo_R2.Text))
                            Case RB60.Checked
                                ib_ret = tmp_ClassFRM.GetPoles(60, _
                                                               CBarrangement.Text, _
                                                               fn_Inversor, _
                                                               Convert.ToDouble(TBinfo_R2.Text))
                        End Select

                        'Return Inverter Release?
                        If ib_ret = 0 Then
                            ' This branch is reachable only in interactive mode, so the message is
                            ' shown without testing fn_StopOnError again.
                            MessageBox.Show(m_OBJresource.GetText(38, Variables.Language), _
                                            "Contoso Ventilation", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Exclamation, _
                                            MessageBoxDefaultButton.Button1)
                            ClearPolesSelection()
                            Return False
                        End If
                    End If
                End If

                If ib_ret = 0 Then
                    ClearPolesSelection()
                    Return False
                End If

                ' Example: a result of 4 checks RBp4 and returns True. Any other nonzero count
                ' returns False without clearing, so an earlier pole choice stays checked.
                Select Case ib_ret
                    Case 2
                        RBp2.Checked = True
                    Case 4
                        RBp4.Checked = True
                    Case 6
                        RBp6.Checked = True
                    Case 8
                        RBp8.Checked = True
                    Case Else
                        Return False
                End Select

                Return True
            End If
        End If
    End Function

    Private Sub ClearPolesSelection()
        For Each rb As RadioButton In GBpoles.Controls.OfType(Of RadioButton)
            rb.Checked = False
        Next
    End Sub

    Private Sub TB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TB_Ro.Enter, TB_H.Enter, TB_pb.Enter, TB_t.Enter, _
                TB_R.Enter, TB_hs.Enter, TB_q.Enter

        ' sender is an Object, so SelectAll is late-bound on the TextBox. Selecting the whole text
        ' lets the next keystroke replace the old value.
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Walks backwards because disposing an item removes it from TSsize.Items and shifts the later
    ''' indices; a forward loop would skip items. Every item needs a non-null Tag, or ToString
    ''' throws.
    ''' </summary>
    Private Sub ClearToolBarSize()
        For ib_count As Integer = TSsize.Items.Count - 1 To 0 Step -1
            If TSsize.Items(ib_count).Tag.ToString() <> "NONE" AndAlso TSsize.Items(ib_count).Tag.ToString() <> "ALL" Then
                TSsize.Items(ib_count).Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows and checks CBinverter only when the series line and arrangement allow an inverter. It
    ''' then clears the results and rebuilds the size toolbar for the checked frequency; with no
    ''' frequency checked, ib_Hz stays 0.
    ''' </summary>
    Private Sub CBarrangement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CBarrangement.TextChanged

        ModifyTensao()

        If Not IsNothing(tmp_TableDGVresult) Then
            tmp_TableDGVresult.Clear()
        End If

        If tmp_ClassFRM.GetCanUseInverter(CBserieLine.Text, CBarrangement.Text) Then
            CBinverter.Visible = True
            CBinverter.CheckState = CheckState.Checked
        Else
            CBinverter.Visible = False
            CBinverter.CheckState = CheckState.Unchecked
        End If

        ClearToolBarSize()
        TSDDsize.Tag = "NONE"

        'Add size in pole
        Dim ib_Hz As Int16
        Select Case True
            Case RB50.Checked
                ib_Hz = Convert.ToInt16(RB50.Tag)
            Case RB60.Checked
                ib_Hz = Convert.ToInt16(RB60.Tag)
        End Select

        Dim m_DTtmpSize As DataTable = tmp_ClassFRM.GetModeloSize(CBserieLine.Text, _
                                                           CBarrangement.Text, _
                                                           ib_Hz)

        If Not IsNothing(m_DTtmpSize) Then
            If m_DTtmpSize.Rows.Count = 0 Then Exit Sub

            ' Rows are ordered by Orden and reduced to distinct (Tamanho, Publico) pairs, giving
            ' one toolbar item per pair. For example, rows (A,0), (A,0), (B,1) produce the two
            ' items A and B.
            For Each row As DataRow In Data.DataTableExtensions.CopyToDataTable(m_DTtmpSize.Select("", "Orden ASC")).DefaultView.ToTable(True, New String() {"Tamanho", "Publico"}).Rows
                Dim TSMIsize As New ToolStripMenuItem()
                With TSMIsize
                    ' The Name is the size text.
                    .Name = row("Tamanho")
                    .Text = row("Tamanho")
                    .Tag = row("Publico")
                    .AutoSize = False
                    .Width = 50
                    .Height = 22

                    ' A Publico of 0 gets a regular font, a neutral or light green back colour and
                    ' the frm_Yes tooltip. Any other value gets underlined italic text on red and
                    ' frm_No.
                    If row("Publico") = 0 Then
                        .Font = New Font("Arial", 9.75, FontStyle.Regular)
                        .BackColor = Color.FromName("ScrollBar")
                        If Variables.DefaultColor Then
                            .BackColor = Color.LightGreen
                        Else
                            .BackColor = Color.FromName("ScrollBar")
                        End If
                        .ToolTipText = frm_Yes
                    Else
                        .Font = New Font("Arial", 9.75, FontStyle.Underline Or FontStyle.Italic)
                        If Variables.DefaultColor Then
                            .BackColor = Color.OrangeRed
                            .ForeColor = Color.Black
                        Else
                            .BackColor = Color.Red
                            .ForeColor = Color.White
                        End If
                        .ToolTipText = frm_No
                    End If
                End With

                'Add SubPole
                TSsize.Items.Add(TSMIsize)

                ' The handler is attached per item because size items are created at run time.
                AddHandler TSMIsize.MouseDown, AddressOf TSsize_Click

                ' Only sizes with Publico 0 get a power drop-down. Quotes in the size are doubled
                ' so the Select filter stays valid.
                If row("Publico") = 0 Then 'Block ITEMS without publico
                    Try
                        ' Rows without a power are skipped, and each distinct (Potencia, PotEV)
                        ' pair becomes one entry in ascending power order. When no row matches,
                        ' CopyToDataTable throws InvalidOperationException, which is caught and
                        ' leaves the size without sub-items.
                        For Each sub_row As DataRow In Data.DataTableExtensions.CopyToDataTable(m_DTtmpSize.Select("Tamanho = '" & row("Tamanho").ToString().Replace("'", "''") & _
                                                                                                                 "' AND NOT Potencia IS NULL", "Potencia ASC")).DefaultView.ToTable(True, New String() {"Potencia", "PotEV"}).Rows
                            Dim TSMIsubsize As New ToolStripMenuItem()
                            With TSMIsubsize
                                .Name = sub_row("Potencia")

                                ' For example, a power of 7.5 reads "Pow. 7.5 hp" when the
                                ' language is "ENG" and "Pot. 7.5 cv" otherwise.
                                If Variables.Language = "ENG" Then
                                    .Text = "Pow. " & sub_row("Potencia").ToString() & " hp"
                                Else
                                    .Text = "Pot. " & sub_row("Potencia").ToString() & " cv"
                                End If

                                .Tag = sub_row("PotEV")
                                .AutoSize = True

                                ' PotEV must convert to Boolean; True is styled like a public
                                ' size, and False like a blocked one.
                                If CBool(sub_row("PotEV")) = True Then
                                    .Font = New Font("Arial", 9.75, FontStyle.Regular)
                                    .BackColor = Color.FromName("ScrollBar")
                                    If Variables.DefaultColor Then
                                        .BackColor = Color.LightGreen
                                    Else
                                        .BackColor = Color.FromName("ScrollBar")
                                    End If
                                    .ToolTipText = frm_YesMenu
                                Else
                                    .Font = New Font("Arial", 9.75, FontStyle.Underline Or FontStyle.Italic)
                                    If Variables.DefaultColor Then
                                        .BackColor = Color.OrangeRed
                                        .ForeColor = Color.Black
                                    Else
                                        .BackColor = Color.Red
                                        .ForeColor = Color.White
                                    End If
                                    .ToolTipText = frm_NoMenu
                                End If
                            End With

                            'Add SubPole
                            TSMIsize.DropDownItems.Add(TSMIsubsize)
                            ' A separator follows every power entry, including the last.
                            TSMIsize.DropDownItems.Add(New ToolStripSeparator())
                        Next
                    Catch ex As InvalidOperationException
                    End Try
                End If

            Next

        End If
    End Sub

    Private Sub DGVresult_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) _
        Handles DGVresult.DataBindingComplete

        ' Clears the selection after every binding, so SelectPoles returns False until the user
        ' picks a row.
        DGVresult.ClearSelection()
    End Sub

    Private Sub RBp_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles RBp8.Click, RBp6.Click, RBp4.Click, RBp2.Click

        ModifyTensao()
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Only a brand choice the user commits triggers ModifyTensao; setting the brand from code, as
    ''' the reset does, does not.
    ''' </summary>
    Private Sub CBmarcaMot_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBmarcaMot.SelectionChangeCommitted
        ModifyTensao()
    End Sub
End Class
