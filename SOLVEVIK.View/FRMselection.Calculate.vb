' Runs the fan selection calculation for the chosen series line and shows the result rows in
' DGVresult. It then opens a curve or noise form for the picked row, and lets the user rescale a
' selection to a new speed. BTcalculate_Click is the hub: it validates the inputs and picks one of
' four calculation procedures from the second "|" field of CBserieLine.SelectedValue. It keeps the
' returned table in tmp_TableDGVresult and binds it to both DGVresult and tmp_SourceDGVresult.
' BTcurve_Click and BTnoise_Click hand the selection to OpenResultForm, which copies the current
' row and the shared dictionaries into a modal FRMcurve. BTrotation_Click either edits the flow
' and pressure boxes or builds a tagged button, then re-enters BTcalculate_Click with a sender
' that makes ClearDataGrid receive True.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values
Imports SOLVEVIK.Values.GlobalVariables
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

#Region "VARIAVEIS - DECLARAÇÕES"

#End Region


#Region "Aux Calculo"

    ''' <summary>
    ''' Validates the inputs in a fixed order and stops at the first failure with its localised
    ''' message; these early exits come before the SelectionChanged handler is detached, so they
    ''' leave it attached.
    ''' </summary>
    Private Sub BTcalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTcalculate.Click

        Dim ClassGlobalFRM As New ObjectLookUp()
        Dim ir_Msg As DialogResult

        ' At least one of TB_R and TB_Ro must be non-zero, although only TB_Ro is passed on to the
        ' procedures below.
        If (Convert.ToDecimal(TB_R.Text) = 0) AndAlso (Convert.ToDecimal(TB_Ro.Text) = 0) Then
            ir_Msg = MessageBox.Show(ClassGlobalFRM.GetText(18, Language), "Exemplo Ventilação", MessageBoxButtons.OK,
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Convert.ToDecimal(TB_q.Text) = 0 Then
            ir_Msg = MessageBox.Show(ClassGlobalFRM.GetText(20, Language), "Exemplo Ventilação", MessageBoxButtons.OK,
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If CBserieLine.SelectedIndex = -1 Then
            ir_Msg = MessageBox.Show(ClassGlobalFRM.GetText(19, Language), "Exemplo Ventilação", MessageBoxButtons.OK,
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If CBarrangement.SelectedIndex = -1 Then
            ir_Msg = MessageBox.Show(ClassGlobalFRM.GetText(37, Language), "Exemplo Ventilação", MessageBoxButtons.OK,
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If


        ' Detaching SelectionChanged keeps DGVresult_SelectionChanged from running while the grid
        ' is cleared and rebound; every path past this point reattaches it, either at the static
        ' pressure check or at the end.
        RemoveHandler DGVresult.SelectionChanged, AddressOf DGVresult_SelectionChanged
        frm_IndexSelectedRow = -1

        ' ClearDataGrid receives True only on re-entry from BTrotation_Click, which passes
        ' BTrotation itself or a button named "AFRW"; a direct click passes False.
        ClearDataGrid(sender.Name = "BTrotation" OrElse sender.Name = "AFRW")


        ' The series value holds two "|" fields: field 0 is the first argument of each procedure
        ' and field 1 chooses the branch (1, 0, 2, or anything else). Every branch passes the flow
        ' through Flow and passes the Tag of RB50 when it is checked, else the Tag of RB60. The
        ' last branch also splits sender.Tag into two fields, so its sender must carry a two-part
        ' tag such as the "speed|IDauto" built by BTrotation_Click.
        If Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 1 Then
            '#Centrifugo Madeira
            tmp_TableDGVresult = tmp_ClassFRM.CalculateProcedure1(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(0)),
                                                                Flow(TB_q.Text, 2, 2, Nothing, Me.Name, Nothing),
                                                                Convert.ToDecimal(TB_Ro.Text),
                                                                IIf(RB50.Checked, Convert.ToInt16(RB50.Tag), Convert.ToInt16(RB60.Tag)),
                                                                Nothing)


            ' A Nothing result leaves the grid as ClearDataGrid left it, and GBactions is disabled
            ' at the end.
            If Not IsNothing(tmp_TableDGVresult) Then

                DGVresult.DataSource = tmp_TableDGVresult
                tmp_SourceDGVresult.DataSource = tmp_TableDGVresult

                For c As Int32 = 0 To DGVresult.Columns.Count - 1 Step 1
                    ' The first argument of InitializeDataGridColumn differs per branch: 2 here,
                    ' and 1, 3 and 4 in the branches below.
                    ClassGlobalFRM.InitializeDataGridColumn(2, Me.Name, DGVresult.Columns(c).Name, DGVresult.Columns(c))
                Next
            End If

        ElseIf Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 0 Then
            '#Radial /Barifugo Metalico
            If (Convert.ToDecimal(TB_hs.Text) = 0) Then
                ' A zero static pressure blocks only this branch; the handler is reattached here
                ' because this exit comes after it was removed.
                MessageBox.Show(ClassGlobalFRM.GetText(21, Language), "Exemplo Ventilação", MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                AddHandler DGVresult.SelectionChanged, AddressOf DGVresult_SelectionChanged
                Exit Sub
            End If

            tmp_TableDGVresult = tmp_ClassFRM.CalculateProcedure0(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(0)),
                                                               Flow(TB_q.Text, 2, 2, Nothing, Me.Name, Nothing),
                                                               Convert.ToDecimal(TB_Ro.Text),
                                                               Pressure(TB_hs.Text, 4, 4, Nothing, Me.Name, Nothing),
                                                               IIf(RB50.Checked, Convert.ToInt16(RB50.Tag), Convert.ToInt16(RB60.Tag)),
                                                               Nothing, CBinverter.CheckState = CheckState.Checked, CBarrangement.Text)


            If Not IsNothing(tmp_TableDGVresult) Then

                '##################################################################
                '## Avaliar o Nivel de Atenuacao de ruidos ##
                '##################################################################
                Dim ClassGlobalCLSnoise As CLSnoise = New CLSnoise
                ' CalculateNoise receives the table before it is bound, so whatever it writes into
                ' the rows is in place when the grid first shows them.
                ClassGlobalCLSnoise.CalculateNoise("T", 3, "A", tmp_TableDGVresult)
                '##################################################################

                DGVresult.DataSource = tmp_TableDGVresult
                tmp_SourceDGVresult.DataSource = tmp_TableDGVresult

                ' Sorting the binding source orders rows by VDD and then NANG, both ascending; the
                ' other branches keep the order the procedure returned.
                tmp_SourceDGVresult.Sort = "VDD ASC, NANG ASC"

                For c As Int32 = 0 To DGVresult.Columns.Count - 1 Step 1
                    ClassGlobalFRM.InitializeDataGridColumn(1, Me.Name, DGVresult.Columns(c).Name, DGVresult.Columns(c))
                Next


                ' Slot 0 holds the message being built for each row; slots 1 and 2 hold the two
                ' localised texts, fetched once outside the loop.
                Dim ls_Error(2) As String
                ls_Error(1) = ClassGlobalFRM.GetText(27, Language) '"ROTOR DIMENSIONS INCORRECT FOR USED MOTOR." 
                ls_Error(2) = ClassGlobalFRM.GetText(50, Language) '"Spacers necessary for fan assembly."
                For r As Int32 = 0 To tmp_TableDGVresult.Rows.Count - 1 Step 1
                    ls_Error(0) = String.Empty
                    ' The dimensions warning applies only to rows that have CalcAtenRuido set and
                    ' DimensionsOk false.
                    If CBool(tmp_TableDGVresult.Rows(r).Item("CalcAtenRuido")) AndAlso (Not tmp_TableDGVresult.Rows(r).Item("DimensionsOk")) Then ls_Error(0) = ls_Error(1)
                    ' When a message already exists, the imported-material text is appended after
                    ' two line breaks. A row meeting both conditions therefore gets text 27, a
                    ' blank line, then text 50; a row meeting only this condition gets text 50
                    ' alone.
                    If CBool(tmp_TableDGVresult.Rows(r).Item("MaterialImportado")) Then ls_Error(0) += IIf(String.IsNullOrEmpty(ls_Error(0)), String.Empty, StrDup(2, vbCrLf)) + ls_Error(2)

                    ' An empty string clears any earlier error on the row, so each row shows only
                    ' the result of this run's checks.
                    tmp_TableDGVresult.Rows(r).RowError = ls_Error(0)
                Next

            End If

        ElseIf Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 2 Then
            '#Concentrifugo / Concentrifugo Fibra de Vidro  / Helicocentrifugo
            tmp_TableDGVresult = tmp_ClassFRM.CalculateProcedure2(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(0)),
                                                              Flow(TB_q.Text, 2, 2, Nothing, Me.Name, Nothing),
                                                              Convert.ToDecimal(TB_Ro.Text),
                                                              IIf(RB50.Checked, Convert.ToInt16(RB50.Tag), Convert.ToInt16(RB60.Tag)),
                                                              Nothing)

            If Not IsNothing(tmp_TableDGVresult) Then

                DGVresult.DataSource = tmp_TableDGVresult
                tmp_SourceDGVresult.DataSource = tmp_TableDGVresult

                For c As Int32 = 0 To DGVresult.Columns.Count - 1 Step 1
                    ClassGlobalFRM.InitializeDataGridColumn(3, Me.Name, DGVresult.Columns(c).Name, DGVresult.Columns(c))
                Next
            End If

        Else
            '#Concentrifugo Metalico
            tmp_TableDGVresult = tmp_ClassFRM.CalculateProcedure3(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(0)),
                                                              Flow(TB_q.Text, 2, 2, Nothing, Me.Name, Nothing),
                                                              Convert.ToDecimal(TB_Ro.Text),
                                                              Pressure(TB_hs.Text, 4, 4, Nothing, Me.Name, Nothing),
                                                              IIf(RB50.Checked, Convert.ToInt16(RB50.Tag), Convert.ToInt16(RB60.Tag)),
                                                              Nothing, CBarrangement.Text,
                                                              Split(sender.tag, "|")(0), Split(sender.tag, "|")(1))

            If Not IsNothing(tmp_TableDGVresult) Then

                DGVresult.DataSource = tmp_TableDGVresult
                tmp_SourceDGVresult.DataSource = tmp_TableDGVresult

                For c As Int32 = 0 To DGVresult.Columns.Count - 1 Step 1
                    ClassGlobalFRM.InitializeDataGridColumn(4, Me.Name, DGVresult.Columns(c).Name, DGVresult.Columns(c))
                Next
            End If
        End If


        ' GBactions stays enabled for an empty table, and only a Nothing result disables it; an
        ' empty but non-Nothing table also shows the information message 49.
        GBactions.Enabled = Not IsNothing(tmp_TableDGVresult)
        If Not IsNothing(tmp_TableDGVresult) AndAlso tmp_TableDGVresult.Rows.Count = 0 Then ir_Msg = MessageBox.Show(ClassGlobalFRM.GetText(49, Language), "Exemplo Ventilação", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ' Clearing the selection before the handler is reattached means this clear never reaches
        ' DGVresult_SelectionChanged, so frm_IndexSelectedRow keeps the -1 set above.
        DGVresult.ClearSelection()
        AddHandler DGVresult.SelectionChanged, AddressOf DGVresult_SelectionChanged

    End Sub


    ''' <summary>
    ''' Opens the curve view without noise data, and does nothing when no row is selected.
    ''' </summary>
    Private Sub BTcurve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTcurve.Click
        If DGVresult.SelectedRows.Count = 0 Then Exit Sub
        OpenResultForm(False)
    End Sub

    Private Sub BTnoise_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTnoise.Click
        '#Noise
        If DGVresult.SelectedRows.Count = 0 Then Exit Sub
        ' Dictionary.Add throws on a duplicate key, so any old FanDesc entry is removed first; the
        ' updated dictionary is the one OpenResultForm passes to FRMcurve.
        If Dictionary_String.ContainsKey("FanDesc") Then Dictionary_String.Remove("FanDesc")
        Dictionary_String.Add("FanDesc", TBinfo_FanDesc.Text)
        OpenResultForm(True)
    End Sub


