' Handles the selection form's menu and button actions: exporting the chosen fan selection to a
' return file next to the proposal file, resetting saved defaults, and opening the unit, language,
' connection, colour, limit and info dialogs. The export finds the first line whose first pipe
' field is PROPOSTA, deletes any old return file, then writes that line followed by key|value
' lines built from the form's Decimal, Double, Int16 and String dictionaries, radio buttons and
' combo boxes. The t, Pb and H settings are saved only after a successful write. On close, an
' empty return file is created if none exists, and dialogs that change units or language call
' RefreshForm, which reloads captions and clears the result grid.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values
Imports System.IO
Imports System.Text

Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when SelectionControl returns False and, unless the motor type is "EC",
    ''' SelectPoles(True, b_invert) returns True; because OrElse short-circuits, SelectPoles is
    ''' never called for EC motors. Every failure path shows a message and leaves DialogResult
    ''' unchanged, so the form stays open.
    ''' </summary>
    Private Sub BTexportTOTUS_Click(sender As System.Object, e As System.EventArgs) Handles BTexportTOTUS.Click
        ' Written to the return file as INVERSOR, as the text "True" or "False", whenever a
        ' positive decimal value was found.
        Dim b_invert As Boolean = False ' cria a variavel de tipo de contador de polo

        ' inicializa a recuperacao dos parametros de selecao (pb , t , H)
        If Not SelectionControl() Then
            ' se existe item selecionado
            ' se pode selecionar os polos
            If CBmotorType.Text = "EC" OrElse SelectPoles(True, b_invert) Then
                ' adiciona a descricao do ventilador
                If Me.Dictionary_String.ContainsKey("FanDesc") Then
                    Me.Dictionary_String.Remove("FanDesc")
                End If
                Me.Dictionary_String.Add("FanDesc", TBinfo_FanDesc.Text)

                Dim existeProposta As Boolean = True

                Dim line As String = Nothing
                'procura pela linha da proposta
                Try
                    ' The outer Try catches failures to open the file and reports it as not found;
                    ' the inner Try catches failures while reading. Both clear existeProposta, so
                    ' nothing is deleted or written.
                    Using sReader As New StreamReader(Path.Combine(Proposta_FileAddress, Proposta_FileName), Encoding.Default)
                        Dim sLine As String = Nothing
                        Try
                            While sReader.Peek <> -1
                                sLine = sReader.ReadLine
                                ' Split on a line with no pipe returns the whole line as element
                                ' 0, so empty or plain lines are compared safely and skipped;
                                ' "PROPOSTA | x" matches after Trim.
                                If Trim(Split(sLine, "|")(0)) = "PROPOSTA" Then
                                    line = sLine
                                    Exit While

                                End If
                            End While
                        Catch ex As Exception
                            existeProposta = False
                            MessageBox.Show("The file: [" & Path.Combine(Proposta_FileAddress, Proposta_FileName) & "] can´t be read!", "Zephyrix Ventilation", MessageBoxButtons.OK)
                        End Try
                    End Using
                Catch ex As Exception
                    existeProposta = False
                    MessageBox.Show("The file: [" & Path.Combine(Proposta_FileAddress, Proposta_FileName) & "] can´t be found!", "Zephyrix Ventilation", MessageBoxButtons.OK)
                End Try

                If existeProposta Then
                    ' line is still Nothing when no PROPOSTA line exists, so the export stops
                    ' before the old return file is touched.
                    If String.IsNullOrWhiteSpace(line) Then
                        MessageBox.Show("The [PROPOSTA] value is empty!", "Zephyrix Ventilation", MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    'tenta apagar o arquivo
                    Try
                        ' caso o arquivo exista ele deleta
                        If File.Exists(Path.Combine(Proposta_FileAddress, Retorno_FileName)) Then
                            File.Delete(Path.Combine(Proposta_FileAddress, Retorno_FileName))
                        End If
                        ' se o arquivo ainda existir entao gera erro
                        If File.Exists(Path.Combine(Proposta_FileAddress, Retorno_FileName)) Then
                            Throw New Exception()
                        End If
                    Catch ex As Exception
                        ' se ocorrer algum erro então mostra a mensagem
                        MessageBox.Show("The file: [" & Path.Combine(Proposta_FileAddress, Retorno_FileName) & "] can´t be deleted!", "Zephyrix Ventilation", MessageBoxButtons.OK)
                        Exit Sub
                    End Try

                    'preenche as variáveis para serem escritas no arquivo de retorno
                    Try
                        ' Select Case True takes the first checked button; if neither frequency
                        ' button is checked, vel stays 0, and later the MOTOR_CV and HZ lines are
                        ' skipped.
                        Dim vel As Short = 0
                        Select Case True
                            Case RB50.Checked
                                vel = Convert.ToInt16(RB50.Tag)
                            Case RB60.Checked
                                vel = Convert.ToInt16(RB60.Tag)
                        End Select

                        Dim pol As Short = 0
                        ' Starts True and is cleared by the first positive decimal value; while
                        ' True, the motor lines (MOTOR_CV, FASES, HZ, POLOS, TIPO_MOTOR, TENSAO,
                        ' INVERSOR) are left out.
                        Dim bool_NumberOfPoles As Boolean = True
                        Select Case True
                            Case RBp2.Checked
                                pol = Convert.ToInt16(RBp2.Tag)
                            Case RBp4.Checked
                                pol = Convert.ToInt16(RBp4.Tag)
                            Case RBp6.Checked
                                pol = Convert.ToInt16(RBp6.Tag)
                            Case RBp8.Checked
                                pol = Convert.ToInt16(RBp8.Tag)
                        End Select
                        ' The PROPOSTA line is copied unchanged as the first line of the return
                        ' file; every later value is appended as CRLF plus key|value.
                        Dim str_OutputText As String = line

                        'adiciona o valor das variaveis do tipo decimal
                        For Each kvp As KeyValuePair(Of String, Decimal) In Dictionary_Decimal

                            ' Any positive value clears the flag, whatever its key; when PABSE is
                            ' reached, the flag reflects only the entries the loop has visited so
                            ' far.
                            If kvp.Value > 0 Then bool_NumberOfPoles = False  ' indica que encontrou um numero de polo válido no processo de selecao

                            ' Keys not listed are skipped. Math.Round uses banker's rounding by
                            ' default, so an R2 of 2.5 is written as 2 and 3.5 as 4; ToString uses
                            ' the current culture's decimal separator.
                            Select Case kvp.Key
                                Case "R2"
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Math.Round(kvp.Value, 0).ToString

                                Case "Ro"
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Math.Round(kvp.Value, 4).ToString
                                Case "t",
                                     "pb",
                                     "q", "VD",
                                     "REND", "PABST", "VP"
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Math.Round(kvp.Value, 2).ToString

                                Case "hs",
                                     "HT",
                                     "HTST",
                                     "HSST"
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Math.Round(kvp.Value, 1).ToString

                                Case "PABSE"
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Math.Round(kvp.Value, 2).ToString
                                    ' adiciona no output o modelo de motor para o caso de conversao na proposta
                                    If CBarrangement.SelectedIndex <> -1 Then
                                        If vel > 0 AndAlso
                                            pol > 0 AndAlso
                                            Not bool_NumberOfPoles Then

                                            ' The second pipe field of the selected series value
                                            ' picks the power source: 1 copies POTMOT from the
                                            ' grid's current row, and any other number asks
                                            ' GetPower using the PABSE value, the arrangement
                                            ' text, the frequency and the pole count. A value with
                                            ' fewer than two fields throws and ends in the
                                            ' write-error message.
                                            Select Case Convert.ToInt16(Split(CBserieLine.SelectedValue(), "|")(1))
                                                Case 1
                                                    'MOTOR_CV
                                                    str_OutputText &= vbCrLf & "MOTOR_CV|" & DGVresult.CurrentRow.Cells("POTMOT").Value.ToString
                                                Case Else
                                                    'MOTOR_CV
                                                    str_OutputText &= vbCrLf & "MOTOR_CV|" & tmp_ClassFRM.GetPower(Convert.ToDouble(kvp.Value), CBarrangement.Text, vel, pol).ToString
                                            End Select
                                        End If
                                    End If
                            End Select

                        Next

                        'adiciona o valor das variaveis do tipo double
                        For Each kvp As KeyValuePair(Of String, Double) In Dictionary_Double
                            Select Case kvp.Key
                                Case "rwa"
                                    'RWA
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Math.Round(kvp.Value, 0).ToString
                            End Select
                        Next

                        'adiciona o valor das variaveis do tipo Int16
                        For Each kvp As KeyValuePair(Of String, Int16) In Dictionary_Int16
                            Select Case kvp.Key
                                ' NANG is written only when it is positive, so 0 or a negative
                                ' value leaves the line out.
                                Case "NANG"
                                    ' adiciona o tipo de saida de ar
                                    If kvp.Value > 0 Then str_OutputText &= vbCrLf & kvp.Key & "|" & kvp.Value.ToString
                            End Select
                        Next

                        'adiciona o valor das variaveis do tipo string
                        For Each kvp As KeyValuePair(Of String, String) In Dictionary_String
                            Select Case kvp.Key
                                Case "FanDesc", "CHARS", "CLS", "RC"
                                    ' adiciona o valor sem alteracao
                                    str_OutputText &= vbCrLf & kvp.Key & "|" & kvp.Value.ToString
                                Case "serie"
                                    ' The four listed series are written as they are; every other
                                    ' series has its hyphens replaced by spaces.
                                    Select Case kvp.Value.ToString
                                        Case "GF-PB",
                                             "GF-PF",
                                             "GF-PP",
                                             "GF-SF"
                                            ' adiciona o valor sem alterar a série
                                            str_OutputText &= vbCrLf & kvp.Key & "|" & kvp.Value.ToString
                                        Case Else
                                            Select Case Dictionary_String("CLS")
                                                Case "L", "SR"
                                                    ' For example, series "ABC-250-L" with CLS "L"
                                                    ' matches "*L", becomes "ABC 250 L" (length 9), and
                                                    ' Left keeps 9 - 1 = 8 characters, giving "ABC 250 "
                                                    ' with its trailing space. A series that does not
                                                    ' end with CLS keeps its full text.
                                                    If kvp.Value.ToString Like "*" & Dictionary_String("CLS") Then
                                                        str_OutputText &= vbCrLf & kvp.Key & "|" & Strings.Left(Replace(kvp.Value.ToString, "-", " "), Replace(kvp.Value.ToString, "-", " ").Length - Dictionary_String("CLS").Length)
                                                    Else
                                                        str_OutputText &= vbCrLf & kvp.Key & "|" & Replace(kvp.Value.ToString, "-", " ")
                                                    End If
                                                Case Else
                                                    ' adiciona o valor sem alterar a série
                                                    str_OutputText &= vbCrLf & kvp.Key & "|" & Replace(kvp.Value.ToString, "-", " ")
                                            End Select
                                    End Select

                            End Select
                        Next

                        'adiciona o valor das variaveis da tabela do arquivo
                        str_OutputText &= vbCrLf & "ARRANJO|" & CBarrangement.Text
                        ' Phase, frequency, poles, motor type, voltage and inverter flag are
                        ' written only after a positive decimal value has been seen.
                        If Not bool_NumberOfPoles Then
                            Select Case True
                                Case RB1F.Checked
                                    str_OutputText &= vbCrLf & "FASES|" & RB1F.Tag.ToString
                                Case RB3F.Checked
                                    str_OutputText &= vbCrLf & "FASES|" & RB3F.Tag.ToString
                            End Select
                            If vel > 0 Then
                                str_OutputText &= vbCrLf & "HZ|" & vel.ToString
                            End If
                            If pol > 0 Then
                                str_OutputText &= vbCrLf & "POLOS|" & pol.ToString
                            End If
                            If Not CBmotorType.SelectedIndex = -1 Then
                                ' A brand suffix is added, upper-cased, only when a brand is
                                ' selected and it is not the one excluded brand; for example type
                                ' "EC" with brand "abc" gives "EC-ABC".
                                If Not CBmarcaMot.SelectedIndex = -1 AndAlso
                                Not CBmarcaMot.SelectedItem.ToString.ToUpper = "WEG" Then
                                    str_OutputText &= vbCrLf & "TIPO_MOTOR|" & CBmotorType.SelectedItem.ToString & "-" & CBmarcaMot.SelectedItem.ToString.ToUpper
                                Else
                                    str_OutputText &= vbCrLf & "TIPO_MOTOR|" & CBmotorType.SelectedItem.ToString
                                End If

                            End If
                            If Not CBtensao.SelectedIndex = -1 Then
                                ' The selected voltage gets a "V" suffix, so 220 is written as
                                ' "220V".
                                str_OutputText &= vbCrLf & "TENSAO|" & CBtensao.SelectedItem.ToString & "V"
                            End If
                            str_OutputText &= vbCrLf & "INVERSOR|" & b_invert.ToString
                        End If
                        ' The trailing CRLF ends the last key|value line. WriteAllText replaces
                        ' the whole file and uses its own default encoding, while the proposal
                        ' file is read with Encoding.Default.
                        str_OutputText &= vbCrLf
                        ' escreve as informacoes no arquivo
                        File.WriteAllText(Path.Combine(Proposta_FileAddress, Retorno_FileName), str_OutputText)
                    Catch ex As Exception
                        ' caso haja algum erro na escrita do arquivo então retorna a mensagem
                        MessageBox.Show("Error on write file!", "Zephyrix Ventilation", MessageBoxButtons.OK)
                        Exit Sub
                    End Try

                    ' guarda os valores padrao 
                    My.Settings.t = TB_t.Text
                    My.Settings.Pb = TB_pb.Text
                    My.Settings.H = TB_H.Text

                    ' Also persists the three values just assigned, because the Save call inside
                    ' SaveDefaultSettings writes all pending settings.
                    SaveDefaultSettings()
                    ' define o resultado como dialogresult
                    Me.DialogResult = Windows.Forms.DialogResult.No
                End If
            Else
                ' operacao cancelada
                Exit Sub
            End If
        Else
            ' operacao cancelada
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Resets R to 287.04 and Ro to 0 each time, then saves all settings, including any values
    ''' assigned earlier in the same session.
    ''' </summary>
    Private Sub SaveDefaultSettings()
        My.Settings.R = 287.04
        My.Settings.Ro = 0
        My.Settings.Save()
    End Sub

    ' valida se pode iniciar os calculos baseados no preenchimento das informacoes
    ' retorna um boolean que é iniciado com false indicando que pode continuar
    Private Function SelectionControl() As Boolean
        ' verifica se existe itens selecionados
        If DGVresult.SelectedRows.Count = 0 Then
            MessageBox.Show(New ObjectLookUp().GetText(52, Language), "Zephyrix Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return True
        End If
        ' verifica se as informacoes estao preenchidas
        For Each object_Item As TextBox In GBinformations.Controls.OfType(Of TextBox)
            If String.IsNullOrWhiteSpace(object_Item.Text) OrElse object_Item.Text.Length = 0 Then
                MessageBox.Show(New ObjectLookUp().GetText(53, Language), "Zephyrix Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub FRMselection_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' cria o arquivo vazio caso o arquivo não tenha sido gerado
        Try
            ' se o arquivo nao existir entao recria
            If File.Exists(Path.Combine(Proposta_FileAddress, Retorno_FileName)) = False Then
                File.Create(Path.Combine(Proposta_FileAddress, Retorno_FileName)).Dispose()
            End If
        Catch ex As Exception
            ' se ocorrer algum erro então segue em frente
        End Try
        SaveDefaultSettings()
    End Sub

    ' FRM SIZE
    Private Sub TSsize_Click(sender As System.Object, e As System.EventArgs)

        ' sender.Tag is read late-bound and compared as text. Tags "1", "2" and "3" each show
        ' their own lookup message (34, 35, 36); any other tag does nothing.
        Select Case sender.Tag
            Case "1"
                MessageBox.Show(New ObjectLookUp().GetText(34, Language), "Zephyrix Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            Case "2"
                MessageBox.Show(New ObjectLookUp().GetText(35, Language), "Zephyrix Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            Case "3"
                MessageBox.Show(New ObjectLookUp().GetText(36, Language), "Zephyrix Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
        End Select

    End Sub

    Private Sub TSMlanguage_Click(sender As System.Object, e As System.EventArgs) Handles TSMappLanguage.Click, TSMreportsLanguage.Click
        Dim FRM_lang As New FRMlanguage
        ' The menu item's Tag selects which language setting the dialog edits. RefreshForm runs
        ' after the dialog closes, whatever result it returned.
        FRM_lang.Set_LanguageType = sender.Tag
        FRM_lang.ShowDialog()
        Me.RefreshForm()
    End Sub

    Private Sub TSMun_Click(sender As System.Object, e As System.EventArgs) Handles TSMfrmSelection.Click, TSMfrmCurve.Click
        ' The Tag is passed to the unit dialog. A form shown with ShowDialog is not disposed when
        ' it closes, hence the explicit Dispose before the refresh.
        Dim FRM_un As New FrmUn(sender.Tag)
        FRM_un.ShowDialog()
        FRM_un.Dispose()
        Me.RefreshForm()
    End Sub

    Private Sub TSMsetConnections_Click(sender As System.Object, e As System.EventArgs) Handles TSMsetConnection.Click
        Dim FRM_connection As New FRMconnection
        ' An Abort result from the connection dialog closes this form as well.
        If FRM_connection.ShowDialog = Windows.Forms.DialogResult.Abort Then
            Me.Close()
        End If
    End Sub

    Private Sub TSMsetDefaultColor_Click(sender As System.Object, e As System.EventArgs) Handles TSMsetDefaultColor.Click
        Dim FRM_color As New FRMcolor
        If FRM_color.ShowDialog = DialogResult.Abort Then
            Me.Close()
        End If
    End Sub

    Private Sub TSMlimit_Click(sender As System.Object, e As System.EventArgs) Handles TSMlimit.Click
        Dim FRM_limits As New FRMlimits
        ' Only an OK result clears the result grid, so grid rows built under the old limits are
        ' dropped.
        If FRM_limits.ShowDialog = DialogResult.OK Then
            Me.ClearDataGrid(False)
        End If
    End Sub

    Private Sub TSMprgInfo_Click(sender As Object, e As System.EventArgs) Handles TSMprgInfo.Click
        ' Each entry of PrgInfo is shown on its own line.
        MessageBox.Show(String.Join(vbCrLf, PrgInfo), "Zephyrix Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub LB_DoubleClick(sender As Object, e As System.EventArgs) Handles LBaltitude.DoubleClick,
                                                                                LBpressure.DoubleClick, LBtemperature.DoubleClick,
                                                                                LB_hs.DoubleClick, LB_q.DoubleClick
        ' Exceptions from creating or showing the dialog are swallowed; the form is refreshed only
        ' when the unit dialog returns OK.
        Try
            Dim FRM_un As New FrmUnSingle(Me.Name, sender.Tag, True, 0)
            FRM_un.ShowDialog()
            If FRM_un.DialogResult = DialogResult.OK Then
                Me.RefreshForm()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_DoubleClick(sender As Object, e As System.EventArgs) Handles TB_H.DoubleClick, TB_pb.DoubleClick,
                                                                                TB_t.DoubleClick,
                                                                                TB_hs.DoubleClick,
                                                                                TBinfo_pb.DoubleClick, TBinfo_q.DoubleClick,
                                                                                TBinfo_HSST.DoubleClick, TBinfo_HTST.DoubleClick, TBinfo_HT.DoubleClick, TBinfo_hs.DoubleClick,
                                                                                TBinfo_PABSE.DoubleClick, TBinfo_PABST.DoubleClick, TBinfo_t.DoubleClick, TB_q.DoubleClick
        Try
            Dim FRM_un As New FrmUnSingle(Me.Name, sender.Tag, False, Convert.ToDouble(sender.text))
            FRM_un.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RefreshForm()
        Dim ObjectLookUp_Set As New ObjectLookUp
        ' carrega as legendas do formulario
        For Each C As Control In Me.Controls
            ObjectLookUp_Set.ControlReturn(C, Language, Me.Name, "", 0, "", False)
        Next

        'GLOBAL
        ClearDataGrid(False)
        TB_H_Validated(Nothing, Nothing)
    End Sub

    Private Sub FRMteste_Click(sender As Object, e As System.EventArgs)
        Dim FRM_Teste As New FRMteste
        FRM_Teste.ShowDialog()
        FRM_Teste.Dispose()

        ' After the test form closes and is disposed, the form caption is reset with the version
        ' in parentheses.
        Dim OpenAllObjects_Set As New CLSopenAllObjects
        Dim ObjectLookUp_Set As New ObjectLookUp
        ObjectLookUp_Set.ControlReturn(Me, Language, Me.Name, "", 0, " ( " + OpenAllObjects_Set.str_Version + " )", False)

        ' In test mode the edit and all export buttons are hidden. Otherwise the Excel export is
        ' shown, the DLL export follows frm_DLL, and the edit and proposal-export buttons are
        ' shown only when the USERDOMAIN environment variable, upper-cased, matches one fixed
        ' domain; on any other domain they keep their current visibility.
        If IsTeste Then
            Me.BTedit.Visible = False
            Me.BTexportEXCEL.Visible = False
            Me.BTexportDLL.Visible = False
            Me.BTexportTOTUS.Visible = False
        Else
            ' MOSTRA O BTexportEXCEL CASO EXISTA FLUXO NO DATAGRID
            Me.BTexportEXCEL.Visible = True

            Me.BTexportDLL.Visible = Me.frm_DLL
            If UCase(Environment.GetEnvironmentVariable("USERDOMAIN")) = "TALVILIO" Then
                Me.BTedit.Visible = True
                Me.BTexportTOTUS.Visible = True
            End If
        End If

        ' CB_Click is called with null arguments once the buttons' visibility has been set.
        Me.CB_Click(Nothing, Nothing)
    End Sub
End Class
