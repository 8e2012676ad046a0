' A Windows form that lets the user narrow a fan selection through chained combo boxes (fan type,
' series, arrangement, size), enter operating inputs, compute a curve table with CLScurve and open
' it in a new Excel workbook. Each committed combo choice reloads the next list from the shared
' tmp_ClassFRM instance and clears every list below it, so a stale size can never sit under a new
' series. The pipe-separated SelectedValue of CBserieLine decides which inputs are checked and
' which curve routine runs: mode 0 builds a parameter row from rotation, NANG and point count,
' while mode 1 uses power and poles. Every user-facing text is fetched in Variables.Language
' through ObjectLookUp.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values

Imports System.Data
Imports System.Math
Public Class FRMexportCurve
    ''' <summary>
    ''' The one CLSselection instance that every lookup and SetVariables call in this form goes
    ''' through.
    ''' </summary>
    Dim tmp_ClassFRM As New CLSselection
#Region "Definition"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        'FORMS I LANGUAGE
        Dim AllOpenObj As New CLSopenAllObjects
        Dim ObjectLookUp As New ObjectLookUp

        ' The form caption gets the " ( version )" suffix. The loop below passes only the form's
        ' direct child controls, because Me.Controls does not include nested controls.
        ObjectLookUp.ControlReturn(Me, Variables.Language, Me.Name, "", 0, " ( " + AllOpenObj.str_Version + " )", False)
        For Each ctl As Control In Me.Controls
            ObjectLookUp.ControlReturn(ctl, Variables.Language, Me.Name, "", 0, "", False)
        Next

        Dim tbl_FanType As DataTable

        ' Selecting index 0 gives CBfanType a SelectedValue before InitializeSerieLine reads it.
        ' If the fan type table came back empty, this assignment would have no item to select.
        tbl_FanType = tmp_ClassFRM.GetFanType()
        With CBfanType
            .DataSource = tbl_FanType
            .DisplayMember = "FanTypeDesc"
            .ValueMember = "FanType"
            '....................................................................
            .SelectedIndex = 0
            '....................................................................
        End With

        ' Fills the series list for the preselected fan type. That call also clears the
        ' arrangement and size lists.
        Call InitializeSerieLine()

    End Sub

    ''' <summary>
    ''' Rebinds CBserieLine for the current fan type and empties the arrangement and size combos,
    ''' which depend on the series.
    ''' </summary>
    Private Sub InitializeSerieLine()
        ' Detaches the previous series table before the new one is bound.
        If Not IsNothing(CBserieLine.DataSource) Then CBserieLine.DataSource = Nothing
        Dim ObjectLookUp As New ObjectLookUp
        Dim tbl_Serie As DataTable

        tbl_Serie = tmp_ClassFRM.GetSerieLine(CBfanType.SelectedValue)
        With CBserieLine
            .DataSource = tbl_Serie
            .DisplayMember = "SerieLinha"
            ' NJOBinfo is the pipe-separated value that the export later splits. Field 0 goes to
            ' SetVariables1, field 1 is the NJOBcalc id, and field 2 selects the calculation mode.
            .ValueMember = "NJOBinfo"
            ' No series is preselected. A programmatic index change does not raise
            ' SelectionChangeCommitted, so arrangements load only after the user commits a choice.
            .SelectedIndex = -1
        End With

        If Not IsNothing(CBarrangement.DataSource) Then CBarrangement.DataSource = Nothing
        If Not IsNothing(CBsize.DataSource) Then CBsize.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Shared KeyPress filter for the rotation, NANG and point text boxes. Setting e.Handled to
    ''' True discards the typed character, so ControlValueIntHigual decides, from the key and the
    ''' current text, whether the key is accepted.
    ''' </summary>
    Private Sub TBintIgualUp0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TBrotation.KeyPress, TBNANG.KeyPress, TBpoint.KeyPress
        e.Handled = SOLVEVIK.[Module].STRvalControlNumeric.ControlValueIntHigual(e, sender.Text.ToString(), 0)
    End Sub

    ''' <summary>
    ''' A committed fan type change rebuilds the series list, which cascades into clearing the
    ''' arrangement and size lists.
    ''' </summary>
    Private Sub CB_Click(sender As Object, e As System.EventArgs) Handles CBfanType.SelectionChangeCommitted
        Call InitializeSerieLine()
    End Sub

    ''' <summary>
    ''' Loads the arrangements for the committed series, using the displayed text rather than
    ''' SelectedValue.
    ''' </summary>
    Private Sub CBserieLine_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles CBserieLine.SelectionChangeCommitted
        If Not IsNothing(CBarrangement.DataSource) Then CBarrangement.DataSource = Nothing
        Dim Schema As Boolean = True
        Dim tbl_Arr As DataTable
        Dim hz As Int16

        If Schema = RB50.Checked Then
            hz = Convert.ToInt16(RB50.Tag)
        ElseIf Schema = RB60.Checked Then
            hz = Convert.ToInt16(RB60.Tag)
        End If

        ' The arrangement list is bound with no selection.
        tbl_Arr = tmp_ClassFRM.GetModeloArranjo(CBserieLine.Text)
        With CBarrangement
            .DataSource = tbl_Arr
            .DisplayMember = "Arranjo"
            .ValueMember = "Arranjo"
            '....................................................................
            .SelectedIndex = -1
            '....................................................................

        End With

        ' Calling the arrangement handler directly with no selected arrangement only clears
        ' CBsize, because its guard needs both indexes to be set.
        Call CBarrangement_SelectionChangeCommitted(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Loads distinct sizes for the chosen series and arrangement, and shows or hides the inverter
    ''' option.
    ''' </summary>
    Private Sub CBarrangement_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles CBarrangement.SelectionChangeCommitted

        If Not IsNothing(CBsize.DataSource) Then CBsize.DataSource = Nothing

        ' Stays empty until both upstream combos have a selection, so the size list remains
        ' cleared in the meantime.
        If CBserieLine.SelectedIndex <> -1 AndAlso CBarrangement.SelectedIndex <> -1 Then
            Dim TBL_DV As DataTable
            Dim TBL_VENT As DataTable

            '********************************************************************
            Dim Schema As Boolean = True
            Dim hz As Int16
            ' Schema is always True, so each test asks which radio button is checked. If neither
            ' is checked, hz keeps its default of 0 and is still passed to GetModeloSize.
            If Schema = RB50.Checked Then
                hz = Convert.ToInt16(RB50.Tag)
            ElseIf Schema = RB60.Checked Then
                hz = Convert.ToInt16(RB60.Tag)
            End If
            '********************************************************************
            TBL_DV = tmp_ClassFRM.GetModeloSize(CBserieLine.Text, CBarrangement.Text, hz)
            ' The empty check comes first because CopyToDataTable throws on a row array with no
            ' rows.
            If Not IsNothing(TBL_DV) AndAlso TBL_DV.Rows.Count <> 0 Then
                ' Sorts all rows by Orden, copies them to a new table, and keeps only distinct
                ' Tamanho/Ref pairs in that order. Two rows that share both values therefore show
                ' up as one size.
                TBL_VENT = TBL_DV.Select("", "Orden ASC").CopyToDataTable.DefaultView.ToTable(True, "Tamanho", "Ref")

                With CBsize
                    .DataSource = TBL_VENT
                    .DisplayMember = "Tamanho"
                    ' Ref is also pipe-separated. Field 0 is read as an integer, and field 1 is
                    ' divided by 1000 during export.
                    .ValueMember = "Ref"
                    '....................................................................
                    .SelectedIndex = -1
                    '....................................................................
                End With

                ' Each time sizes reload, the inverter box is shown or hidden for this series and
                ' arrangement and is reset to checked.
                CBinverter.Visible = tmp_ClassFRM.GetCanUseInverter(CBserieLine.Text, CBarrangement.Text)
                CBinverter.CheckState = CheckState.Checked
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the power list whenever any pole or hz radio button is clicked, because the list
    ''' depends on both choices.
    ''' </summary>
    Private Sub FillPowerCb_Click(sender As Object, e As System.EventArgs) Handles RBp8.Click, RBp6.Click, RBp4.Click, RBp2.Click, RB50.Click, RB60.Click
        Dim hz As Int16
        Dim polos As Int16
        Dim tmp_GetText As ObjectLookUp
        Dim TBL_POWER As DataTable

        ' Cleared before validation, so a failed pole check leaves CBpower empty and the export's
        ' power check then stops mode 1.
        CBpower.DataSource = Nothing

        '********************************************************************
        Dim Schema As Boolean = True
        If Schema = RB50.Checked Then
            hz = Convert.ToInt16(RB50.Tag)
        ElseIf Schema = RB60.Checked Then
            hz = Convert.ToInt16(RB60.Tag)
        End If
        '********************************************************************
        tmp_GetText = New ObjectLookUp
        Schema = True
        ' If no pole button is checked yet, even a click on RB50 or RB60 shows warning 45 and
        ' leaves the power list empty.
        If Schema = RBp2.Checked Then
            polos = Convert.ToInt16(RBp2.Tag)
        ElseIf Schema = RBp4.Checked Then
            polos = Convert.ToInt16(RBp4.Tag)
        ElseIf Schema = RBp6.Checked Then
            polos = Convert.ToInt16(RBp6.Tag)
        ElseIf Schema = RBp8.Checked Then
            polos = Convert.ToInt16(RBp8.Tag)
        Else
            MessageBox.Show(tmp_GetText.GetText(45, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '........................................................................
        'POWER
        TBL_POWER = tmp_ClassFRM.GetAllPower(hz, polos)
        With CBpower
            .DataSource = TBL_POWER
            .DisplayMember = "Potencia"
            .ValueMember = "Potencia"
            '....................................................................
            .SelectedIndex = -1
            '....................................................................
        End With
    End Sub

    ''' <summary>
    ''' Checks the selections, builds the input row for the series' calculation mode, runs the curve
    ''' routine, and writes the resulting table to a new Excel sheet.
    ''' </summary>
    Private Sub BTexportEXCEL_Click(sender As System.Object, e As System.EventArgs) Handles BTexportEXCEL.Click
        Dim VarCurve As New CLScurve
        Dim tmp_ObjectLookUp As New ObjectLookUp
        Dim hz As Int16
        Dim tbl_RESULT As DataTable

        ' The checks run in cascade order, so the first missing choice is the one reported.
        If CBserieLine.SelectedIndex = -1 Then
            MessageBox.Show(tmp_ObjectLookUp.GetText(19, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If CBarrangement.SelectedIndex = -1 Then
            MessageBox.Show(tmp_ObjectLookUp.GetText(37, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If CBsize.SelectedIndex = -1 Then
            MessageBox.Show(tmp_ObjectLookUp.GetText(43, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            ' Non-numeric rotation text makes Convert throw, and zero is turned into a throw, so
            ' both cases end at message 46.
            If Convert.ToDecimal(TBrotation.Text) = 0 Then Throw New Exception
        Catch ex As Exception
            MessageBox.Show(tmp_ObjectLookUp.GetText(46, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        '********************************************************************
        Dim Schema As Boolean = True
        If Schema = RB50.Checked Then
            hz = Convert.ToInt16(RB50.Tag)
        ElseIf Schema = RB60.Checked Then
            hz = Convert.ToInt16(RB60.Tag)
        Else
            MessageBox.Show(tmp_ObjectLookUp.GetText(39, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '********************************************************************

        '**********************************************************************POWER
        '********************************************************************
        If Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(2)) = 0 Then
            Dim drNew As DataRow
            Dim TBL_CALC As New DataTable
            Dim rotation As Decimal

            With TBL_CALC
                .Columns.Add("NJOBcalc", Type.GetType("System.Int32"))
                .Columns.Add("CHARS", Type.GetType("System.String"))
                .Columns.Add("NANG", Type.GetType("System.Int16"))
                .Columns.Add("R1", Type.GetType("System.Decimal"))
                .Columns.Add("R2", Type.GetType("System.Int16"))
                .Columns.Add("FatorR2", Type.GetType("System.Decimal"))
                .Columns.Add("E14", Type.GetType("System.Decimal"))
                .Columns.Add("LS", Type.GetType("System.Decimal"))
                .Columns.Add("LI", Type.GetType("System.Decimal"))
                .Columns.Add("CalcTamHelice", Type.GetType("System.Boolean"))
                .Columns.Add("DH", Type.GetType("System.Decimal"))
                .Columns.Add("Ro", Type.GetType("System.Decimal"))
                .Columns.Add("S", Type.GetType("System.Decimal"))
                .Columns.Add("VDD", Type.GetType("System.Decimal"))
                .Columns.Add("X", Type.GetType("System.Decimal"))
                .Columns.Add("C12", Type.GetType("System.Decimal"))
                .Columns.Add("C21", Type.GetType("System.Decimal"))
                .Columns.Add("C22", Type.GetType("System.Decimal"))
                .Columns.Add("Linha", Type.GetType("System.String"))
                .Columns.Add("QtVentil", Type.GetType("System.Int16"))
            End With

            '**************************************ROTATION
            Dim n_rotationMaxMinus1 As Int16 = 0
            Dim R2Test As Decimal

            ' n_rotationMaxMinus1 and R2Test start at 0 and are compared right after this call.
            ' The size value's field 1 is divided by 1000, so "…|450" becomes 0.45.
            tmp_ClassFRM.SetVariables1(
                  Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(0)) _
                , Convert.ToInt16(Split(CBsize.SelectedValue, "|")(0)) _
                , CDec(Convert.ToDouble(Split(CBsize.SelectedValue, "|")(1)) / 1000) _
                , Convert.ToDecimal(hz), Nothing, Nothing, n_rotationMaxMinus1, CBarrangement.Text, False, False, Nothing, Nothing, Nothing, Nothing, Nothing, 0, 0, 0, 0, R2Test)

            ' The warning is only informational: the export carries on with the entered rotation.
            ' Its text uses Variables.LanguageReports, not Variables.Language.
            If Convert.ToDecimal(TBrotation.Text) > n_rotationMaxMinus1 _
            OrElse (R2Test > 0 AndAlso R2Test < n_rotationMaxMinus1) Then
                MessageBox.Show(tmp_ObjectLookUp.GetText(47, Variables.LanguageReports), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            '****************************************************
            drNew = TBL_CALC.NewRow()
            drNew("NJOBcalc") = Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1))
            drNew("CHARS") = CBsize.Text
            Try
                ' Conversion errors are caught here, so the later Convert.ToInt16(TBNANG.Text)
                ' calls get text that already parsed.
                drNew("NANG") = Convert.ToInt16(TBNANG.Text)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try
            ' Same value as the third argument passed to SetVariables1.
            drNew("VDD") = Convert.ToDouble(Split(CBsize.SelectedValue, "|")(1)) / 1000

            Try
                ' The same rotation fills both R1 and R2.
                rotation = Convert.ToDecimal(TBrotation.Text)
                drNew("R1") = rotation
                drNew("R2") = rotation
            Catch ex As Exception
                MessageBox.Show(tmp_ObjectLookUp.GetText(46, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try

            'DH
            Dim tmpDH As Decimal = 0
            ' A False result stops the export without showing a message here.
            If Not tmp_ClassFRM.SetVariables2(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)), CBsize.Text, tmpDH) Then Exit Sub
            ' The DH value from SetVariables2 is multiplied by 1000 before it is stored.
            drNew("DH") = tmpDH * 1000

            'Ro
            drNew("Ro") = tmp_ClassFRM.CalculateRo(Convert.ToDecimal(760D), Convert.ToDecimal(20S), Convert.ToDecimal(287.04))

            Dim tmpS As Decimal = 0
            Dim tmpLS As Decimal = 0
            Dim tmpLI As Decimal = 0
            Dim tmpC12 As Decimal = 0
            Dim tmpC21 As Decimal = 0

            ' The five outputs are copied into the row right after the call.
            tmp_ClassFRM.SetVariables5(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)), CBsize.Text, Convert.ToInt16(TBNANG.Text), tmpS, tmpLS, tmpLI, tmpC12, tmpC21)
            drNew("S") = tmpS
            drNew("LS") = tmpLS
            drNew("LI") = tmpLI
            drNew("C12") = tmpC12
            drNew("C21") = tmpC21

            Dim tmpE14 As Decimal = 0
            Dim tmpC22 As Decimal = 0
            tmp_ClassFRM.SetVariables3(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)), CBsize.Text, Convert.ToInt16(TBNANG.Text), Nothing, tmpE14, tmpC22)

            drNew("E14") = tmpE14
            drNew("C22") = tmpC22

            '........................................................................
            Dim fatorRputSize As Decimal = 0
            Dim CalcsizeRput As Boolean = Nothing
            Dim linhaCalcSizeRput As String = Nothing
            Dim QtVentil As Int16 = 0
            ' Fills the helix-size flag, the R2 factor, the line name and the fan count for this
            ' series, which fill the matching columns.
            tmp_ClassFRM.SetVariables9(CBserieLine.Text, CalcsizeRput, fatorRputSize, linhaCalcSizeRput, QtVentil)

            drNew("CalcTamHelice") = CalcsizeRput
            drNew("FatorR2") = fatorRputSize
            drNew("Linha") = linhaCalcSizeRput
            drNew("QtVentil") = QtVentil

            Dim tmpX As Decimal = 0
            tmp_ClassFRM.SetVariables10(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)), CBsize.Text, Convert.ToInt16(TBNANG.Text), Convert.ToInt16(Split(CBsize.SelectedValue, "|")(0)), tmpX)
            drNew("X") = tmpX

            ' TBpoint's value is passed as the second argument to CalculateCurve0.
            tbl_RESULT = VarCurve.CalculateCurve0(drNew, Convert.ToInt16(TBpoint.Text), 0, 0, 0)

        ElseIf Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(2)) = 1 Then

            ' The power check applies only to mode 1, because only this path uses CBpower.
            If CBpower.SelectedIndex = -1 Then
                MessageBox.Show(tmp_ObjectLookUp.GetText(44, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim polos2 As Int16
            Dim Schema2 As Boolean = True
            If Schema2 = RBp2.Checked Then
                polos2 = Convert.ToInt16(RBp2.Tag)
            ElseIf Schema2 = RBp4.Checked Then
                polos2 = Convert.ToInt16(RBp4.Tag)
            ElseIf Schema2 = RBp6.Checked Then
                polos2 = Convert.ToInt16(RBp6.Tag)
            ElseIf Schema2 = RBp8.Checked Then
                polos2 = Convert.ToInt16(RBp8.Tag)
            Else
                MessageBox.Show(tmp_ObjectLookUp.GetText(45, Variables.Language), "Northwind Fans", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' A False result stops mode 1 before the row is built.
            If Not tmp_ClassFRM.SetVariables8(Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1)), CBsize.Text, Convert.ToDouble(CBpower.SelectedValue), hz, polos2) Then Exit Sub
            Dim drnew As DataRow
            ' This throwaway table only supplies the column schema for drnew, which is never added
            ' to it.
            With New DataTable
                .Columns.Add("NJOBcalc", Type.GetType("System.Int32"))
                .Columns.Add("CHARS", Type.GetType("System.String"))
                .Columns.Add("POTMOT", Type.GetType("System.Double"))
                .Columns.Add("hz", Type.GetType("System.Int16"))
                .Columns.Add("Polos", Type.GetType("System.Int16"))
                drnew = .NewRow
            End With

            drnew.Item("NJOBcalc") = Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(1))
            drnew.Item("CHARS") = CBsize.Text
            drnew.Item("POTMOT") = Convert.ToDouble(CBpower.SelectedValue)
            drnew.Item("hz") = hz
            drnew.Item("Polos") = polos2

            ' The mode 1 input row goes to CalculateCurve1, together with the constant 1.
            tbl_RESULT = VarCurve.CalculateCurve1(drnew, 1)


        ElseIf Convert.ToInt16(Split(CBserieLine.SelectedValue, "|")(2)) = 2 Then

            ' Mode 2 and every other mode stop here, so tbl_RESULT is assigned only on paths 0 and
            ' 1.
            MessageBox.Show("Exportação não terminada!")
            Exit Sub
        Else

            MessageBox.Show("Exportação não terminada!")
            Exit Sub

        End If


        '********************************************************************
        'FORMS I JOB
        If tbl_RESULT.Rows.Count <> 0 Then
            ' A zero-based string grid with the same shape as the result. Each cell is converted
            ' to String when it is assigned.
            Dim arr(,) As String = New String(tbl_RESULT.Rows.Count - 1, tbl_RESULT.Columns.Count - 1) {}

            For i = 0 To tbl_RESULT.Rows.Count - 1
                For j = 0 To tbl_RESULT.Columns.Count - 1
                    arr(i, j) = tbl_RESULT.Rows.Item(i).Item(j)
                Next
            Next

            ' Late-bound COM automation: a new Excel instance with one workbook, written through
            ' its first worksheet.
            Dim Excel As Object = CreateObject("Excel.Application")
            Dim Libro As Object = Excel.Workbooks.Add
            Dim libro1 As Object = Libro.Worksheets(1)

            Dim col As Integer
            For col = 0 To tbl_RESULT.Columns.Count - 1
                With libro1
                    ' Row 1 is the header. Each cell is bold, uses colour index 6, and holds the
                    ' column name translated through GetObjectsLanguages.
                    .Cells(1, col + 1).Font.Bold = True
                    .Cells(1, col + 1).Interior.ColorIndex = 6
                    .Cells(1, col + 1).Value = tmp_ObjectLookUp.GetObjectsLanguages(tbl_RESULT.Columns(col).ColumnName, Variables.Language, "")
                End With
            Next

            With libro1
                ' One bulk assignment covers rows 2 to Count+1. For example, 10 rows by 3 columns
                ' fill A2:C11, which matches arr's dimensions exactly.
                .Range(.Cells(2, 1), .Cells(tbl_RESULT.Rows.Count + 1, tbl_RESULT.Columns.Count)).Value2 = arr
            End With
            ' The workbook is not saved. It is left visible for the user to handle.
            Excel.Visible = True

            ' Drops the array and the COM object references once the sheet is filled.
            ReDim arr(0, 0)
            arr = Nothing
            libro1 = Nothing
            Excel = Nothing
        End If
    End Sub

#End Region
    '-----------------------
    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        ' The form stays on top only while the pointer is over it, and the next handler turns
        ' TopMost off again when the pointer leaves.
        TopMost = True
    End Sub

    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        TopMost = False
    End Sub
End Class
