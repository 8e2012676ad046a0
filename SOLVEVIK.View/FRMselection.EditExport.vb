' Handles the selection form's edit and export buttons. Editing passes the form's shared Int16,
' String and Decimal dictionaries to FRMmodification. It takes them back only when that dialog
' returns OK, and then refills the info text boxes from them, converted and rounded. Both exports
' first call SelectionControl and stop when it returns True. The DLL export stores the fan
' description in Dictionary_String and closes the form with OK, while the Excel export gathers
' label and value pairs from the info boxes and the chosen motor options and writes them into a
' new workbook.
Imports SOLVEVIK.Values
Imports SOLVEVIK.[Module]

Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------
    'declarações
    '------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------
    'eventos do formulário
    '------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------
    '' editar linha selecionada da DGVresult  	
    Private Sub BTedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTedit.Click

        ' The stored row index is cleared before any check, so even a click with no selected row
        ' leaves it at -1.
        frm_IndexSelectedRow = -1

        If DGVresult.SelectedRows.Count = 0 Then Exit Sub

        '-------------------------------------
        'AGRUPAR
        '-------------------------------------
        Using modificar As New FRMmodification

            '-------------------------------------
            'passagem de parametros para o FRMmodification
            modificar.Set_get_Dictionary_Int16_Value = Dictionary_Int16
            ' The form's own dictionaries are handed over, and the edited ones are read back from
            ' the same properties further down.
            modificar.Set_get_Dictionary_String_Value = Dictionary_String
            modificar.Set_get_Dictionary_Decimal_Value = Dictionary_Decimal

            '-------------------------------------
            'mostrar agrupamento, FRMmodification
            modificar.ShowDialog()

            '-------------------------------------
            'trabalhar resultados
            If modificar.DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' Reached only on OK. A cancelled dialog leaves the dictionaries and text boxes
            ' untouched, and the Exit Sub inside Using still disposes the dialog.
            Dictionary_Int16 = modificar.Set_get_Dictionary_Int16_Value
            Dictionary_Decimal = modificar.Set_get_Dictionary_Decimal_Value
            Dictionary_String = modificar.Set_get_Dictionary_String_Value
        End Using

        '-------------------------------------
        TBinfo_FanDesc.Text = tmp_ClassFRM.FanDesc(Dictionary_String("serie"), Dictionary_String("CHARS"), _
                                               Dictionary_Int16("NANG"), Dictionary_String("CLS"), Dictionary_String("RC"))


        '-------------------------------------
        'DICTIONARY_DECIMAL
        TBinfo_t.Text = Math.Round(Temperature(Dictionary_Decimal("t"), 3, 3, Nothing, Nothing, Me.Name), 2)          'temperatura
        ' Each quantity passes through its helper with the same number given twice, then is
        ' rounded; Ro, VD, REND, R2 and VP are only rounded. A key missing from the returned
        ' dictionaries makes the lookup throw KeyNotFoundException.
        TBinfo_pb.Text = Math.Round(AtmPress(Dictionary_Decimal("pb"), 1, 1, Nothing, Nothing, Me.Name), 2)            'pressão barométrica
        TBinfo_Ro.Text = Math.Round(Dictionary_Decimal("Ro"), 3)                                                        'massa especifica
        TBinfo_q.Text = Math.Round(Flow(Dictionary_Decimal("q"), 2, 2, Nothing, Nothing, Me.Name), 2)                  'caudal
        TBinfo_hs.Text = Math.Round(Pressure(Dictionary_Decimal("hs"), 4, 4, Nothing, Nothing, Me.Name), 1)            'altura de pressão de equilibrio estatico
        TBinfo_HT.Text = Math.Round(Pressure(Dictionary_Decimal("HT"), 4, 4, Nothing, Nothing, Me.Name), 1)            'altura total
        TBinfo_HTST.Text = Math.Round(Pressure(Dictionary_Decimal("HTST"), 4, 4, Nothing, Nothing, Me.Name), 1)        'altura total na aspiração
        TBinfo_HSST.Text = Math.Round(Pressure(Dictionary_Decimal("HSST"), 4, 4, Nothing, Nothing, Me.Name), 1)        'altura estatica na aspiração
        TBinfo_VD.Text = Math.Round(Dictionary_Decimal("VD"), 2)                                                        'grau de liberdade
        TBinfo_REND.Text = Math.Round(Dictionary_Decimal("REND"), 2)                                                    'rendimento
        TBinfo_R2.Text = Math.Round(Dictionary_Decimal("R2"), 0)                                                        'razão de velocidades
        TBinfo_PABST.Text = Math.Round(Power(Dictionary_Decimal("PABST"), 18, 18, Nothing, Nothing, Me.Name), 2)       'potência em eixo
        TBinfo_PABSE.Text = Math.Round(Power(Dictionary_Decimal("PABSE"), 18, 18, Nothing, Nothing, Me.Name), 2)       'potência em eixo especifica
        TBinfo_VP.Text = Math.Round(Dictionary_Decimal("VP"), 2)                                                        'velocidade periferica

        'se valores do dictionary= 0, caso de incompatibilidade entre valores de engrenagens,
        'resultantes em rwa = infinito
        Dim bln_result As Boolean = True ''<> campo rejeção 
        ' bln_result stays True only when no entry is above zero, so an all-zero, all-negative or
        ' empty Dictionary_Decimal gives True, and the first positive value ends the scan.
        ' Example: {t=0, q=0} gives True, while {t=0, q=1.5} gives False.
        For Each val As KeyValuePair(Of String, Decimal) In Dictionary_Decimal
            If val.Value > 0 Then
                bln_result = False
                Exit For
            End If
        Next

        ' Only then are both the shown rwa and Dictionary_Double("rwa") forced to 0; otherwise
        ' they keep what they already held.
        If bln_result Then
            TBinfo_rwa.Text = 0
            Dictionary_Double("rwa") = 0
        End If

        '-------------------------------------
        'selecionar polos e formas de execução
        SelectPoles(False, CBinverter.CheckState = CheckState.Checked)

    End Sub
    '------------------------------------------------------------------------------------------
    '' enviar informação  	
    Private Sub BTexportDLL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTexportDLL.Click

        '-------------------------------------
        'controlar selecção
        If SelectionControl() Then Exit Sub

        '-------------------------------------
        'passar informação para o dicionario
        If Dictionary_String.ContainsKey("FanDesc") Then Dictionary_String.Remove("FanDesc")
        ' Add throws on an existing key, hence the removal just before it; together they overwrite
        ' FanDesc with what the text box shows.
        Dictionary_String.Add("FanDesc", TBinfo_FanDesc.Text)

        '-------------------------------------
        'fechar FRM
        DialogResult = DialogResult.OK

    End Sub
    '------------------------------------------------------------------------------------------
    '' enviar informação para o Excel 	
    Private Sub BTexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTexportDLL.Click, BTexportEXCEL.Click

        '-------------------------------------
        'controlar selecção
        If SelectionControl() Then Exit Sub

        '-------------------------------------
        Dim int16_rotacao As Int16 = 0          ''rotação

        ''Rotação
        Select Case True
            ' Select Case True takes the first checked button. With neither checked, int16_rotacao
            ' stays 0, which later keeps the frequency and power rows out of the export. A
            ' non-numeric Tag makes Convert.ToInt16 throw.
            Case RB50.Checked
                int16_rotacao = Convert.ToInt16(RB50.Tag)
            Case RB60.Checked
                int16_rotacao = Convert.ToInt16(RB60.Tag)
        End Select

        ''Polos
        Dim bln_inverter As Boolean = False     ''inversor
        ' Rows are built and Excel is opened only when SelectPoles returns True.
        If SelectPoles(True, bln_inverter) Then

            ' Stays 0 when no pole button is checked, which drops the pole and power rows below.
            Dim int16_polos As Int16 = 0        ''polos
            Select Case True
                Case RBp2.Checked
                    int16_polos = Convert.ToInt16(RBp2.Tag)
                Case RBp4.Checked
                    int16_polos = Convert.ToInt16(RBp4.Tag)
                Case RBp6.Checked
                    int16_polos = Convert.ToInt16(RBp6.Tag)
                Case RBp8.Checked
                    int16_polos = Convert.ToInt16(RBp8.Tag)
            End Select

            ''nova seleção
            Dim dict_Info As New Dictionary(Of String, String)

            ' Label captions serve as keys, so they must be distinct and not Nothing, because
            ' Dictionary.Add throws on a duplicate or null key. The values are the text boxes as
            ' shown, already rounded.
            dict_Info.Add("Descrição", TBinfo_FanDesc.Text)

            dict_Info.Add(LBinfo_t.Text, TBinfo_t.Text)
            dict_Info.Add(LBinfo_pb.Text, TBinfo_pb.Text)
            dict_Info.Add(LBinfo_Ro.Text, TBinfo_Ro.Text)
            dict_Info.Add(LBinfo_q.Text, TBinfo_q.Text)
            dict_Info.Add(LBinfo_hs.Text, TBinfo_hs.Text)
            dict_Info.Add(LBinfo_HT.Text, TBinfo_HT.Text)
            dict_Info.Add(LBinfo_HTST.Text, TBinfo_HTST.Text)
            dict_Info.Add(LBinfo_HSST.Text, TBinfo_HSST.Text)
            dict_Info.Add(LBinfo_VD.Text, TBinfo_VD.Text)
            dict_Info.Add(LBinfo_REND.Text, TBinfo_REND.Text)
            dict_Info.Add(LBinfo_R2.Text, TBinfo_R2.Text)
            dict_Info.Add(LBinfo_PABST.Text, TBinfo_PABST.Text)
            dict_Info.Add(LBinfo_PABSE.Text, TBinfo_PABSE.Text)
            dict_Info.Add(LBinfo_VP.Text, TBinfo_VP.Text)
            dict_Info.Add(LBinfo_rwa.Text, TBinfo_rwa.Text)

            ' Optional rows appear only when a choice was made; SelectedItem is an Object and
            ' becomes its String form on Add.
            If CBmotorType.SelectedIndex <> -1 Then
                dict_Info.Add(LBmotorType.Text, CBmotorType.SelectedItem)
            End If

            If CBarrangement.SelectedIndex <> -1 Then
                If int16_rotacao > 0 AndAlso int16_polos > 0 Then
                    ' GetPower gets the shown PABSE text parsed as Double in the current culture,
                    ' so the box must hold a number. The row is skipped unless an arrangement, a
                    ' frequency and a pole count are all set.
                    dict_Info.Add(LBunit_PABSE.Text, tmp_ClassFRM.GetPower(Convert.ToDouble(TBinfo_PABSE.Text), CBarrangement.Text, int16_rotacao, int16_polos).ToString)
                End If
            End If

            If CBtensao.SelectedIndex <> -1 Then
                dict_Info.Add(LBtensao.Text, CBtensao.SelectedItem)
            End If

            If CBgrauProtecao.SelectedIndex <> -1 Then
                dict_Info.Add(LBgrauProtecao.Text, CBgrauProtecao.SelectedItem)
            End If

            If CBisolamento.SelectedIndex <> -1 Then
                dict_Info.Add(LBisolamento.Text, CBisolamento.SelectedItem)
            End If

            ' The phase row carries the checked button's Tag text; with neither button checked, no
            ' row is added.
            Select Case True
                Case RB1F.Checked
                    dict_Info.Add(GBphase.Text, RB1F.Tag.ToString)
                Case RB3F.Checked
                    dict_Info.Add(GBphase.Text, RB3F.Tag.ToString)
            End Select

            If int16_rotacao > 0 Then dict_Info.Add(GBHz.Text, int16_rotacao.ToString)
            If int16_polos > 0 Then dict_Info.Add(GBpoles.Text, int16_polos.ToString)

            If CBmarcaMot.SelectedIndex <> -1 Then
                dict_Info.Add(LBmarcaMot.Text, CBmarcaMot.SelectedItem)
            End If

            ' The inverter row is always written, as "True" or "False".
            dict_Info.Add(CBinverter.Text, bln_inverter.ToString)

            If dict_Info.Count <> 0 Then
                ' One row per entry and two columns, key then value; for 20 entries the bounds are
                ' (0 To 19, 0 To 1).
                Dim arr2D_Info(0 To dict_Info.Count - 1, 0 To 1) As String

                For i2 = 0 To dict_Info.Count - 1
                    ' Keys and Values enumerate in matching order, so index i2 pairs each key with
                    ' its own value.
                    arr2D_Info(i2, 0) = dict_Info.Keys(i2)
                    arr2D_Info(i2, 1) = dict_Info.Values(i2)
                Next

                Dim objApp_Excel
                ' Excel is started late bound through COM, which needs Excel installed and late
                ' binding allowed; CreateObject throws if the object cannot be created.
                objApp_Excel = CreateObject("Excel.Application")

                With objApp_Excel.Workbooks.Add.Worksheets(1)

                    ' The whole array goes in with one Value2 assignment. Excel cells count from
                    ' 1, so array row 0 lands in row 1, and 20 entries fill A1:B20.
                    .Range(.Cells(1, 1), .Cells(dict_Info.Count, 2)).Value2 = arr2D_Info

                End With

                ' Making Excel visible hands the new workbook to the user; nothing here saves it
                ' or quits Excel.
                objApp_Excel.Visible = True

                '-------------------------------------
                'FECHAR AS VARIAVEIS
                ReDim arr2D_Info(0, 0)
                ' This only releases the local array and COM reference; the Excel window stays
                ' open for the user.
                Erase arr2D_Info
                objApp_Excel = Nothing

            End If
        End If

    End Sub
    '------------------------------------------------------------------------------------------

End Class
