<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMtorque
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMtorque))
        Me.TBrotMotor = New System.Windows.Forms.TextBox()
        Me.LBrotMotor = New System.Windows.Forms.Label()
        Me.TBrotVent = New System.Windows.Forms.TextBox()
        Me.LBrotVent = New System.Windows.Forms.Label()
        Me.TBptInstKw = New System.Windows.Forms.TextBox()
        Me.LBptInstKw = New System.Windows.Forms.Label()
        Me.LBtorquePartMot = New System.Windows.Forms.Label()
        Me.TBtorquePartMot = New System.Windows.Forms.TextBox()
        Me.RBtransmission = New System.Windows.Forms.RadioButton()
        Me.RBdirect = New System.Windows.Forms.RadioButton()
        Me.LBfanDesc = New System.Windows.Forms.Label()
        Me.TBfanDesc = New System.Windows.Forms.TextBox()
        Me.TBptAbsKw = New System.Windows.Forms.TextBox()
        Me.LBptAbsKw = New System.Windows.Forms.Label()
        Me.TBtPart = New System.Windows.Forms.TextBox()
        Me.LBtPart = New System.Windows.Forms.Label()
        Me.TBconjNomMot = New System.Windows.Forms.TextBox()
        Me.LBconjNomMot = New System.Windows.Forms.Label()
        Me.TBmomInMot = New System.Windows.Forms.TextBox()
        Me.LBmomInMot = New System.Windows.Forms.Label()
        Me.LBrotVentUn = New System.Windows.Forms.Label()
        Me.LBptAbsKwUn = New System.Windows.Forms.Label()
        Me.LBptInstKwUn = New System.Windows.Forms.Label()
        Me.LBrotMotorUn = New System.Windows.Forms.Label()
        Me.LBtPartUn = New System.Windows.Forms.Label()
        Me.LBmomInMotUn = New System.Windows.Forms.Label()
        Me.LBconjNomMotUn = New System.Windows.Forms.Label()
        Me.LBtorquePartMotUn = New System.Windows.Forms.Label()
        Me.LBpesoPoliaMotUn = New System.Windows.Forms.Label()
        Me.LBdiamPoliaMotUn = New System.Windows.Forms.Label()
        Me.LBpesoPoliaVentUn = New System.Windows.Forms.Label()
        Me.LBdiamPoliaVentUn = New System.Windows.Forms.Label()
        Me.TBpesoPoliaVent = New System.Windows.Forms.TextBox()
        Me.LBpesoPoliaVent = New System.Windows.Forms.Label()
        Me.TBpesoPoliaMot = New System.Windows.Forms.TextBox()
        Me.LBpesoPoliaMot = New System.Windows.Forms.Label()
        Me.TBdiamPoliaMot = New System.Windows.Forms.TextBox()
        Me.LBdiamPoliaMot = New System.Windows.Forms.Label()
        Me.TBdiamPoliaVent = New System.Windows.Forms.TextBox()
        Me.LBdiamPoliaVent = New System.Windows.Forms.Label()
        Me.LBvelRealVentUn = New System.Windows.Forms.Label()
        Me.TBvelRealVent = New System.Windows.Forms.TextBox()
        Me.LBvelRealVent = New System.Windows.Forms.Label()
        Me.LBPD2VentUn = New System.Windows.Forms.Label()
        Me.TBPD2Vent = New System.Windows.Forms.TextBox()
        Me.LBPD2Vent = New System.Windows.Forms.Label()
        Me.LBmomInPoliaVentUn = New System.Windows.Forms.Label()
        Me.TBmomInPoliaVent = New System.Windows.Forms.TextBox()
        Me.LBmomInPoliaVent = New System.Windows.Forms.Label()
        Me.LBmomInVentUn = New System.Windows.Forms.Label()
        Me.TBmomInVent = New System.Windows.Forms.TextBox()
        Me.LBmomInVent = New System.Windows.Forms.Label()
        Me.LBmomInTotUn = New System.Windows.Forms.Label()
        Me.TBmomInTot = New System.Windows.Forms.TextBox()
        Me.LBmomInTot = New System.Windows.Forms.Label()
        Me.LBmomInPoliaMotUn = New System.Windows.Forms.Label()
        Me.TBmomInPoliaMot = New System.Windows.Forms.TextBox()
        Me.LBmomInPoliaMot = New System.Windows.Forms.Label()
        Me.LBvelAngularUn = New System.Windows.Forms.Label()
        Me.TBvelAngular = New System.Windows.Forms.TextBox()
        Me.LBvelAngular = New System.Windows.Forms.Label()
        Me.LBtorquePartidaVsMotUn = New System.Windows.Forms.Label()
        Me.TBtorquePartidaVsMot = New System.Windows.Forms.TextBox()
        Me.LBtorquePartidaVsMot = New System.Windows.Forms.Label()
        Me.TBtorqueMotVsPartidaCoefUn = New System.Windows.Forms.Label()
        Me.TBtorqueMotVsPartidaCoef = New System.Windows.Forms.TextBox()
        Me.LBtorquePartidaUn = New System.Windows.Forms.Label()
        Me.TBtorquePartida = New System.Windows.Forms.TextBox()
        Me.LBtorquePartida = New System.Windows.Forms.Label()
        Me.LBacelAngularUn = New System.Windows.Forms.Label()
        Me.TBacelAngular = New System.Windows.Forms.TextBox()
        Me.LBacelAngular = New System.Windows.Forms.Label()
        Me.TBtorqueInfo = New System.Windows.Forms.TextBox()
        Me.LBptInstCvUn = New System.Windows.Forms.Label()
        Me.TBptInstCv = New System.Windows.Forms.TextBox()
        Me.LBptAbsCvUn = New System.Windows.Forms.Label()
        Me.TBptAbsCv = New System.Windows.Forms.TextBox()
        Me.LBtPartObs = New System.Windows.Forms.Label()
        Me.LBcoefMargem = New System.Windows.Forms.Label()
        Me.LBconjPartInfo = New System.Windows.Forms.Label()
        Me.TBconjPart = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TBrotMotor
        '
        Me.TBrotMotor.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBrotMotor, "TBrotMotor")
        Me.TBrotMotor.Name = "TBrotMotor"
        '
        'LBrotMotor
        '
        Me.LBrotMotor.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBrotMotor, "LBrotMotor")
        Me.LBrotMotor.Name = "LBrotMotor"
        '
        'TBrotVent
        '
        Me.TBrotVent.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBrotVent, "TBrotVent")
        Me.TBrotVent.Name = "TBrotVent"
        '
        'LBrotVent
        '
        Me.LBrotVent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBrotVent, "LBrotVent")
        Me.LBrotVent.Name = "LBrotVent"
        '
        'TBptInstKw
        '
        Me.TBptInstKw.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBptInstKw, "TBptInstKw")
        Me.TBptInstKw.Name = "TBptInstKw"
        '
        'LBptInstKw
        '
        Me.LBptInstKw.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBptInstKw, "LBptInstKw")
        Me.LBptInstKw.Name = "LBptInstKw"
        '
        'LBtorquePartMot
        '
        Me.LBtorquePartMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtorquePartMot, "LBtorquePartMot")
        Me.LBtorquePartMot.Name = "LBtorquePartMot"
        '
        'TBtorquePartMot
        '
        resources.ApplyResources(Me.TBtorquePartMot, "TBtorquePartMot")
        Me.TBtorquePartMot.Name = "TBtorquePartMot"
        Me.TBtorquePartMot.ReadOnly = True
        Me.TBtorquePartMot.TabStop = False
        Me.TBtorquePartMot.Tag = "0"
        '
        'RBtransmission
        '
        resources.ApplyResources(Me.RBtransmission, "RBtransmission")
        Me.RBtransmission.Name = "RBtransmission"
        Me.RBtransmission.UseVisualStyleBackColor = True
        '
        'RBdirect
        '
        Me.RBdirect.Checked = True
        resources.ApplyResources(Me.RBdirect, "RBdirect")
        Me.RBdirect.Name = "RBdirect"
        Me.RBdirect.TabStop = True
        Me.RBdirect.UseVisualStyleBackColor = True
        '
        'LBfanDesc
        '
        Me.LBfanDesc.BackColor = System.Drawing.Color.PaleGreen
        resources.ApplyResources(Me.LBfanDesc, "LBfanDesc")
        Me.LBfanDesc.Name = "LBfanDesc"
        '
        'TBfanDesc
        '
        resources.ApplyResources(Me.TBfanDesc, "TBfanDesc")
        Me.TBfanDesc.Name = "TBfanDesc"
        Me.TBfanDesc.ReadOnly = True
        Me.TBfanDesc.TabStop = False
        Me.TBfanDesc.Tag = "0"
        '
        'TBptAbsKw
        '
        Me.TBptAbsKw.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBptAbsKw, "TBptAbsKw")
        Me.TBptAbsKw.Name = "TBptAbsKw"
        '
        'LBptAbsKw
        '
        Me.LBptAbsKw.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBptAbsKw, "LBptAbsKw")
        Me.LBptAbsKw.Name = "LBptAbsKw"
        '
        'TBtPart
        '
        Me.TBtPart.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBtPart, "TBtPart")
        Me.TBtPart.Name = "TBtPart"
        '
        'LBtPart
        '
        Me.LBtPart.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtPart, "LBtPart")
        Me.LBtPart.Name = "LBtPart"
        '
        'TBconjNomMot
        '
        Me.TBconjNomMot.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBconjNomMot, "TBconjNomMot")
        Me.TBconjNomMot.Name = "TBconjNomMot"
        '
        'LBconjNomMot
        '
        Me.LBconjNomMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBconjNomMot, "LBconjNomMot")
        Me.LBconjNomMot.Name = "LBconjNomMot"
        '
        'TBmomInMot
        '
        Me.TBmomInMot.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBmomInMot, "TBmomInMot")
        Me.TBmomInMot.Name = "TBmomInMot"
        '
        'LBmomInMot
        '
        Me.LBmomInMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInMot, "LBmomInMot")
        Me.LBmomInMot.Name = "LBmomInMot"
        '
        'LBrotVentUn
        '
        Me.LBrotVentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBrotVentUn, "LBrotVentUn")
        Me.LBrotVentUn.Name = "LBrotVentUn"
        '
        'LBptAbsKwUn
        '
        Me.LBptAbsKwUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBptAbsKwUn, "LBptAbsKwUn")
        Me.LBptAbsKwUn.Name = "LBptAbsKwUn"
        '
        'LBptInstKwUn
        '
        Me.LBptInstKwUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBptInstKwUn, "LBptInstKwUn")
        Me.LBptInstKwUn.Name = "LBptInstKwUn"
        '
        'LBrotMotorUn
        '
        Me.LBrotMotorUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBrotMotorUn, "LBrotMotorUn")
        Me.LBrotMotorUn.Name = "LBrotMotorUn"
        '
        'LBtPartUn
        '
        Me.LBtPartUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtPartUn, "LBtPartUn")
        Me.LBtPartUn.Name = "LBtPartUn"
        '
        'LBmomInMotUn
        '
        Me.LBmomInMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInMotUn, "LBmomInMotUn")
        Me.LBmomInMotUn.Name = "LBmomInMotUn"
        '
        'LBconjNomMotUn
        '
        Me.LBconjNomMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBconjNomMotUn, "LBconjNomMotUn")
        Me.LBconjNomMotUn.Name = "LBconjNomMotUn"
        '
        'LBtorquePartMotUn
        '
        Me.LBtorquePartMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtorquePartMotUn, "LBtorquePartMotUn")
        Me.LBtorquePartMotUn.Name = "LBtorquePartMotUn"
        '
        'LBpesoPoliaMotUn
        '
        Me.LBpesoPoliaMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBpesoPoliaMotUn, "LBpesoPoliaMotUn")
        Me.LBpesoPoliaMotUn.Name = "LBpesoPoliaMotUn"
        '
        'LBdiamPoliaMotUn
        '
        Me.LBdiamPoliaMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBdiamPoliaMotUn, "LBdiamPoliaMotUn")
        Me.LBdiamPoliaMotUn.Name = "LBdiamPoliaMotUn"
        '
        'LBpesoPoliaVentUn
        '
        Me.LBpesoPoliaVentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBpesoPoliaVentUn, "LBpesoPoliaVentUn")
        Me.LBpesoPoliaVentUn.Name = "LBpesoPoliaVentUn"
        '
        'LBdiamPoliaVentUn
        '
        Me.LBdiamPoliaVentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBdiamPoliaVentUn, "LBdiamPoliaVentUn")
        Me.LBdiamPoliaVentUn.Name = "LBdiamPoliaVentUn"
        '
        'TBpesoPoliaVent
        '
        Me.TBpesoPoliaVent.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBpesoPoliaVent, "TBpesoPoliaVent")
        Me.TBpesoPoliaVent.Name = "TBpesoPoliaVent"
        '
        'LBpesoPoliaVent
        '
        Me.LBpesoPoliaVent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBpesoPoliaVent, "LBpesoPoliaVent")
        Me.LBpesoPoliaVent.Name = "LBpesoPoliaVent"
        '
        'TBpesoPoliaMot
        '
        Me.TBpesoPoliaMot.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBpesoPoliaMot, "TBpesoPoliaMot")
        Me.TBpesoPoliaMot.Name = "TBpesoPoliaMot"
        '
        'LBpesoPoliaMot
        '
        Me.LBpesoPoliaMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBpesoPoliaMot, "LBpesoPoliaMot")
        Me.LBpesoPoliaMot.Name = "LBpesoPoliaMot"
        '
        'TBdiamPoliaMot
        '
        Me.TBdiamPoliaMot.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBdiamPoliaMot, "TBdiamPoliaMot")
        Me.TBdiamPoliaMot.Name = "TBdiamPoliaMot"
        '
        'LBdiamPoliaMot
        '
        Me.LBdiamPoliaMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBdiamPoliaMot, "LBdiamPoliaMot")
        Me.LBdiamPoliaMot.Name = "LBdiamPoliaMot"
        '
        'TBdiamPoliaVent
        '
        Me.TBdiamPoliaVent.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBdiamPoliaVent, "TBdiamPoliaVent")
        Me.TBdiamPoliaVent.Name = "TBdiamPoliaVent"
        '
        'LBdiamPoliaVent
        '
        Me.LBdiamPoliaVent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBdiamPoliaVent, "LBdiamPoliaVent")
        Me.LBdiamPoliaVent.Name = "LBdiamPoliaVent"
        '
        'LBvelRealVentUn
        '
        Me.LBvelRealVentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBvelRealVentUn, "LBvelRealVentUn")
        Me.LBvelRealVentUn.Name = "LBvelRealVentUn"
        '
        'TBvelRealVent
        '
        resources.ApplyResources(Me.TBvelRealVent, "TBvelRealVent")
        Me.TBvelRealVent.Name = "TBvelRealVent"
        Me.TBvelRealVent.ReadOnly = True
        Me.TBvelRealVent.TabStop = False
        Me.TBvelRealVent.Tag = "0"
        '
        'LBvelRealVent
        '
        Me.LBvelRealVent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBvelRealVent, "LBvelRealVent")
        Me.LBvelRealVent.Name = "LBvelRealVent"
        '
        'LBPD2VentUn
        '
        Me.LBPD2VentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBPD2VentUn, "LBPD2VentUn")
        Me.LBPD2VentUn.Name = "LBPD2VentUn"
        '
        'TBPD2Vent
        '
        Me.TBPD2Vent.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBPD2Vent, "TBPD2Vent")
        Me.TBPD2Vent.Name = "TBPD2Vent"
        Me.TBPD2Vent.Tag = ""
        '
        'LBPD2Vent
        '
        Me.LBPD2Vent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBPD2Vent, "LBPD2Vent")
        Me.LBPD2Vent.Name = "LBPD2Vent"
        '
        'LBmomInPoliaVentUn
        '
        Me.LBmomInPoliaVentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInPoliaVentUn, "LBmomInPoliaVentUn")
        Me.LBmomInPoliaVentUn.Name = "LBmomInPoliaVentUn"
        '
        'TBmomInPoliaVent
        '
        resources.ApplyResources(Me.TBmomInPoliaVent, "TBmomInPoliaVent")
        Me.TBmomInPoliaVent.Name = "TBmomInPoliaVent"
        Me.TBmomInPoliaVent.ReadOnly = True
        Me.TBmomInPoliaVent.TabStop = False
        Me.TBmomInPoliaVent.Tag = "0"
        '
        'LBmomInPoliaVent
        '
        Me.LBmomInPoliaVent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInPoliaVent, "LBmomInPoliaVent")
        Me.LBmomInPoliaVent.Name = "LBmomInPoliaVent"
        '
        'LBmomInVentUn
        '
        Me.LBmomInVentUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInVentUn, "LBmomInVentUn")
        Me.LBmomInVentUn.Name = "LBmomInVentUn"
        '
        'TBmomInVent
        '
        resources.ApplyResources(Me.TBmomInVent, "TBmomInVent")
        Me.TBmomInVent.Name = "TBmomInVent"
        Me.TBmomInVent.ReadOnly = True
        Me.TBmomInVent.TabStop = False
        Me.TBmomInVent.Tag = "0"
        '
        'LBmomInVent
        '
        Me.LBmomInVent.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInVent, "LBmomInVent")
        Me.LBmomInVent.Name = "LBmomInVent"
        '
        'LBmomInTotUn
        '
        Me.LBmomInTotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInTotUn, "LBmomInTotUn")
        Me.LBmomInTotUn.Name = "LBmomInTotUn"
        '
        'TBmomInTot
        '
        resources.ApplyResources(Me.TBmomInTot, "TBmomInTot")
        Me.TBmomInTot.Name = "TBmomInTot"
        Me.TBmomInTot.ReadOnly = True
        Me.TBmomInTot.TabStop = False
        Me.TBmomInTot.Tag = "0"
        '
        'LBmomInTot
        '
        Me.LBmomInTot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInTot, "LBmomInTot")
        Me.LBmomInTot.Name = "LBmomInTot"
        '
        'LBmomInPoliaMotUn
        '
        Me.LBmomInPoliaMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInPoliaMotUn, "LBmomInPoliaMotUn")
        Me.LBmomInPoliaMotUn.Name = "LBmomInPoliaMotUn"
        '
        'TBmomInPoliaMot
        '
        resources.ApplyResources(Me.TBmomInPoliaMot, "TBmomInPoliaMot")
        Me.TBmomInPoliaMot.Name = "TBmomInPoliaMot"
        Me.TBmomInPoliaMot.ReadOnly = True
        Me.TBmomInPoliaMot.TabStop = False
        Me.TBmomInPoliaMot.Tag = "0"
        '
        'LBmomInPoliaMot
        '
        Me.LBmomInPoliaMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBmomInPoliaMot, "LBmomInPoliaMot")
        Me.LBmomInPoliaMot.Name = "LBmomInPoliaMot"
        '
        'LBvelAngularUn
        '
        Me.LBvelAngularUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBvelAngularUn, "LBvelAngularUn")
        Me.LBvelAngularUn.Name = "LBvelAngularUn"
        '
        'TBvelAngular
        '
        resources.ApplyResources(Me.TBvelAngular, "TBvelAngular")
        Me.TBvelAngular.Name = "TBvelAngular"
        Me.TBvelAngular.ReadOnly = True
        Me.TBvelAngular.TabStop = False
        Me.TBvelAngular.Tag = "0"
        '
        'LBvelAngular
        '
        Me.LBvelAngular.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBvelAngular, "LBvelAngular")
        Me.LBvelAngular.Name = "LBvelAngular"
        '
        'LBtorquePartidaVsMotUn
        '
        Me.LBtorquePartidaVsMotUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtorquePartidaVsMotUn, "LBtorquePartidaVsMotUn")
        Me.LBtorquePartidaVsMotUn.Name = "LBtorquePartidaVsMotUn"
        '
        'TBtorquePartidaVsMot
        '
        resources.ApplyResources(Me.TBtorquePartidaVsMot, "TBtorquePartidaVsMot")
        Me.TBtorquePartidaVsMot.Name = "TBtorquePartidaVsMot"
        Me.TBtorquePartidaVsMot.ReadOnly = True
        Me.TBtorquePartidaVsMot.TabStop = False
        Me.TBtorquePartidaVsMot.Tag = "0"
        '
        'LBtorquePartidaVsMot
        '
        Me.LBtorquePartidaVsMot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtorquePartidaVsMot, "LBtorquePartidaVsMot")
        Me.LBtorquePartidaVsMot.Name = "LBtorquePartidaVsMot"
        '
        'TBtorqueMotVsPartidaCoefUn
        '
        Me.TBtorqueMotVsPartidaCoefUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TBtorqueMotVsPartidaCoefUn, "TBtorqueMotVsPartidaCoefUn")
        Me.TBtorqueMotVsPartidaCoefUn.Name = "TBtorqueMotVsPartidaCoefUn"
        '
        'TBtorqueMotVsPartidaCoef
        '
        resources.ApplyResources(Me.TBtorqueMotVsPartidaCoef, "TBtorqueMotVsPartidaCoef")
        Me.TBtorqueMotVsPartidaCoef.Name = "TBtorqueMotVsPartidaCoef"
        Me.TBtorqueMotVsPartidaCoef.ReadOnly = True
        Me.TBtorqueMotVsPartidaCoef.TabStop = False
        '
        'LBtorquePartidaUn
        '
        Me.LBtorquePartidaUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtorquePartidaUn, "LBtorquePartidaUn")
        Me.LBtorquePartidaUn.Name = "LBtorquePartidaUn"
        '
        'TBtorquePartida
        '
        resources.ApplyResources(Me.TBtorquePartida, "TBtorquePartida")
        Me.TBtorquePartida.Name = "TBtorquePartida"
        Me.TBtorquePartida.ReadOnly = True
        Me.TBtorquePartida.TabStop = False
        Me.TBtorquePartida.Tag = "0"
        '
        'LBtorquePartida
        '
        Me.LBtorquePartida.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBtorquePartida, "LBtorquePartida")
        Me.LBtorquePartida.Name = "LBtorquePartida"
        '
        'LBacelAngularUn
        '
        Me.LBacelAngularUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBacelAngularUn, "LBacelAngularUn")
        Me.LBacelAngularUn.Name = "LBacelAngularUn"
        '
        'TBacelAngular
        '
        resources.ApplyResources(Me.TBacelAngular, "TBacelAngular")
        Me.TBacelAngular.Name = "TBacelAngular"
        Me.TBacelAngular.ReadOnly = True
        Me.TBacelAngular.TabStop = False
        Me.TBacelAngular.Tag = "0"
        '
        'LBacelAngular
        '
        Me.LBacelAngular.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBacelAngular, "LBacelAngular")
        Me.LBacelAngular.Name = "LBacelAngular"
        '
        'TBtorqueInfo
        '
        resources.ApplyResources(Me.TBtorqueInfo, "TBtorqueInfo")
        Me.TBtorqueInfo.Name = "TBtorqueInfo"
        Me.TBtorqueInfo.ReadOnly = True
        Me.TBtorqueInfo.TabStop = False
        Me.TBtorqueInfo.Tag = "0"
        '
        'LBptInstCvUn
        '
        Me.LBptInstCvUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBptInstCvUn, "LBptInstCvUn")
        Me.LBptInstCvUn.Name = "LBptInstCvUn"
        '
        'TBptInstCv
        '
        resources.ApplyResources(Me.TBptInstCv, "TBptInstCv")
        Me.TBptInstCv.Name = "TBptInstCv"
        Me.TBptInstCv.ReadOnly = True
        Me.TBptInstCv.TabStop = False
        Me.TBptInstCv.Tag = "0"
        '
        'LBptAbsCvUn
        '
        Me.LBptAbsCvUn.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBptAbsCvUn, "LBptAbsCvUn")
        Me.LBptAbsCvUn.Name = "LBptAbsCvUn"
        '
        'TBptAbsCv
        '
        resources.ApplyResources(Me.TBptAbsCv, "TBptAbsCv")
        Me.TBptAbsCv.Name = "TBptAbsCv"
        Me.TBptAbsCv.ReadOnly = True
        Me.TBptAbsCv.TabStop = False
        Me.TBptAbsCv.Tag = "0"
        '
        'LBtPartObs
        '
        resources.ApplyResources(Me.LBtPartObs, "LBtPartObs")
        Me.LBtPartObs.BackColor = System.Drawing.SystemColors.Control
        Me.LBtPartObs.Name = "LBtPartObs"
        '
        'LBcoefMargem
        '
        Me.LBcoefMargem.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBcoefMargem, "LBcoefMargem")
        Me.LBcoefMargem.Name = "LBcoefMargem"
        '
        'LBconjPartInfo
        '
        Me.LBconjPartInfo.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LBconjPartInfo, "LBconjPartInfo")
        Me.LBconjPartInfo.Name = "LBconjPartInfo"
        '
        'TBconjPart
        '
        Me.TBconjPart.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TBconjPart, "TBconjPart")
        Me.TBconjPart.Name = "TBconjPart"
        '
        'FRMtorque
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TBconjPart)
        Me.Controls.Add(Me.LBcoefMargem)
        Me.Controls.Add(Me.LBtPartObs)
        Me.Controls.Add(Me.LBconjPartInfo)
        Me.Controls.Add(Me.LBptInstCvUn)
        Me.Controls.Add(Me.TBptInstCv)
        Me.Controls.Add(Me.LBptAbsCvUn)
        Me.Controls.Add(Me.TBptAbsCv)
        Me.Controls.Add(Me.TBtorqueInfo)
        Me.Controls.Add(Me.LBtorquePartidaUn)
        Me.Controls.Add(Me.TBtorquePartida)
        Me.Controls.Add(Me.LBtorquePartida)
        Me.Controls.Add(Me.LBacelAngularUn)
        Me.Controls.Add(Me.TBacelAngular)
        Me.Controls.Add(Me.LBacelAngular)
        Me.Controls.Add(Me.TBtorqueMotVsPartidaCoefUn)
        Me.Controls.Add(Me.TBtorqueMotVsPartidaCoef)
        Me.Controls.Add(Me.LBtorquePartidaVsMotUn)
        Me.Controls.Add(Me.TBtorquePartidaVsMot)
        Me.Controls.Add(Me.LBtorquePartidaVsMot)
        Me.Controls.Add(Me.LBvelAngularUn)
        Me.Controls.Add(Me.TBvelAngular)
        Me.Controls.Add(Me.LBvelAngular)
        Me.Controls.Add(Me.LBmomInTotUn)
        Me.Controls.Add(Me.TBmomInTot)
        Me.Controls.Add(Me.LBmomInTot)
        Me.Controls.Add(Me.LBmomInPoliaMotUn)
        Me.Controls.Add(Me.TBmomInPoliaMot)
        Me.Controls.Add(Me.LBmomInPoliaMot)
        Me.Controls.Add(Me.LBmomInPoliaVentUn)
        Me.Controls.Add(Me.TBmomInPoliaVent)
        Me.Controls.Add(Me.LBmomInPoliaVent)
        Me.Controls.Add(Me.LBmomInVentUn)
        Me.Controls.Add(Me.TBmomInVent)
        Me.Controls.Add(Me.LBmomInVent)
        Me.Controls.Add(Me.LBPD2VentUn)
        Me.Controls.Add(Me.TBPD2Vent)
        Me.Controls.Add(Me.LBPD2Vent)
        Me.Controls.Add(Me.LBvelRealVentUn)
        Me.Controls.Add(Me.TBvelRealVent)
        Me.Controls.Add(Me.LBvelRealVent)
        Me.Controls.Add(Me.LBpesoPoliaMotUn)
        Me.Controls.Add(Me.LBdiamPoliaMotUn)
        Me.Controls.Add(Me.LBpesoPoliaVentUn)
        Me.Controls.Add(Me.LBdiamPoliaVentUn)
        Me.Controls.Add(Me.TBpesoPoliaVent)
        Me.Controls.Add(Me.LBpesoPoliaVent)
        Me.Controls.Add(Me.TBpesoPoliaMot)
        Me.Controls.Add(Me.LBpesoPoliaMot)
        Me.Controls.Add(Me.TBdiamPoliaMot)
        Me.Controls.Add(Me.LBdiamPoliaMot)
        Me.Controls.Add(Me.TBdiamPoliaVent)
        Me.Controls.Add(Me.LBdiamPoliaVent)
        Me.Controls.Add(Me.LBtorquePartMotUn)
        Me.Controls.Add(Me.LBconjNomMotUn)
        Me.Controls.Add(Me.LBmomInMotUn)
        Me.Controls.Add(Me.LBtPartUn)
        Me.Controls.Add(Me.LBrotMotorUn)
        Me.Controls.Add(Me.LBptInstKwUn)
        Me.Controls.Add(Me.LBptAbsKwUn)
        Me.Controls.Add(Me.LBrotVentUn)
        Me.Controls.Add(Me.TBtPart)
        Me.Controls.Add(Me.LBtPart)
        Me.Controls.Add(Me.TBconjNomMot)
        Me.Controls.Add(Me.LBconjNomMot)
        Me.Controls.Add(Me.TBmomInMot)
        Me.Controls.Add(Me.LBmomInMot)
        Me.Controls.Add(Me.TBptAbsKw)
        Me.Controls.Add(Me.LBptAbsKw)
        Me.Controls.Add(Me.RBtransmission)
        Me.Controls.Add(Me.RBdirect)
        Me.Controls.Add(Me.TBfanDesc)
        Me.Controls.Add(Me.LBfanDesc)
        Me.Controls.Add(Me.TBtorquePartMot)
        Me.Controls.Add(Me.TBrotMotor)
        Me.Controls.Add(Me.LBrotMotor)
        Me.Controls.Add(Me.TBrotVent)
        Me.Controls.Add(Me.LBrotVent)
        Me.Controls.Add(Me.TBptInstKw)
        Me.Controls.Add(Me.LBptInstKw)
        Me.Controls.Add(Me.LBtorquePartMot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMtorque"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TBrotMotor As TextBox
    Public WithEvents LBrotMotor As Label
    Public WithEvents TBrotVent As TextBox
    Public WithEvents LBrotVent As Label
    Public WithEvents TBptInstKw As TextBox
    Public WithEvents LBptInstKw As Label
    Public WithEvents LBtorquePartMot As Label
    Public WithEvents TBtorquePartMot As TextBox
    Friend WithEvents RBtransmission As RadioButton
    Friend WithEvents RBdirect As RadioButton
    Public WithEvents LBfanDesc As Label
    Public WithEvents TBfanDesc As TextBox
    Public WithEvents TBptAbsKw As TextBox
    Public WithEvents LBptAbsKw As Label
    Public WithEvents TBtPart As TextBox
    Public WithEvents LBtPart As Label
    Public WithEvents TBconjNomMot As TextBox
    Public WithEvents LBconjNomMot As Label
    Public WithEvents TBmomInMot As TextBox
    Public WithEvents LBmomInMot As Label
    Public WithEvents LBrotVentUn As Label
    Public WithEvents LBptAbsKwUn As Label
    Public WithEvents LBptInstKwUn As Label
    Public WithEvents LBrotMotorUn As Label
    Public WithEvents LBtPartUn As Label
    Public WithEvents LBmomInMotUn As Label
    Public WithEvents LBconjNomMotUn As Label
    Public WithEvents LBtorquePartMotUn As Label
    Public WithEvents LBpesoPoliaMotUn As Label
    Public WithEvents LBdiamPoliaMotUn As Label
    Public WithEvents LBpesoPoliaVentUn As Label
    Public WithEvents LBdiamPoliaVentUn As Label
    Public WithEvents TBpesoPoliaVent As TextBox
    Public WithEvents LBpesoPoliaVent As Label
    Public WithEvents TBpesoPoliaMot As TextBox
    Public WithEvents LBpesoPoliaMot As Label
    Public WithEvents TBdiamPoliaMot As TextBox
    Public WithEvents LBdiamPoliaMot As Label
    Public WithEvents TBdiamPoliaVent As TextBox
    Public WithEvents LBdiamPoliaVent As Label
    Public WithEvents LBvelRealVentUn As Label
    Public WithEvents TBvelRealVent As TextBox
    Public WithEvents LBvelRealVent As Label
    Public WithEvents LBPD2VentUn As Label
    Public WithEvents TBPD2Vent As TextBox
    Public WithEvents LBPD2Vent As Label
    Public WithEvents LBmomInPoliaVentUn As Label
    Public WithEvents TBmomInPoliaVent As TextBox
    Public WithEvents LBmomInPoliaVent As Label
    Public WithEvents LBmomInVentUn As Label
    Public WithEvents TBmomInVent As TextBox
    Public WithEvents LBmomInVent As Label
    Public WithEvents LBmomInTotUn As Label
    Public WithEvents TBmomInTot As TextBox
    Public WithEvents LBmomInTot As Label
    Public WithEvents LBmomInPoliaMotUn As Label
    Public WithEvents TBmomInPoliaMot As TextBox
    Public WithEvents LBmomInPoliaMot As Label
    Public WithEvents LBvelAngularUn As Label
    Public WithEvents TBvelAngular As TextBox
    Public WithEvents LBvelAngular As Label
    Public WithEvents LBtorquePartidaVsMotUn As Label
    Public WithEvents TBtorquePartidaVsMot As TextBox
    Public WithEvents LBtorquePartidaVsMot As Label
    Public WithEvents TBtorqueMotVsPartidaCoefUn As Label
    Public WithEvents TBtorqueMotVsPartidaCoef As TextBox
    Public WithEvents LBtorquePartidaUn As Label
    Public WithEvents TBtorquePartida As TextBox
    Public WithEvents LBtorquePartida As Label
    Public WithEvents LBacelAngularUn As Label
    Public WithEvents TBacelAngular As TextBox
    Public WithEvents LBacelAngular As Label
    Public WithEvents TBtorqueInfo As TextBox
    Public WithEvents LBptInstCvUn As Label
    Public WithEvents TBptInstCv As TextBox
    Public WithEvents LBptAbsCvUn As Label
    Public WithEvents TBptAbsCv As TextBox
    Public WithEvents LBtPartObs As Label
    Public WithEvents LBcoefMargem As Label
    Public WithEvents LBconjPartInfo As Label
    Public WithEvents TBconjPart As TextBox
End Class
