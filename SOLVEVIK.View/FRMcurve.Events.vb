' Event handlers that turn the chosen sound and attenuation options into one-row result tables,
' blanket (manta) figures, a noise level and a table of levels by distance, and that drive the
' curve chart's cursor readout and crosshair. Data flows in order: InitializeSoundPower fills
' tmp_TableDGVsoundPower, InitializeAttenuationScale copies its row 0 into
' tmp_TableDGVattenuationScale and computes rwe and rweFONTE, and the manta and distance
' calculations then read those rows. Each step reads rows the step before it must already have
' filled. Frm_MouseX, Frm_Procedure and the two temporary series names are shared by the chart
' handlers. Unit dialogs and printing are handled at the end.
Imports SOLVEVIK.Module
Imports SOLVEVIK.Values
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FRMcurve
    Inherits Form
#Region "INITIALIZE DRAGCONTROL"

    ''' <summary>
    ''' Recomputes the sound power table from whichever sound radio button is checked and binds it
    ''' to its grid; the checked button's Tag is the scale passed to CalculateNoise.
    ''' </summary>
    Private Sub InitializeSoundPower()
        Dim clsNoise As New SOLVEVIK.Module.CLSnoise
        ' Select Case True runs the first case whose condition is True, so one checked button
        ' picks one call; with none checked no calculation runs, but the table is still bound
        ' below.
        Select Case True
            Case RBsoundA.Checked
                'Calculate the SoundPower Scale
                clsNoise.CalculateNoise("O", 0, RBsoundA.Tag, tmp_TableDGVsoundPower)
            ' Options A and B pass 0 as the second argument and option C passes 3; the first
            ' argument is "O" in all three cases.
            Case RBsoundB.Checked
                'Calculate the SoundPower Scale
                clsNoise.CalculateNoise("O", 0, RBsoundB.Tag, tmp_TableDGVsoundPower)
            Case RBsoundC.Checked
                'Calculate the SoundPower Scale
                clsNoise.CalculateNoise("O", 3, RBsoundC.Tag, tmp_TableDGVsoundPower)
        End Select
        'Initialize DGV
        DGVsoundPower.DataSource = tmp_TableDGVsoundPower
        'Initialize the dimension, position and properties of DGVsoundPower
        If tmp_TableDGVsoundPowerFirstOpen Then
            ' Column layout is applied only on the first binding; the flag is cleared afterwards,
            ' so later recalculations rebind the data and keep the column setup already made.
            Dim ObjectLookUp As New SOLVEVIK.Module.ObjectLookUp
            For index As Integer = 0 To DGVsoundPower.Columns.Count - 1
                ObjectLookUp.InitializeDataGridColumn(5, Me.Name, DGVsoundPower.Columns(index).Name, DGVsoundPower.Columns(index))
            Next
            tmp_TableDGVsoundPowerFirstOpen = False
        End If
    End Sub
    ''' <summary>
    ''' Needs tmp_TableDGVsoundPower to hold at least one row, since every value is read from
    ''' Rows(0); an empty table throws here. Callers run InitializeSoundPower first for this reason.
    ''' </summary>
    Private Sub InitializeAttenuationScale()
        'Clean the previous data
        If Not IsNothing(tmp_TableDGVattenuationScale) Then
            ' Clearing first keeps the scale table at exactly one row, because a new row is added
            ' on each call.
            tmp_TableDGVattenuationScale.Clear()
        End If
        ' Copies the eight octave band values (63 Hz to 8000 Hz), the CalcAtenRuido and
        ' EspessuraAten flags and B1 to B8 from the sound power row, so CalculateAttenuationScale
        ' can work on this one row alone.
        Dim drow As DataRow = tmp_TableDGVattenuationScale.NewRow()
        drow("HZ63") = tmp_TableDGVsoundPower.Rows(0).Item("HZ63")
        drow("HZ125") = tmp_TableDGVsoundPower.Rows(0).Item("HZ125")
        drow("HZ250") = tmp_TableDGVsoundPower.Rows(0).Item("HZ250")
        drow("HZ500") = tmp_TableDGVsoundPower.Rows(0).Item("HZ500")
        drow("HZ1000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ1000")
        drow("HZ2000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ2000")
        drow("HZ4000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ4000")
        drow("HZ8000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ8000")
        drow("CalcAtenRuido") = tmp_TableDGVsoundPower.Rows(0).Item("CalcAtenRuido")
        drow("EspessuraAten") = tmp_TableDGVsoundPower.Rows(0).Item("EspessuraAten")
        drow("B1") = tmp_TableDGVsoundPower.Rows(0).Item("B1")
        drow("B2") = tmp_TableDGVsoundPower.Rows(0).Item("B2")
        drow("B3") = tmp_TableDGVsoundPower.Rows(0).Item("B3")
        drow("B4") = tmp_TableDGVsoundPower.Rows(0).Item("B4")
        drow("B5") = tmp_TableDGVsoundPower.Rows(0).Item("B5")
        drow("B6") = tmp_TableDGVsoundPower.Rows(0).Item("B6")
        drow("B7") = tmp_TableDGVsoundPower.Rows(0).Item("B7")
        drow("B8") = tmp_TableDGVsoundPower.Rows(0).Item("B8")
        tmp_TableDGVattenuationScale.Rows.Add(drow)

        Dim clsNoise As New SOLVEVIK.Module.CLSnoise
        Dim SelectedAttenuation As String = Nothing
        ' The Tag of the checked attenuation button is both passed to the calculation and kept for
        ' the labels below; if no button is checked, SelectedAttenuation stays Nothing and the
        ' labels get only the spaces and parentheses.
        Select Case True
            Case RBattA.Checked
                'Refresh the attenuation scale table with this acoustic attenuation
                clsNoise.CalculateAttenuationScale(RBattA.Tag, tmp_TableDGVattenuationScale)
                SelectedAttenuation = RBattA.Tag
            Case RBattB.Checked
                'Refresh the attenuation scale table with this acoustic attenuation
                clsNoise.CalculateAttenuationScale(RBattB.Tag, tmp_TableDGVattenuationScale)
                SelectedAttenuation = RBattB.Tag
            Case RBattC.Checked
                'Refresh the attenuation scale table with this acoustic attenuation
                clsNoise.CalculateAttenuationScale(RBattC.Tag, tmp_TableDGVattenuationScale)
                SelectedAttenuation = RBattC.Tag
        End Select
        'Refresh the TB atten
        TBsoundPowerScale.Text = Math.Round(tmp_TableDGVattenuationScale.Rows(0).Item("rweFONTE"), 0)
