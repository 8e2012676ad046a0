Imports System.IO
Imports System.Reflection
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values
Imports SOLVEVIK.View
Imports Xunit

''' <summary>
''' The exports: the selection to Excel, the proposal return file and the fan
''' curve to Excel, each started from the button or menu item the user clicks. The Excel stand-in
''' writes ~/SOLVEVIK_Excel/&lt;time&gt;.txt each time Excel is shown; the proposal files lie in
''' Variables.Proposta_FileAddress.
''' </summary>
<Collection("Catalogue")>
Public Class ExportTests

    ''' <summary>
    ''' NewSheets compares this folder's file list before and after an action, so files already in
    ''' it are never read or deleted.
    ''' </summary>
    Private Shared ReadOnly ExcelFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "SOLVEVIK_Excel")
    ''' <summary>
    ''' The proposal tests overwrite this file and Answer directly; the shared Catalogue collection
    ''' keeps xUnit from running these tests in parallel with each other.
    ''' </summary>
    Private Shared ReadOnly Proposal As String = Path.Combine(Variables.Proposta_FileAddress, Variables.Proposta_FileName)
    Private Shared ReadOnly Answer As String = Path.Combine(Variables.Proposta_FileAddress, Variables.Retorno_FileName)

    ''' <summary>
    ''' Expected message texts come from the same ObjectLookUp table and language the forms use, so
    ''' the assertions hold whatever Variables.Language is set to.
    ''' </summary>
    Private Shared Function Text(code As Short) As String
        Return New ObjectLookUp().GetText(code, Variables.Language)
    End Function

    ''' <summary>Picks a list entry and raises what a user's pick raises.</summary>
    Private Shared Sub Pick(cb As ComboBox, entry As String)
        ' FindStringExact gives -1 for a missing entry, which clears the selection; the next
        ' assert then fails before any handler runs.
        cb.SelectedIndex = cb.FindStringExact(entry)
        Assert.NotEqual(-1, cb.SelectedIndex)
        ' Setting SelectedIndex in code never raises SelectionChangeCommitted, so the protected
        ' method is invoked by reflection to run the form's handlers, which fill the lists that
        ' depend on this choice.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cb, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action; returns (and removes) the sheets the Excel stand-in wrote meanwhile, as rows of cells.</summary>
    Private Shared Function NewSheets(action As Action) As List(Of String()())
        ' CreateDirectory does nothing if the folder exists, and it keeps GetFiles from throwing
        ' on the first run.
        Directory.CreateDirectory(ExcelFolder)
        Dim before As New HashSet(Of String)(Directory.GetFiles(ExcelFolder))
        action()
        ' Only files absent before the action count; sorting by path fixes the order of the
        ' returned sheets.
        Dim written = Directory.GetFiles(ExcelFolder).Where(Function(f) Not before.Contains(f)).OrderBy(Function(f) f).ToList
        ' Each file becomes one sheet: each line is a row, and its tab-separated fields are the
        ' cells.
        Dim sheets = written.Select(Function(f) File.ReadAllLines(f).Select(Function(l) l.Split(ControlChars.Tab)).ToArray).ToList
        ' Deleting the sheets once they are read leaves the folder as it was, so the next
        ' NewSheets sees only its own files.
        written.ForEach(AddressOf File.Delete)
        Return sheets
    End Function

    ''' <summary>
    ''' Returns the texts of the dialogs the click opened; the tests treat an empty list as a click
    ''' that raised no message.
    ''' </summary>
    Private Shared Function Click(f As Form, button As String) As List(Of String)
        Return WithDialogs(Sub() Find(Of Button)(f, button).PerformClick())
    End Function

    ''' <summary>3000 m3/h at 35 mmH2O calculated on FRMselection, the first result row picked.</summary>
    Private Shared Function Selection(serie As String, arrangement As String) As FRMselection
        Dim f As New FRMselection
        f.Show()
        ' Only the fan type goes through Pick, so its handler fills CBserieLine; series and
        ' arrangement are then set by index alone.
        Pick(Find(Of ComboBox)(f, "CBfanType"), "Centrifugal fans")
        Find(Of ComboBox)(f, "CBserieLine").SelectedIndex = Find(Of ComboBox)(f, "CBserieLine").FindStringExact(serie)
        Find(Of ComboBox)(f, "CBarrangement").SelectedIndex = Find(Of ComboBox)(f, "CBarrangement").FindStringExact(arrangement)
        Find(Of TextBox)(f, "TB_q").Text = "3000"
        Find(Of TextBox)(f, "TB_hs").Text = "35"
        ' A calculation that raises any message fails the test here.
        Assert.Empty(Click(f, "BTcalculate"))
        Dim grid = Find(Of DataGridView)(f, "DGVresult")
        Assert.NotEqual(0, grid.Rows.Count)
        ' WinForms throws if CurrentCell is a hidden cell, hence the first visible one; row 0
        ' becomes CurrentRow, which the export reads.
        grid.CurrentCell = grid.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        grid.Rows(0).Selected = True
        Return f
    End Function

    ' ---------------------------------------------------------------- selection to Excel

    <Fact>
    Public Sub ExportExcel_WritesSelectionLabelsAndValues()
        Using f = Selection("RLD-Q", "3")
            ' Exactly one sheet must appear, and the export must raise no message.
            Dim rows = Assert.Single(NewSheets(Sub() Assert.Empty(Click(f, "BTexportEXCEL"))))
            ' Labels in column 0 become keys; a repeated label would make ToDictionary throw, so
            ' labels must also be unique.
            Dim sheet = rows.ToDictionary(Function(r) r(0), Function(r) r(1))
            Assert.Equal({"Descrição", Find(Of TextBox)(f, "TBinfo_FanDesc").Text}, rows(0))
            For Each name In {"t", "pb", "Ro", "q", "hs", "HT", "HTST", "HSST", "VD", "REND", "R2", "PABST", "PABSE", "VP", "rwa"}
                ' Each info caption must map to the exact text shown in its box.
                Assert.Equal(Find(Of TextBox)(f, "TBinfo_" & name).Text, sheet(Find(Of Label)(f, "LBinfo_" & name).Text))
            Next
            Assert.Equal("3000", sheet(Find(Of Label)(f, "LBinfo_q").Text))
            Assert.Equal("60", sheet(Find(Of GroupBox)(f, "GBHz").Text))
            Assert.Equal("4", sheet(Find(Of GroupBox)(f, "GBpoles").Text))
            ' Motor power for the absorbed power, arrangement, 60 Hz and 4 poles (GetPower).
            Assert.Equal("1", sheet(Find(Of Label)(f, "LBunit_PABSE").Text))
            ' The inverter flag is written as the Boolean's text.
            Assert.Equal("False", sheet(Find(Of CheckBox)(f, "CBinverter").Text))
        End Using
    End Sub

    ''' <summary>
    ''' Each check stops both exports with the same message: a blank VD gives 53 while a row is
    ''' selected, and no selected row gives 52.
    ''' </summary>
    <Fact>
    Public Sub Exports_StopWithoutCompleteSelection()
        ' A valid PROPOSTA line keeps the proposal file from being the reason the return export
        ' stops.
        File.WriteAllLines(Proposal, {"PROPOSTA|1"})
        ' Any rewrite of the return file would replace this marker.
        File.WriteAllText(Answer, "old")
        Using f = Selection("RLD-Q", "3")
            Dim grid = Find(Of DataGridView)(f, "DGVresult")
            Dim sheets = NewSheets(Sub()
                                       Find(Of TextBox)(f, "TBinfo_VD").Text = ""
                                       Assert.Equal({Text(53)}, Click(f, "BTexportEXCEL"))
                                       Assert.Equal({Text(53)}, Click(f, "BTexportTOTUS"))
                                       grid.ClearSelection()
                                       Assert.Equal({Text(52)}, Click(f, "BTexportEXCEL"))
                                       Assert.Equal({Text(52)}, Click(f, "BTexportTOTUS"))
                                   End Sub)
            Assert.Empty(sheets)
            Assert.Equal("old", File.ReadAllText(Answer))
        End Using
    End Sub

    ''' <summary>
    ''' With arrangement 4 the export asks message 40. Left unanswered, the prompt stops the export;
    ''' answered Yes, the export goes on with the inverter on.
    ''' </summary>
    <Fact>
    Public Sub ExportExcel_DirectDrive_NeedsInverterForPoles()
        Using f = Selection("CBX-A", "4")
            ' Declining the inverter leaves no pole count: nothing is exported.
            Dim sheets = NewSheets(Sub() Assert.Equal({Text(40)}, Click(f, "BTexportEXCEL")))
            Assert.Empty(sheets)
            ' The second argument runs on each dialog; setting DialogResult to Yes answers message
            ' 40 positively.
            sheets = NewSheets(Sub() Assert.Equal({Text(40)}, WithDialogs(Sub() Find(Of Button)(f, "BTexportEXCEL").PerformClick(),
                                                                         Sub(box) box.DialogResult = DialogResult.Yes)))
            Dim sheet = Assert.Single(sheets).ToDictionary(Function(r) r(0), Function(r) r(1))
            Assert.Equal("True", sheet(Find(Of CheckBox)(f, "CBinverter").Text))
            Assert.True(sheet.ContainsKey(Find(Of GroupBox)(f, "GBpoles").Text))
        End Using
    End Sub

    ' ---------------------------------------------------------------- proposal return file

    <Fact>
    Public Sub ExportTotus_WritesReturnFile()
        ' The first PROPOSTA line, including its extra field, becomes the return file's first line
        ' verbatim.
        File.WriteAllLines(Proposal, {"CLIENTE|ACME", "PROPOSTA|4711|2", "PROPOSTA|9999"})
        File.WriteAllText(Answer, "old")
        Using f = Selection("RLD-Q", "3")
            Assert.True(Find(Of Button)(f, "BTexportTOTUS").Visible)
            Assert.Empty(Click(f, "BTexportTOTUS"))
            Dim written = File.ReadAllText(Answer)
            Dim lines = written.Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal("PROPOSTA|4711|2", lines(0))
            Assert.Equal("", lines.Last)
            ' The series is written with a space instead of the hyphen, and the voltage with a
            ' trailing "V".
            For Each expected In {"q|3000", "serie|RLD Q", "CHARS|" & CStr(Find(Of DataGridView)(f, "DGVresult").CurrentRow.Cells("CHARS").Value),
                                  "FanDesc|" & Find(Of TextBox)(f, "TBinfo_FanDesc").Text, "ARRANJO|3", "FASES|3", "HZ|60", "POLOS|4",
                                  "MOTOR_CV|1", "TIPO_MOTOR|IR3", "TENSAO|" & Find(Of ComboBox)(f, "CBtensao").Text & "V", "INVERSOR|False"}
                Assert.Contains(expected, lines)
            Next
            ' The old content is replaced, not appended to.
            Assert.DoesNotContain("old", written)
            ' Closing keeps the written file.
            f.Close()
            ' Unlike ClosingSelection_LeavesEmptyReturnFile, closing after an export leaves the
            ' written content in place.
            Assert.Equal(written, File.ReadAllText(Answer))
        End Using
    End Sub

    <Fact>
    Public Sub ExportTotus_WithoutProposalLine_KeepsReturnFile()
        File.WriteAllText(Answer, "old")
        Using f = Selection("RLD-Q", "3")
            ' The proposal file is removed after the form is shown, so it is looked up at click
            ' time; the message quotes the full path.
            File.Delete(Proposal)
            Assert.Equal({"The file: [" & Proposal & "] can´t be found!"}, Click(f, "BTexportTOTUS"))
            ' " PROPOSTAS " trims to PROPOSTAS, which does not equal PROPOSTA, so no line matches
            ' and the answer stays "old".
            File.WriteAllLines(Proposal, {"CLIENTE|ACME", " PROPOSTAS |1"})
            Assert.Equal({"The [PROPOSTA] value is empty!"}, Click(f, "BTexportTOTUS"))
            Assert.Equal("old", File.ReadAllText(Answer))
            ' The first field is trimmed before it is compared.
            File.WriteAllLines(Proposal, {" PROPOSTA |7"})
            Assert.Empty(Click(f, "BTexportTOTUS"))
            ' The key is trimmed only for the comparison; the line itself is copied untrimmed.
            Assert.StartsWith(" PROPOSTA |7" & vbCrLf, File.ReadAllText(Answer))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSelection_LeavesEmptyReturnFile()
        ' Deleting the file first proves that closing creates it; FileInfo.Length throws if the
        ' file is missing, so the assert also demands that it exists.
        If File.Exists(Answer) Then File.Delete(Answer)
        Using f As New FRMselection
            f.Show()
            f.Close()
        End Using
        Assert.Equal(0L, New FileInfo(Answer).Length)
    End Sub

    ' ---------------------------------------------------------------- curve to Excel

    Private Shared Sub Choose(f As Form, fanType As String, serie As String, arrangement As String, size As String, rotation As String)
        ' The order matters: each Pick's handler fills the next list from the previous choice,
        ' while the rotation is typed as plain text.
        Pick(Find(Of ComboBox)(f, "CBfanType"), fanType)
        Pick(Find(Of ComboBox)(f, "CBserieLine"), serie)
        Pick(Find(Of ComboBox)(f, "CBarrangement"), arrangement)
        Pick(Find(Of ComboBox)(f, "CBsize"), size)
        Find(Of TextBox)(f, "TBrotation").Text = rotation
    End Sub

    <Fact>
    Public Sub ExportCurve_FromMenu_WritesCurvePoints()
        Using f As New FRMselection
            f.Show()
            ' The export form opens from the curve drop-down of the main tool strip, found by the
            ' item's text.
            Dim menu = CType(Find(Of ToolStrip)(f, "TSprincipal").Items("TSDDBcurve"), ToolStripDropDownButton)
            Dim item = menu.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Export fan curve")
            Dim sheets As List(Of String()()) = Nothing
            ' The sheets are gathered inside the dialog callback, while the export dialog is open,
            ' so only its export button's output counts.
            Dim opened = WithDialogs(Sub() item.PerformClick(),
                                     Sub(dialog)
                                         Choose(dialog, "Centrifugal fans", "RLD-Q", "3", "400", "1012")
                                         ' A value of 10 gives 11 curve points, rows 1 to 11 after
                                         ' the header row.
                                         Find(Of TextBox)(dialog, "TBpoint").Text = "10"
                                         sheets = NewSheets(Sub() Find(Of Button)(dialog, "BTexportEXCEL").PerformClick())
                                     End Sub)
            Assert.Single(opened)
            Dim rows = Assert.Single(sheets)
            Assert.Equal({"Flow (m³/h)", "Static pressure (mmH2O)", "Total pressure (mmH2O)", "Efficiency (%)", "Pressure number"}, rows(0))
            ' Ten steps from LI 8 to LS 420 of the pressure number.
            Assert.Equal(12, rows.Length)
            Assert.Equal(8D, CDec(rows(1)(4)))
            Assert.Equal(420D, CDec(rows(11)(4)))
            Dim flows = rows.Skip(1).Select(Function(r) CDec(r(0))).ToList
            ' Flow falls row by row as the pressure number rises from 8 to 420.
            Assert.Equal(flows.OrderByDescending(Function(q) q), flows)
        End Using
    End Sub

    <Fact>
    Public Sub ExportCurve_FanTypeChoice_Type1AirThrow()
        Using f As New FRMexportCurve
            f.Show()
            Pick(Find(Of ComboBox)(f, "CBfanType"), "Axial fans")
            ' The series list is bound to rows with a SerieLinha column; choosing axial fans
            ' leaves out the centrifugal RLD-Q.
            Dim series = Find(Of ComboBox)(f, "CBserieLine").Items.Cast(Of DataRowView).Select(Function(r) CStr(r("SerieLinha"))).ToList
            Assert.Contains("CMW", series)
            Assert.DoesNotContain("RLD-Q", series)
            Choose(f, "Axial fans", "CMW", "4", "450", "1700")
            ' Before a pole count and motor power are chosen, the export stops with message 44 and
            ' writes nothing.
            Assert.Equal({Text(44)}, Click(f, "BTexportEXCEL"))
            Find(Of RadioButton)(f, "RBp4").PerformClick()
            Pick(Find(Of ComboBox)(f, "CBpower"), "0.5")
            Dim rows = Assert.Single(NewSheets(Sub() Assert.Empty(Click(f, "BTexportEXCEL"))))
            Assert.Equal({"Air velocity (m/s)", "Distance (m)", "Half width (m)"}, rows(0))
            ' The catalogue's air-throw points of CMW 450, 0.5 cv, 60 Hz, 4 poles: three isovels of 7 points.
            Assert.Equal(22, rows.Length)
            Assert.Equal(0.23, CDbl(rows(1)(2)))
            ' Seven rows share velocity 3, one isovel.
            Assert.Equal(7, rows.Skip(1).Count(Function(r) r(0) = "3"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportCurve_BottomReturnLine()
        Using f As New FRMexportCurve
            f.Show()
            Choose(f, "Centrifugal fans", "CBX-A", "4", "450", "1200")
            ' A value of 4 gives 5 points plus the header, 6 rows.
            Find(Of TextBox)(f, "TBpoint").Text = "4"
            Dim rows = Assert.Single(NewSheets(Sub() Assert.Empty(Click(f, "BTexportEXCEL"))))
            Assert.Equal(6, rows.Length)
            Assert.True(rows.Skip(1).All(Function(r) CDec(r(0)) > 0))
        End Using
    End Sub

    ''' <summary>
    ''' Each missing choice gives its own message in turn (19, 37, 43, 46), and jet fans get a fixed
    ''' text; no sheet is written for any of them.
    ''' </summary>
    <Fact>
    Public Sub ExportCurve_ChecksBeforeExport()
        Using f As New FRMexportCurve
            f.Show()
            Dim sheets = NewSheets(Sub()
                                       Assert.Equal({Text(19)}, Click(f, "BTexportEXCEL"))
                                       Pick(Find(Of ComboBox)(f, "CBserieLine"), "RLD-Q")
                                       Assert.Equal({Text(37)}, Click(f, "BTexportEXCEL"))
                                       Pick(Find(Of ComboBox)(f, "CBarrangement"), "3")
                                       Assert.Equal({Text(43)}, Click(f, "BTexportEXCEL"))
                                       Pick(Find(Of ComboBox)(f, "CBsize"), "400")
                                       Assert.Equal({Text(46)}, Click(f, "BTexportEXCEL"))
                                       Choose(f, "Jet fans", "JTF", "4", "400", "1450")
                                       Assert.Equal({"Exportação não terminada!"}, Click(f, "BTexportEXCEL"))
                                   End Sub)
            Assert.Empty(sheets)
            ' A speed above the size's maximum is only a warning.
            Choose(f, "Centrifugal fans", "RLD-Q", "3", "400", "9000")
            ' This warning comes from the LanguageReports table, not Language, and one sheet is
            ' still written.
            sheets = NewSheets(Sub() Assert.Equal({New ObjectLookUp().GetText(47, Variables.LanguageReports)}, Click(f, "BTexportEXCEL")))
            Assert.Single(sheets)
        End Using
    End Sub

End Class
