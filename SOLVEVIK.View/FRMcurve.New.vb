' Sets up a curve window whose layout depends on two constructor arguments: a noise flag and a
' procedure mode. The constructor stores both, builds empty table schemas for the attenuation and
' distance grids, and localises the form. It then trims the noise controls and runs FillText once
' with layout adjustment enabled, so that controls hidden in Selection or Import mode give up
' their space. Finally it lists the printers and shows the company line. FillTb separately fills
' the read-only info boxes from Dictionary_Decimal, converting each value with a unit function and
' rounding it for display.
Imports SOLVEVIK.Module
Imports SOLVEVIK.Values.GlobalVariables
Imports SOLVEVIK.Values.Variables
Partial Public Class FRMcurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level state shared by the rest of the partial class; each table starts with no columns
    ''' until the constructor adds them.
    ''' </summary>
    Dim tmp_ClassFRM As New CLScurve
    Dim tmp_TableDGVsoundPower As New DataTable
    Dim tmp_TableDGVattenuationScale As New DataTable
    Dim tmp_TableDGVattenuationDistance As New DataTable
    Dim tmp_TableDGVattenuationManta As New DataTable
    Dim tmp_SourceDGVattenuationDistance As New BindingSource
    Dim tmp_TableDGVsoundPowerFirstOpen As Boolean = True
    Dim tmp_TableDGVattenuationScaleFirstOpen As Boolean = True

    ''' <summary>
    ''' Frm_Noise and Frm_Procedure must be set before FillText runs, because every visibility
    ''' decision in it reads Frm_Procedure.
    ''' </summary>
    Public Sub New(ByVal sb_Noise As Boolean, ByVal sb_Procedure As Int16)
        ' Esta chamada é necessária pelo Windows Form Designer.
        InitializeComponent()
        ' Adicione qualquer inicialização após a chamada de  InitializeComponent().
        Frm_Noise = sb_Noise
        Frm_Procedure = sb_Procedure

        ' Octave bands 63 to 8000 Hz, then the summary and parameter columns; column names are the
        ' keys later code uses to read rows.
        tmp_TableDGVattenuationScale.Columns.Add("HZ63", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ125", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ250", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ500", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ1000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ2000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ4000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("HZ8000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("rwe", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("CalcAtenRuido", Type.GetType("System.Boolean"))
        tmp_TableDGVattenuationScale.Columns.Add("EspessuraAten", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B1", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B2", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B3", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B4", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B5", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B6", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B7", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("B8", Type.GetType("System.Double"))
        tmp_TableDGVattenuationScale.Columns.Add("rweFONTE", Type.GetType("System.Double"))

        ' Same eight bands as the scale table, but with three summary columns and no parameter
        ' columns.
        tmp_TableDGVattenuationManta.Columns.Add("HZ63", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ125", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ250", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ500", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ1000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ2000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ4000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("HZ8000", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("rwe", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("rweFONTE", Type.GetType("System.Double"))
        tmp_TableDGVattenuationManta.Columns.Add("rweATT", Type.GetType("System.Double"))

        ' Two-column table: one distance value per row paired with its sound pressure.
        tmp_TableDGVattenuationDistance.Columns.Add("Distance", Type.GetType("System.Double"))
        tmp_TableDGVattenuationDistance.Columns.Add("SoundPressure", Type.GetType("System.Double"))

        'Bloco Para Todos os Forms________________________
        Dim cls_OpenAllObjects As New CLSopenAllObjects
        Dim Obj As New ObjectLookUp
        ' Localises the form itself, passing the version in parentheses as the extra suffix
        ' argument.
        Obj.ControlReturn(Me, LanguageReports, Me.Name, "", objStr.NA, " ( " + cls_OpenAllObjects.str_Version + " )", False)

        'Bloco Valido Apenas para FORMs
        If Frm_Noise = False Then
            ' Disposing removes the group and its children from Me.Controls, so FillText
            ' afterwards never visits them.
            Me.GBNoise.Dispose()
            Me.BTaten.Visible = False
        Else
            ' In noise mode the attenuation button appears only when the permission check for the
            ' curves object allows it.
            Me.BTaten.Visible = Obj.CanExecuteADMfunc(ADMmodules.solvevik_noise, ADMobjects.WdgCurvas)
        End If

        ' True turns on the one-time width and position adjustments. Calling FillText(True) a
        ' second time would widen the controls again.
        FillText(True)

        Dim tmp_ClsPrinter As New CLSprinter()
        For Each printer As Object In tmp_ClsPrinter.Get_PrintersList
            Me.CBprinters.Items.Add(printer)
        Next
        ' Leaves no printer selected even when the list is not empty.
        Me.CBprinters.SelectedIndex = -1

        Me.TB_Company.Text = cls_OpenAllObjects.str_Company + "     " + cls_OpenAllObjects.str_Version + "     " + cls_OpenAllObjects.str_Copyright
    End Sub

    ''' <summary>
    ''' Walks only the form's direct children, so controls nested inside group boxes are not
    ''' localised here. The optional flag gates only the layout resizing, not the text lookup.
    ''' </summary>
    Private Sub FillText(Optional op As Boolean = False)
        Dim Obj As New ObjectLookUp
        For Each ctr As Control In Me.Controls
            Select Case ctr.GetType
                ' Select Case on a Type tests exact equality, so a control whose class derives
                ' from Button or Label matches no branch and is skipped.
                Case GetType(GroupBox), GetType(RadioButton), GetType(CheckBox), GetType(Button)
                    Dim str As String = ctr.Name
                    Select Case str
                        Case "CBxFixed", "BTclearSerie"
                            ' The fixed checkbox and clear button are shown only in Solved or
                            ' Insert mode; in every other mode they are hidden.
                            If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                            Else
                                ctr.Visible = False
                            End If
                        Case Else
                            Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                    End Select
                Case GetType(Label)
                    Select Case ctr.Name
                        ' Outside Solved/Insert the labels get a unit-specific string key (flow,
                        ' height, efficiency) instead of NA.
                        Case "LBinfo_q_sel"
                            If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                            Else
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.Flow, "", False)
                            End If
                        Case "LBinfo_h_sel"
                            If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                            Else
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.HeigthCABRE, "", False)
                            End If
                        Case "LBinfo_REND_sel"
                            If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                            ElseIf Frm_Procedure = objFrmProcedure.Import Then
                                ctr.Visible = False
                            Else
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.overallEffic, "", False)
                            End If
                        Case "LbGraph_ht", "LbGraph_hs", "LbGraph_REND"
                            If Frm_Procedure = objFrmProcedure.Solved OrElse Frm_Procedure = objFrmProcedure.Insert Then
                                ' Graph axis labels pass True as the last argument, unlike the
                                ' other controls here.
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", True)
                            Else
                                ctr.Visible = False
                            End If
                        Case "LBinfo_rwa"
                            Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                        Case Else
                            ' Unlike the other branches, this one passes the form name as the
                            ' fourth argument as well.
                            Obj.ControlReturn(ctr, LanguageReports, Name, Name, objStr.NA, "", False)
                    End Select
                Case GetType(TextBox)
                    Select Case ctr.Name
                        Case "TBinfo_REND_sel"
                            If Frm_Procedure = objFrmProcedure.Import Then
                                ctr.Visible = False
                            ElseIf Frm_Procedure = objFrmProcedure.Selection Then
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                                ' In Selection mode CBxFixed is hidden, so with the flag set the
                                ' efficiency box grows by that checkbox's width to fill the gap.
                                ' For example, widths of 80 and 20 give 100.
                                If op = True Then
                                    TBinfo_REND_sel.Width += CBxFixed.Width
                                End If
                            Else
                                Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                            End If
                        Case Else
                            Obj.ControlReturn(ctr, LanguageReports, Name, "", objStr.NA, "", False)
                    End Select
            End Select
        Next

        ' Mirrors the hiding of the three graph labels: the chart absorbs their combined width and
        ' moves left to where LbGraph_ht began.
        If (Frm_Procedure <> objFrmProcedure.Solved AndAlso Frm_Procedure <> objFrmProcedure.Insert) And op = True Then
            Me.CurveChart.Width += Me.LbGraph_hs.Width + Me.LbGraph_ht.Width + Me.LbGraph_REND.Width
            Me.CurveChart.Location = New System.Drawing.Point(Me.LbGraph_ht.Location.X, Me.CurveChart.Location.Y)
        End If

    End Sub

    ''' <summary>
    ''' Each value is read by key, run through a unit conversion and rounded for display:
    ''' temperature to 2 decimals, atmospheric pressure to 0, flow to 2, pressures to 1 and powers
    ''' to 2.
    ''' </summary>
    Private Sub FillTb()
        ' Math.Round by default sends ties to the even digit, so 0.125 at two decimals shows 0.12.
        ' The rounded number becomes Text through an implicit conversion that uses the current
        ' culture's decimal separator.
        Me.TBinfo_t.Text = Math.Round(Temperature(Dictionary_Decimal.Item("t"), 3, 3, Nothing, Nothing, Me.Name), 2)
        Me.TBinfo_pb.Text = Math.Round(AtmPress(Dictionary_Decimal.Item("pb"), 1, 1, Nothing, Nothing, Me.Name), 0)
        Me.TBinfo_q.Text = Math.Round(Flow(Dictionary_Decimal.Item("q"), 2, 2, Nothing, Nothing, Me.Name), 2)
        ' All four pressure boxes use the same conversion arguments and one decimal, so they stay
        ' in the same unit.
        Me.TBinfo_hs.Text = Math.Round(Pressure(Dictionary_Decimal.Item("hs"), 4, 4, Nothing, Nothing, Me.Name), 1)
        Me.TBinfo_HT.Text = Math.Round(Pressure(Dictionary_Decimal.Item("HT"), 4, 4, Nothing, Nothing, Me.Name), 1)
        Me.TBinfo_HTST.Text = Math.Round(Pressure(Dictionary_Decimal.Item("HTST"), 4, 4, Nothing, Nothing, Me.Name), 1)
        Me.TBinfo_HSST.Text = Math.Round(Pressure(Dictionary_Decimal.Item("HSST"), 4, 4, Nothing, Nothing, Me.Name), 1)
        ' Both power values share one conversion and show two decimals.
        Me.TBinfo_PABST.Text = Math.Round(Power(Dictionary_Decimal.Item("PABST"), 18, 18, Nothing, Nothing, Me.Name), 2)
        Me.TBinfo_PABSE.Text = Math.Round(Power(Dictionary_Decimal.Item("PABSE"), 18, 18, Nothing, Nothing, Me.Name), 2)
    End Sub

End Class
