' Decides whether a motor can start a given fan by computing the fan's starting torque and
' expressing it as a percentage of the motor's starting torque. The constructor localizes the form
' and runs the drive-type handler, which shows or hides the pulley inputs and then recalculates.
' Leaving any input box recalculates everything in TB_Validated, which fills each result box in a
' fixed order and paints it green on success or orange-red on failure. Later steps reuse values
' computed by earlier ones. The other handlers filter keystrokes, select text on entry and keep
' the form on top while the pointer is over it.
Imports SOLVEVIK.Values
Imports SOLVEVIK.[Module]
Public Class FRMtorque
    ReadOnly frm_ClassFRM As New CLSaten
    ReadOnly frm_TableDGVresult As New DataTable
    ReadOnly frm_SourceDGVresult As New BindingSource
    ''' <summary>
    ''' Shows the given fan description and passes the form to ControlReturn, with the application
    ''' version appended in parentheses, and then passes each top-level control; controls nested
    ''' inside containers are not visited by this loop.
    ''' </summary>
    Public Sub New(ByVal new_FanDesc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TBfanDesc.Text = new_FanDesc

        Dim c_VersionApp As New CLSopenAllObjects
        Dim c_LookUp As New ObjectLookUp
        c_LookUp.ControlReturn(Me, LANGUAGE, NAME, "", 0, " ( " + c_VersionApp.str_Version + " )", False)
        For Each ctl As Control In Me.Controls
            c_LookUp.ControlReturn(ctl, LANGUAGE, NAME, "", 0, "", False)
        Next

        ' Sets the pulley fields and their visibility for the initial radio state; RB_Click
        ' already ends with a recalculation, so the next call recalculates a second time.
        RB_Click(Nothing, Nothing)
        TB_Validated(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Switches between direct drive and belt transmission, resets the pulley inputs for that mode,
    ''' shows or hides the transmission-only fields, then recalculates so the results match the new
    ''' mode.
    ''' </summary>
    Private Sub RB_Click(sender As Object, e As EventArgs) Handles RBdirect.Click, RBtransmission.Click
        ' For direct drive, the pulley fields are set to zero so both pulley inertias compute as
        ' 0; for transmission they are cleared, and until the user fills them the pulley steps
        ' fail and are shown as errors.
        TBdiamPoliaVent.Text = IIf(RBdirect.Checked = True, 0, Nothing)
        TBpesoPoliaVent.Text = IIf(RBdirect.Checked = True, 0, Nothing)
        TBdiamPoliaMot.Text = IIf(RBdirect.Checked = True, 0, Nothing)
        TBpesoPoliaMot.Text = IIf(RBdirect.Checked = True, 0, Nothing)
        TBmomInPoliaVent.Text = IIf(RBdirect.Checked = True, 0, Nothing)
        TBmomInPoliaMot.Text = IIf(RBdirect.Checked = True, 0, Nothing)

        ' Every transmission-only box, label and unit label follows RBtransmission, so adding a
        ' field means adding its three lines here.
        TBrotMotor.Visible = RBtransmission.Checked
        LBrotMotor.Visible = RBtransmission.Checked
        LBrotMotorUn.Visible = RBtransmission.Checked
        TBdiamPoliaVent.Visible = RBtransmission.Checked
        LBdiamPoliaVent.Visible = RBtransmission.Checked
        LBdiamPoliaVentUn.Visible = RBtransmission.Checked
        TBpesoPoliaVent.Visible = RBtransmission.Checked
        LBpesoPoliaVent.Visible = RBtransmission.Checked
        LBpesoPoliaVentUn.Visible = RBtransmission.Checked
        TBdiamPoliaMot.Visible = RBtransmission.Checked
        LBdiamPoliaMot.Visible = RBtransmission.Checked
        LBdiamPoliaMotUn.Visible = RBtransmission.Checked
        TBpesoPoliaMot.Visible = RBtransmission.Checked
        LBpesoPoliaMot.Visible = RBtransmission.Checked
        LBpesoPoliaMotUn.Visible = RBtransmission.Checked
        TBvelRealVent.Visible = RBtransmission.Checked
        LBvelRealVent.Visible = RBtransmission.Checked
        LBvelRealVentUn.Visible = RBtransmission.Checked
        TBmomInPoliaVent.Visible = RBtransmission.Checked
        LBmomInPoliaVent.Visible = RBtransmission.Checked
        LBmomInPoliaVentUn.Visible = RBtransmission.Checked
        TBmomInPoliaMot.Visible = RBtransmission.Checked
        LBmomInPoliaMot.Visible = RBtransmission.Checked
        LBmomInPoliaMotUn.Visible = RBtransmission.Checked

        TB_Validated(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Recomputes every result from the current inputs, each step in its own Try so that one bad
    ''' input marks only the boxes that depend on it. error_cal records whether any step failed and
    ''' decides the final verdict.
    ''' </summary>
    Private Sub TB_Validated(sender As Object, e As EventArgs) Handles TBptInstKw.Validated,
                                                                       TBptAbsKw.Validated,
                                                                       TBrotMotor.Validated,
                                                                       TBrotVent.Validated,
                                                                       TBtPart.Validated,
                                                                       TBconjNomMot.Validated,
                                                                       TBmomInMot.Validated,
                                                                       TBpesoPoliaVent.Validated,
                                                                    TBpesoPoliaMot.Validated,
                                                                    TBdiamPoliaMot.Validated,
                                                                    TBdiamPoliaVent.Validated,
                                                                    TBPD2Vent.Validated,
                                                                    TBconjPart.Validated

        ' Stays True once set, so the verdict at the end is shown only when every one of the steps
        ' below succeeded.
        Dim error_cal As Boolean = False

        Dim torquePartMot, ptAbsCv, ptInstCv,
            rotVent,
            PD2rotVent, momInVentPolia,
            momInMotPolia,
            momInTot,
            velAngular, acelAngular, torquePartVent, relCin As Double

        Try
            ' Motor starting torque is the nominal torque times the starting factor, e.g. 5 × 2.5
            ' = 12.5; an empty or non-numeric box makes Double.Parse throw and lands in the Catch.
            torquePartMot = Double.Parse(TBconjNomMot.Text) *
                            Double.Parse(TBconjPart.Text)
            ' The same NaN check follows each step, so a NaN result, such as 0 divided by 0, is
            ' treated like a parse failure.
            If Double.IsNaN(torquePartMot) Then Throw (New Exception)
            TBtorquePartMot.Text = Math.Round(torquePartMot, 4)
            TBtorquePartMot.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBtorquePartMot.Text = Nothing
            TBtorquePartMot.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ' Converts kW to cv with the factor 1.36, e.g. 10 kW gives 13.6 cv.
            ptAbsCv = Double.Parse(TBptAbsKw.Text) * 1.36
            If Double.IsNaN(ptAbsCv) Then Throw (New Exception)
            TBptAbsCv.Text = Math.Round(ptAbsCv, 3)
            TBptAbsCv.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBptAbsCv.Text = Nothing
            TBptAbsCv.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ptInstCv = Double.Parse(TBptInstKw.Text) * 1.36
            If Double.IsNaN(ptInstCv) Then Throw (New Exception)
            TBptInstCv.Text = Math.Round(ptInstCv, 3)
            TBptInstCv.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBptInstCv.Text = Nothing
            TBptInstCv.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            If RBdirect.Checked = True Then
                rotVent = Double.Parse(TBrotVent.Text)
            Else
                ' With a belt, fan speed is motor pulley diameter × motor speed ÷ fan pulley
                ' diameter, e.g. 100 × 1750 / 250 = 700 rpm.
                rotVent = Double.Parse(TBdiamPoliaMot.Text) * Double.Parse(TBrotMotor.Text) / Double.Parse(TBdiamPoliaVent.Text)
            End If
            If Double.IsNaN(rotVent) Then Throw (New Exception)
            TBvelRealVent.Text = Math.Round(rotVent, 0)
            TBvelRealVent.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBvelRealVent.Text = Nothing
            TBvelRealVent.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ' Divides the fan's PD² by 4 to get its moment of inertia, e.g. 2 gives 0.5.
            PD2rotVent = Double.Parse(TBPD2Vent.Text) / 4
            If Double.IsNaN(PD2rotVent) Then Throw (New Exception)
            TBmomInVent.Text = Math.Round(PD2rotVent, 5)
            TBmomInVent.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBmomInVent.Text = Nothing
            TBmomInVent.BackColor = Color.OrangeRed
            error_cal = True
        End Try

        Try
            ' Treats the pulley as a solid disc, mass × r² / 2, with the diameter in mm halved and
            ' divided by 1000 to give the radius in metres, e.g. 10 kg and 200 mm give 10 × 0.1² /
            ' 2 = 0.05.
            momInVentPolia = Double.Parse(TBpesoPoliaVent.Text) * ((Double.Parse(TBdiamPoliaVent.Text) / 2 / 1000) ^ 2) / 2
            If Double.IsNaN(momInVentPolia) Then Throw (New Exception)
            TBmomInPoliaVent.Text = Math.Round(momInVentPolia, 5)
            TBmomInPoliaVent.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBmomInPoliaVent.Text = Nothing
            TBmomInPoliaVent.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            momInMotPolia = Double.Parse(TBpesoPoliaMot.Text) * ((Double.Parse(TBdiamPoliaMot.Text) / 2 / 1000) ^ 2) / 2
            If Double.IsNaN(momInMotPolia) Then Throw (New Exception)
            TBmomInPoliaMot.Text = Math.Round(momInMotPolia, 5)
            TBmomInPoliaMot.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBmomInPoliaMot.Text = Nothing
            TBmomInPoliaMot.BackColor = Color.OrangeRed
            error_cal = True
        End Try

        Try
            If RBdirect.Checked = True Then
                momInTot = Double.Parse(TBmomInMot.Text) + PD2rotVent
            Else
                ' With a belt, the fan and fan-pulley inertia is referred to the motor shaft by
                ' multiplying by the squared speed ratio, e.g. (0.5 + 0.05) × (700/1750)² = 0.088,
                ' then the motor pulley and motor inertias are added.
                momInTot = (PD2rotVent + momInVentPolia) * ((rotVent / Double.Parse(TBrotMotor.Text)) ^ 2) + momInMotPolia + Double.Parse(TBmomInMot.Text)
            End If
            If Double.IsNaN(momInTot) Then Throw (New Exception)
            TBmomInTot.Text = Math.Round(momInTot, 5)
            TBmomInTot.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBmomInTot.Text = Nothing
            TBmomInTot.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ' Converts rpm to rad/s as 2π·n/60, e.g. 1750 rpm gives about 183.26. With a belt the
            ' motor speed is used, matching the inertia referred to the motor shaft above.
            If RBdirect.Checked = True Then
                velAngular = 2 * Math.PI * Double.Parse(TBrotVent.Text) / 60
            Else
                velAngular = 2 * Math.PI * Double.Parse(TBrotMotor.Text) / 60
            End If
            If Double.IsNaN(velAngular) Then Throw (New Exception)
            TBvelAngular.Text = Math.Round(velAngular, 5)
            TBvelAngular.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBvelAngular.Text = Nothing
            TBvelAngular.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ' Angular acceleration assumes the speed is reached linearly over the starting time,
            ' e.g. 183.26 / 5 s ≈ 36.65.
            acelAngular = velAngular / Double.Parse(TBtPart.Text)
            If Double.IsNaN(acelAngular) Then Throw (New Exception)
            TBacelAngular.Text = Math.Round(acelAngular, 5)
            TBacelAngular.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBacelAngular.Text = Nothing
            TBacelAngular.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ' Starting torque is total inertia times angular acceleration, divided by 9.81
            ' (standard gravity).
            torquePartVent = momInTot * acelAngular / 9.81
            If Double.IsNaN(torquePartVent) Then Throw (New Exception)
            TBtorquePartida.Text = Math.Round(torquePartVent, 5)
            TBtorquePartida.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBtorquePartida.Text = Nothing
            TBtorquePartida.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        Try
            ' Reads the motor torque back from its rounded text box, not from torquePartMot, so it
            ' uses the 4-decimal value; if that step failed the box is empty and this step fails
            ' too.
            relCin = torquePartVent / Double.Parse(TBtorquePartMot.Text) * 100
            If Double.IsNaN(relCin) Then Throw (New Exception)
            TBtorquePartidaVsMot.Text = Math.Round(relCin, 2)
            TBtorquePartidaVsMot.BackColor = Color.LightGreen
        Catch ex As Exception 'não foi possível fazer o cálculo - valores inválidos
            TBtorquePartidaVsMot.Text = Nothing
            TBtorquePartidaVsMot.BackColor = Color.OrangeRed
            error_cal = True
        End Try
        ' The verdict is shown only when all steps succeeded, so relCin here always holds a
        ' computed value.
        If error_cal = True Then ' ocorreu um erro no cálculo
            TBtorqueInfo.Text = ("Erro de cálculo!")
            TBtorqueInfo.BackColor = Color.OrangeRed
        Else
            ' The threshold box is parsed outside any Try, so it must hold a number whenever all
            ' steps succeed. A ratio equal to the threshold still counts as adequate.
            If relCin <= Double.Parse(TBtorqueMotVsPartidaCoef.Text) Then
                TBtorqueInfo.Text = ("MOTOR ADEQUADO!" +
                                    vbNewLine +
                                    "O TORQUE DE PARTIDA DO VENTILADOR É MENOR QUE O TORQUE DE PARTIDA DO MOTOR")
                TBtorqueInfo.BackColor = Color.LightGreen
            Else
                TBtorqueInfo.Text = ("MOTOR NÃO ADEQUADO!" +
                                    vbNewLine +
                                    "O TORQUE DE PARTIDA DO VENTILADOR É MAIOR QUE O TORQUE DE PARTIDA DO MOTOR")
                TBtorqueInfo.BackColor = Color.OrangeRed
                ' Also marks the ratio box orange-red even though its own calculation succeeded,
                ' so the failing figure stands out.
                TBtorquePartidaVsMot.BackColor = Color.OrangeRed
            End If
        End If


    End Sub

    Private Sub TB_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles TBptInstKw.KeyPress,
                TBptAbsKw.KeyPress,
                TBrotMotor.KeyPress,
                TBrotVent.KeyPress,
                TBtPart.KeyPress,
                TBconjNomMot.KeyPress,
                TBmomInMot.KeyPress,
                TBpesoPoliaVent.KeyPress,
                    TBpesoPoliaMot.KeyPress,
                    TBdiamPoliaMot.KeyPress,
                    TBdiamPoliaVent.KeyPress,
                    TBPD2Vent.KeyPress,
                    TBconjPart.KeyPress
        ' Setting Handled to True discards the keystroke, so the helper's result decides whether
        ' the key reaches the box, given the text already in it.
        e.Handled = SOLVEVIK.[Module].STRvalControlNumeric.ControlValueDouble(e, sender.Text.ToString)
    End Sub
    Private Sub TB_Enter(sender As Object, e As EventArgs) Handles TBptInstKw.Enter,
                                                                TBptAbsKw.Enter,
                                                                TBrotMotor.Enter,
                                                                TBrotVent.Enter,
                                                                TBtPart.Enter,
                                                                TBconjNomMot.Enter,
                                                                TBmomInMot.Enter,
                                                                    TBpesoPoliaVent.Enter,
                                                    TBpesoPoliaMot.Enter,
                                                    TBdiamPoliaMot.Enter,
                                                    TBdiamPoliaVent.Enter,
                                                    TBPD2Vent.Enter
        ' Selects the whole content on entry so typing replaces the old value; SelectAll is
        ' reached through the untyped sender.
        sender.SelectAll()
    End Sub
    Private Sub TB_MouseClick(sender As Object, e As MouseEventArgs) _
        Handles TBptInstKw.MouseClick,
                TBptAbsKw.MouseClick,
                TBrotMotor.MouseClick,
                TBrotVent.MouseClick,
                TBtPart.MouseClick,
                TBconjNomMot.MouseClick,
                TBmomInMot.MouseClick,
                    TBpesoPoliaVent.MouseClick,
                    TBpesoPoliaMot.MouseClick,
                    TBdiamPoliaMot.MouseClick,
                    TBdiamPoliaVent.MouseClick,
                    TBPD2Vent.MouseClick,
                    TBconjPart.MouseClick
        ' Same selection on mouse click, which also covers clicking into a box that already has
        ' focus.
        sender.SelectAll()
    End Sub
    Private Sub FRM_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        ' The form stays on top only while the pointer is over it and drops back when the pointer
        ' leaves.
        Me.TopMost = True
    End Sub
    Private Sub FRM_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        Me.TopMost = False
    End Sub

End Class