#Region "AUXILIAR"

    ''' <summary>
    ''' Builds a modal FRMcurve for the grid's current row; when sb_Noise is True it also receives a
    ''' one-row table built from the selected row.
    ''' </summary>
    Private Sub OpenResultForm(ByVal sb_Noise As Boolean)

        If DGVresult.SelectedRows.Count = 0 Then Exit Sub

        ' The constructor takes the noise flag and the series type from field 1 of SelectedValue;
        ' the four shared dictionaries and the Fixo_Motor cell of the current row go in through
        ' setters.
        Dim FormCurve As FRMcurve = New FRMcurve(sb_Noise, Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1))) With {
            .Set_get_Dictionary_Int16_Value = Dictionary_Int16,
            .Set_get_Dictionary_String_Value = Dictionary_String,
            .Set_get_Dictionary_Decimal_Value = Dictionary_Decimal,
            .Set_get_Dictionary_Double_Value = Dictionary_Double,
            .Set_FanDesc = TBinfo_FanDesc.Text,
            .Set_Observation = TbObservation.Text,
            .Set_Fixo = DGVresult.CurrentRow.Cells("Fixo_Motor").Value
        }

        ' Type 2 results get an extended observation: the user's text, if any, then message 59
        ' with XXX replaced by q_min rounded to a whole number, then message 60 with XXX replaced
        ' by Vd_Neg. For example, a q_min of 812.6 is shown as 813.
        If Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 2 Then
            '#Alerta Vazao Negativo
            Dim ls_Obs As String = Nothing
            ' ls_Obs starts as Nothing, which VB string concatenation treats as empty, so without
            ' a user observation the text begins directly with message 59.
            If Not IsNothing(TbObservation.Text) AndAlso (TbObservation.Text.Length > 0) Then ls_Obs = TbObservation.Text + vbCrLf
            Dim ClassGlobalFRM As New ObjectLookUp()
            ls_Obs += ClassGlobalFRM.GetText(59, LanguageReports).Replace("XXX", Math.Round(DGVresult.CurrentRow.Cells("q_min").Value, 0))
            ls_Obs += vbCrLf + ClassGlobalFRM.GetText(60, LanguageReports).Replace("XXX", Vd_Neg)
            FormCurve.Set_Observation = ls_Obs
        Else
            ' Other types pass the observation box unchanged, which is the same value the
            ' initializer already set.
            FormCurve.Set_Observation = TbObservation.Text
        End If


        ' NewRow gives a row with the table's schema that is never added to tmp_TableDGVresult.
        ' Each column is copied by name from the DataRow behind CurrentRow, so FRMcurve gets a
        ' detached row holding the values as they are now.
        Dim lr_DGVrow As DataRow = tmp_TableDGVresult.NewRow()
        For Each value As DataColumn In tmp_TableDGVresult.Columns
            lr_DGVrow.Item(value.ColumnName) = CType(DGVresult.CurrentRow.DataBoundItem, DataRowView).Row(value.ColumnName)
        Next
        FormCurve.Set_DGVrow = lr_DGVrow


        If sb_Noise = True Then
            ' Builds a one-row table with a fixed schema. The columns Ponto, HZ63 to HZ8000, BFI,
            ' rwa and B1 to B8 are declared but never set below, so they stay DBNull in the row.
            Dim tb_TableDGVsoundPower As DataTable = New DataTable
            tb_TableDGVsoundPower.Columns.Add("q", Type.GetType("System.Decimal"))
            tb_TableDGVsoundPower.Columns.Add("CHARS", Type.GetType("System.String"))
            tb_TableDGVsoundPower.Columns.Add("HT", Type.GetType("System.Decimal"))
            tb_TableDGVsoundPower.Columns.Add("REND", Type.GetType("System.Decimal"))
            tb_TableDGVsoundPower.Columns.Add("R2", Type.GetType("System.Decimal"))
            tb_TableDGVsoundPower.Columns.Add("VDD", Type.GetType("System.Decimal"))
            tb_TableDGVsoundPower.Columns.Add("NJOBruido", Type.GetType("System.Int16"))
            tb_TableDGVsoundPower.Columns.Add("EspessuraAten", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("CalcAtenRuido", Type.GetType("System.Boolean"))
            tb_TableDGVsoundPower.Columns.Add("QtVentil", Type.GetType("System.Int16"))
            tb_TableDGVsoundPower.Columns.Add("DF", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("Ponto", Type.GetType("System.String"))

            tb_TableDGVsoundPower.Columns.Add("HZ63", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ125", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ250", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ500", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ1000", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ2000", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ4000", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("HZ8000", Type.GetType("System.Double"))

            tb_TableDGVsoundPower.Columns.Add("BFI", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("rwa", Type.GetType("System.Double"))

            tb_TableDGVsoundPower.Columns.Add("B1", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B2", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B3", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B4", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B5", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B6", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B7", Type.GetType("System.Double"))
            tb_TableDGVsoundPower.Columns.Add("B8", Type.GetType("System.Double"))

            '##################################################################
            '## Caracteristicas da Gabinetes dos Ventiladores. ##
            '##################################################################
            tb_TableDGVsoundPower.Columns.Add("Gab_Alt", Type.GetType("System.Double"))         '#Altura do Gabinete
            tb_TableDGVsoundPower.Columns.Add("Gab_Comp", Type.GetType("System.Double"))        '#Compimento
            tb_TableDGVsoundPower.Columns.Add("Gab_Larg", Type.GetType("System.Double"))        '#Largura

            tb_TableDGVsoundPower.Columns.Add("Gab_X_Desc", Type.GetType("System.Double"))      '#Lateral do Descoragm Eixo X
            tb_TableDGVsoundPower.Columns.Add("Gab_Y_Desc", Type.GetType("System.Double"))      '#Lateral do Descoragm Eixo Y
            tb_TableDGVsoundPower.Columns.Add("Gab_X_Asp", Type.GetType("System.Double"))       '#Lateral da Aspiração Eixo X
            tb_TableDGVsoundPower.Columns.Add("Gab_Y_Asp", Type.GetType("System.Double"))       '#Lateral da Aspiração Eixo Y
            tb_TableDGVsoundPower.Columns.Add("DimensionsOk", Type.GetType("System.Boolean"))   '#Tamanho do Rotor OK
            tb_TableDGVsoundPower.Columns.Add("CalcManta", Type.GetType("System.Boolean"))      '#Calcular Espessura das MANTAS

            Dim lr_DGVrowTmp As DataRow = tb_TableDGVsoundPower.NewRow()

            ' Values are read from SelectedRows(0) by cell name, so DGVresult must contain every
            ' one of these columns; a missing name makes the Cells indexer throw.
            lr_DGVrowTmp("q") = DGVresult.SelectedRows(0).Cells("q").Value
            lr_DGVrowTmp("CHARS") = DGVresult.SelectedRows(0).Cells("CHARS").Value
            lr_DGVrowTmp("HT") = DGVresult.SelectedRows(0).Cells("HT").Value
            lr_DGVrowTmp("REND") = DGVresult.SelectedRows(0).Cells("REND").Value
            lr_DGVrowTmp("R2") = DGVresult.SelectedRows(0).Cells("R2").Value
            lr_DGVrowTmp("VDD") = DGVresult.SelectedRows(0).Cells("VDD").Value
            lr_DGVrowTmp("NJOBruido") = DGVresult.SelectedRows(0).Cells("NJOBruido").Value
            lr_DGVrowTmp("EspessuraAten") = DGVresult.SelectedRows(0).Cells("EspessuraAten").Value
            lr_DGVrowTmp("CalcAtenRuido") = DGVresult.SelectedRows(0).Cells("CalcAtenRuido").Value
            lr_DGVrowTmp("QtVentil") = DGVresult.SelectedRows(0).Cells("QtVentil").Value
            lr_DGVrowTmp("DF") = DGVresult.SelectedRows(0).Cells("DF").Value

            lr_DGVrowTmp("Gab_Alt") = DGVresult.SelectedRows(0).Cells("Gab_Alt").Value
            lr_DGVrowTmp("Gab_Comp") = DGVresult.SelectedRows(0).Cells("Gab_Comp").Value
            lr_DGVrowTmp("Gab_Larg") = DGVresult.SelectedRows(0).Cells("Gab_Larg").Value
            lr_DGVrowTmp("Gab_X_Desc") = DGVresult.SelectedRows(0).Cells("Gab_X_Desc").Value
            lr_DGVrowTmp("Gab_Y_Desc") = DGVresult.SelectedRows(0).Cells("Gab_Y_Desc").Value
            lr_DGVrowTmp("Gab_X_Asp") = DGVresult.SelectedRows(0).Cells("Gab_X_Asp").Value
            lr_DGVrowTmp("Gab_Y_Asp") = DGVresult.SelectedRows(0).Cells("Gab_Y_Asp").Value
            lr_DGVrowTmp("DimensionsOk") = DGVresult.SelectedRows(0).Cells("DimensionsOk").Value
            lr_DGVrowTmp("CalcManta") = DGVresult.SelectedRows(0).Cells("CalcManta").Value

            tb_TableDGVsoundPower.Rows.Add(lr_DGVrowTmp)

            FormCurve.Set_TableDGVsoundPower = tb_TableDGVsoundPower
        End If

        ' ShowDialog blocks until FRMcurve is closed.
        FormCurve.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rescales the selection to a speed typed by the user and recalculates; when no row is
    ''' selected nothing happens.
    ''' </summary>
    Private Sub BTrotation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTrotation.Click

        If DGVresult.SelectedRows.Count = 0 Then Exit Sub
        ' InputBox returns an empty string on Cancel, which fails IsNumeric, so Cancel changes
        ' nothing.
        Dim is_set As String = InputBox(New ObjectLookUp().GetText(12, Language), "Exemplo Ventilação")

        '#Validar TextBox para Digitacao somente de numeros
        Dim is_setValue As Int16
        ' Input that fails either test falls through the Select without any message.
        Select Case (IsNumeric(is_set) AndAlso Int16.TryParse(is_set, is_setValue))
            ' Convert.ToInt16 below needs a whole number no larger than 32767, so a speed that
            ' IsNumeric accepts but Int16.TryParse does not, such as 1450.5, is ignored.
            Case True

                ' For type 3, the new speed is checked against RPMref of the current row, using
                ' the percentage limits Pe_Pos and Pe_Neg, and the calculation is then redone with
                ' the speed carried in a tag. For other types, the fan laws are applied to the
                ' input boxes, with R2 used as the row's current speed. Flow scales with new/R2
                ' and is rounded to a whole number; pressure scales with (new/R2)^2 and is rounded
                ' to 2 decimals. For example, q 1000, hs 50, R2 1450 and new speed 1740 give a
                ' ratio of 1.2, so q becomes 1200 and hs becomes 72. BTcalculate_Click then runs
                ' with BTrotation as the sender.
                If Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 3 Then
                    '##################################################################
                    '#Antes de recaucular verificar os valores de Pe_pos Pe_neg = 100%
                    '##################################################################
                    If ((1 - (Convert.ToInt16(is_set) / DGVresult.CurrentRow.Cells("RPMref").Value)) > (Math.Abs(Pe_Pos) / 100)) Then
                        ' This check limits speed reductions. With RPMref 1500 and a new speed of
                        ' 1200, 1 - 1200/1500 = 0.2; if the absolute value of Pe_Pos is 10, the
                        ' limit is 0.1, so message 61 appears with XXX set to 10. An increase
                        ' gives a negative value and never trips this check.
                        MessageBox.Show(New ObjectLookUp().GetText(61, LanguageReports).Replace("XXX", Math.Abs(Pe_Pos)),
                                        "Exemplo Ventilação", MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    '##################################################################
                    If ((Math.Abs(1 - (Convert.ToInt16(is_set) / DGVresult.CurrentRow.Cells("RPMref").Value)) > (Math.Abs(Pe_Neg) / 100))) Then
                        ' This check limits the deviation in either direction against the absolute
                        ' value of Pe_Neg. A new speed of 1650 against RPMref 1500 gives |1 - 1.1|
                        ' = 0.1, which exceeds 0.05 when Pe_Neg is 5, so message 62 appears.
                        MessageBox.Show(New ObjectLookUp().GetText(62, LanguageReports).Replace("XXX", Math.Abs(Pe_Neg)),
                                        "Exemplo Ventilação", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    '##################################################################


                    Dim ls_BTrotation As Button = New Button With {
                        .Name = "AFRW",
                        .Tag = String.Format("{0}|{1}", is_set, DGVresult.CurrentRow.Cells("IDauto").Value)
                    }
                    ' The temporary button acts as the sender. Its name "AFRW" makes ClearDataGrid
                    ' receive True, and because type 3 is not 0, 1 or 2, BTcalculate_Click takes
                    ' its final branch. There the tag "speed|IDauto" is split and passed to
                    ' CalculateProcedure3.
                    BTcalculate_Click(ls_BTrotation, Nothing)
                Else
                    ' ##############################################################################
                    ' # Fluxo
                    ' ##############################################################################s
                    TB_q.Text = Math.Round((Convert.ToDecimal(TB_q.Text) * Convert.ToInt16(is_set)) / DGVresult.CurrentRow.Cells("R2").Value, 0)
                    ' ##############################################################################
                    ' # Pressão 
                    ' ##############################################################################
                    TB_hs.Text = Math.Round(Convert.ToDecimal(TB_hs.Text) * ((Convert.ToInt16(is_set) / DGVresult.CurrentRow.Cells("R2").Value) ^ 2), 2)
                    ' ##############################################################################
                    BTcalculate_Click(BTrotation, Nothing)
                End If

        End Select

    End Sub

#End Region


#End Region



End Class
