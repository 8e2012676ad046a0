Imports System.Data.SQLite
Imports System.Reflection
Imports SOLVEVIK.Access
Imports SOLVEVIK.Module
Imports SOLVEVIK.Values
Imports SOLVEVIK.View
Imports Xunit

''' <summary>
''' FRMselection's own jobs, driven as the user does: selection for a series of each TipoCalculo,
''' the row pick, re-rating at another speed, the limits, the diagnostics, clear all and the checks.
''' </summary>
<Collection("Catalogue")>
Public Class SelectionTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test works on its own FRMselection. The
    ''' Catalogue collection keeps this class from running in parallel with the other classes in
    ''' that collection, which share the same global Variables.
    ''' </summary>
    Private ReadOnly F As New FRMselection
    ''' <summary>
    ''' The shared limit values are captured before a test can change them. Dispose writes them back
    ''' in this order (Pe_Limit, Vd_Pos, Vd_Neg, Pe_Pos, Pe_Neg), and Limits(1) is read later as the
    ''' original Vd_Pos.
    ''' </summary>
    Private ReadOnly Limits As Double() = {Variables.Pe_Limit, Variables.Vd_Pos, Variables.Vd_Neg, Variables.Pe_Pos, Variables.Pe_Neg}

    Public Sub New()
        ' Showing the form runs its load handling first. The air data below is written afterwards,
        ' so it overrides whatever loading filled in.
        F.Show()
        ' Standard air, whatever an earlier run saved in the settings.
        C(Of TextBox)("TB_t").Text = "20"
        C(Of TextBox)("TB_pb").Text = "760"
        C(Of TextBox)("TB_R").Text = "287.04"
        C(Of TextBox)("TB_Ro").Text = "1.205"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose even after a failed test, so the limits are restored whether or not
        ' the test got to its end.
        F.Dispose()
        Variables.Pe_Limit = Limits(0) : Variables.Vd_Pos = Limits(1) : Variables.Vd_Neg = Limits(2)
        Variables.Pe_Pos = Limits(3) : Variables.Pe_Neg = Limits(4)
    End Sub

    ''' <summary>
    ''' This searches the whole control tree of the form. Find takes Single, so a name that is
    ''' missing or appears twice throws instead of returning Nothing.
    ''' </summary>
    Private Function C(Of T As Control)(name As String) As T
        Return Find(Of T)(F, name)
    End Function

    Private ReadOnly Property Grid As DataGridView
        Get
            Return C(Of DataGridView)("DGVresult")
        End Get
    End Property

    ''' <summary>
    ''' Reads the English catalogue text for a code, so the assertions compare against what the
    ''' catalogue holds rather than fixed wording.
    ''' </summary>
    Private Shared Function Text(code As Short) As String
        Return New ObjectLookUp().GetText(code, "ENG")
    End Function

    ''' <summary>
    ''' Fills the selection inputs: the series is matched on the SerieLinha column of the bound
    ''' rows, the arrangement is set through the combo's SelectedValue, and flow and pressure are
    ''' entered as text.
    ''' </summary>
    Private Sub Duty(series As String, arrangement As String, q As String, hs As String)
        Dim cb = C(Of ComboBox)("CBserieLine")
        ' FindIndex gives -1 for a series that is not in the list, which leaves the combo with no
        ' selection instead of throwing.
        cb.SelectedIndex = cb.Items.Cast(Of DataRowView).ToList.FindIndex(Function(r) r("SerieLinha").ToString = series)
        C(Of ComboBox)("CBarrangement").SelectedValue = arrangement
        C(Of TextBox)("TB_q").Text = q
        C(Of TextBox)("TB_hs").Text = hs
    End Sub

    ''' <summary>
    ''' Returns the texts of every modal window the click opened, in order; an empty list means the
    ''' button finished without a message.
    ''' </summary>
    Private Function Click(name As String, Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        Return WithDialogs(Sub() C(Of Button)(name).PerformClick(), onDialog)
    End Function

    Private Function Menu(name As String, Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        ' The items are copied into a list so the drop-down children can be appended. Only one
        ' level of drop-down items is added, so deeper items cannot be clicked by name here.
        Dim all As New List(Of ToolStripItem)(C(Of ToolStrip)("TSprincipal").Items.Cast(Of ToolStripItem))
        ' ToList runs the query before AddRange, because adding to the list while the lazy query
        ' is still enumerating it would throw.
        all.AddRange(all.OfType(Of ToolStripDropDownItem).SelectMany(Function(d) d.DropDownItems.Cast(Of ToolStripItem)).ToList)
        Return WithDialogs(Sub() all.Single(Function(i) i.Name = name).PerformClick(), onDialog)
    End Function

    Private Function Row(chars As String) As DataGridViewRow
        ' First throws when no row shows that size, and for a repeated size it returns the top
        ' row.
        Return Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("CHARS").Value.ToString = chars)
    End Function

    ''' <summary>A left click on the row's size cell.</summary>
    Private Sub Pick(chars As String)
        ' The rectangle is in grid coordinates. The press lands 3 px inside its top-left corner so
        ' that hit-testing resolves to this cell.
        Dim cell = Grid.GetCellDisplayRectangle(Grid.Columns("CHARS").Index, Row(chars).Index, False)
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 3, cell.Y + 3, 0)
        ' The protected On methods are raised by reflection in the order a real click produces
        ' them. OnClick gets plain EventArgs, and the two mouse events get the same left-button
        ' press.
        For Each raise In {"OnMouseDown", "OnMouseUp", "OnClick"}
            Grid.GetType.GetMethod(raise, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {If(raise = "OnClick", EventArgs.Empty, press)})
        Next
        ' Lets any messages posted by the handlers run before the test reads the results.
        Application.DoEvents()
    End Sub

    ''' <summary>Answers the speed InputBox with rpm; returns the messages after it.</summary>
    Private Function Rotate(rpm As String) As List(Of String)
        ' Skip(1) drops the prompt's own text, leaving only the messages that came after the speed
        ' was entered.
        Return Click("BTrotation", Sub(d)
                                       Dim box = d.Controls.OfType(Of TextBox).FirstOrDefault
                                       ' Every modal window reaches this callback, but only one
                                       ' with a text box, the speed prompt, gets the value and OK;
                                       ' WithDialogs cancels the others. In a single-line If, both
                                       ' statements after Then belong to it.
                                       If box IsNot Nothing Then box.Text = rpm : d.DialogResult = DialogResult.OK
                                   End Sub).Skip(1).ToList
    End Function

    ''' <summary>Leaves the text box as the user does, so its Validated handler runs.</summary>
    Private Sub Leave(tb As TextBox, value As String)
        tb.Text = value
        ' OnValidated is raised directly, so the Validated handler runs without focus moving and
        ' without a Validating step.
        tb.GetType.GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {EventArgs.Empty})
    End Sub

    Private Shared Function VisibleColumns(procedure As Short) As List(Of String)
        ' The inner join keeps only column names that also exist in BREasyVent_T_Columns, and only
        ' rows flagged Visible = 1 for this form and procedure are returned.
        Dim cmd As New SQLiteCommand("SELECT F2.ColumnName FROM BREasyVent_T_ColumnsForm AS F2 INNER JOIN BREasyVent_T_Columns AS F1 ON F1.ColumnName = F2.ColumnName WHERE F2.FormName = @Form AND F2.[Procedure] = @Procedure AND F2.Visible = 1")
        cmd.Parameters.AddWithValue("@Form", "FRMselection")
        cmd.Parameters.AddWithValue("@Procedure", procedure)
        Return SelReaderSQLite.SelDataTable(cmd).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList
    End Function

    ' ---- A series of each TipoCalculo, then the row pick ----

    <Theory>
    <InlineData("RLD-Q", "3", "3000", "35.088", 1, "280,315,355,400")>
    <InlineData("CMW", "4", "3000", "0", 2, "450,500,630,630")>
    <InlineData("JTF", "4", "3000", "0", 3, "315,355,355,400,400")>
    <InlineData("AXR", "4", "5000", "30", 4, "500")>
    Public Sub Calculate_EachTipoCalculo_ShowsCandidatesWithCatalogueColumns(series As String, arrangement As String, q As String, hs As String, layout As Short, sizes As String)
        ' Each data row gives the series, arrangement, flow, pressure, the procedure for the
        ' column query and the sizes in grid order. A size listed twice, such as 630 for CMW, is
        ' expected as two rows.
        Duty(series, arrangement, q, hs)
        ' No message may appear, so any check that stops the calculation on these inputs fails the
        ' test here.
        Assert.Empty(Click("BTcalculate"))
        Assert.Equal(sizes, String.Join(",", Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("CHARS").Value.ToString)))
        Dim visible = VisibleColumns(layout)
        Assert.NotEmpty(visible)
        For Each col As DataGridViewColumn In Grid.Columns
            ' The check works both ways: a listed column must be visible and an unlisted one
            ' hidden. The column name is the failure message.
            Assert.True(visible.Contains(col.Name) = col.Visible, col.Name)
        Next
        ' GBactions is enabled once a calculation has produced rows.
        Assert.True(C(Of GroupBox)("GBactions").Enabled)
    End Sub

    <Fact>
    Public Sub RowPick_FillsInfoFanDescPolesAndKeepsSmallMotorVoltage()
        Duty("RLD-Q", "3", "3000", "35.088")
        Click("BTcalculate")
        Pick("315")
        ' The description joins the series, the size, catalogue text 17 and the suffix I.
        Assert.Equal("RLD-Q 315 " & Text(17) & " I", C(Of TextBox)("TBinfo_FanDesc").Text)
        Assert.Equal("1750", C(Of TextBox)("TBinfo_R2").Text)
        Assert.Equal("3000", C(Of TextBox)("TBinfo_q").Text)
        ' The typed 35.088 comes back rounded to one decimal, 35.1, while the flow 3000 is shown
        ' as a whole number.
        Assert.Equal("35.1", C(Of TextBox)("TBinfo_hs").Text)
        Assert.Equal("42.1", C(Of TextBox)("TBinfo_HT").Text)
        Assert.Equal("1.205", C(Of TextBox)("TBinfo_Ro").Text)
        ' 1750 rpm on a 60 Hz belt drive: the 4-pole band 1200-2399.99.
        Assert.True(C(Of RadioButton)("RBp4").Checked)
        ' 0.62 cv absorbed gives a 1 cv motor: the voltage stays.
        Assert.Equal("220/380", C(Of ComboBox)("CBtensao").SelectedItem)
    End Sub

    <Fact>
    Public Sub RowPick_DenseGasNeedsBigMotor_SwitchesVoltage()
        ' 50 times the density and the pressure: the same speed, 50 times the power (about 31 cv),
        ' which needs a 40 cv motor, above the WEG limit of 30.
        Duty("RLD-Q", "3", "3000", "1754.4")
        ' 60.25 is 50 × 1.205 and 1754.4 is 50 × 35.088, the factor used in the comment above.
        C(Of TextBox)("TB_Ro").Text = "60.25"
        Click("BTcalculate")
        Pick("315")
        ' Speed and poles match the light-gas pick, so only the motor power differs when the
        ' voltage switches.
        Assert.Equal("1750", C(Of TextBox)("TBinfo_R2").Text)
        Assert.True(C(Of RadioButton)("RBp4").Checked)
        Assert.Equal("220/380/440", C(Of ComboBox)("CBtensao").SelectedItem)
    End Sub

    <Fact>
    Public Sub Cabinet_FlagsImportedMaterial_AndFixedMotorLocksMotorOptions()
        Duty("CBX-A", "1", "8000", "35.088")
        Click("BTcalculate")
        ' The grid is bound, so the row's DataRow is reached through its DataRowView. The
        ' imported-material note with catalogue text 50 is expected in RowError.
        Dim imported = CType(Row("400").DataBoundItem, DataRowView).Row.RowError
        Assert.Contains(Text(50), imported)
        ' An empty RowError on size 500 shows that the note belongs to each row, not to the whole
        ' result.
        Assert.Equal("", CType(Row("500").DataBoundItem, DataRowView).Row.RowError)
        Pick("450")
        ' Picking 450 disables GBgeneral and forces the voltage text. Picking 500 afterwards
        ' enables it again, so the lock follows the picked row.
        Assert.False(C(Of GroupBox)("GBgeneral").Enabled)
        Assert.Equal("220/380/440", C(Of ComboBox)("CBtensao").Text)
        Pick("500")
        Assert.True(C(Of GroupBox)("GBgeneral").Enabled)
    End Sub

    <Fact>
    Public Sub AirData_TemperatureAltitudeAndPressureGiveDensity()
        Leave(C(Of TextBox)("TB_t"), "40")
        ' 760 * 9.81 * 13.592 / (313 * 287.04)
        Assert.Equal("1.128", C(Of TextBox)("TB_Ro").Text)
        Leave(C(Of TextBox)("TB_H"), "1000")
        ' 760 * e^(-0.11692)
        Assert.Equal("676.1", C(Of TextBox)("TB_pb").Text)
        ' After the altitude change, density follows from the new pressure: 676.1 × 9.81 × 13.592
        ' / (313 × 287.04) ≈ 1.003.
        Assert.Equal("1.003", C(Of TextBox)("TB_Ro").Text)
        Leave(C(Of TextBox)("TB_pb"), "700")
        ' Going back from pressure inverts the same curve: ln(760 / 700) / 0.11692 × 1000 ≈ 703 m.
        Assert.Equal("703", C(Of TextBox)("TB_H").Text)
        ' Worked: 700 × 9.81 × 13.592 / (313 × 1.2) ≈ 248.5.
        Leave(C(Of TextBox)("TB_Ro"), "1.2")
        ' R back from density at 700 mmHg and 40 °C
        Assert.Equal("248.5", C(Of TextBox)("TB_R").Text)
        ' Typed key by key through the boxes' filter, a value under 1 gets in.
        Dim hs = C(Of TextBox)("TB_hs")
        ' The box is emptied first so that the typed 0 is the first character the filter sees.
        hs.Text = ""
        For Each key In "0.5"
            Dim press As New KeyPressEventArgs(key)
            ' Invoking OnKeyPress only runs the handlers. The character is appended by hand when
            ' no handler marked it Handled, as the text box itself would insert it.
            hs.GetType.GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(hs, {press})
            If Not press.Handled Then hs.Text &= key
        Next
        Assert.Equal("0.5", hs.Text)
    End Sub

    ' ---- Re-rate at another speed ----

    <Fact>
    Public Sub Rotation_FanLaws_RecalculatesAtScaledDuty()
        Duty("RLD-Q", "3", "3000", "35.088")
        Click("BTcalculate")
        Pick("315")
        ' A speed with decimals is not taken.
        Assert.Empty(Rotate("1925.5"))
        ' The rejected speed shows no message and leaves the flow at 3000, so nothing was
        ' recalculated.
        Assert.Equal("3000", C(Of TextBox)("TB_q").Text)
        Assert.Empty(Rotate("1925"))
        ' q * n2/n1 and hs * (n2/n1)^2 with n1 = 1750.14
        Assert.Equal("3300", C(Of TextBox)("TB_q").Text)
        ' Worked: 1925 / 1750.14 ≈ 1.0999, so 3000 × 1.0999 ≈ 3300 and 35.088 × 1.0999² ≈ 35.088 ×
        ' 1.2098 ≈ 42.45.
        Assert.Equal("42.45", C(Of TextBox)("TB_hs").Text)
        ' Row 315 is still offered after the new calculation, at a speed close to the one entered.
        Assert.InRange(CDbl(Row("315").Cells("R2").Value), 1924.0, 1926.0)
        Assert.True(C(Of GroupBox)("GBactions").Enabled)
    End Sub

    <Fact>
    Public Sub Rotation_Procedure3_NewSpeedInsideLimits_ElseTexts61And62()
        Duty("AXR", "4", "5000", "30")
        Click("BTcalculate")
        Pick("500")
        ' Text 61 gets 10 in its XXX placeholder for a speed below the current one, and text 62
        ' gets 5 for a speed above it: 1500 is about 14 % under 1750, and 1900 about 8.6 % over.
        Assert.Equal({Text(61).Replace("XXX", "10")}, Rotate("1500").ToArray)
        Assert.Equal({Text(62).Replace("XXX", "5")}, Rotate("1900").ToArray)
        ' Both rejected speeds leave R2 at 1750.
        Assert.Equal(1750D, Row("500").Cells("R2").Value)
        Assert.Empty(Rotate("1700"))
        ' 1700, about 2.9 % under 1750, is accepted, while RPMref keeps 1750, the speed before
        ' re-rating.
        Assert.Equal(1700D, Convert.ToDecimal(Row("500").Cells("R2").Value))
        Assert.Equal(1750D, Convert.ToDecimal(Row("500").Cells("RPMref").Value))
    End Sub

    ' ---- Limits ----

    <Fact>
    Public Sub Limits_SavedFromDialog_DriveProcedures2And3()
        Duty("JTF", "4", "3000", "0")
        Click("BTcalculate")
        ' The value is captured inside the callback because the dialog is closed once Menu
        ' returns.
        Dim shown As String = Nothing
        Dim texts = Menu("TSMlimit", Sub(d)
                                         shown = Find(Of TextBox)(d, "TBlimit_V_neg").Text
                                         Find(Of TextBox)(d, "TBlimit_V_pos").Text = "1"
                                         Find(Of TextBox)(d, "TBlimit_V_neg").Text = "1"
                                         Find(Of TextBox)(d, "TBlimit_pe_pos").Text = "20"
                                         Find(Of TextBox)(d, "TBlimit_pe_neg").Text = "20"
                                         Find(Of Button)(d, "BTSave").PerformClick()
                                     End Sub)
        ' The limits dialog is the only window, so saving valid values opens no further message.
        Assert.Single(texts)
        ' Typing 1 and 20 into the negative boxes stores -1 and -20, so those boxes take
        ' magnitudes.
        Assert.Equal("2", shown)
        Assert.Equal({1.0, -1.0, 20.0, -20.0}, {Variables.Vd_Pos, Variables.Vd_Neg, Variables.Pe_Pos, Variables.Pe_Neg})
        ' OK clears the results.
        Assert.Equal(0, Grid.Rows.Count)
        ' With outlet velocity +-1 m/s around the jet only 400 at 1150 rpm (3313 m3/h) keeps 3000.
        Click("BTcalculate")
        ' Each row is read as its size and R2 joined by a space.
        Assert.Equal("400 1150", String.Join(";", Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("CHARS").Value.ToString & " " & r.Cells("R2").Value.ToString)))
        ' 1850 rpm is 5.7 % over 1750: past the old 5 % but inside the new 20 %, and its
        ' pressure lies in the wider band.
        Duty("AXR", "4", "5000", "30")
        Click("BTcalculate")
        Pick("500")
        Assert.Empty(Rotate("1850"))
        Assert.Equal(1850D, Convert.ToDecimal(Row("500").Cells("R2").Value))
    End Sub

    <Fact>
    Public Sub Limits_CancelOrAnEmptyBox_KeepsResultsAndValues()
        Duty("JTF", "4", "3000", "0")
        Click("BTcalculate")
        ' The flag must be read before BTexit closes the dialog.
        Dim stayed As Boolean
        Menu("TSMlimit", Sub(d)
                             Find(Of TextBox)(d, "TBlimit_V_pos").Text = "9"
                             Find(Of TextBox)(d, "TBlimit_pe_neg").Text = ""
                             Find(Of Button)(d, "BTSave").PerformClick()
                             ' After Save with an empty box the DialogResult is still None: the
                             ' dialog stayed open.
                             stayed = d.DialogResult = DialogResult.None
                             Find(Of Button)(d, "BTexit").PerformClick()
                         End Sub)
        Assert.True(stayed)
        ' Exiting after the failed save keeps the old Vd_Pos, and the five JTF rows seen in the
        ' theory remain.
        Assert.Equal(Limits(1), Variables.Vd_Pos)
        Assert.Equal(5, Grid.Rows.Count)
    End Sub

    ' ---- Program information and clear all ----

    <Fact>
    Public Sub ProgramInfo_ShowsPrgInfo()
        Assert.NotEmpty(Variables.PrgInfo)
        ' The message is the PrgInfo lines joined with CRLF, shown in a single window.
        Assert.Equal({String.Join(vbCrLf, Variables.PrgInfo)}, Menu("TSMprgInfo").ToArray)
    End Sub

    <Fact>
    Public Sub ClearAll_ResetsInputsFromSettings()
        ' A fan type is chosen first so that clear all has a selection to empty.
        C(Of ComboBox)("CBfanType").SelectedIndex = 1
        Duty("CMW", "4", "3000", "12")
        Click("BTcalculate")
        C(Of TextBox)("TB_t").Text = "55"
        C(Of TextBox)("TB_R").Text = "300"
        C(Of RadioButton)("RB50").Checked = True
        C(Of ComboBox)("CBtensao").SelectedItem = "220/380/440"
        Menu("TSBclearAll")
        ' The settings class is looked up by its full name in the view assembly. Default is
        ' Shared, hence GetValue(Nothing), and the values below are read late-bound.
        Dim settings = F.GetType.Assembly.GetType("SOLVEVIK.View.My.MySettings").GetProperty("Default").GetValue(Nothing)
        ' t, R and Pb come back from the saved settings, not the 55 and 300 typed above.
        Assert.Equal(CStr(settings.t), C(Of TextBox)("TB_t").Text)
        Assert.Equal(CStr(settings.R), C(Of TextBox)("TB_R").Text)
        Assert.Equal(CStr(settings.Pb), C(Of TextBox)("TB_pb").Text)
        ' Flow and pressure are reset to 0 rather than taken from the settings.
        Assert.Equal("0", C(Of TextBox)("TB_q").Text)
        Assert.Equal("0", C(Of TextBox)("TB_hs").Text)
        Assert.True(C(Of RadioButton)("RB60").Checked)
        Assert.Equal("220/380", C(Of ComboBox)("CBtensao").SelectedItem)
        Assert.Equal(0, Grid.Rows.Count)
        ' The three combos of GBSelection are empty, so Calculate asks for the series first.
        For Each name In {"CBfanType", "CBserieLine", "CBarrangement"}
            Assert.Equal(-1, C(Of ComboBox)(name).SelectedIndex)
            Assert.Equal("", C(Of ComboBox)(name).Text)
        Next
        ' With flow and pressure valid, the empty series is the only thing left to stop the
        ' calculation.
        C(Of TextBox)("TB_q").Text = "3000"
        C(Of TextBox)("TB_hs").Text = "12"
        Assert.Equal({Text(19)}, Click("BTcalculate").ToArray)
    End Sub

    ' ---- Checks ----

    <Fact>
    Public Sub Checks_ShowTheirTextsAndStop()
        Duty("CMW", "4", "3000", "0")
        ' With R and Ro at 0, text 18 is the only message and the grid stays empty.
        C(Of TextBox)("TB_R").Text = "0"
        C(Of TextBox)("TB_Ro").Text = "0"
        ' Each check shows one message and ends the calculation, so each click returns exactly one
        ' text.
        Assert.Equal({Text(18)}, Click("BTcalculate").ToArray)
        C(Of TextBox)("TB_R").Text = "287.04"
        C(Of TextBox)("TB_q").Text = "0"
        ' Flows of 0 and 20000 are both stopped, with texts 20 and 49, while 3000 passes.
        Assert.Equal({Text(20)}, Click("BTcalculate").ToArray)
        C(Of TextBox)("TB_q").Text = "20000"
        Assert.Equal({Text(49)}, Click("BTcalculate").ToArray)
        Assert.Equal(0, Grid.Rows.Count)
        ' Only TipoCalculo 0 needs a pressure.
        Duty("RLD-Q", "3", "3000", "0")
        Assert.Equal({Text(21)}, Click("BTcalculate").ToArray)
        ' Clearing the arrangement while the series is still set gives text 37.
        C(Of ComboBox)("CBarrangement").SelectedIndex = -1
        Assert.Equal({Text(37)}, Click("BTcalculate").ToArray)
        ' A bound combo on Mono takes -1 only at the second try.
        C(Of ComboBox)("CBserieLine").SelectedIndex = -1
        C(Of ComboBox)("CBserieLine").SelectedIndex = -1
        ' With no series selected, text 19 is shown and nothing is calculated.
        Assert.Equal({Text(19)}, Click("BTcalculate").ToArray)
        Assert.Equal(0, Grid.Rows.Count)
    End Sub

End Class
