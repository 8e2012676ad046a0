' Reacts to a choice of row in the DGVresult grid. When the chosen row changes, its values are
' loaded into the motor controls, four typed dictionaries and the information text boxes.
' SelectPoles and ModifyTensao then run to match the pole and voltage selections to that row.
' ModifyTensao forces the voltage combo to "220/380/440" when the power from GetPower reaches a
' limit set by the motor brand. frm_IndexSelectedRow is the shared state that stops a second pass
' over the same row. Changing the motor type switches which pole radio buttons are visible.
Imports System.Windows.Forms.DataVisualization.Charting
Imports SOLVEVIK.Module.CLSselection
Imports SOLVEVIK.Values
Imports SOLVEVIK.Values.GlobalVariables
Imports SOLVEVIK.Module


Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

#Region "FUNCTIONS/SUBS"

    'FUNCAO QUE MUDA O CBtensao 140821
    Private Sub ModifyTensao()

        ' Acts only when exactly one row is selected and the 60 Hz option is checked; in every
        ' other case the voltage combo is left as the user set it.
        If DGVresult.SelectedRows.Count = 1 And RB60.Checked = True Then

            Dim POLES As Int16 = 0

            ' Select Case True takes the first checked pole button and converts its Tag to Int16;
            ' POLES stays 0 when none of the four is checked.
            Select Case True
                Case RBp2.Checked : POLES = Convert.ToInt16(RBp2.Tag)
                Case RBp4.Checked : POLES = Convert.ToInt16(RBp4.Tag)
                Case RBp6.Checked : POLES = Convert.ToInt16(RBp6.Tag)
                Case RBp8.Checked : POLES = Convert.ToInt16(RBp8.Tag)
            End Select

            ' Any exception from GetPower or from reading the PABSE cell is caught and ignored, so
            ' the voltage combo simply stays unchanged.
            Try
                ' WEG motors use a limit of 30 and other brands use 60. For example, a GetPower
                ' result of 45 forces the voltage for WEG but not for any other brand.
                If CBmarcaMot.SelectedItem = "WEG" Then
                    If tmp_ClassFRM.GetPower(DGVresult.CurrentRow.Cells("PABSE").Value, CBarrangement.Text, Convert.ToInt16(RB60.Tag), POLES) >= 30 Then
                        ' The tooltip (text 57 in the current language) appears only when the
                        ' value actually changes. It shows for 3000 ms near the combo's right edge
                        ' and 65 pixels above it.
                        If CBtensao.SelectedItem <> "220/380/440" Then
                            CBtensao.SelectedItem = "220/380/440"

                            Dim objectlookup2 As New ObjectLookUp
                            RBpToolTip.Show(objectlookup2.GetText(57, Variables.Language), CBtensao, CBtensao.Width - 25, -65, 3000)
                        End If
                    End If
                Else
                    If tmp_ClassFRM.GetPower(DGVresult.CurrentRow.Cells("PABSE").Value, CBarrangement.Text, Convert.ToInt16(RB60.Tag), POLES) >= 60 Then
                        If CBtensao.SelectedItem <> "220/380/440" Then
                            CBtensao.SelectedItem = "220/380/440"

                            Dim objectlookup2 As New ObjectLookUp
                            RBpToolTip.Show(objectlookup2.GetText(57, Variables.Language), CBtensao, CBtensao.Width - 25, -65, 3000)
                        End If
                    End If
                End If

            Catch ex As Exception

            End Try


        End If
    End Sub

#End Region

