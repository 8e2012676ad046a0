Imports System.IO
Imports System.Reflection
Imports SOLVEVIK.Module
Imports SOLVEVIK.Values
Imports SOLVEVIK.Values.GlobalVariables
Imports SOLVEVIK.View
Imports Xunit

''' <summary>
''' The settings jobs of FRMselection in SQLite mode (language, units, connection, default colour):
''' each is driven from its menu, written to the settings file and read back by a new start.
''' </summary>
<Collection("Catalogue")>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' The settings file has a fixed path. The constructor and Dispose delete it, so every test
    ''' starts from the file the start writes anew.
    ''' </summary>
    Private Shared ReadOnly SettingsFile As String = Path.Combine("C:\SOLVEVIK", "CustomSettingsSOLVEVIK.txt")

    Public Sub New()
        File.Delete(SettingsFile)
        ' The start must open no window when the file is missing. It writes the default file,
        ' which later tests read as the baseline.
        Assert.Empty(Restart())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deleting and restarting again leaves the defaults in the file, Variables and UnDic for
        ' the next test.
        File.Delete(SettingsFile)
        Restart()
    End Sub

    ''' <summary>
    ''' The program's start as a new process runs it: the values as they are before the start, then
    ''' InitializeProgram. Returns the texts of the windows it opened; onDialog works with them.
    ''' </summary>
    Private Shared Function Restart(Optional onDialog As Action(Of Form) = Nothing, Optional ByRef stopped As Boolean = False) As List(Of String)
        ' These values are put back to what they hold before the program's first start, so each
        ' call behaves like a fresh process.
        Variables.Con_Type = "" : Variables.CONSQLite = "" : Variables.CONSQLiteUseDefaultConnection = False
        Variables.Language = "ENG" : Variables.LanguageReports = "ENG" : Variables.DefaultColor = True
        ' UnDic is cleared so that only the units the start reads from the file end up in it.
        UnDic.Clear()
        Dim result As Boolean
        ' Any window the start opens is handed to onDialog and its text returned. The Boolean
        ' result goes to stopped: it is True when a unit line cannot be read, and False once the
        ' start got past the connection dialog.
        Dim texts = WithDialogs(Sub() result = New CLSopenAllObjects().InitializeProgram(True), onDialog)
        stopped = result
        Return texts
    End Function

    Private Shared Function Value(key As String) As String
        ' Lines are key[:::]value. The separator is part of the match, so Language does not also
        ' hit Language reports. Substring skips the key plus the 5 separator characters:
        ' Language[:::]POR gives 8 + 5 = 13 and returns POR. Single throws on a missing or
        ' repeated key.
        Return File.ReadAllLines(SettingsFile).Single(Function(l) l.StartsWith(key & "[:::]")).Substring(key.Length + 5)
    End Function

    ''' <summary>Opens FRMselection, clicks a settings menu item and hands its dialog to onDialog.</summary>
    Private Shared Sub FromMenu(item As String, onDialog As Action(Of Form), Optional check As Action(Of FRMselection) = Nothing)
        Using frm As New FRMselection
            ' The form is shown so that its menus exist and its load handling runs before the
            ' click.
            frm.Show()
            ' Searches every ToolStrip and every item at any depth, so the item is found whichever
            ' menu holds it.
            Dim menu = Strips(frm).SelectMany(Function(t) Items(t.Items)).Single(Function(i) i.Name = item)
            WithDialogs(Sub() menu.PerformClick(), onDialog)
            ' check runs after the dialog has closed but before Using disposes the form.
            If check IsNot Nothing Then check(frm)
        End Using
    End Sub

    Private Shared Function Strips(c As Control) As IEnumerable(Of ToolStrip)
        ' Recurses into child controls, but yields a ToolStrip without looking inside it.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) If(TypeOf x Is ToolStrip, {CType(x, ToolStrip)}, Strips(x)))
    End Function

    Private Shared Function Items(list As ToolStripItemCollection) As IEnumerable(Of ToolStripItem)
        ' A drop-down's children come before the item itself. Single only needs each name to be
        ' unique, so this order does not affect the lookup.
        Return list.Cast(Of ToolStripItem).SelectMany(Function(i) If(TypeOf i Is ToolStripDropDownItem, Items(CType(i, ToolStripDropDownItem).DropDownItems).Concat({i}), {i}))
    End Function

    Private Shared Sub Raise(c As Control, name As String)
        ' The method is looked up on Control but invoked on the real control, so an override such
        ' as CheckBox's OnClick runs and toggles the box like a click.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Click(d As Form, button As String)
        Find(Of Button)(d, button).PerformClick()
    End Sub

    <Fact>
    Public Sub Language_AppAndReports_CaptionsFollow_AndSurviveRestart()
        ' Each dialog opens on its own type's language: reports ESP is set first, then the
        ' application dialog must still show ENG.
        For Each pick In {("TSMreportsLanguage", "RB_ESP"), ("TSMappLanguage", "RB_POR")}
            ' Both dialogs start on ENG because Restart set both languages to ENG. The check after
            ' each dialog expects the Portuguese LB_hs caption only once the application language
            ' has changed.
            FromMenu(pick.Item1, Sub(d)
                                     Assert.True(Find(Of RadioButton)(d, "RB_ENG").Checked)
                                     Click(d, "BTedit")
                                     Find(Of RadioButton)(d, pick.Item2).Checked = True
                                     Click(d, "BTSave")
                                 End Sub,
                     Sub(frm) Assert.Equal(If(pick.Item1 = "TSMappLanguage", "Pressão estática", "Static pressure"), Find(Of Label)(frm, "LB_hs").Text))
        Next
        ' The application language and the reports language are saved under separate keys.
        Assert.Equal(("POR", "ESP"), (Value("Language"), Value("Language reports")))

        Assert.Empty(Restart())
        Assert.Equal(("POR", "ESP"), (Variables.Language, Variables.LanguageReports))
        Using frm As New FRMselection
            ' The new form is never shown, yet its caption is already Portuguese, so captions are
            ' set while the form is built.
            Assert.Equal("Pressão barométrica", Find(Of Label)(frm, "LBpressure").Text)
        End Using

        ' A stored reports language that the dialog does not offer, saved with none checked,
        ' then the dialog opened again.
        Variables.LanguageReports = "DEU"
        ' No assertion follows: both rounds pass only if neither opening nor saving throws.
        For Each round In {1, 2}
            FromMenu("TSMreportsLanguage", Sub(d)
                                               Click(d, "BTedit")
                                               Click(d, "BTSave")
                                           End Sub)
        Next
    End Sub

    <Fact>
    Public Sub Units_FrmUn_ValuesAndCaptionsInChosenUnits_AndSurviveRestart()
        FromMenu("TSMfrmSelection", Sub(d)
                                        Click(d, "BTedit")
                                        Find(Of RadioButton)(d, "RB_12").Checked = True
                                        Click(d, "BTSave")
                                    End Sub,
                 Sub(frm)
                     ' Altitude 0 m is 760 mmHg, shown in kPa.
                     Assert.Equal(101.3D, Decimal.Parse(Find(Of TextBox)(frm, "TB_pb").Text))
                     Assert.Equal("kPa", Find(Of Label)(frm, "LBunit_pb").Text)
                 End Sub)
        ' Only the selection's key changes; FRMcurve 1 stays at 11.
        Assert.Equal("12", Value("FRMselection 1"))
        Assert.Equal("11", Value("FRMcurve 1"))

        Assert.Empty(Restart())
        ' UnDic keys are the upper-case form name and the type number. Worked: 760 × 0.133322 ≈
        ' 101.3, the kPa value shown before the restart.
        Assert.Equal(0.133322, UnDic("FRMSELECTION 1").CoefToMultiple)
        Using frm As New FRMselection
            Assert.Equal("kPa", Find(Of Label)(frm, "LBunit_pb").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Units_FrmUnSingle_LabelChooses_BoxShowsEveryUnit_AndSurviveRestart()
        Dim shown As New Dictionary(Of String, String)
        Using frm As New FRMselection
            frm.Show()
            ' Double-clicking the unit label opens the single-unit chooser, where RB_42 gives Pa.
            WithDialogs(Sub() Raise(Find(Of Label)(frm, "LB_hs"), "OnDoubleClick"),
                        Sub(d)
                            Find(Of RadioButton)(d, "RB_42").Checked = True
                            Click(d, "BTSave")
                        End Sub)
            Assert.Equal("Pa", Find(Of Label)(frm, "LBunit_hs").Text)
            Find(Of TextBox)(frm, "TB_hs").Text = "100"
            ' Double-clicking the box instead opens a view of its value in every unit, with BTSave
            ' hidden.
            WithDialogs(Sub() Raise(Find(Of TextBox)(frm, "TB_hs"), "OnDoubleClick"),
                        Sub(d)
                            Assert.False(Find(Of Button)(d, "BTSave").Visible)
                            For Each tb In d.Controls.OfType(Of TextBox)
                                ' The values are kept by name so the assertion below can pick the
                                ' three boxes whatever their order.
                                shown(tb.Name) = tb.Text
                            Next
                        End Sub)
        End Using
        ' 100 Pa in mmH2O, Pa and inH2O.
        Assert.Equal({10.1972D, 100D, 0.4015D}, {shown("TB_41"), shown("TB_42"), shown("TB_43")}.Select(Function(t) Decimal.Parse(t)))
        ' The choice made from the label is saved under FRMselection 4, and after the restart
        ' UnDic holds unit 42 for that key.
        Assert.Equal("42", Value("FRMselection 4"))

        Assert.Empty(Restart())
        Assert.Equal(42S, UnDic("FRMSELECTION 4").IdUn)
    End Sub

    <Fact>
    Public Sub Connection_EditExampleDefaultSave_AndStartAsksAgainWhenItDoesNotOpen()
        Dim missing = "Data Source=missing/SOLVEVIK_DB.db; Version=3;"
        FromMenu("TSMsetConnection", Sub(d)
                                         Dim tb = Find(Of TextBox)(d, "TBSQLITEconnection")
                                         Dim cb = Find(Of CheckBox)(d, "CbDefaultConnection")
                                         Click(d, "BTSQLITEedit")
                                         ' The example fills the fixed path. Clicking the default
                                         ' checkbox replaces it with the database next to the
                                         ' program's startup path.
                                         Click(d, "BTSQLITEexample")
                                         Assert.Equal("Data Source=C:\SOLVEVIK\SOLVEVIK_DB.db; Version=3;", tb.Text)
                                         Raise(cb, "OnClick")
                                         Assert.Equal("Data Source=" & Path.Combine(Application.StartupPath, "SOLVEVIK_DB.db") & "; Version=3;", tb.Text)
                                         Click(d, "BTSQLITEsave")
                                         ' Saving writes the default flag at once, while the
                                         ' dialog is still open.
                                         Assert.Equal("1", Value("SQLite use default connection"))
                                         Click(d, "BTSQLITEedit")
                                         ' A second click clears the default, so the typed missing
                                         ' path is kept and saved with flag 0.
                                         Raise(cb, "OnClick")
                                         tb.Text = missing
                                         Click(d, "BTSQLITEsave")
                                     End Sub)
        Assert.Equal((missing, "0"), (Value("SQLite connection string"), Value("SQLite use default connection")))

        ' The start cannot open it and shows FRMconnection; the connection saved there is used.
        Dim stopped As Boolean
        ' The start cannot open the missing database and shows the connection dialog with the
        ' saved string. The path saved there lets the start go on, so stopped is False and this
        ' dialog is the only window.
        Dim texts = Restart(Sub(d)
                                Assert.Equal("Data Source=missing/SOLVEVIK_DB.db; Version=3;", Find(Of TextBox)(d, "TBSQLITEconnection").Text)
                                Click(d, "BTSQLITEedit")
                                Find(Of TextBox)(d, "TBSQLITEconnection").Text = "Data Source=SOLVEVIK_DB.db; Version=3"
                                Click(d, "BTSQLITEsave")
                            End Sub, stopped)
        Assert.False(stopped)
        Assert.Single(texts)
        ' A catalogue text read through the new connection shows the database opened.
        Assert.Equal("C:\SOLVEVIK", New ObjectLookUp().GetText(24, "ENG"))

        ' Saved again unchanged (the box shows the string without its password), then a new start.
        FromMenu("TSMsetConnection", Sub(d)
                                         Click(d, "BTSQLITEedit")
                                         Click(d, "BTSQLITEsave")
                                     End Sub)
        ' After saving unchanged, a new start must open no window.
        Assert.Empty(Restart())
        Assert.Equal("C:\SOLVEVIK", New ObjectLookUp().GetText(24, "ENG"))
    End Sub

    <Fact>
    Public Sub DefaultColor_Off_ColoursFromCatalogue_AndSurviveRestart()
        FromMenu("TSMsetDefaultColor", Sub(d)
                                           Click(d, "BTedit")
                                           Find(Of CheckBox)(d, "CBxDefaultColor").Checked = False
                                           Click(d, "BTsave")
                                       End Sub)
        ' Saving changes Variables.DefaultColor at once, and the file holds 0.
        Assert.False(Variables.DefaultColor)
        Assert.Equal("0", Value("Default color"))

        Assert.Empty(Restart())
        Assert.False(Variables.DefaultColor)
        Using frm As New FRMselection
            ' The colours are compared as ARGB values, because Color equality also compares names,
            ' and a named colour would not equal an ARGB one.
            Assert.Equal(Color.FromArgb(235, 242, 250).ToArgb, Find(Of TextBox)(frm, "TBinfo_q").BackColor.ToArgb)
            Assert.Equal(Color.FromArgb(0, 51, 102).ToArgb, Find(Of GroupBox)(frm, "GBinformations").ForeColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Start_MergesFileWithDefaults_KeepsKnownKeys_DropsUnknownAndRepeated_AddsMissing()
        ' The file written by the constructor's start is the baseline of defaults, in its order.
        Dim defaults = File.ReadAllLines(SettingsFile)
        ' The file gets a known key with a new value, an unknown key twice, and a language the
        ' dialogs do not offer.
        File.WriteAllLines(SettingsFile, {"FRMcurve 3[:::]33", "Old key[:::]1", "Old key[:::]2", "Language[:::]ITA"})
        Assert.Empty(Restart())
        Dim lines = File.ReadAllLines(SettingsFile)
        ' The merged file keeps the default order and count: the two known values survive, Old key
        ' is dropped both times, and every missing key comes back with its default.
        Assert.Equal(defaults.Select(Function(l) If(l.StartsWith("FRMcurve 3["), "FRMcurve 3[:::]33", If(l.StartsWith("Language["), "Language[:::]ITA", l))), lines)
        Assert.Equal("ITA", Variables.Language)
        ' FRMcurve 3 now points at unit 33, whose CoefToAdd is 273.15.
        Assert.Equal(273.15, UnDic("FRMCURVE 3").CoefToAdd)
    End Sub

    <Fact>
    Public Sub ChangeTXT_MatchesKeyIgnoringCase_FirstLineOnly_KeepsKeyText()
        Dim count = File.ReadAllLines(SettingsFile).Length
        ' Keys match regardless of case, and the line keeps its own spelling. The unknown key adds
        ' nothing, yet ChangeTXT still returns True.
        Assert.True(New CLSconnection().ChangeTXT(New Dictionary(Of String, String) From {{"frmselection 18", "183"}, {"FRMSELECTION 1", "13"}, {"No such key", "1"}}))
        Dim lines = File.ReadAllLines(SettingsFile)
        Assert.Contains("FRMselection 1[:::]13", lines)
        Assert.Contains("FRMselection 18[:::]183", lines)
        ' The line count is unchanged, so nothing was appended.
        Assert.Equal(count, lines.Length)
        File.Delete(SettingsFile)
        ' With the file gone, even an empty dictionary throws FileNotFoundException.
        Assert.Throws(Of FileNotFoundException)(Function() New CLSconnection().ChangeTXT(New Dictionary(Of String, String)))
    End Sub

    <Fact>
    Public Sub Start_StopsOnAnUnreadableUnitLine_KeepingTheValuesBeforeIt()
        ' Language gets a new value, and FRMcurve 2 gets x, which is not a unit id.
        Dim lines = File.ReadAllLines(SettingsFile).Select(Function(l) If(l.StartsWith("Language["), "Language[:::]POR", If(l.StartsWith("FRMcurve 2["), "FRMcurve 2[:::]x", l))).ToArray
        File.WriteAllLines(SettingsFile, lines)
        Dim stopped As Boolean
        Dim texts = Restart(Nothing, stopped)
        ' The start stops and shows a single message.
        Assert.True(stopped)
        Assert.Equal({"The file can´t be read! Function GetCustomValuesTXT()"}, texts)
        ' Reading stops at the bad line: Language and FRMcurve 1 before it are kept, and FRMcurve
        ' 3 after it is never loaded.
        Assert.Equal("POR", Variables.Language)
        Assert.True(UnDic.ContainsKey("FRMCURVE 1"))
        Assert.False(UnDic.ContainsKey("FRMCURVE 3"))
    End Sub

End Class
