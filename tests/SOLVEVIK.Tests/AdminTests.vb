Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports SOLVEVIK.Module
Imports SOLVEVIK.Values
Imports SOLVEVIK.View
Imports Xunit

''' <summary>The admin jobs (USERDOMAIN TALVILIO, user solvevik) and the SQL Server paths, against a closed port.</summary>
<Collection("Catalogue")>
Public Class AdminTests
    Implements IDisposable

    ''' <summary>
    ''' The connection string targets port 1 on the local machine with a one-second connect timeout,
    ''' so every SQL Server path in these tests fails quickly instead of waiting on a server.
    ''' </summary>
    Private Const NoServer As String = "Data Source=localhost,1;Initial Catalog=SOLVEVIK;Integrated Security=True;Connect Timeout=1"
    ''' <summary>
    ''' These values are captured before the constructor replaces the SQL connection. xUnit builds a
    ''' new instance for each test, so each test restores the values it started with.
    ''' </summary>
    Private ReadOnly saved As String() = {Variables.CONSQL, Variables.CONSQLite, Variables.Con_Type, Variables.SQLitePath, Variables.Language}
    ''' <summary>
    ''' Holds the form most recently opened by Selection so that Dispose can release it. A test that
    ''' opens several forms disposes the earlier ones itself.
    ''' </summary>
    Private frm As FRMselection

    ''' <summary>
    ''' Runs before each test, so every SQL Server call made by the test goes to the closed port.
    ''' </summary>
    Public Sub New()
        Variables.CONSQL = NoServer
    End Sub

    ''' <summary>
    ''' Puts back the five saved globals and clears test mode, which the test-mode tests switch on.
    ''' The null-conditional skips disposal when no form was opened.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Variables.CONSQL = saved(0) : Variables.CONSQLite = saved(1) : Variables.Con_Type = saved(2)
        Variables.SQLitePath = saved(3) : Variables.Language = saved(4) : Variables.IsTeste = False
        frm?.Dispose()
    End Sub

    ''' <summary>
    ''' Show raises the form's Load, so the menus and lists are filled as they are for a user. The
    ''' form is kept in frm so that Dispose releases it.
    ''' </summary>
    Private Function Selection() As FRMselection
        frm = New FRMselection
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Yields each tool strip item followed by the nested items of any drop-down, recursively, so a
    ''' name anywhere in the menu tree is found. Single throws if the name is absent or appears more
    ''' than once.
    ''' </summary>
    Private Shared Function Item(f As Form, name As String) As ToolStripItem
        ' The delegate is declared as Nothing first and assigned afterwards so that the lambda can
        ' call itself through the variable.
        Dim all As Func(Of ToolStripItemCollection, IEnumerable(Of ToolStripItem)) = Nothing
        all = Function(items) items.Cast(Of ToolStripItem).SelectMany(Function(i) {i}.Concat(If(TypeOf i Is ToolStripDropDownItem, all(CType(i, ToolStripDropDownItem).DropDownItems), {})))
        Return all(Find(Of ToolStrip)(f, "TSprincipal").Items).Single(Function(i) i.Name = name)
    End Function

    ' Mono's message box returns the result of the button clicked.
    Private Shared Sub Answer(d As Form, text As String)
        ' If no button has that text, FirstOrDefault and the null-conditional make this a no-op
        ' and the box stays open.
        d.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = text)?.PerformClick()
    End Sub

    ''' <summary>
    ''' The text is fetched in whatever language is current when the assert runs, so expected
    ''' messages follow Variables.Language.
    ''' </summary>
    Private Shared Function Msg(code As Short) As String
        Return New ObjectLookUp().GetText(code, Variables.Language)
    End Function

    ' The code's own test duty point, first result row selected.
    Private Function Calculated() As FRMselection
        Dim f = Selection()
        Dim serie = Find(Of ComboBox)(f, "CBserieLine")
        ' FindStringExact returns -1 for a missing entry, and that index clears the selection
        ' rather than throwing.
        serie.SelectedIndex = serie.FindStringExact("RLD-Q")
        Dim arr = Find(Of ComboBox)(f, "CBarrangement")
        arr.SelectedIndex = arr.FindStringExact("3")
        Find(Of TextBox)(f, "TB_q").Text = "3000"
        Find(Of TextBox)(f, "TB_hs").Text = "35.088"
        ' Any message boxes raised by the calculation are handled here, so the test does not block
        ' on a modal window.
        WithDialogs(Sub() Find(Of Button)(f, "BTcalculate").PerformClick())
        Dim grid = Find(Of DataGridView)(f, "DGVresult")
        Assert.NotEqual(0, grid.Rows.Count)
        ' A DataGridView refuses a cell in a hidden column as the current cell, so the first
        ' visible cell of the row is chosen.
        grid.CurrentCell = grid.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        grid.Rows(0).Selected = True
        Return f
    End Function

    '--- Job: Proposal > Test selection for calling program

    ''' <summary>
    ''' The code's own duty point (RLD-Q 315, 3000 m3/h, 35.088 mmH2O, 11 °C) runs on the catalogue
    ''' in C:\SOLVEVIK and lands in its result file.
    ''' </summary>
    <Fact>
    Public Sub TestSelection_WritesTheResultFile()
        Const result As String = "C:\Users\tester\Desktop\SOLVEVIK_Teste_4.0.TXT"
        ' Deleting the file first proves that the file read below was written by this run.
        If File.Exists(result) Then File.Delete(result)
        Dim f = Selection()
        ' The menu item must finish without showing any message box.
        Assert.Empty(WithDialogs(Sub() Item(f, "TSMI10").PerformClick()))
        Dim lines = File.ReadAllLines(result)
        ' The first three lines hold the error number, the status text and the fan description.
        Assert.Equal({"Erro number 0", "Erro        All ok!", "Descrição   RLD-Q 315 class I"}, lines.Take(3))
        Assert.Contains("R2    Rotação RPM                    1733", lines)
        ' The sound rows, the attenuation rows and a line for each curve point follow.
        Assert.Equal(16, lines.Count(Function(l) l.StartsWith("HZ")))
        ' Curve point lines start with a dot, and more than ten of them are expected.
        Assert.True(lines.Count(Function(l) l.StartsWith(".")) > 10)
    End Sub

    '--- Runtime admin menu

    <Fact>
    Public Sub AdminMenu_ShowsTheGrantedFunctionsUnderTheirDropDowns()
        Dim f = Selection()
        ' Each drop-down maps to the exact set of menu items it should hold for a granted user.
        Dim expected As New Dictionary(Of String, String()) From {
            {"TSDDBproposal", {"TSMI10"}}, {"TSDDBcurve", {"TSMI11"}}, {"TSDDBfunctions", {"TSMI35"}},
            {"TSDDBmaintenance", {"TSMI22", "TSMI28", "TSMI29", "TSMI30", "TSMI31"}}, {"TSDDBadministration", {"TSMI36"}}}
        For Each kv In expected
            Dim dd = CType(Item(f, kv.Key), ToolStripDropDownButton)
            Assert.True(dd.Visible, kv.Key)
            ' Both sides are sorted, so order is ignored, but an extra or missing item fails the
            ' test.
            Assert.Equal(kv.Value.OrderBy(Function(s) s), dd.DropDownItems.OfType(Of ToolStripMenuItem).Select(Function(i) i.Name).OrderBy(Function(s) s))
        Next
        ' The item's Tag carries the same number as the suffix of its name.
        Assert.Equal(35, CInt(Item(f, "TSMI35").Tag))
        Assert.True(Find(Of Button)(f, "BTedit").Visible)
        Assert.True(Find(Of Button)(f, "BTexportTOTUS").Visible)
    End Sub

    <Fact>
    Public Sub AdminMenu_StaysHiddenOutsideTheDomainAndForUngrantedUsers()
        ' Environment variables are process-wide and the fixture may have set these two, so they
        ' are saved here and restored in Finally.
        Dim domain = Environment.GetEnvironmentVariable("USERDOMAIN")
        Dim user = Environment.GetEnvironmentVariable("UserName")
        Try
            ' Unset, as outside a Windows logon: the form still loads.
            Environment.SetEnvironmentVariable("USERDOMAIN", Nothing)
            Assert.False(Item(Selection(), "TSDDBmaintenance").Visible)
            ' Selection stored the form in frm, so this releases the form just checked before the
            ' next one opens.
            frm.Dispose()
            Environment.SetEnvironmentVariable("USERDOMAIN", "ELSEWHERE")
            Dim f = Selection()
            Assert.False(Item(f, "TSDDBmaintenance").Visible)
            Assert.False(Find(Of Button)(f, "BTedit").Visible)
            f.Dispose()
            ' The expected domain in lower case still shows the edit button. An unknown user gets
            ' no maintenance menu and an empty functions drop-down.
            Environment.SetEnvironmentVariable("USERDOMAIN", "talvilio")
            Environment.SetEnvironmentVariable("UserName", "nobody")
            f = Selection()
            Assert.False(Item(f, "TSDDBmaintenance").Visible)
            Assert.Empty(CType(Item(f, "TSDDBfunctions"), ToolStripDropDownButton).DropDownItems)
            Assert.True(Find(Of Button)(f, "BTedit").Visible)
        Finally
            ' Restoring Nothing removes the variable again if it was unset before the test.
            Environment.SetEnvironmentVariable("USERDOMAIN", domain)
            Environment.SetEnvironmentVariable("UserName", user)
        End Try
    End Sub

    '--- Edit the selected result

    <Fact>
    Public Sub Edit_BringsTheSavedValuesBackToTheSelection()
        Dim f = Calculated()
        Dim serie As String = Nothing
        Dim stayed As Boolean
        ' The second delegate runs while the edit dialog is open. Exactly one message box is
        ' expected across the whole edit.
        Dim texts = WithDialogs(Sub() Find(Of Button)(f, "BTedit").PerformClick(),
                                Sub(d)
                                    serie = Find(Of ComboBox)(d, "CBserieLine").Text
                                    Find(Of ComboBox)(d, "CBsize").Text = "355"
                                    Find(Of TextBox)(d, "TBinfo_hs").Text = "40"
                                    Find(Of TextBox)(d, "TBinfo_VP").Text = "12.34"
                                    ' A speed typed with a letter is not saved, and the dialog stays open.
                                    Dim r2 = Find(Of TextBox)(d, "TBinfo_R2")
                                    Dim speed = r2.Text
                                    r2.Text = speed & "x"
                                    Find(Of Button)(d, "BTSave").PerformClick()
                                    ' DialogResult still being None after Save means the dialog
                                    ' did not close.
                                    stayed = d.DialogResult = DialogResult.None
                                    ' The valid speed is typed back so that the second Save goes
                                    ' through and closes the dialog.
                                    r2.Text = speed
                                    Find(Of Button)(d, "BTSave").PerformClick()
                                End Sub)
        Assert.True(stayed)
        Assert.Single(texts)
        Assert.Equal("RLD-Q", serie)
        ' After the save, the selection form shows the edited values, and the size change to 355
        ' reaches the fan description.
        Assert.Equal("40", Txt(f, "TBinfo_hs"))
        Assert.Equal("12.34", Txt(f, "TBinfo_VP"))
        Assert.StartsWith("RLD-Q 355", Txt(f, "TBinfo_FanDesc"))
    End Sub

    '--- Torque check

    <Fact>
    Public Sub Torque_ChecksDirectAndBeltDriveForTheSelectedFan()
        Dim f = Calculated()
        ' The dialog's values are copied while its handler runs, because only the copies are read
        ' after WithDialogs returns.
        Dim seen As New Dictionary(Of String, String)
        WithDialogs(Sub() Item(f, "TSMI35").PerformClick(),
                    Sub(d)
                        seen("fan") = Txt(d, "TBfanDesc")
                        seen("units") = String.Join(" ", {"LBconjNomMotUn", "LBtorquePartMotUn", "LBtorquePartidaUn"}.Select(Function(n) Find(Of Label)(d, n).Text))
                        Fill(d, "TBptInstKw=5", "TBptAbsKw=4", "TBrotVent=1750", "TBtPart=5", "TBconjNomMot=10", "TBconjPart=2.5", "TBmomInMot=0.1", "TBPD2Vent=2")
                        Find(Of RadioButton)(d, "RBdirect").PerformClick()
                        seen("direct") = Txt(d, "TBtorquePartidaVsMot")
                        seen("directInfo") = Txt(d, "TBtorqueInfo")
                        Find(Of RadioButton)(d, "RBtransmission").PerformClick()
                        ' Choosing belt drive before any pulley data is entered gives the
                        ' calculation error text.
                        seen("beltEmpty") = Txt(d, "TBtorqueInfo")
                        Fill(d, "TBrotMotor=1750", "TBdiamPoliaMot=100", "TBdiamPoliaVent=250", "TBpesoPoliaMot=5", "TBpesoPoliaVent=20")
                        seen("speed") = Txt(d, "TBvelRealVent")
                        seen("belt") = Txt(d, "TBtorquePartidaVsMot")
                    End Sub)
        Assert.Equal(Txt(f, "TBinfo_FanDesc"), seen("fan"))
        Assert.StartsWith("RLD-Q", seen("fan"))
        ' Direct: J = 0.1 + 2/4, a = (2π·1750/60)/5, T = J·a/9.81 against 10 × 2.5 kgf.m.
        Assert.Equal("kgf·m kgf·m kgf·m", seen("units"))
        ' a = 2π·1750/60/5 ≈ 183.26/5 ≈ 36.65 rad/s².
        Dim a = 2 * Math.PI * 1750 / 60 / 5
        ' Direct drive gives J = 0.1 + 2/4 = 0.6, so T = 0.6·36.65/9.81 ≈ 2.242 kgf·m, which is
        ' 2.242/25·100 ≈ 8.97 % of 10 × 2.5.
        Assert.Equal(Math.Round(0.6 * a / 9.81 / 25 * 100, 2).ToString, seen("direct"))
        Assert.StartsWith("MOTOR ADEQUADO!", seen("directInfo"))
        Assert.Equal("Erro de cálculo!", seen("beltEmpty"))
        ' Belt: fan 100 × 1750 / 250 = 700 rpm; the fan side is referred to the motor by (700/1750)².
        Assert.Equal("700", seen("speed"))
        ' The fan side is 0.5 + 20·0.125²/2 = 0.65625, scaled by 0.4² to 0.105. Adding the motor
        ' pulley term 5·0.05²/2 = 0.00625 and the motor's 0.1 gives J = 0.21125, so T ≈ 0.789
        ' kgf·m, about 3.16 %.
        Dim j = (0.5 + 20 * 0.125 ^ 2 / 2) * 0.4 ^ 2 + 5 * 0.05 ^ 2 / 2 + 0.1
        Assert.Equal(Math.Round(j * a / 9.81 / 25 * 100, 2).ToString, seen("belt"))
    End Sub

    <Fact>
    Public Sub Torque_AboveTheLimitIsNotAdequate()
        ' The torque form is built directly, with no selection form behind it.
        Using t As New FRMtorque("x")
            ' By the same formula, a = 2π·3000/60/0.5 ≈ 628.3 and J = 1 + 8/4 = 3, so T ≈ 192
            ' kgf·m against a motor torque of 1 × 1.
            Fill(t, "TBptInstKw=5", "TBptAbsKw=4", "TBrotVent=3000", "TBtPart=0.5", "TBconjNomMot=1", "TBconjPart=1", "TBmomInMot=1", "TBPD2Vent=8")
            Assert.StartsWith("MOTOR NÃO ADEQUADO!", Txt(t, "TBtorqueInfo"))
            Assert.Equal(Color.OrangeRed, Find(Of TextBox)(t, "TBtorquePartidaVsMot").BackColor)
        End Using
    End Sub

    Private Shared Function Txt(f As Control, name As String) As String
        Return Find(Of TextBox)(f, name).Text
    End Function

    ''' <summary>Types each "box=value" and leaves the box, which raises its Validated.</summary>
    Private Shared Sub Fill(f As Control, ParamArray values As String())
        For Each v In values
            ' Each entry is split on '=', so a value that itself contains '=' would be cut at its
            ' second '='.
            Dim tb = Find(Of TextBox)(f, v.Split("="c)(0))
            tb.Text = v.Split("="c)(1)
            ' Setting Text does not raise Validated. OnValidated is protected, so it is called
            ' through reflection to run the form's recalculation as a user leaving the box would.
            GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {EventArgs.Empty})
        Next
    End Sub

    '--- Test / production curves

    <Fact>
    Public Sub TestMode_IsSwitchedAndHidesEditAndExport()
        Dim f = Selection()
        ' Opens the admin dialog from its menu item, enables editing, picks test or production
        ' mode and saves.
        Dim teste As Action(Of Boolean) =
            Sub(testMode) WithDialogs(Sub() Item(f, "TSMI36").PerformClick(),
                                Sub(d)
                                    Find(Of Button)(d, "BTedit").PerformClick()
                                    Find(Of RadioButton)(d, If(testMode, "RbTest", "RbProduction")).Checked = True
                                    Find(Of Button)(d, "BTSave").PerformClick()
                                End Sub)
        ' In test mode, every edit and export button on the selection form must be hidden.
        teste(True)
        Assert.True(Variables.IsTeste)
        For Each b In {"BTedit", "BTexportEXCEL", "BTexportDLL", "BTexportTOTUS"}
            Assert.False(Find(Of Button)(f, b).Visible, b)
        Next
        ' Back in production mode, the edit and Excel export buttons return, while the DLL export
        ' button stays hidden.
        teste(False)
        Assert.False(Variables.IsTeste)
        Assert.True(Find(Of Button)(f, "BTedit").Visible)
        Assert.True(Find(Of Button)(f, "BTexportEXCEL").Visible)
        Assert.False(Find(Of Button)(f, "BTexportDLL").Visible)
    End Sub

    <Fact>
    Public Sub TestMode_PrintCarriesTheWatermark()
        ' A page drawn by CLSformPrinting's own PrintPage handler for a form with nothing to print.
        Dim inked As Func(Of Boolean, Integer) =
            Function(testMode)
                ' Sets the global that the print handler reads. Dispose clears it after the test.
                Variables.IsTeste = testMode
                Dim n As Integer
                ' The 850×1100 bitmap matches a letter page in hundredths of an inch, the unit
                ' print bounds use, and starts fully white.
                Using blank As New Form, page As New Bitmap(850, 1100), g = Graphics.FromImage(page)
                    g.Clear(Color.White)
                    Dim area As New Rectangle(0, 0, 850, 1100)
                    ' pd_PrintPage is a private handler, so it is invoked through reflection with
                    ' no sender and a page area covering the whole bitmap.
                    GetType(CLSformPrinting).GetMethod("pd_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New CLSformPrinting(blank, 7), {Nothing, New PrintPageEventArgs(g, area, area, Nothing)})
                    ' Every fourth pixel is sampled in both directions, 213 × 275 = 58,575
                    ' samples, and a sample counts as ink when its brightness is below 0.9.
                    For x = 0 To page.Width - 1 Step 4
                        For y = 0 To page.Height - 1 Step 4
                            If page.GetPixel(x, y).GetBrightness < 0.9 Then n += 1
                        Next
                    Next
                End Using
                Return n
            End Function
        ' With nothing to print, a production page stays white, while test mode marks more than
        ' 100 samples.
        Assert.Equal(0, inked(False))
        Assert.True(inked(True) > 100)
    End Sub

    '--- SQL Server paths with no server

    <Fact>
    Public Sub Start_WithTheShareButNoServer_FallsBackToSQLite()
        Variables.SQLitePath = Path.GetTempPath
        Variables.Con_Type = ""
        ' The log length is taken first so that only entries written by this start are searched.
        Dim before = Variables.PrgInfo.Count
        GlobalVariables.UnDic.Clear()
        ' InitializeProgram returns False here, as it does in the fixture, and must show no
        ' message box.
        Dim texts = WithDialogs(Sub() Assert.False(New CLSopenAllObjects().InitializeProgram(True)))
        Assert.Empty(texts)
        Assert.Contains("CLSconnection.SQL_ControlConnection = False", Variables.PrgInfo.Skip(before))
        Assert.Equal("SQLITE", Variables.Con_Type)
    End Sub

    <Fact>
    Public Sub UserSettings_WithNoServer_KeepTheLocalValues()
        Dim c As New CLSconnection
        ' With no server, reading the user settings leaves the language and the unit dictionary as
        ' they were.
        Dim units = GlobalVariables.UnDic.Count
        c.GetCustomValuesSQL()
        Assert.Equal("ENG", Variables.Language)
        Assert.Equal(units, GlobalVariables.UnDic.Count)
        Dim ok As Boolean = True
        ' ok starts as True, so the assert proves the call itself returned False.
        Dim texts = WithDialogs(Sub() ok = c.ChangeSQLlanguage(New Dictionary(Of String, String) From {{"Language", "POR"}}))
        Assert.False(ok)
        Assert.Equal({Msg(51)}, texts)
        Assert.False(c.ChangeSQLdefaultColor(False))
    End Sub

    <Fact>
    Public Sub Register_WithNoServer_OpensEmptyAndSavesNothing()
        Dim f = Selection()
        ' Starting at -1 shows whether the dialog handler ran at all.
        Dim rows As Integer = -1
        Dim texts = WithDialogs(Sub() Item(f, "TSMI28").PerformClick(),
                                Sub(d)
                                    rows = Find(Of DataGridView)(d, "DGVprincipal").Rows.Count
                                    Find(Of Button)(d, "BTedit").PerformClick()
                                    Find(Of Button)(d, "BTSave").PerformClick()
                                    ' After the failed save, the edit button is enabled again.
                                    Assert.True(Find(Of Button)(d, "BTedit").Enabled)
                                End Sub)
        Assert.Equal(0, rows)
        Assert.Single(texts)
        ' On the SQL branch the read gives an empty table and a change that reaches no server is refused with text 51.
        Variables.Con_Type = "SQL"
        Dim m As New CLSmaintenance
        Assert.Equal(0, m.GetTable_28().Rows.Count)
        Dim t As New DataTable
        ' A one-row table with the two power columns is the change handed to the SQL edit.
        t.Columns.Add("Potencia", GetType(Double)) : t.Columns.Add("PotenciaKWref", GetType(Double))
        t.Rows.Add(1.5, 1.1)
        m.Set_TableTransfer = t
        Dim ok As Boolean = True
        Assert.Equal({Msg(51)}, WithDialogs(Sub() ok = m.EditTable_28()))
        Assert.False(ok)
    End Sub

    <Fact>
    Public Sub AttenuatorRebuild_WithNoServer_ShowsText51()
        Dim f = Selection()
        Assert.Equal({Msg(51)}, WithDialogs(Sub() Item(f, "TSMI22").PerformClick()))
    End Sub

    <Fact>
    Public Sub SQLiteBuild_WithNoServer_LeavesAnOpenableFileAndResetsTheProgress()
        Dim f = Selection()
        ' SQLite_Click is a private handler, so it is invoked through reflection with no sender.
        Dim click = GetType(FRMselection).GetMethod("SQLite_Click", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Answering No shows only text 29 and leaves the SQLite connection string unchanged.
        Dim no = WithDialogs(Sub() click.Invoke(f, {Nothing, EventArgs.Empty}), Sub(d) Answer(d, "No"))
        Assert.Equal({Msg(29)}, no)
        Assert.Equal(saved(1), Variables.CONSQLite)
        ' With no server the copy finds no table: the empty file is still encrypted and the program's connection now opens it.
        Dim yes = WithDialogs(Sub() click.Invoke(f, {Nothing, EventArgs.Empty}), Sub(d) Answer(d, "Yes"))
        Assert.Equal(2, yes.Count)
        ' Answering Yes first shows the same text 29 and then one more box.
        Assert.Equal(no(0), yes(0))
        Assert.True(File.Exists(Path.Combine("C:\SOLVEVIK", "SOLVEVIK_DB.db")))
        Assert.True(New CLSconnection().SQLite_ControlConnection())
        ' The progress label is back at "0 %" once the build has finished.
        Assert.Equal("0 %", Item(f, "TslProgress").Text)
    End Sub

End Class
