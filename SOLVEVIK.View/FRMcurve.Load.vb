' Fills the curve form when it loads. It copies rounded values from Dictionary_Decimal and
' Dictionary_Double into text boxes, then rebuilds CurveChart from a DataTable that tmp_ClassFRM
' produces. Frm_Procedure picks one of three CalculateCurve methods. Each branch clears the chart,
' derives axis bounds from the table with Compute, creates the named series, and only then adds
' points to those series by name. Curve colours are loaded into Dictionary_CurveColors before any
' branch runs. When Frm_Noise is set, sound power data is initialised, a warning may be shown and
' the blanket combo box is bound.
Imports System.Windows.Forms.DataVisualization.Charting
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values

Partial Public Class FRMcurve
    Inherits System.Windows.Forms.Form

#Region "Funtions"

#Region "NO Procedures"

    Private Sub FRMcurve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every localized caption below comes from this one lookup object, through GetText with a
        ' numeric id and Variables.LanguageReports.
        Dim tmp_ObjectLookUp As New ObjectLookUp

        TB_ChartTitle.Text = tmp_ObjectLookUp.GetText(11, Variables.LanguageReports) & " " & Frm_FanDesc

        ' Math.Round on a Decimal uses round-half-to-even, and each box gets its own precision.
        ' For example, an Ro of 1.20456 shows as 1.2046 here and as 1.205 in TBinfo_Ro, while an
        ' R2 of 2.5 shows as 2.
        TB_Ro.Text = Math.Round(Dictionary_Decimal!Ro, 4)
        TB_R2.Text = Math.Round(Dictionary_Decimal!R2, 0)

        TBinfo_Ro.Text = Math.Round(Dictionary_Decimal!Ro, 3)
        TBinfo_VD.Text = Math.Round(Dictionary_Decimal!VD, 2)
        TBinfo_REND.Text = Math.Round(Dictionary_Decimal!REND, 2)
        TBinfo_R2.Text = Math.Round(Dictionary_Decimal!R2, 0)
        TBinfo_VP.Text = Math.Round(Dictionary_Decimal!VP, 2)
        ' rwa is read from Dictionary_Double, while the other values are read from
        ' Dictionary_Decimal.
        TBinfo_rwa.Text = Math.Round(Dictionary_Double!rwa, 0)


        Call FillTb()
        ' The colours must be loaded before the series are built. The first branch indexes them
        ' with 1, 2 and 3, and the other two branches index them by each CurveNumber, so the
        ' dictionary needs an entry for every such key.
        Dictionary_CurveColors = tmp_ClassFRM.Get_CurveColors

        ' Solved and Insert both draw the full curves. Import draws CalculateCurve1 ranges. Any
        ' other procedure draws CalculateCurve2.
        If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then

            '1. CURVES AT 100%
            tmp_TableChartCurve = tmp_ClassFRM.CalculateCurve0(Frm_DGVrow, 0, Frm_DGVrow!RPMref, Frm_DGVrow!Hz, Frm_DGVrow!Ref)

            ' Clearing first keeps series from an earlier load out of the chart, so the named Add
            ' calls below do not hit an existing name.
            CurveChart.Series.Clear()

            'Asignamos datos
            CurveChart.Series.Add("hs")
            With CurveChart.Series("hs")
                .ChartType = Charting.SeriesChartType.Spline
                .YValueType = Charting.ChartValueType.Double
                .XValueType = Charting.ChartValueType.Int32
                .Color = Dictionary_CurveColors(3)
                .BorderWidth = 2
            End With

            CurveChart.Series.Add("HT")
            With CurveChart.Series("HT")
                .ChartType = Charting.SeriesChartType.Spline
                .YValueType = Charting.ChartValueType.Double
                .XValueType = Charting.ChartValueType.Int32
                .Color = Dictionary_CurveColors(2)
                .BorderWidth = 2
            End With

            CurveChart.Series.Add("REND")
            With CurveChart.Series("REND")
                .ChartType = Charting.SeriesChartType.Spline
                .YValueType = Charting.ChartValueType.Double
                .XValueType = Charting.ChartValueType.Int32
                .Color = Dictionary_CurveColors(1)
                .BorderWidth = 2
            End With

            ' The work point is a single black circle marker rather than a spline.
            CurveChart.Series.Add("workpoint")
            With CurveChart.Series("workpoint")
                .ChartType = Charting.SeriesChartType.Point
                .YValueType = Charting.ChartValueType.Double
                .XValueType = Charting.ChartValueType.Int32
                .Color = Color.Black
                .MarkerSize = 10
                .MarkerStyle = Charting.MarkerStyle.Circle
            End With

            Dim Frm_Pmin, Frm_Pmax, Frm_Qmin, Frm_Qmax, Frm_RENDmin, Frm_RENDmax As Decimal

            Frm_Qmin = Decimal.Zero
            Frm_Qmax = Decimal.Zero
            Frm_Pmin = Decimal.Zero
            Frm_Pmax = Decimal.Zero
            Frm_RENDmin = Decimal.Zero
            Frm_RENDmax = Decimal.Zero

            'minQ
            Frm_Qmin = GlobalVariables.Flow(tmp_TableChartCurve.Compute("Min(q)", ""), 2, 2, , , Me.Name)
            ' The minimum is rounded down to a step that matches its size. For example, 437.2
            ' becomes 400 and 57.3 becomes 50. Anything up to 1 becomes 0. Because the ranges
            ' share their ends, exactly 10 falls into the first matching case, 1 To 10, and
            ' becomes 9. Values above 100000 are left as they are.
            Select Case Frm_Qmin
                Case Is <= 1 : Frm_Qmin = 0
                Case 1 To 10 : Frm_Qmin = Int(Frm_Qmin) - 1
                Case 10 To 100 : Frm_Qmin = Int(Frm_Qmin / 10) * 10
                Case 100 To 1000 : Frm_Qmin = Int(Frm_Qmin / 100) * 100
                Case 1000 To 10000 : Frm_Qmin = Int(Frm_Qmin / 1000) * 1000
                Case 10000 To 100000 : Frm_Qmin = Int(Frm_Qmin / 10000) * 10000
            End Select
            'MaxQ
            Frm_Qmax = GlobalVariables.Flow(tmp_TableChartCurve.Compute("Max(q)", ""), 2, 2, , , Me.Name)
            ' The maximum is rounded up to a finer step. For example, 437.2 becomes (43 + 1) * 10
            ' = 440 and 57.3 becomes 58. Anything up to 1 becomes 1.
            Select Case Frm_Qmax
                Case Is <= 1 : Frm_Qmax = 1
                Case 1 To 10 : Frm_Qmax = Int(Frm_Qmax) + 1
                Case 10 To 100 : Frm_Qmax = Int(Frm_Qmax) + 1
                Case 100 To 1000 : Frm_Qmax = (Int(Frm_Qmax / 10) + 1) * 10
                Case 1000 To 10000 : Frm_Qmax = (Int(Frm_Qmax / 100) + 1) * 100
                Case 10000 To 100000 : Frm_Qmax = (Int(Frm_Qmax / 1000) + 1) * 1000
                Case 100000 To 1000000 : Frm_Qmax = (Int(Frm_Qmax / 10000) + 1) * 10000
            End Select

            'minP
            Frm_Pmin = GlobalVariables.Pressure(tmp_TableChartCurve.Compute("Min(hs)", ""), 4, 4, , , Me.Name)
            ' The lower pressure bound has to cover both the hs and the HT curves, so the smaller
            ' of the two converted minimums is kept.
            If GlobalVariables.Pressure(tmp_TableChartCurve.Compute("Min(HT)", ""), 4, 4, , , Me.Name) < Frm_Pmin Then
                Frm_Pmin = GlobalVariables.Pressure(tmp_TableChartCurve.Compute("Min(HT)", ""), 4, 4, , , Me.Name)
            End If
            Select Case Frm_Pmin
                Case Is <= 1 : Frm_Pmin = 0
                Case 1 To 10 : Frm_Pmin = Int(Frm_Pmin) - 1
                Case 10 To 100 : Frm_Pmin = Int(Frm_Pmin / 10) * 10
                Case 100 To 1000 : Frm_Pmin = Int(Frm_Pmin / 100) * 100
                Case 1000 To 10000 : Frm_Pmin = Int(Frm_Pmin / 1000) * 1000
                Case 10000 To 100000 : Frm_Pmin = Int(Frm_Pmin / 10000) * 10000
            End Select
            'MaxP
            Frm_Pmax = GlobalVariables.Pressure(tmp_TableChartCurve.Compute("Max(hs)", ""), 4, 4, , , Me.Name)
            ' Likewise, the larger of the two converted maximums is kept for the upper bound.
            If GlobalVariables.Pressure(tmp_TableChartCurve.Compute("Max(HT)", ""), 4, 4, , , Me.Name) > Frm_Pmax Then
                Frm_Pmax = GlobalVariables.Pressure(tmp_TableChartCurve.Compute("Max(HT)", ""), 4, 4, , , Me.Name)
            End If
            Select Case Frm_Pmax
                Case Is <= 1 : Frm_Pmax = 1
                Case 1 To 10 : Frm_Pmax = Int(Frm_Pmax) + 1
                Case 10 To 100 : Frm_Pmax = Int(Frm_Pmax) + 1
                Case 100 To 1000 : Frm_Pmax = (Int(Frm_Pmax / 10) + 1) * 10
                Case 1000 To 10000 : Frm_Pmax = (Int(Frm_Pmax / 100) + 1) * 100
                Case 10000 To 100000 : Frm_Pmax = (Int(Frm_Pmax / 1000) + 1) * 1000
            End Select

            ' REND is read without the Flow or Pressure conversion, because its points are also
            ' plotted raw. It gets its own bounds for the secondary Y axis.
            Frm_RENDmin = CType(tmp_TableChartCurve.Compute("Min(REND)", ""), Decimal)
            Select Case Frm_RENDmin
                Case Is <= 1 : Frm_RENDmin = 0
                Case 1 To 10 : Frm_RENDmin = Int(Frm_RENDmin) - 1
                Case 10 To 100 : Frm_RENDmin = Int(Frm_RENDmin / 10) * 10
                Case 100 To 1000 : Frm_RENDmin = Int(Frm_RENDmin / 100) * 100
                Case 1000 To 10000 : Frm_RENDmin = Int(Frm_RENDmin / 1000) * 1000
                Case 10000 To 100000 : Frm_RENDmin = Int(Frm_RENDmin / 10000) * 10000
            End Select
            Frm_RENDmax = CType(tmp_TableChartCurve.Compute("Max(REND)", ""), Decimal)
            Select Case Frm_RENDmax
                Case Is <= 1 : Frm_RENDmax = 1
                Case 1 To 10 : Frm_RENDmax = Int(Frm_RENDmax) + 1
                Case 10 To 100 : Frm_RENDmax = Int(Frm_RENDmax) + 1
                Case 100 To 1000 : Frm_RENDmax = (Int(Frm_RENDmax / 10) + 1) * 10
                Case 1000 To 10000 : Frm_RENDmax = (Int(Frm_RENDmax / 100) + 1) * 100
                Case 10000 To 100000 : Frm_RENDmax = (Int(Frm_RENDmax / 1000) + 1) * 1000
            End Select

            'Configurar el Área del gráfico
            With CurveChart.ChartAreas(0)

                ' The primary Y axis carries the hs and HT pressures, and AxisY2 carries REND.
                .AxisX.Title = tmp_ObjectLookUp.GetText(16, Variables.LanguageReports)
                .AxisX.Minimum = Frm_Qmin
                .AxisX.Maximum = Frm_Qmax
                .AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True

                .AxisY.Minimum = Frm_Pmin
                .AxisY.Maximum = Frm_Pmax
                .AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True

                .AxisY2.Minimum = Frm_RENDmin
                .AxisY2.Maximum = Frm_RENDmax
                .AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True

            End With

            'Asignamos datos
            For Each row As DataRow In tmp_TableChartCurve.Rows
                ' Each X value goes through the same GlobalVariables.Flow call, and each pressure
                ' through the same Pressure call, that produced the axis bounds. This keeps the
                ' points on the same scale as those bounds.
                CurveChart.Series("hs").Points.AddXY(GlobalVariables.Flow(row!q, 2, 2, , , Me.Name), GlobalVariables.Pressure(row!hs, 4, 4, , , Me.Name))
                CurveChart.Series("HT").Points.AddXY(GlobalVariables.Flow(row!q, 2, 2, , , Me.Name), GlobalVariables.Pressure(row!HT, 4, 4, , , Me.Name))
                CurveChart.Series("REND").Points.AddXY(GlobalVariables.Flow(row!q, 2, 2, , , Me.Name), row!REND)
            Next

            ' The work point uses q and HT from Dictionary_Decimal, converted the same way as the
            ' HT curve.
            CurveChart.Series("workpoint").Points.AddXY(GlobalVariables.Flow(Dictionary_Decimal!q, 2, 2, , , Me.Name), GlobalVariables.Pressure(Dictionary_Decimal!HT, 4, 4, , , Me.Name))
            ' Moving REND to the secondary axis ties it to the AxisY2 range computed from
            ' Min(REND) and Max(REND).
            CurveChart.Series("REND").YAxisType = Charting.AxisType.Secondary

        ElseIf Frm_Procedure = objFrmProcedure.Import Then

            '2. RANGUES GRAPHICS
            tmp_TableChartCurve = tmp_ClassFRM.CalculateCurve1(Frm_DGVrow, 2)

            CurveChart.Series.Clear()

            'Valores para encuadre
            Dim Frm_MSNX, Frm_MSNY As Decimal
            Frm_MSNX = 0
            Frm_MSNY = 0

            ' Only the maxima frame this chart. X is rounded up to the next whole number, so 7.4
            ' becomes 8 and 0.6 becomes 1.
            Frm_MSNX = CType(tmp_TableChartCurve.Compute("Max(ValorX)", ""), Decimal)
            If Frm_MSNX <= 1 Then
                Frm_MSNX = 1
            Else
                Frm_MSNX = Int(Frm_MSNX) + 1
            End If
            Frm_MSNY = CType(tmp_TableChartCurve.Compute("Max(ValorY)", ""), Decimal)
            If Frm_MSNY <= 1 Then
                Frm_MSNY = 1
            Else
                Frm_MSNY = Int(Frm_MSNY) + 1
            End If
            'Configurar el Area del grafico
            With CurveChart.ChartAreas(0)
                'AxisX
                .AxisX.Minimum = 0
                .AxisX.Maximum = Frm_MSNX
                .AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True


                'AxisY
                .AxisY.Title = tmp_ObjectLookUp.GetText(25, Variables.LanguageReports)
                ' The Y axis is symmetric around zero, from -Frm_MSNY to +Frm_MSNY.
                .AxisY.Minimum = -Frm_MSNY
                .AxisY.Maximum = Frm_MSNY
                .AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True

            End With


            Dim tmp_AxisX As String = Nothing

            ' Field(Of Short) needs CurveNumber to be an Int16 column. Each distinct number gets
            ' one series named "Curve" plus that number, plus one bracketed segment in the X axis
            ' title.
            For Each distinctRow As Short In (From row In tmp_TableChartCurve Select row.Field(Of Short)("CurveNumber")).Distinct().ToList
                ' The " - " separator is added only once the title already holds text. Two curves,
                ' 2 and 3, therefore give "[ ... 2 m/s : ... ] - [ ... 3 m/s : ... ]". The curve
                ' number itself is also used as a GetText id.
                tmp_AxisX += IIf(tmp_AxisX = Nothing, "", " - ") + "[ " + tmp_ObjectLookUp.GetText(26, Variables.LanguageReports) + " " + distinctRow.ToString + " m/s : " + tmp_ObjectLookUp.GetText(distinctRow, Variables.LanguageReports) + " ]"

                CurveChart.Series.Add("Curve" & distinctRow.ToString)
                With CurveChart.Series("Curve" & distinctRow.ToString)
                    .ChartType = Charting.SeriesChartType.Spline
                    .YValueType = Charting.ChartValueType.Double
                    .XValueType = Charting.ChartValueType.Int32
                    .Color = Dictionary_CurveColors(distinctRow)
                    .BorderWidth = 2
                End With
            Next

            CurveChart.ChartAreas(0).AxisX.Title = tmp_AxisX


            'Asignamos datos
            For Each row As DataRow In tmp_TableChartCurve.Rows
                ' The series name is rebuilt from the row's CurveNumber, so it matches a series
                ' created in the loop above. Points are added in table row order.
                CurveChart.Series("Curve" & row!CurveNumber.ToString).Points.AddXY(row!ValorX, row!ValorY)
            Next

        Else
            '3. CURVES Heigth VS q
            tmp_TableChartCurve = tmp_ClassFRM.CalculateCurve2(Frm_DGVrow, Fn_R, Fn_DH)

            CurveChart.Series.Clear()

            'Valores para encuadre
            Dim Frm_MSNX, Frm_MSNY As Decimal
            Frm_MSNX = 0
            Frm_MSNY = 0

            Frm_MSNX = CType(tmp_TableChartCurve.Compute("Max(ValorX)", ""), Decimal)
            If Frm_MSNX <= 1 Then
                Frm_MSNX = 1
            Else
                Frm_MSNX = Int(Frm_MSNX) + 1
            End If
            Frm_MSNY = CType(tmp_TableChartCurve.Compute("Max(ValorY)", ""), Decimal)
            If Frm_MSNY <= 1 Then
                Frm_MSNY = 1
            Else
                Frm_MSNY = Int(Frm_MSNY) + 1
            End If

            'Configurar el Area del grafico
            With CurveChart.ChartAreas(0)
                'AxisX
                .AxisX.Minimum = 0
                .AxisX.Maximum = Frm_MSNX
                .AxisX.Enabled = DataVisualization.Charting.AxisEnabled.True
                ' Unlike the Import chart, this one also shows minor grid lines on both axes.
                .AxisX.MinorGrid.Enabled = True


                'AxisY
                .AxisY.Title = tmp_ObjectLookUp.GetText(25, Variables.LanguageReports)
                .AxisY.Minimum = -Frm_MSNY
                .AxisY.Maximum = Frm_MSNY
                .AxisY.Enabled = DataVisualization.Charting.AxisEnabled.True
                .AxisY.MinorGrid.Enabled = True

            End With

            For Each distinctRow As Short In (From row In tmp_TableChartCurve Select row.Field(Of Short)("CurveNumber")).Distinct().ToList
                CurveChart.Series.Add("Curve" & distinctRow.ToString)
                With CurveChart.Series("Curve" & distinctRow.ToString)
                    .ChartType = Charting.SeriesChartType.Spline
                    .YValueType = Charting.ChartValueType.Double
                    .XValueType = Charting.ChartValueType.Int32
                    .Color = Dictionary_CurveColors(distinctRow)
                    .BorderWidth = 2
                End With
            Next

            'Chart Area
            CurveChart.ChartAreas(0).AxisX.Title = tmp_ObjectLookUp.GetText(25, Variables.LanguageReports)


            'Asignamos datos
            For Each row As DataRow In tmp_TableChartCurve.Select("", "Orden ASC")
                ' Sorting by Orden ascending fixes the order in which each spline receives its
                ' points, whatever the row order in the table.
                CurveChart.Series("Curve" & row!CurveNumber.ToString).Points.AddXY(row!ValorX, row!ValorY)
            Next

        End If

        'Noise Generation     
        If Frm_Noise = True Then

            ' tmp_TableDGVsoundPower is read right after this call, and its first row must exist.
            Call InitializeSoundPower()

            ' The warning appears only when DimensionsOk is false and CalcAtenRuido or CalcManta
            ' is true. It is informational, and the load continues after it.
            If Not tmp_TableDGVsoundPower.Rows(0).Item("DimensionsOk") AndAlso (tmp_TableDGVsoundPower.Rows(0).Item("CalcAtenRuido") OrElse tmp_TableDGVsoundPower.Rows(0).Item("CalcManta")) Then
                MessageBox.Show(tmp_ObjectLookUp.GetText(27, Variables.LanguageReports), "Northwind Air", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If

            Dim Manta_DT As DataTable = tmp_ClassFRM.GetManta

            ' The combo box shows MantaDesc and returns IDauto. Its initial choice is the IDauto
            ' of the T_Manta row flagged with DefaultValue = 1.
            With CBmanta
                .DataSource = Manta_DT
                .DisplayMember = "MantaDesc"
                .ValueMember = "IDauto"
                ' SelectedValue is set after DataSource, so the list already holds the blanket
                ' rows when the value is applied.
                .SelectedValue = tmp_ObjectLookUp.GetInt32("IDauto", "BREasyVent", "T_Manta", "DefaultValue = 1")
            End With

        End If

    End Sub

#End Region

#End Region

End Class