#Region "Language"
        Dim ObjectLookUp As New SOLVEVIK.Module.ObjectLookUp
        ' Each label gets its language text plus a suffix built from the attenuation Tag; the
        ' scale label also appends the unit text looked up for LBunit_rwa in parentheses.
        ObjectLookUp.ControlReturn(LBattenuationScale, SOLVEVIK.Values.Variables.LanguageReports, Me.Name, , , " " & SelectedAttenuation & " (" & ObjectLookUp.GetObjectsLanguages("LBunit_rwa", SOLVEVIK.Values.Variables.LanguageReports) & ")")
        ObjectLookUp.ControlReturn(LBsoundPowerScale, SOLVEVIK.Values.Variables.LanguageReports, Me.Name, , , " " & SelectedAttenuation)
        ObjectLookUp.ControlReturn(LBdB, SOLVEVIK.Values.Variables.LanguageReports, Me.Name, , , SelectedAttenuation)
#End Region
        'Initialize DGV
        DGVattenuationScale.DataSource = tmp_TableDGVattenuationScale
        'Initialize the dimension, position and properties of DGVattenuationScale
        If tmp_TableDGVattenuationScaleFirstOpen Then
            ' Same first-time-only column setup as the sound power grid, with 4 as the first
            ' argument instead of 5.
            For index As Integer = 0 To DGVattenuationScale.Columns.Count - 1
                ObjectLookUp.InitializeDataGridColumn(4, Me.Name, DGVattenuationScale.Columns(index).Name, DGVattenuationScale.Columns(index))
            Next
            tmp_TableDGVattenuationScaleFirstOpen = False
        End If
        'If the dimensions are included calculate the attenuation for manta on the attenuation scale 
        If CBool(tmp_TableDGVsoundPower.Rows(0).Item("DimensionsOk")) And CBool(tmp_TableDGVsoundPower.Rows(0).Item("CalcManta")) = True Then
            ' That handler also clears the distance table, so a new scale drops the distance rows
            ' computed for the old one.
            CBmanta_SelectionChangeCommitted(Nothing, Nothing)
        End If
    End Sub
