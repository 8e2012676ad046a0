Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms.DataVisualization.Charting
Imports SOLVEVIK.View
Imports Xunit

''' <summary>FRMcurve as FRMselection opens it (BTcurve, BTnoise): curves, noise, handlers, print.</summary>
<Collection("Catalogue")>
Public Class CurveTests
    Implements IDisposable

    ''' <summary>Exceptions reaching the message loop (Mono would end the application).</summary>
    Private ReadOnly _thrown As New List(Of Exception)
    Private ReadOnly _handler As Threading.ThreadExceptionEventHandler = Sub(o, e) _thrown.Add(e.Exception)

    Public Sub New()
        AddHandler Application.ThreadException, _handler
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, _handler
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Assert.True(_thrown.Count = 0, String.Join(vbLf, _thrown))
    End Sub

    ''' <summary>Raises a control's protected On... method, as the user's action would.</summary>
    Private Shared Sub Raise(c As Object, method As String, e As EventArgs)
        c.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>The X or Y values the form added to a series (the stand-in keeps them in Xs and Ys).</summary>
    Private Shared Function Values(s As Series, Optional axis As String = "Xs") As List(Of Double)
        Return CType(GetType(DataPointCollection).GetField(axis, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(s.Points), List(Of Double))
    End Function

    Private Shared Function Cell(grid As DataGridView, column As String) As Double
        Return Convert.ToDouble(grid.Rows(0).Cells(column).Value)
    End Function

    ''' <summary>FRMselection with the series calculated for the duty point and row 0 selected.</summary>
    Private Function Selection(serieName As String, q As String, hs As String) As FRMselection
        Dim f As New FRMselection
        WithDialogs(Sub() f.Show())
        Dim fan = Find(Of ComboBox)(f, "CBfanType"), serie = Find(Of ComboBox)(f, "CBserieLine")
        For i = 0 To fan.Items.Count - 1
            fan.SelectedIndex = i
            Raise(fan, "OnSelectionChangeCommitted", EventArgs.Empty)
            For j = 0 To serie.Items.Count - 1
                serie.SelectedIndex = j
                If serie.Text = serieName Then
                    Find(Of ComboBox)(f, "CBarrangement").SelectedIndex = 0
                    Find(Of TextBox)(f, "TB_q").Text = q
                    Find(Of TextBox)(f, "TB_hs").Text = hs
                    WithDialogs(Sub() Find(Of Button)(f, "BTcalculate").PerformClick())
                    Assert.True(_thrown.Count = 0, String.Join(vbLf, _thrown))
                    Dim grid = Find(Of DataGridView)(f, "DGVresult")
                    Assert.True(grid.Rows.Count > 0, "no result for " & serieName)
                    WithDialogs(Sub()
                                    grid.CurrentCell = grid.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                                    grid.Rows(0).Selected = True
                                End Sub)
                    Return f
                End If
            Next
        Next
        Throw New InvalidOperationException("no series " & serieName)
    End Function

    ''' <summary>Clicks the button on FRMselection and runs check inside the FRMcurve dialog.</summary>
    Private Sub InCurve(f As FRMselection, button As String, check As Action(Of FRMcurve))
        Dim err As Exception = Nothing, seen As Boolean
        WithDialogs(Sub() Find(Of Button)(f, button).PerformClick(),
                    Sub(d)
                        Try
                            If TypeOf d Is FRMcurve Then
                                seen = True : check(CType(d, FRMcurve))
                            ElseIf _nested IsNot Nothing Then
                                _nested(d)
                            End If
                        Catch ex As Exception
                            If err Is Nothing Then err = ex
                        End Try
                    End Sub)
        If err IsNot Nothing Then Throw New Exception(err.ToString, err)
        Assert.True(_thrown.Count = 0, String.Join(vbLf, _thrown))
        Assert.True(seen, "FRMcurve did not open")
    End Sub

    Private _nested As Action(Of Form)

    ''' <summary>WithDialogs inside FRMcurve: each dialog it opens goes once to onDialog; returns their texts.</summary>
    Private Function Nested(action As Action, Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String), seen As New HashSet(Of Form)
        _nested = Sub(d)
                      If Not seen.Add(d) Then Return
                      texts.Add(TextOf(d))
                      If onDialog IsNot Nothing Then onDialog(d)
                  End Sub
        Try
            WithDialogs(action, Sub(d) If Not TypeOf d Is FRMcurve Then _nested(d))
        Finally
            _nested = Nothing
        End Try
        Return texts
    End Function

    Private Shared Function Num(c As Control) As Double
        Return Convert.ToDouble(c.Text)
    End Function

    Private Shared Sub MouseAt(chart As Chart, x As Double, y As Double, Optional click As Boolean = False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt(chart.ChartAreas(0).AxisX.ValueToPixelPosition(x)), CInt(chart.ChartAreas(0).AxisY.ValueToPixelPosition(y)), 0)
        Raise(chart, If(click, "OnClick", "OnMouseMove"), e)
    End Sub

    ''' <summary>Puts the screen pointer on the chart at a value, as the user's hand does; returns its screen X.</summary>
    Private Shared Function Pointer(chart As Chart, x As Double, y As Double) As Integer
        Cursor.Position = chart.PointToScreen(New Point(CInt(chart.ChartAreas(0).AxisX.ValueToPixelPosition(x)), CInt(chart.ChartAreas(0).AxisY.ValueToPixelPosition(y))))
        Return Cursor.Position.X
    End Function

    ''' <summary>TipoCalculo 0: curves, work point on HT, info boxes, readouts, crosshair and its clearing.</summary>
    <Fact>
    Public Sub Curve_Type0_WorkPointReadoutsAndCrosshair()
        Dim f = Selection("RLD-Q", "3000", "35")
        Dim ht = Convert.ToDouble(Find(Of DataGridView)(f, "DGVresult").CurrentRow.Cells("HT").Value)
        InCurve(f, "BTcurve", Sub(c)
            Dim chart = c.CurveChart, ax = chart.ChartAreas(0).AxisX
            For Each name In {"hs", "HT", "REND"}
                Assert.True(Values(chart.Series(name)).Count > 10, name)
            Next
            Assert.Equal(3000.0, Values(chart.Series("workpoint")).Single, 3)
            Assert.Equal(ht, Values(chart.Series("workpoint"), "Ys").Single, 3)
            Assert.Equal(AxisType.Secondary, chart.Series("REND").YAxisType)
            Assert.InRange(3000.0, ax.Minimum, ax.Maximum)
            Assert.Equal(3000.0, Num(c.TBinfo_q))
            Assert.Equal(Math.Round(ht, 1), Num(c.TBinfo_HT))
            ' The readouts follow the mouse; a click locks X and draws the crosshair through the point.
            Dim tol = (ax.Maximum - ax.Minimum) / 100
            Dim x0 = Pointer(chart, 3000, ht)
            MouseAt(chart, 3000, ht)
            Assert.InRange(Num(c.TBinfo_q_sel), 3000 - tol, 3000 + tol)
            Assert.InRange(Num(c.TBinfo_h_sel), ht - 2, ht + 2)
            MouseAt(chart, 3000, ht, True)
            Assert.True(c.CBxFixed.Checked)
            Assert.InRange(Values(chart.Series("temporaryY")).First, 3000 - tol, 3000 + tol)
            Assert.Equal({ax.Minimum, ax.Maximum}, Values(chart.Series("temporaryX")))
            ' Locked, a move keeps the pointer on the clicked X and the pressure readout follows Y;
            ' the form goes on answering (a move that makes endless moves is cut off after 5 s).
            Dim moves = 0, waited = Stopwatch.StartNew
            AddHandler chart.MouseMove, Sub()
                                            moves += 1
                                            If waited.Elapsed.TotalSeconds > 5 Then c.CBxFixed.Checked = False
                                        End Sub
            Pointer(chart, 4000, ht / 2)
            MouseAt(chart, 4000, ht / 2)
            While waited.Elapsed.TotalSeconds < 1
                Application.DoEvents()
            End While
            Assert.True(waited.Elapsed.TotalSeconds < 5 AndAlso c.CBxFixed.Checked, moves & " moves in " & waited.Elapsed.ToString)
            Assert.Equal(x0, Cursor.Position.X)
            Assert.InRange(Num(c.TBinfo_h_sel), ht / 2 - 2, ht / 2 + 2)
            c.BTclearSerie.PerformClick()
            Assert.False(c.CBxFixed.Checked)
            Assert.DoesNotContain(chart.Series.Cast(Of Series), Function(x) x.Name.StartsWith("temporary"))
            ' Unticking the lock (a click on the ticked box) clears a crosshair as well.
            MouseAt(chart, 3000, ht, True)
            Raise(c.CBxFixed, "OnClick", EventArgs.Empty)
            Assert.Equal(4, chart.Series.Count)
        End Sub)
    End Sub

    ''' <summary>Throw curves (1), jet-throw curves and Rjet readout (2), AFRW curve (3).</summary>
    <Theory>
    <InlineData("CMW", "3000", "0", 1)>
    <InlineData("JTF", "3000", "0", 2)>
    <InlineData("AXR", "9000", "25", 3)>
    Public Sub Curve_OtherTypes(serieName As String, q As String, hs As String, tipo As Integer)
        Dim f = Selection(serieName, q, hs)
        Dim row = Find(Of DataGridView)(f, "DGVresult").CurrentRow
        Dim qmin = Val(row.Cells("q_min").Value.ToString), dh = Val(row.Cells("DH").Value.ToString)
        InCurve(f, "BTcurve", Sub(c)
            Dim chart = c.CurveChart, area = chart.ChartAreas(0)
            Assert.NotEmpty(chart.Series.Cast(Of Series))
            For Each x As Series In chart.Series
                Assert.NotEmpty(Values(x))
            Next
            If tipo = 3 Then
                Assert.Equal(CDbl(q), Values(chart.Series("workpoint")).Single, 3)
                Return
            End If
            ' Throw curves are drawn on a Y axis symmetric about the jet axis.
            Assert.Equal(-area.AxisY.Maximum, area.AxisY.Minimum)
            Assert.True(Values(chart.Series.Cast(Of Series).First).Max <= area.AxisX.Maximum)
            If tipo = 2 Then
                ' Rjet = sqrt(R / x) / 310, R = 6970 (q_min / DH)^2; then Rjet (DH / 1850 + 1).
                MouseAt(chart, 10, 0)
                Dim x = area.AxisX.PixelPositionToValue(area.AxisX.ValueToPixelPosition(10))
                Dim rjet = Math.Sqrt(6970 * (qmin / dh) ^ 2 / x) / 310
                Dim parts = c.TBinfo_REND_sel.Text.Split("\"c)
                Assert.Equal(Math.Round(rjet, 2), CDbl(parts(0)), 2)
                Assert.Equal(Math.Round((dh / 1850 + 1) * rjet, 2), CDbl(parts(1)), 2)
            End If
        End Sub)
    End Sub

    Private Shared Sub Enter(c As FRMcurve, distance As String)
        c.TBattenuationDistance.Text = distance
        Raise(c.TBattenuationDistance, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Function Pressure(c As FRMcurve, distance As Double) As Double
        Return Convert.ToDouble(c.DGVattenuationDistance.Rows.Cast(Of DataGridViewRow).First(Function(r) CDbl(r.Cells("Distance").Value) = distance).Cells("SoundPressure").Value)
    End Function

    ''' <summary>Octave sound power, the C scale's +3 dB, attenuation over distance, grid clicks and the blanket.</summary>
    <Fact>
    Public Sub Noise_SpectraScalesDistanceAndBlanket()
        Dim f = Selection("CBX-A", "3000", "35")
        InCurve(f, "BTnoise", Sub(c)
            Dim sp = c.DGVsoundPower
            Dim bands = {"HZ63", "HZ125", "HZ250", "HZ500", "HZ1000", "HZ2000", "HZ4000", "HZ8000"}
            Dim a = bands.Select(Function(b) Cell(sp, b)).ToList
            Assert.All(a, Sub(v) Assert.InRange(v, 0, 140))
            c.RBsoundC.PerformClick()
            Assert.Equal(a.Select(Function(v) Math.Round(v + 3, 6)), bands.Select(Function(b) Math.Round(Cell(sp, b), 6)))
            c.RBsoundA.PerformClick()
            Assert.False(c.TBattenuationDistance.Enabled)
            c.RBattA.PerformClick()
            Assert.True(c.TBattenuationDistance.Enabled)
            Assert.True(c.CBOXmanta.Visible)
            Dim rwe = Cell(c.DGVattenuationScale, "rwe")
            Assert.Equal(Math.Round(Cell(c.DGVattenuationScale, "rweFONTE"), 0), Num(c.TBsoundPowerScale))
            ' Free field: 20 log10 r + 10.9 below the attenuated power, so -20 dB per decade.
            Enter(c, "1") : Enter(c, "10")
            Assert.Equal(Math.Round(rwe - 10.9, 0), Pressure(c, 1))
            Assert.Equal(Pressure(c, 1) - 20, Pressure(c, 10))
            Enter(c, "x")
            Assert.Equal(2, c.DGVattenuationDistance.Rows.Count)
            ' Grid clicks leave no cell selected.
            sp.Rows(0).Cells(0).Selected = True
            Raise(sp, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
            Assert.Empty(sp.SelectedCells.Cast(Of DataGridViewCell))
            ' Blanket: ticking shows the choice; a chosen blanket sets the level at a distance.
            Raise(c.CBOXmanta, "OnClick", EventArgs.Empty)
            Assert.True(c.CBmanta.Visible)
            Assert.Equal(0, c.DGVattenuationDistance.Rows.Count)
            c.CBmanta.SelectedIndex = 2
            Raise(c.CBmanta, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.True(Cell(c.DGVmanta, "rweATT") < Cell(c.DGVmanta, "rwe"))
            Enter(c, "1")
            Assert.NotEqual(Math.Round(rwe - 10.9, 0), Pressure(c, 1))
            Assert.Equal(Pressure(c, 1), Num(c.TBinfo_rwa))
        End Sub)
    End Sub

    ''' <summary>BTaten (granted to the user) switches the blanket attenuation on and off again.</summary>
    <Fact>
    Public Sub Aten_TogglesBlanket()
        Dim f = Selection("CBX-A", "3000", "35")
        InCurve(f, "BTnoise", Sub(c)
            Assert.True(c.BTaten.Visible)
            c.RBattA.PerformClick()
            c.BTaten.PerformClick()
            Assert.True(c.CBOXmanta.Checked)
            Assert.True(c.CBmanta.Visible AndAlso c.DGVmanta.Visible)
            Assert.Equal("", c.TBinfo_rwa.Text)
            c.BTaten.PerformClick()
            Assert.False(c.CBOXmanta.Checked Or c.CBmanta.Visible)
            Assert.NotEqual("", c.TBinfo_rwa.Text)
        End Sub)
    End Sub

    ''' <summary>Unit double-clicks: a label sets the form's unit and redraws; a box shows all units.</summary>
    <Fact>
    Public Sub Units_DoubleClicks()
        Dim f = Selection("RLD-Q", "3000", "35")
        InCurve(f, "BTcurve", Sub(c)
            Dim choose = Sub(rb As String) Nested(Sub() Raise(c.LBinfo_q, "OnDoubleClick", EventArgs.Empty),
                                                  Sub(d)
                                                      Find(Of RadioButton)(d, rb).Checked = True
                                                      Find(Of Button)(d, "BTSave").PerformClick()
                                                  End Sub)
            choose("RB_22")
            Assert.Equal(Math.Round(3000 / 3600.0, 2), Num(c.TBinfo_q), 3)
            Assert.Equal(3000 / 3600.0, Values(c.CurveChart.Series("workpoint")).Single, 3)
            choose("RB_21")
            Assert.Equal(3000.0, Num(c.TBinfo_q))
            Dim shown As String = Nothing
            Nested(Sub() Raise(c.TBinfo_q, "OnDoubleClick", EventArgs.Empty), Sub(d) shown = Find(Of TextBox)(d, "TB_22").Text)
            Assert.Equal(3000 / 3600.0, CDbl(shown), 3)
        End Sub)
    End Sub

    ''' <summary>
    ''' Without a printer message 28; with the "PDF" queue the sheet of each mode lands in
    ''' ~/PDF with its title, captions and values on the A4 page (pdftotext reads the page only).
    ''' </summary>
    <Fact>
    Public Sub Print_ToPdfQueue()
        Dim f = Selection("RLD-Q", "3000", "35")
        Dim desc = Find(Of TextBox)(f, "TBinfo_FanDesc").Text
        InCurve(f, "BTcurve", Sub(c)
            Dim msgs = Nested(Sub() c.BTprint.PerformClick())
            Assert.Equal({New SOLVEVIK.Module.ObjectLookUp().GetText(28, SOLVEVIK.Values.Variables.LanguageReports)}, msgs)
            Dim text = Printed(c)
            For Each shown In {c.TB_ChartTitle.Text, desc, c.TB_Company.Text, c.LBinfo_q.Text & " " & c.TBinfo_q.Text & " " & c.LBunit_q.Text, "3000", c.LBinfo_VD.Text & " " & c.TBinfo_VD.Text & " " & c.LBunit_VD.Text, c.LBinfo_t.Text, c.LbObservation.Text}
                Assert.Contains(Words(shown), text)
            Next
        End Sub)
        InCurve(f, "BTnoise", Sub(c)
            c.RBattA.PerformClick()
            Enter(c, "5")
            Dim text = Printed(c)
            For Each shown In {desc, c.LBsoundPower.Text, c.LBattenuationScale.Text, c.LBsoundPowerScale.Text & " " & c.TBsoundPowerScale.Text, c.LBattenuationDistance.Text & " " & c.TBattenuationDistance.Text, c.LBinfo_VD.Text}
                Assert.Contains(Words(shown), text)
            Next
        End Sub)
    End Sub

    ''' <summary>Prints the sheet to the "PDF" queue and returns the new PDF's text, words joined by single spaces.</summary>
    Private Function Printed(c As FRMcurve) As String
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), {})
        c.CBprinters.SelectedItem = "PDF"
        Assert.Empty(Nested(Sub() c.BTprint.PerformClick()))
        Dim waited = Stopwatch.StartNew
        While waited.Elapsed.TotalSeconds < 60
            For Each pdf In If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf").Except(before), {})
                Using p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Dim text = p.StandardOutput.ReadToEnd
                    p.WaitForExit()
                    If p.ExitCode = 0 AndAlso text.Trim <> "" Then Return Words(text)
                End Using
            Next
            Threading.Thread.Sleep(500)
        End While
        Throw New TimeoutException("no PDF in " & folder)
    End Function

    Private Shared Function Words(text As String) As String
        Return String.Join(" ", text.Split({" "c, vbLf(0)}, StringSplitOptions.RemoveEmptyEntries))
    End Function

End Class