#Region "FORM EVENTS"

    Private Sub CBmotorType_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBmotorType.TextChanged
        'CHANGE THE VISIBILITY OF THE GBxxx
        For Each item In GBpoles.Controls.OfType(Of RadioButton)

            ' With "EC" only the buttons tagged "EC" stay visible; with any other type every
            ' button except those tagged "EC" is shown.
            Select Case CBmotorType.Text

                Case "EC" : item.Visible = (item.Tag.ToString = "EC")
                Case Else : item.Visible = Not (item.Tag.ToString = "EC")
            End Select
        Next

        ' RBEC is checked exactly when the motor type text is "EC", and unchecked otherwise.
        RBEC.Checked = (CBmotorType.Text = "EC")

    End Sub

    Private Sub DGVresult_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Forwards to the click handler, so a selection change gets the same same-row guard and
        ' the same refresh as a click.
        DGVresult_Click(Nothing, Nothing)
    End Sub

    Private Sub DGVresult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVresult.Click

        ' With no row selected, every TextBox in GBinformations is emptied and nothing else is
        ' touched.
        If DGVresult.SelectedRows.Count = 0 Then
            For Each tb In GBinformations.Controls.OfType(Of TextBox)
                tb.Text = Nothing
            Next

        ElseIf frm_IndexSelectedRow <> DGVresult.SelectedRows(0).Index Then 'only change the index if the selectedIndex is different

            ' The index is stored before the refresh, so clicking the same row again does nothing,
            ' even if the earlier refresh stopped partway.
            frm_IndexSelectedRow = DGVresult.SelectedRows(0).Index

            ' Rows with a fixed motor lock GBgeneral, so the motor settings copied below cannot be
            ' edited.
            GBgeneral.Enabled = Not DGVresult.CurrentRow.Cells("Fixo_Motor").Value

            ' The dictionaries are cleared on each new row because the Add calls below would fail
            ' on keys left over from the previous row.
            Dictionary_Int16.Clear()
            Dictionary_String.Clear()
            Dictionary_Decimal.Clear()
            Dictionary_Double.Clear()

            ' For a fixed motor, the row supplies the type, voltage, protection, insulation class,
            ' brand, frequency and phase. Each combo is set once through SelectedValue and once
            ' through Text.
            If DGVresult.CurrentRow.Cells("Fixo_Motor").Value Then   '9130

                CBmotorType.SelectedValue = DGVresult.CurrentRow.Cells("Rendimento_Motor").Value
                CBtensao.SelectedValue = DGVresult.CurrentRow.Cells("Tension_Motor").Value
                CBgrauProtecao.SelectedValue = DGVresult.CurrentRow.Cells("Protecao_Motor").Value
                CBisolamento.SelectedValue = DGVresult.CurrentRow.Cells("Classe_Motor").Value
                CBmarcaMot.SelectedValue = DGVresult.CurrentRow.Cells("MarcaMot_Motor").Value

                CBmotorType.Text = DGVresult.CurrentRow.Cells("Rendimento_Motor").Value
                CBtensao.Text = DGVresult.CurrentRow.Cells("Tension_Motor").Value
                CBgrauProtecao.Text = DGVresult.CurrentRow.Cells("Protecao_Motor").Value
                CBisolamento.Text = DGVresult.CurrentRow.Cells("Classe_Motor").Value
                CBmarcaMot.Text = DGVresult.CurrentRow.Cells("MarcaMot_Motor").Value

                For Each item In GBHz.Controls.OfType(Of RadioButton)
                    ' Checks the first frequency button whose Tag equals the row's value; if none
                    ' matches, the current check is kept.
                    If item.Tag.ToString = DGVresult.CurrentRow.Cells("Frequencia_Motor").Value.ToString Then
                        item.Checked = True
                        Exit For
                    End If
                Next

                For Each item In GBphase.Controls.OfType(Of RadioButton)
                    If item.Tag.ToString = DGVresult.CurrentRow.Cells("Fases_Motor").Value.ToString Then
                        item.Checked = True
                        Exit For
                    End If
                Next
            End If


            ' CBserieLine.SelectedValue holds "NJOB|flag". Part 0 becomes NJOB here, and part 1
            ' picks the source of q further down. For example, "12|1" gives NJOB 12 and q taken
            ' from the row.
            Dictionary_String.Add("serie", CBserieLine.Text)
            Dictionary_Int16.Add("NJOB", Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(0)))

            ' pb and t go through AtmPress and Temperature with unit codes 1 and 3, while Ro is
            ' stored as typed.
            Dictionary_Decimal.Add("pb", AtmPress(TB_pb.Text, 1, 1, Nothing, Me.Name, Nothing))
            Dictionary_Decimal.Add("Ro", Convert.ToDecimal(TB_Ro.Text))
            Dictionary_Decimal.Add("t", Temperature(TB_t.Text, 3, 3, Nothing, Me.Name, Nothing))

            ' Each column's value goes into the dictionary for its ValueType, with DBNull stored
            ' as 0. Int16 and Decimal columns skip keys that already exist, such as NJOB, pb, Ro
            ' and t; String and Double columns are added without that check.
            For Each col As DataGridViewColumn In DGVresult.Columns
                Select Case col.ValueType

                    Case GetType(String)
                        Dictionary_String.Add(col.Name, IIf(IsDBNull(DGVresult.CurrentRow.Cells(col.Name).Value), 0, DGVresult.CurrentRow.Cells(col.Name).Value))
                    Case GetType(Int16)
                        If Dictionary_Int16.ContainsKey(col.Name) = False Then
                            Dictionary_Int16.Add(col.Name, IIf(IsDBNull(DGVresult.CurrentRow.Cells(col.Name).Value), 0, DGVresult.CurrentRow.Cells(col.Name).Value))
                        End If

                    Case GetType(Double)
                        'DELETED THE ENCHANCE OF THE EXISTING KEYS IN THE DICTIONARY

                        Dictionary_Double.Add(col.Name, IIf(IsDBNull(DGVresult.CurrentRow.Cells(col.Name).Value), 0, DGVresult.CurrentRow.Cells(col.Name).Value))
                    Case GetType(Decimal)

                        If Dictionary_Decimal.ContainsKey(col.Name) = False Then

                            Select Case col.Name
                                Case "REND"
                                    ' REND is stored multiplied by 100, so 0.785 becomes 78.5. The
                                    ' REND text box below uses the same scaling.
                                    Dictionary_Decimal.Add(col.Name, IIf(IsDBNull(DGVresult.CurrentRow.Cells(col.Name).Value), 0, DGVresult.CurrentRow.Cells(col.Name).Value) * 100)
                                Case Else
                                    Dictionary_Decimal.Add(col.Name, IIf(IsDBNull(DGVresult.CurrentRow.Cells(col.Name).Value), 0, DGVresult.CurrentRow.Cells(col.Name).Value))

                            End Select

                        End If

                End Select

            Next


            'Changed function 160217
            'FONCTION THAT GET THE FANDESC
            TBinfo_FanDesc.Text = tmp_ClassFRM.FanDesc(CBserieLine.Text,
                                                       DGVresult.CurrentRow.Cells("CHARS").Value,
                                                       CShort(IIf(IsDBNull(DGVresult.CurrentRow.Cells("NANG").Value), 0, DGVresult.CurrentRow.Cells("NANG").Value)),
                                                       CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("CLS").Value), 0, DGVresult.CurrentRow.Cells("CLS").Value)),
                                                       CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("RC").Value), Nothing, DGVresult.CurrentRow.Cells("RC").Value)))

            TBinfo_t.Text = Math.Round(Convert.ToDouble(TB_t.Text), 2)
            TBinfo_pb.Text = Math.Round(Convert.ToDouble(TB_pb.Text), 2)
            TBinfo_Ro.Text = Math.Round(Convert.ToDouble(TB_Ro.Text), 3)
            ' When the series flag is 1, q is read from the row; otherwise the typed TB_q value is
            ' shown, rounded to 2 places.
            If Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)) = 1 Then
                TBinfo_q.Text = DGVresult.CurrentRow.Cells("q").Value
            Else
                TBinfo_q.Text = Math.Round(Convert.ToDouble(TB_q.Text), 2)

            End If

            ' Pressures pass through Pressure with unit code 4 and are rounded to 1 decimal;
            ' powers use Power with code 18 and 2 decimals. An empty (DBNull) cell shows as 0.
            TBinfo_hs.Text = Math.Round(Pressure(CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("hs").Value), 0, DGVresult.CurrentRow.Cells("hs").Value)), 4, 4, Nothing, Nothing, Me.Name), 1)
            TBinfo_HT.Text = Math.Round(Pressure(CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("HT").Value), 0, DGVresult.CurrentRow.Cells("HT").Value)), 4, 4, Nothing, Nothing, Me.Name), 1)
            TBinfo_HTST.Text = Math.Round(Pressure(CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("HTST").Value), 0, DGVresult.CurrentRow.Cells("HTST").Value)), 4, 4, Nothing, Nothing, Me.Name), 1)
            TBinfo_HSST.Text = Math.Round(Pressure(CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("HSST").Value), 0, DGVresult.CurrentRow.Cells("HSST").Value)), 4, 4, Nothing, Nothing, Me.Name), 1)
            TBinfo_VD.Text = Math.Round(IIf(IsDBNull(DGVresult.CurrentRow.Cells("VD").Value), 0, DGVresult.CurrentRow.Cells("VD").Value), 2)
            TBinfo_REND.Text = Math.Round(IIf(IsDBNull(DGVresult.CurrentRow.Cells("REND").Value), 0, DGVresult.CurrentRow.Cells("REND").Value) * 100, 2)
            TBinfo_R2.Text = Math.Round(IIf(IsDBNull(DGVresult.CurrentRow.Cells("R2").Value), 0, DGVresult.CurrentRow.Cells("R2").Value), 0)
            TBinfo_PABST.Text = Math.Round(Power(CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("PABST").Value), 0, DGVresult.CurrentRow.Cells("PABST").Value)), 18, 18, Nothing, Nothing, Me.Name), 2)
            TBinfo_PABSE.Text = Math.Round(Power(CStr(IIf(IsDBNull(DGVresult.CurrentRow.Cells("PABSE").Value), 0, DGVresult.CurrentRow.Cells("PABSE").Value)), 18, 18, Nothing, Nothing, Me.Name), 2)
            TBinfo_VP.Text = Math.Round(IIf(IsDBNull(DGVresult.CurrentRow.Cells("VP").Value), 0, DGVresult.CurrentRow.Cells("VP").Value), 2)
            TBinfo_rwa.Text = Math.Round(IIf(IsDBNull(DGVresult.CurrentRow.Cells("rwa").Value), 0, DGVresult.CurrentRow.Cells("rwa").Value), 0)


            Dim objectlookup As New ObjectLookUp
            ' The text of LBinfo_rwa comes from ControlReturn, driven by the row's DistanciadBA
            ' value.
            objectlookup.ControlReturn(LBinfo_rwa, Variables.Language, Me.Name, DGVresult.CurrentRow.Cells("DistanciadBA").Value.ToString, 0, "", False)

            ' SelectPoles must run before ModifyTensao, because ModifyTensao reads whichever pole
            ' button SelectPoles leaves checked.
            SelectPoles(Nothing, CBinverter.CheckState = CheckState.Checked) 'GET THE CORRECT POLE SELECTED
            ModifyTensao()


        End If

    End Sub

#End Region

End Class