#End Region
#Region "Calculate"
    ''' <summary>
    ''' Toggling the blanket option invalidates both derived tables, so they are cleared and the
    ''' blanket choice is reset to none before either path runs.
    ''' </summary>
    Private Sub CBOXmanta_Click(sender As Object, e As EventArgs) Handles CBOXmanta.Click
        'Clean the table tmp_TableDGVattenuationDistance
        If Not IsNothing(tmp_TableDGVattenuationDistance) Then
            tmp_TableDGVattenuationDistance.Clear()
        End If
        'Clean the table tmp_TableDGVattenuationManta
        If Not IsNothing(tmp_TableDGVattenuationManta) Then
            tmp_TableDGVattenuationManta.Clear()
        End If
        CBmanta.SelectedIndex = -1
        ' When checked, the noise level is blanked until a blanket is chosen in CBmanta;
        ' CBmanta_SelectionChangeCommitted then fills it.
        If CBOXmanta.Checked Then
            CBmanta.Visible = True
            DGVmanta.Visible = True
            TBinfo_rwa.Text = Nothing
        Else
            CBmanta.Visible = False
            DGVmanta.Visible = False
            'Calculate the rwa of the noise
            Dim clsNoise As New SOLVEVIK.Module.CLSnoise
            ' Without a blanket, the level comes from the scale row's rweFONTE and rwe at distance
            ' 1 (the third argument), rounded to one decimal; the distance handler passes the
            ' typed distance in the same position.
            TBinfo_rwa.Text = Math.Round(clsNoise.CalculateRWA(tmp_TableDGVattenuationScale.Rows(0).Item("rweFONTE"), tmp_TableDGVattenuationScale.Rows(0).Item("rwe"), 1, tmp_TableDGVsoundPower.Rows(0).Item("CalcAtenRuido"), tmp_TableDGVsoundPower.Rows(0)), 1)
        End If
    End Sub
    ''' <summary>
    ''' No attenuator screen exists: the button switches the blanket (manta) attenuation that the
    ''' noise code computes, as its check box does.
    ''' </summary>
    Private Sub BTaten_Click(sender As Object, e As EventArgs) Handles BTaten.Click
        ' The scale is recomputed before toggling so the level computed next uses current rwe and
        ' rweFONTE values.
        InitializeAttenuationScale()
        ' Setting Checked in code does not raise Click, so the handler is called directly on the
        ' next line to apply the toggled state.
        CBOXmanta.Checked = Not CBOXmanta.Checked
        CBOXmanta_Click(CBOXmanta, e)
    End Sub
    ''' <summary>
    ''' Also called from InitializeAttenuationScale with Nothing arguments. With no blanket selected
    ''' it only clears the tables and leaves TBinfo_rwa as it was.
    ''' </summary>
    Private Sub CBmanta_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CBmanta.SelectionChangeCommitted
        'Clean the table tmp_TableDGVattenuationDistance
        If Not IsNothing(tmp_TableDGVattenuationDistance) Then
            tmp_TableDGVattenuationDistance.Clear()
        End If
        'Clean the table tmp_TableDGVattenuationManta
        If Not IsNothing(tmp_TableDGVattenuationManta) Then
            tmp_TableDGVattenuationManta.Clear()
        End If
        If CBmanta.SelectedIndex <> -1 Then
            'Insert rowDataTable
            Dim drow As DataRow = tmp_TableDGVattenuationManta.NewRow()
            drow("HZ63") = tmp_TableDGVsoundPower.Rows(0).Item("HZ63")
            drow("HZ125") = tmp_TableDGVsoundPower.Rows(0).Item("HZ125")
            drow("HZ250") = tmp_TableDGVsoundPower.Rows(0).Item("HZ250")
            drow("HZ500") = tmp_TableDGVsoundPower.Rows(0).Item("HZ500")
            drow("HZ1000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ1000")
            drow("HZ2000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ2000")
            drow("HZ4000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ4000")
            drow("HZ8000") = tmp_TableDGVsoundPower.Rows(0).Item("HZ8000")
            drow("rwe") = tmp_TableDGVattenuationScale.Rows(0).Item("rwe")
            drow("rweFONTE") = tmp_TableDGVattenuationScale.Rows(0).Item("rweFONTE")
            tmp_TableDGVattenuationManta.Rows.Add(drow)

            'calculate attenuation of the dimensions and add to TB
            Dim clsNoise As New SOLVEVIK.Module.CLSnoise
            ' The checked attenuation Tag, the blanket's SelectedValue as an integer and the whole
            ' sound power row go to CalculateAttenuationManta, which fills the rest of the manta
            ' row, including rweATT read below.
            Select Case True
                Case RBattA.Checked
                    'Refresh the attenuation manta table with this acoustic attenuation
                    clsNoise.CalculateAttenuationManta(RBattA.Tag, CInt(CBmanta.SelectedValue), tmp_TableDGVsoundPower.Rows(0), tmp_TableDGVattenuationManta)
                Case RBattB.Checked
                    'Refresh the attenuation manta table with this acoustic attenuation
                    clsNoise.CalculateAttenuationManta(RBattB.Tag, CInt(CBmanta.SelectedValue), tmp_TableDGVsoundPower.Rows(0), tmp_TableDGVattenuationManta)
                Case RBattC.Checked
                    'Refresh the attenuation manta table with this acoustic attenuation
                    clsNoise.CalculateAttenuationManta(RBattC.Tag, CInt(CBmanta.SelectedValue), tmp_TableDGVsoundPower.Rows(0), tmp_TableDGVattenuationManta)
            End Select
            'Initialize the DGV
            Dim ObjectLookUp As New SOLVEVIK.Module.ObjectLookUp
            DGVmanta.DataSource = tmp_TableDGVattenuationManta
            ' Unlike the other grids, column setup runs on every selection because there is no
            ' first-open flag for this grid.
            For index As Integer = 0 To DGVmanta.Columns.Count - 1
                ObjectLookUp.InitializeDataGridColumn(4, Me.Name, DGVmanta.Columns(index).Name, DGVmanta.Columns(index))
            Next
            'Calculate the rwa of the noise
            TBinfo_rwa.Text = Math.Round(clsNoise.CalculateRWAmanta(tmp_TableDGVattenuationManta.Rows(0).Item("rweFONTE"), tmp_TableDGVattenuationManta.Rows(0).Item("rwe"), tmp_TableDGVattenuationManta.Rows(0).Item("rweATT"), 1, tmp_TableDGVsoundPower.Rows(0)), 1)
        End If
    End Sub
