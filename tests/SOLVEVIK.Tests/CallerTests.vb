Imports SOLVEVIK.Values
Imports SOLVEVIK.View
Imports Xunit

''' <summary>
''' A calling program's use of CLSopenAllObjects: ExecuteSelection without a window and
''' InitializeSelection with the selection dialog returning through BTexportDLL.
''' </summary>
<Collection("Catalogue")>
Public Class CallerTests
    Implements IDisposable

    ' ExecuteSelection opens Folder & "\SOLVEVIK_DB.db" as one file name, as the code's own test
    ' does with "C:\SOLVEVIK" (the fixture puts the catalogue there, as the start does); it also
    ' replaces the program's connection string, put back after.
    Private Const Folder As String = "C:\SOLVEVIK"
    Private ReadOnly savedConnection As String = Variables.CONSQLite

    Public Sub Dispose() Implements IDisposable.Dispose
        Variables.CONSQLite = savedConnection
        Variables.Con_Type = "SQLITE"
    End Sub

    Private Function Caller(serie As String, size As String, q As Double, hs As Double) As CLSopenAllObjects
        Return New CLSopenAllObjects With {.set_SerieLinha = serie, .set_Tamanho = size, .set_q = q, .set_hs = hs,
            .set_hz = 60, .set_arrangement = "3", .set_FolderDB = Folder, .set_SoundCalc = True, .set_Sound = "B", .set_Att = "A"}
    End Function

    <Fact>
    Public Sub ExecuteSelection_GoodDutyPoint_GivesTheFullResult()
        Dim sel = Caller("RLD-Q", "315", 3000, 35.088)
        sel.ExecuteSelection()

        Assert.Equal(0S, sel.Get_ErroNumber)
        Assert.Equal("All ok!", sel.Get_Erro)
        Assert.Equal("RLD-Q 315 class I", sel.Get_FanDesc)
        Dim row As DataRow = sel.Get_result
        Assert.Equal("315", row("CHARS"))
        ' 3000 m3/h at 35.088 mmH2O on the 315 size, air at 20 °C and 760 mmHg (defaults).
        Assert.Equal(760D, sel.Get_pb)
        Assert.Equal(1.205D, Math.Round(sel.Get_Ro, 3))
        Assert.Equal(1750D, Math.Round(sel.Get_R2))
        Assert.Equal(42.11D, Math.Round(sel.Get_HT, 2))
        Assert.Equal(0.758D, Math.Round(sel.Get_REND, 3))
        Assert.Equal(0.62D, Math.Round(sel.Get_PABST, 2))
        Assert.Equal(10.69D, Math.Round(sel.Get_VD, 2))
        Assert.Equal(64.0, sel.Get_rwa)
        ' The curve through the duty point: flow falls as pressure rises.
        Dim points As DataTable = sel.Get_char_points
        Assert.True(points.Rows.Count > 10)
        Assert.True(points.Rows(0)("q") > points.Rows(points.Rows.Count - 1)("q"))
        ' Sound spectrum in scale B, then the attenuation row in scale A from the same levels.
        Dim sound As DataRow = sel.Get_sound_row
        Dim att As DataRow = sel.Get_att_row
        Assert.Equal("O", sound("Ponto"))
        Dim bands = {"HZ63", "HZ125", "HZ250", "HZ500", "HZ1000", "HZ2000", "HZ4000", "HZ8000"}
        For Each band In bands
            Assert.InRange(CDbl(sound(band)), 30.0, 110.0)
        Next
        ' The series has no attenuation: the level at 1 m is the summed band power less 10.9 dB.
        Dim power = 10 * Math.Log10(bands.Sum(Function(b) 10 ^ (CDbl(sound(b)) / 10)))
        Assert.Equal(Math.Round(power - 10.9), CDbl(sound("rwa")))
        Assert.True(att("HZ63") < att("HZ1000"))
        Assert.InRange(CDbl(att("rwe")), 60.0, 100.0)
    End Sub

    ''' <summary>
    ''' Types 1, 2 and 3 return their row, description and speed; with no noise data for the type
    ''' the sound rows stay Nothing. Only types 1 and 2 build a curve.
    ''' </summary>
    <Theory>
    <InlineData("CMW", "500", 6000.0, 0.0, "3", "CMW 500 class 0", True)>
    <InlineData("JTF", "355", 4000.0, 0.0, "3", "JTF 355/28 class I", True)>
    <InlineData("AXR", "500", 5000.0, 30.0, "4", "AXR 500/20 class II", False)>
    Public Sub ExecuteSelection_OtherTypes_GiveTheirResult(serie As String, size As String, q As Double, hs As Double, arrangement As String, desc As String, curve As Boolean)
        Dim sel = Caller(serie, size, q, hs)
        sel.set_arrangement = arrangement
        sel.ExecuteSelection()

        Assert.Equal(0S, sel.Get_ErroNumber)
        Assert.Equal(desc, sel.Get_FanDesc)
        Assert.Equal(size, sel.Get_result("CHARS"))
        Assert.Equal(CDec(sel.Get_result("R2")), sel.Get_R2)
        Assert.Equal(curve, sel.Get_char_points.Rows.Count > 0)
        Assert.Null(sel.Get_sound_row)
        Assert.Null(sel.Get_att_row)
    End Sub

    <Fact>
    Public Sub ExecuteSelection_AltitudeGiven_SetsThePressureAndDensity()
        Dim sel = Caller("RLD-Q", "315", 3000, 35.088)
        sel.set_H = 1000
        sel.set_pb = 500
        sel.set_t = 40
        sel.ExecuteSelection()

        Assert.Equal(0S, sel.Get_ErroNumber)
        Dim calc As New [Module].CLSselection
        Dim pb As Decimal = Math.Round(calc.CalculatePb(1000), 1)
        Assert.Equal(pb, sel.Get_pb)
        Assert.Equal(calc.CalculateRo(pb, 40, 287.04), sel.Get_Ro)
        Assert.True(sel.Get_Ro < 1.1D)
    End Sub

    <Theory>
    <InlineData(2, "RLD-Q", "315", 0.0, 35.088, Nothing, Nothing)>
    <InlineData(3, "", "315", 3000.0, 35.088, Nothing, Nothing)>
    <InlineData(4, "RLD-Q", " ", 3000.0, 35.088, Nothing, Nothing)>
    <InlineData(5, "RLD-Q", "315", 3000.0, 35.088, -1.0, Nothing)>
    <InlineData(6, "RLD-Q", "315", 3000.0, 35.088, Nothing, 0.0)>
    <InlineData(7, "RLD-Q", "999", 3000.0, 35.088, Nothing, Nothing)>
    <InlineData(8, "RLD-Q", "450", 3000.0, 35.088, Nothing, Nothing)>
    <InlineData(9, "RLD-Q", "315", 3000.0, 0.0, Nothing, Nothing)>
    Public Sub ExecuteSelection_BadInput_GivesItsError(number As Short, serie As String, size As String, q As Double, hs As Double, altitude As Double?, pb As Double?)
        Dim sel = Caller(serie, size, q, hs)
        sel.set_H = altitude
        sel.set_pb = pb
        sel.ExecuteSelection()

        Assert.Equal(number, sel.Get_ErroNumber)
        Assert.Equal(sel.Get_ProgramDictionaryErrors(number), sel.Get_Erro)
        Assert.Null(sel.Get_result)
        Assert.Null(sel.Get_FanDesc)
    End Sub

    ''' <summary>
    ''' The user picks the series, arrangement, 50 Hz and size in the dialog, looks at the noise,
    ''' and returns the selection with BTexportDLL; the caller reads the choices.
    ''' </summary>
    <Fact>
    Public Sub InitializeSelection_ReturnSelection_GivesTheChoices()
        Dim sel As New CLSopenAllObjects With {.set_q = 3000, .set_hs = 35.088, .set_DLL = 1}
        Dim dllVisible As Boolean
        Dim opened As New List(Of String)
        Dim dialog As FRMselection = Nothing
        WithDialogs(AddressOf sel.InitializeSelection,
            Sub(f)
                Dim frm = TryCast(f, FRMselection)
                If frm Is Nothing Then Return
                dialog = frm
                dllVisible = Find(Of Button)(frm, "BTexportDLL").Visible
                ClosingOthers(frm, opened,
                    Sub()
                        Dim series = Find(Of ComboBox)(frm, "CBserieLine")
                        series.SelectedIndex = series.FindStringExact("RLD-Q")
                        Find(Of ComboBox)(frm, "CBarrangement").SelectedValue = "3"
                        Find(Of RadioButton)(frm, "RB50").PerformClick()
                        Find(Of Button)(frm, "BTcalculate").PerformClick()
                        Dim grid = Find(Of DataGridView)(frm, "DGVresult")
                        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("CHARS").Value) = "315")
                        ' The user's click on the row's size cell.
                        Dim cell = grid.GetCellDisplayRectangle(grid.Columns("CHARS").Index, row.Index, False)
                        Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 3, cell.Y + 3, 0)
                        For Each raise In {"OnMouseDown", "OnMouseUp", "OnClick"}
                            GetType(DataGridView).GetMethod(raise, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {If(raise = "OnClick", EventArgs.Empty, click)})
                        Next
                        Find(Of Button)(frm, "BTnoise").PerformClick()
                        Find(Of Button)(frm, "BTexportDLL").PerformClick()
                    End Sub)
            End Sub)

        Assert.True(dllVisible)
        ' Released with the windows it owns: left to the finalizer, they end the caller with a GDI+ error.
        Assert.True(dialog.IsDisposed)
        Assert.True(sel.get_Import, String.Join(" | ", opened))
        Assert.Equal("RLD-Q", sel.get_serie)
        Assert.Equal("3", sel.get_arrangement)
        Assert.Equal(50S, sel.get_hz)
        Assert.Equal(3S, sel.get_phase)
        Assert.Equal("IR1", sel.get_motorType)
        Assert.Equal("RLD-Q 315 class I", sel.Get_FanDesc)
        Assert.Equal(3000D, sel.Get_q)
        Assert.Equal(1750D, Math.Round(sel.Get_R2))
    End Sub

    ''' <summary>Runs the action on the open dialog and closes every other modal window it opens.</summary>
    Private Shared Sub ClosingOthers(dialog As Form, opened As List(Of String), action As Action)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot dialog AndAlso o.Modal AndAlso o.Visible).ToList
                                       opened.Add(TextOf(f))
                                       f.DialogResult = DialogResult.Cancel
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

End Class