#End Region
#Region "DataGridView Variables"
    ''' <summary>
    ''' One handler serves all four result grids; sender is late-bound, and clearing after each
    ''' binding leaves no cell highlighted in any of them.
    ''' </summary>
    Private Sub DGVattenuationDistance_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVattenuationDistance.DataBindingComplete, DGVattenuationScale.DataBindingComplete, DGVmanta.DataBindingComplete, DGVsoundPower.DataBindingComplete
        sender.ClearSelection()
    End Sub
#End Region
#Region "Graphic"
    ''' <summary>
    ''' While the lock is off, the cursor's X in form client coordinates is stored in Frm_MouseX and
    ''' the X readout follows the mouse. While locked, the cursor is pushed back to that stored X,
    ''' so only vertical movement changes the readouts.
    ''' </summary>
    Private Sub CurveChart_MouseMove(sender As Object, e As MouseEventArgs) Handles CurveChart.MouseMove
        'Identify if the cursor is locked
        If Not CBxFixed.Checked Then
            Frm_MouseX = PointToClient(System.Windows.Forms.Cursor.Position).X
            ' PixelPositionToValue can throw before the chart area has been laid out; exceptions
            ' are swallowed, so a failed conversion just leaves the previous text.
            Try
                If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                    'Show me the coordinates of the mouse pointer.
                    TBinfo_q_sel.Text = (Math.Round(CurveChart.ChartAreas(0).AxisX.PixelPositionToValue(e.X), 0)).ToString
                End If
            Catch ex As Exception
            End Try
        Else
            'Disable the X axis movement (Mono queues a new MouseMove for each set, so only when X moved)
            If PointToClient(System.Windows.Forms.Cursor.Position).X <> Frm_MouseX Then Windows.Forms.Cursor.Position = PointToScreen(New System.Drawing.Point(Frm_MouseX, PointToClient(System.Windows.Forms.Cursor.Position).Y))
        End If
        Try
            ' Solved and Insert show the primary Y rounded to an integer and the secondary Y2 axis
            ' to two decimals. Import and Selection show X and Y to one decimal, with Y as an
            ' absolute value.
            If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                'Show me the coordinates of the mouse pointer.
                TBinfo_h_sel.Text = (Math.Round(CurveChart.ChartAreas(0).AxisY.PixelPositionToValue(e.Y), 0)).ToString
                TBinfo_REND_sel.Text = (Math.Round(CurveChart.ChartAreas(0).AxisY2.PixelPositionToValue(e.Y), 2)).ToString
            ElseIf Frm_Procedure = objFrmProcedure.Import Then
                'Show me the coordinates of the mouse pointer.
                TBinfo_q_sel.Text = (Math.Round(CurveChart.ChartAreas(0).AxisX.PixelPositionToValue(e.X), 1)).ToString
                TBinfo_h_sel.Text = Math.Abs((Math.Round(CurveChart.ChartAreas(0).AxisY.PixelPositionToValue(e.Y), 1))).ToString
            ElseIf Frm_Procedure = objFrmProcedure.Selection Then
                'Show me the coordinates of the mouse pointer.
                TBinfo_q_sel.Text = (Math.Round(CurveChart.ChartAreas(0).AxisX.PixelPositionToValue(e.X), 1)).ToString
                TBinfo_h_sel.Text = Math.Abs((Math.Round(CurveChart.ChartAreas(0).AxisY.PixelPositionToValue(e.Y), 1))).ToString
                ' Rjet = sqrt(Fn_R / x) / 310 for the X value under the cursor. For example, Fn_R
                ' = 9,610,000 at x = 100 gives sqrt(96,100) = 310, so Rjet = 1.
                Dim Rjet As Double = ((Fn_R / CurveChart.ChartAreas(0).AxisX.PixelPositionToValue(e.X)) ^ 0.5) / 310
                ' The second figure scales Rjet by (Fn_DH / 1850 + 1); with Fn_DH = 1850 and Rjet
                ' = 1 the box shows "1 \ 2".
                TBinfo_REND_sel.Text = String.Format("{0} \ {1}", Math.Round(Rjet, 2), Math.Round(((Fn_DH / 1850) + 1) * Rjet, 2))
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' In Solved and Insert modes a click locks the cursor and draws a gray crosshair through the
    ''' clicked point. Setting CBxFixed.Checked in code raises no Click, so BTclearSerie_Click does
    ''' not run here.
    ''' </summary>
    Private Sub CurveChart_Click(sender As Object, e As MouseEventArgs) Handles CurveChart.Click
        If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
            CBxFixed.Checked = True
            ' Iterates backwards so RemoveAt does not shift the next series under the index; this
            ' removes any earlier crosshair before new series with the same names are added.
            For index = CurveChart.Series.Count - 1 To 0 Step -1
                If CurveChart.Series(index).Name = tmp_TemporarySeriesX OrElse CurveChart.Series(index).Name = tmp_TemporarySeriesY Then
                    CurveChart.Series.RemoveAt(index)
                End If
            Next
            'Add plan x
            CurveChart.Series.Add(tmp_TemporarySeriesX)
            With CurveChart.Series(tmp_TemporarySeriesX)
                .ChartType = SeriesChartType.Line
                .YValueType = ChartValueType.Double
                .XValueType = ChartValueType.Double
                .Color = Color.Gray
                .BorderWidth = 2
            End With
            ' The horizontal line spans AxisX Minimum to Maximum at the clicked Y value.
            CurveChart.Series(tmp_TemporarySeriesX).Points.AddXY(CurveChart.ChartAreas(0).AxisX.Minimum, CurveChart.ChartAreas(0).AxisY.PixelPositionToValue(e.Y))
            CurveChart.Series(tmp_TemporarySeriesX).Points.AddXY(CurveChart.ChartAreas(0).AxisX.Maximum, CurveChart.ChartAreas(0).AxisY.PixelPositionToValue(e.Y))
            'Add plan y
            CurveChart.Series.Add(tmp_TemporarySeriesY)
            With CurveChart.Series(tmp_TemporarySeriesY)
                .ChartType = SeriesChartType.Line
                .YValueType = ChartValueType.Double
                .XValueType = ChartValueType.Double
                .Color = Color.Gray
                .BorderWidth = 2
            End With
            ' The vertical line spans AxisY Minimum to Maximum at the clicked X value.
            CurveChart.Series(tmp_TemporarySeriesY).Points.AddXY(CurveChart.ChartAreas(0).AxisX.PixelPositionToValue(e.X), CurveChart.ChartAreas(0).AxisY.Minimum)
            CurveChart.Series(tmp_TemporarySeriesY).Points.AddXY(CurveChart.ChartAreas(0).AxisX.PixelPositionToValue(e.X), CurveChart.ChartAreas(0).AxisY.Maximum)
        End If
    End Sub
#End Region
#Region "Observers"
    Private Sub TBdoubleUp0_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TBattenuationDistance.KeyPress
#Region "Control KeyPress"
        ' The filter's result becomes e.Handled, so a True return discards the typed character;
        ' the box's current text is passed so the filter can judge the key against it.
        e.Handled = STRvalControlNumeric.ControlValueDoubleH(e, sender.Text.ToString, 0)
#End Region
    End Sub
    ''' <summary>
    ''' The order matters: the new sound power row is computed first, the distance rows from the old
    ''' source are dropped, and the scale is then rebuilt from the new row.
    ''' </summary>
    Private Sub RBsound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsoundA.Click, RBsoundB.Click, RBsoundC.Click
        InitializeSoundPower()
        'Clean the table tmp_TableDGVattenuationDistance
        If Not IsNothing(tmp_TableDGVattenuationDistance) Then
            tmp_TableDGVattenuationDistance.Clear()
        End If
        TBattenuationDistance.Text = Nothing
        InitializeAttenuationScale()
    End Sub
    ''' <summary>
    ''' The scale is rebuilt for the new attenuation before the distance table is cleared and
    ''' relabelled.
    ''' </summary>
    Private Sub RBatt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBattA.Click, RBattB.Click, RBattC.Click
        'Atualizar escala
        InitializeAttenuationScale()
        'Clean the table tmp_TableDGVattenuationDistance
        If Not IsNothing(tmp_TableDGVattenuationDistance) Then
            tmp_TableDGVattenuationDistance.Clear()
        End If
        TBattenuationDistance.Text = Nothing
        'Initialize TB atten dist.
        Dim SelectedAttenuation As String = Nothing
        Select Case True
            Case RBattA.Checked
                SelectedAttenuation = RBattA.Tag
            Case RBattB.Checked
                SelectedAttenuation = RBattB.Tag
            Case RBattC.Checked
                SelectedAttenuation = RBattC.Tag
        End Select
        'language
        Dim ObjectLookUp As New SOLVEVIK.Module.ObjectLookUp
        ObjectLookUp.ControlReturn(LBattenuationDistance, SOLVEVIK.Values.Variables.LanguageReports, Me.Name, , , " " & SelectedAttenuation)

        'Initialize DGV
        DGVattenuationDistance.DataSource = tmp_TableDGVattenuationDistance
        'Atualizar Dinamicamente tabela DGSdistance
        tmp_SourceDGVattenuationDistance.DataSource = tmp_TableDGVattenuationDistance
        ' The binding source is pointed at the same table with an ascending sort on Distance.
        tmp_SourceDGVattenuationDistance.Sort = "Distance" & " " & "ASC"
        'Initialize the dimension, position and properties of DGVattenuationDistance
        For index As Integer = 0 To DGVattenuationDistance.Columns.Count - 1
            ObjectLookUp.InitializeDataGridColumn(0, Me.Name, DGVattenuationDistance.Columns(index).Name, DGVattenuationDistance.Columns(index))
        Next
        ' Distance entry is enabled only when the distance table exists.
        TBattenuationDistance.Enabled = Not IsNothing(tmp_TableDGVattenuationDistance)
        'Decide if de fan 0deg or manta are calculated
        If Not CBool(tmp_TableDGVsoundPower.Rows(0).Item("DimensionsOk")) And (CBool(tmp_TableDGVsoundPower.Rows(0).Item("CalcAtenRuido")) = True Or CBool(tmp_TableDGVsoundPower.Rows(0).Item("CalcManta")) = True) Then
            CBOXmanta.Visible = False
        ElseIf CBool(tmp_TableDGVsoundPower.Rows(0).Item("CalcManta")) Then
            CBOXmanta.Visible = True
        End If
    End Sub
    Private Sub TBattenuationDistance_KeyDown(sender As Object, e As KeyEventArgs) Handles TBattenuationDistance.KeyDown
        ' Only Enter adds a row; other keys pass through to the key filter and the text box.
        If Not e.KeyCode = Keys.Enter Then Exit Sub
        'Add a row on table attenuation
        'Calculate the rwa of the noise
        Dim clsNoise As New SOLVEVIK.Module.CLSnoise
        'Insert rowDataTable
        Dim drow As DataRow
        drow = tmp_TableDGVattenuationDistance.NewRow()
        Try
            drow("Distance") = Convert.ToDouble(TBattenuationDistance.Text)
        Catch ex As Exception
            Exit Sub
        End Try
        ' The blanket formula is used only when dimensions exist, CalcManta is set, the box is
        ' ticked and a blanket is chosen; only then has the manta row been filled. Typing 5 then
        ' passes 5 as the distance instead of the 1 used for TBinfo_rwa.
        If CBool(tmp_TableDGVsoundPower.Rows(0).Item("DimensionsOk")) = True AndAlso CBool(tmp_TableDGVsoundPower.Rows(0).Item("CalcManta")) = True AndAlso CBOXmanta.Checked AndAlso Not CBmanta.SelectedIndex = -1 Then
            'Calculate the rwa of the noise
            drow("SoundPressure") = Math.Round(clsNoise.CalculateRWAmanta(tmp_TableDGVattenuationManta.Rows(0).Item("rweFONTE"), tmp_TableDGVattenuationManta.Rows(0).Item("rwe"), tmp_TableDGVattenuationManta.Rows(0).Item("rweATT"), Convert.ToDouble(TBattenuationDistance.Text), tmp_TableDGVsoundPower.Rows(0)), 1)
        Else
            'Calculate the rwa of the noise
            drow("SoundPressure") = Math.Round(clsNoise.CalculateRWA(tmp_TableDGVattenuationScale.Rows(0).Item("rweFONTE"), tmp_TableDGVattenuationScale.Rows(0).Item("rwe"), Convert.ToDouble(TBattenuationDistance.Text), tmp_TableDGVsoundPower.Rows(0).Item("CalcAtenRuido"), tmp_TableDGVsoundPower.Rows(0)), 1)
        End If
        ' The box is cleared and refocused after each added row so the next distance can be typed
        ' straight away.
        tmp_TableDGVattenuationDistance.Rows.Add(drow)
        TBattenuationDistance.Text = Nothing
        TBattenuationDistance.Focus()
    End Sub
#End Region
#Region "Units and crosshair"
    ''' <summary>Chooses the unit of the label's quantity, then shows the form again in it.</summary>
    Private Sub LB_DoubleClick(sender As Object, e As EventArgs) Handles LBinfo_HSST.DoubleClick, LBinfo_HT.DoubleClick, LBinfo_HTST.DoubleClick, LBinfo_PABSE.DoubleClick, LBinfo_PABST.DoubleClick,
        LBinfo_R2.DoubleClick, LBinfo_REND.DoubleClick, LBinfo_REND_sel.DoubleClick, LBinfo_Ro.DoubleClick, LBinfo_VD.DoubleClick,
        LBinfo_VP.DoubleClick, LBinfo_h_sel.DoubleClick, LBinfo_hs.DoubleClick, LBinfo_pb.DoubleClick, LBinfo_q.DoubleClick,
        LBinfo_q_sel.DoubleClick, LBinfo_rwa.DoubleClick, LBinfo_t.DoubleClick, LBunit_HSST.DoubleClick, LBunit_HT.DoubleClick,
        LBunit_HTST.DoubleClick, LBunit_PABSE.DoubleClick, LBunit_PABST.DoubleClick, LBunit_R2.DoubleClick, LBunit_REND.DoubleClick,
        LBunit_Ro.DoubleClick, LBunit_VD.DoubleClick, LBunit_VP.DoubleClick, LBunit_hs.DoubleClick, LBunit_pb.DoubleClick,
        LBunit_q.DoubleClick, LBunit_rwa.DoubleClick, LBunit_t.DoubleClick
        ' Opens the unit chooser for the quantity named in the label's Tag. On OK the texts are
        ' refilled and the load routine reruns so every value is shown in the new unit; any
        ' exception is ignored.
        Try
            Dim FRM_un As New FrmUnSingle(Me.Name, sender.Tag, True, 0)
            If FRM_un.ShowDialog() = DialogResult.OK Then
                FillText(False)
                FRMcurve_Load(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>Shows the box's value in every unit of its quantity.</summary>
    Private Sub TB_DoubleClick(sender As Object, e As EventArgs) Handles TBinfo_HSST.DoubleClick, TBinfo_HT.DoubleClick, TBinfo_HTST.DoubleClick, TBinfo_PABSE.DoubleClick, TBinfo_PABST.DoubleClick,
        TBinfo_R2.DoubleClick, TBinfo_REND.DoubleClick, TBinfo_REND_sel.DoubleClick, TBinfo_Ro.DoubleClick, TBinfo_VD.DoubleClick,
        TBinfo_VP.DoubleClick, TBinfo_h_sel.DoubleClick, TBinfo_hs.DoubleClick, TBinfo_pb.DoubleClick, TBinfo_q.DoubleClick,
        TBinfo_q_sel.DoubleClick, TBinfo_rwa.DoubleClick, TBinfo_t.DoubleClick
        Try
            ' The box's text is converted to a number first, so non-numeric text throws, the
            ' dialog is not shown, and the exception is ignored.
            Dim FRM_un As New FrmUnSingle(Me.Name, sender.Tag, False, Convert.ToDouble(sender.Text))
            FRM_un.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>The clear button, or unticking the lock, removes the crosshair and frees the cursor.</summary>
    Private Sub BTclearSerie_Click(sender As Object, e As EventArgs) Handles BTclearSerie.Click, CBxFixed.Click
        ' The check box's Click arrives after its state has flipped; a newly ticked lock does
        ' nothing here, while unticking it or pressing the button clears the crosshair.
        If sender Is CBxFixed AndAlso CBxFixed.Checked Then Exit Sub
        CBxFixed.Checked = False
        ' Same backward removal as in CurveChart_Click, so both temporary series are removed
        ' without skipping any.
        For index = CurveChart.Series.Count - 1 To 0 Step -1
            If CurveChart.Series(index).Name = tmp_TemporarySeriesX OrElse CurveChart.Series(index).Name = tmp_TemporarySeriesY Then
                CurveChart.Series.RemoveAt(index)
            End If
        Next
    End Sub

    ''' <summary>The result grids are read only: a click leaves no cell selected, as after binding.</summary>
    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVattenuationScale.CellClick, DGVsoundPower.CellClick
        ' Only the scale and sound power grids are covered here, while the binding handler also
        ' clears the manta and distance grids.
        sender.ClearSelection()
    End Sub
#End Region
#Region "Print"
    Private Sub Print(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTprint.Click
        ' Without a printer choice, text 28 in the report language is shown as an error and
        ' nothing is printed.
        If CBprinters.SelectedIndex = -1 Then
            MessageBox.Show(New SOLVEVIK.Module.ObjectLookUp().GetText(28, SOLVEVIK.Values.Variables.LanguageReports), "Example Ventilation", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Layout is suspended while the printing class renders the form and is resumed when Print
        ' returns.
        SuspendLayout()
        ' The printing class is built from this form and 7, then set to portrait, print type 3,
        ' the chosen printer name and offsets of 50 and 25 before Print runs.
        With New SOLVEVIK.Module.CLSformPrinting(Me, 7)
            .Cls_Orientation = SOLVEVIK.Module.CLSformPrinting.OrientationENum.Portrait
            .Cls_PrintType = 3
            .Cls_PrinterName = CBprinters.Text
            .Cls_xform = 50
            .Cls_yForm = 25
            .Print()
        End With
        ResumeLayout()
    End Sub
#End Region
End Class
