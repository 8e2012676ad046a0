' Searches one job's fan data for every size and blade setting that can deliver the requested flow
' and pressure, and adds the feasible candidates as rows to the class-level tmp_TableReturn table.
' For each configuration row, CalculateProcedure0 sweeps a velocity range. Each step asks the
' SetVariables lookups for a size, limits and curve coefficients, then runs the CalculateHT,
' CalculateZ, CalculateY, CalculateC13, CalculateREND and CalculatePABST chain. A candidate
' survives only if its operating point falls inside the stored limits, its curve value is
' positive, ClassFan gives it a class and, when required, GetPoles returns a pole count. Rows on
' line F are recomputed at a raised pressure before their results are written. Cabinet dimensions
' are attached when noise attenuation is on, and a speed cap decides whether the row is added.
Imports System.Data.SQLite
Imports System.Math

Imports SOLVEVIK.Access.MSAccess

Imports SOLVEVIK.Values.CLSconstants
Imports SOLVEVIK.Values.CLSequations
Imports SOLVEVIK.Values.CLSlimits

Partial Public Class CLSselection

#Region "Procedures"

    ''' <summary>
    ''' Returns tmp_TableReturn after adding one row per accepted candidate. The table is only
    ''' appended to here, never cleared, so any rows it already held come back too. fn_q arrives as
    ''' total flow per hour and is divided by the fan count before use. When fn_Tamanho is
    ''' non-empty, the search ends at the first candidate of that size. In Visual Basic an empty
    ''' string compares equal to Nothing, so an empty fn_Tamanho behaves like no size filter.
    ''' </summary>
    Public Function CalculateProcedure0(ByVal fn_NJOB As Int16,
                                        ByVal fn_q As Decimal,
                                        ByVal fn_Ro As Decimal,
                                        ByVal fn_hs As Decimal,
                                        ByVal fn_hz As Decimal,
                                        ByVal fn_Tamanho As String,
                                        ByVal fn_Inverter As Boolean,
                                        ByVal fn_Arrangement As String) As DataTable

        ' Configuration rows of the job. Each row drives its own velocity sweep with its own X,
        ' factors and flags.
        Dim DT1 As DataTable
        ' Cabinet dimension rows for the current size, read only when the row enables noise
        ' attenuation.
        Dim DT3 As DataTable

        Dim hsConstant As Decimal = 120 * fn_hz / 8 - 70
        Dim hsConstant1 As Decimal = 120 * fn_hz / 6 - 50
        Dim hsConstant2 As Decimal = 120 * fn_hz / 4 - 50
        Dim hsConstant3 As Decimal = 120 * fn_hz / 2 - 80

        ' VDD01 and VDD02 bound the sweep and VDD12 is the sweep variable. VDD00 holds the row's
        ' X, which SetVariables4 may replace. VDD is the derived value handed to SetVariables1 to
        ' pick a size.
        Dim VDD As Decimal = 0D
        Dim VDD12 As Decimal = 0D
        Dim VDD01 As Decimal = 0D
        Dim VDD00 As Decimal = 0D
        Dim VDD02 As Decimal = 0D

        Dim CHARS As String = ""
        ' CHARS_last and E14_last remember the last size that passed the dedup test, so
        ' consecutive sweep steps that resolve to the same size are not evaluated twice.
        Dim CHARS_last As String = ""

        Dim DH As Decimal = 0D

        Dim E14_last As Decimal = 0D
        Dim E14 As Decimal = 0D
        ' SMax, DivisorR2 and C22 come from SetVariables3. An SMax of -1 skips the upper check on
        ' R1.
        Dim SMax As Decimal = 0D
        Dim DivisorR2 As Decimal = 0D
        Dim C22 As Decimal = 0D
        Dim LS As Decimal = 0D
        Dim LI As Decimal = 0D
        Dim S As Decimal = 0D

        Dim HTsty As Decimal = 0D
        Dim Z As Decimal = 0D

        Dim Y As Decimal = 0D
        Dim C12 As Decimal = 0D
        Dim C13 As Decimal = 0D
        Dim C21 As Decimal = 0D

        ' Coefficients and limits from SetVariables6, consumed by CalculateY and CalculateC13.
        Dim CoefA As Decimal = 0D
        Dim CoefB As Decimal = 0D
        Dim CoefC As Decimal = 0D
        Dim CoefD As Decimal = 0D
        Dim CoefE As Decimal = 0D
        Dim CoefF As Decimal = 0D
        Dim CoefG As Decimal = 0D
        Dim LT As Decimal = 0D
        Dim LA As Decimal = 0D
        Dim LHT As Decimal = 0D

        Dim R1 As Decimal = 0D
        Dim R2Base As Decimal = 0D

        Dim HT As Decimal = 0D
        Dim VD As Decimal = 0D
        Dim PABST As Decimal = 0D
        Dim PABSE As Decimal = 0D
        Dim REND As Decimal = 0D
        Dim R2 As Decimal = 0D
        Dim VP As Decimal = 0D
        Dim CLS As String = Nothing
        Dim HSST As Decimal = 0D

        Dim NANG As Int16 = 0I

        ' Motor fields are passed to SetVariables1 together with the size and copied unchanged
        ' into each result row.
        Dim MaterialImportado As Boolean = False
        ' Poles are checked only when InverterUse reports an inverter arrangement and no inverter
        ' was requested. In every other case the GetPoles test is skipped.
        Dim CheckPoles As Boolean = IIf(InverterUse(fn_Arrangement), Not fn_Inverter, False)
        Dim Fixo_Motor As Boolean
        Dim Rendimento_Motor As String = Nothing
        Dim Tension_Motor As String = Nothing
        Dim Protecao_Motor As String = Nothing
        Dim Classe_Motor As String = Nothing
        Dim MarcaMot_Motor As String = Nothing
        Dim Frequencia_Motor As Int16
        Dim Fases_Motor As Int16
        Dim RPMmax_Motor As Int16
        Dim Polos_Motor As Int16

        ' STT caps the final motor-scaled R2. Zero leaves it uncapped (see the add test at the
        ' end).
        Dim STT As Decimal = 0D

        DT1 = GetTable1(fn_NJOB)
        If DT1.Rows.Count > 0 Then
            ' Per-fan flow: with QtVentil = 2 and fn_q = 7200, each candidate is sized for 3600.
            ' Only the first row's QtVentil is used, and the result row multiplies it back. A
            ' QtVentil of zero raises a DivideByZeroException in Decimal division.
            fn_q = fn_q / Convert.ToDecimal(DT1.Rows(0).Item("QtVentil"))

            ' CHARS_last persists across rows. If a row's first size matches the previous row's
            ' last accepted size and E14, that size is skipped.
            For Each DR3 As DataRow In DT1.Rows

                ' A stored VDD of zero starts the sweep at 0.1 so the square root below never
                ' divides by zero. If VDMAX is below the start value, the loop body never runs.
                VDD01 = IIf(DR3("VDD") = 0I, 0.1, Convert.ToDecimal(DR3("VDD")))
                VDD02 = Convert.ToDecimal(DR3("VDMAX"))

                ' Inclusive sweep in 0.1 steps, e.g. 0.1 to 0.5 gives five passes.
                For VDD12 = VDD01 To VDD02 Step 0.1

                    ' Reread every step because SetVariables4 may have overwritten VDD00 for an
                    ' earlier candidate.
                    VDD00 = Convert.ToDecimal(DR3("X"))

                    ' Derived from per-second flow: fn_q = 7200 gives 2 per second. With VDD12 =
                    ' 10 and X = 0.5, the root of 2 / 5 is about 0.632. Math.Sqrt works in Double,
                    ' and the result is narrowed back to Decimal.
                    VDD = Math.Sqrt((fn_q / 3600D) / (VDD12 * VDD00))

                    ' Cleared before the lookups. A step whose lookups leave these unset then
                    ' fails the non-empty and positive checks below instead of reusing the
                    ' previous step's size.
                    E14 = 0D
                    CHARS = Nothing
                    DH = 0D

                    ' A False from SetVariables1 drops this step. Otherwise CHARS, E14, NANG, the
                    ' motor data and STT are read from here on.
                    If SetVariables1(fn_NJOB, CShort(DR3("KX")), VDD, fn_hz, E14, CHARS, NANG, fn_Arrangement, MaterialImportado, Fixo_Motor, Rendimento_Motor, Tension_Motor, Protecao_Motor, Classe_Motor, MarcaMot_Motor, Frequencia_Motor, Fases_Motor, RPMmax_Motor, Polos_Motor, STT) Then
                        ' Only the part of CHARS before the first slash is used to look up DH. A
                        ' label without a slash is used whole.
                        If SetVariables2(fn_NJOB, Split(CHARS, "/")(0), DH) Then

                            If (CHARS = fn_Tamanho OrElse fn_Tamanho = Nothing) Then
                                ' Consecutive sweep steps often map to the same size, so only a
                                ' change of CHARS or E14 from the last accepted candidate is
                                ' evaluated again. A repeat separated by another size is evaluated
                                ' again.
                                If (CHARS <> CHARS_last OrElse E14_last <> E14) Then
                                    If (Not String.IsNullOrEmpty(CHARS) AndAlso E14 > 0D) Then

                                        ' Recorded before any feasibility check, so a size that
                                        ' fails later is not retried on the following steps.
                                        CHARS_last = CHARS
                                        E14_last = E14

                                        ' This and the later lookups are keyed on the row's
                                        ' NJOBcalc and NANG, not on the job number. A False result
                                        ' drops the candidate.
                                        If SetVariables3(CShort(DR3("NJOBcalc")), CHARS, CShort(DR3("NANG")), SMax, DivisorR2, C22) Then

                                            'VD
                                            Select Case DR3("CalcTamHelice")
                                                Case True
                                                    ' Helix-size mode: velocity is per-second flow over
                                                    ' the area of a circle of diameter E14. Flow 2 with
                                                    ' E14 = 0.5 gives an area of 0.196 and VD of about
                                                    ' 10.2.
                                                    VD = (fn_q / 3600D) / ((Math.PI * E14 ^ 2 / 4D))
                                                Case False
                                                    ' Otherwise VDD00 is reloaded for this size and
                                                    ' CalculateVD uses it, so the X written to the
                                                    ' result may differ from the row's X.
                                                    SetVariables4(CShort(DR3("NJOBcalc")), CHARS, CShort(DR3("NANG")), VDD00)
                                                    VD = CalculateVD(fn_q, E14, VDD00)
                                            End Select

                                            ' Total pressure from static pressure, density and
                                            ' velocity. It is recomputed after the motor checks
                                            ' and again for line F.
                                            HT = CalculateHT(fn_hs, fn_Ro, VD)

                                            ' The diameter used downstream is E14 by default and
                                            ' DH in helix-size mode. The same choice repeats for
                                            ' R2 and REND.
                                            Select Case DR3("CalcTamHelice")
                                                Case False
                                                    Z = CalculateZ(HT, fn_Ro, E14)
                                                Case True
                                                    Z = CalculateZ(HT, fn_Ro, DH)
                                            End Select

                                            SetVariables5(CShort(DR3("NJOBcalc")), CHARS, CShort(DR3("NANG")), S, LS, LI, C12, C21)

                                            ' R1 is flow per unit of S. The point is accepted only
                                            ' when Z / R1² lies in [LI, LS), lower bound inclusive
                                            ' and upper exclusive. R1 must also not exceed SMax,
                                            ' unless SMax is -1.
                                            R1 = fn_q / S

                                            'Verificar as limitações para R1

                                            If Z / R1 ^ 2 >= LI AndAlso Z / R1 ^ 2 < LS Then

                                                If SMax = -1 OrElse SMax >= R1 Then

                                                    ' Z is rescaled with R1 only after the range test,
                                                    ' which used the unscaled value.
                                                    Z = CalculateZ1(Z, R1)

                                                    ' A False from SetVariables6 zeroes Y, which the Y >
                                                    ' 0 test then rejects.
                                                    If SetVariables6(CShort(DR3("NJOBcalc")), CHARS, CShort(DR3("NANG")), CoefA, CoefB, CoefC, CoefD, CoefE, CoefF, CoefG, LT, LA, LHT, 0I, 0I, 0I) Then

                                                        Y = CalculateY(CoefA, CoefB, CoefC, CoefD, CoefE, CoefF, Z)
                                                        C13 = CalculateC13(CoefG, LT, LA, LHT, Y)

                                                    Else

                                                        Y = 0D
                                                        C13 = 0D

                                                    End If

                                                    ' Y must be positive because R2 divides by it. R1 =
                                                    ' 100, Y = 2 and E14 = 0.5 give R2Base = 100 / 0.25
                                                    ' = 400, and DivisorR2 = 2 then gives R2 = 200.
                                                    If Y > 0D Then

                                                        'R2
                                                        Select Case DR3("CalcTamHelice")
                                                            Case False
                                                                R2Base = R1 / (Y * E14 ^ 3)
                                                            Case True
                                                                R2Base = R1 / (Y * DH ^ 3)
                                                        End Select
                                                        R2 = R2Base / DivisorR2

                                                        ' NJOBcalc 30 and 31 get a 5% higher speed, so 200
                                                        ' becomes 210. Their velocity is also halved later.
                                                        Select Case DR3("NJOBcalc")
                                                            Case 30I, 31I
                                                                R2 = R2 * 1.05
                                                            Case Else
                                                                'Do Nothing
                                                        End Select

                                                        'REND
                                                        Select Case DR3("CalcTamHelice")
                                                            ' This curve efficiency only feeds CalculatePABST.
                                                            ' The efficiency stored in the row is the motor
                                                            ' efficiency computed after the pole check.
                                                            Case False
                                                                REND = CalculateREND(C13, C12, C21, C22, E14)
                                                            Case True
                                                                REND = CalculateREND(C13, C12, C21, C22, DH)
                                                        End Select

                                                        'VP[N/m2]
                                                        VP = (E14 * Math.PI * R2 / 60D)

                                                        'Class

                                                        CLS = ClassFan(fn_NJOB, CHARS, R2, VP, NANG)

                                                        'VP Motor
                                                        VP = VP * DR3("FatorR2")

                                                        ' VP is E14·π·R2/60, always with E14 even in
                                                        ' helix-size mode: E14 = 0.5 and R2 = 1200 give
                                                        ' about 31.4. ClassFan sees the unscaled R2 and VP.
                                                        ' VP is multiplied by FatorR2 only afterwards, and
                                                        ' an empty class rejects the candidate.
                                                        If Not String.IsNullOrWhiteSpace(CLS) Then

                                                            'PABST
                                                            PABST = CalculatePABST(fn_q, HT, fn_Ro, REND)
                                                            ' PABSE is taken from PABST before FatorPABST is
                                                            ' applied, divided by 1.2049136486204 / fn_Ro. When
                                                            ' fn_Ro equals that constant the ratio is 1, and
                                                            ' PABSE is just the raw power times FatorPABSE.
                                                            PABSE = (PABST / (1.2049136486204D / fn_Ro)) * DR3("FatorPABSE")
                                                            PABST = PABST * DR3("FatorPABST")

                                                            'R2 Motor
                                                            R2 = R2 * DR3("FatorR2")

                                                            'GET P2
                                                            If Not CheckPoles OrElse GetPoles(fn_hz, fn_Arrangement, fn_Inverter, R2) <> 0 Then

                                                                ' Reached when poles are not checked or GetPoles,
                                                                ' given the FatorR2-scaled R2, returns nonzero.
                                                                ' HTsty and HSST rescale pressures by
                                                                ' 1.2049136486204 / fn_Ro, so fn_Ro = 1 multiplies
                                                                ' them by about 1.205.
                                                                HT = CalculateHT(fn_hs, fn_Ro, VD)
                                                                HTsty = HT * (1.2049136486204D / fn_Ro)
                                                                HSST = fn_hs * (1.2049136486204D / fn_Ro)

                                                                'REND Motor
                                                                REND = (fn_q * (HT * (1.2049136486204D / fn_Ro)) / 75 / 3600) / (PABST / DR3("FatorPABST")) * 100

                                                                ' REND now holds the motor efficiency as a
                                                                ' percentage: flow times scaled pressure over 75 and
                                                                ' 3600, divided by the unscaled power PABST /
                                                                ' FatorPABST. fn_q = 3600, HTsty = 75 and an
                                                                ' unscaled PABST of 1.25 give 1 / 1.25 × 100 = 80.
                                                                Dim DRreturn As DataRow

                                                                Select Case DR3("NJOBcalc")
                                                                    Case 30I, 31I

                                                                        ' For NJOBcalc 30 and 31, velocity is halved and
                                                                        ' pressures and power are recomputed. The power uses
                                                                        ' the motor efficiency just derived, not the curve
                                                                        ' one.
                                                                        VD = VD / 2
                                                                        HT = CalculateHT(fn_hs, fn_Ro, VD)
                                                                        HTsty = HT * (1.2049136486204D / fn_Ro)
                                                                        HSST = fn_hs * (1.2049136486204D / fn_Ro)

                                                                        PABST = CalculatePABST(fn_q, HT, fn_Ro, REND)
                                                                        PABSE = (PABST / (1.2049136486204D / fn_Ro)) * DR3("FatorPABSE")
                                                                        PABST = PABST * DR3("FatorPABST")

                                                                    Case Else
                                                                        'Do Nothing
                                                                End Select

                                                                ' NewRow gives a detached row with the schema of
                                                                ' tmp_TableReturn. It joins the table only through
                                                                ' Rows.Add near the end, so any Continue For below
                                                                ' discards it.
                                                                DRreturn = tmp_TableReturn.NewRow()

                                                                ' Multiplied back by QtVentil to report the total
                                                                ' flow asked for.
                                                                DRreturn("q") = fn_q * Convert.ToDecimal(DT1.Rows(0).Item("QtVentil"))
                                                                DRreturn("NANG") = DR3("NANG")
                                                                DRreturn("hs") = fn_hs
                                                                DRreturn("CHARS") = CHARS
                                                                DRreturn("RC") = ""
                                                                DRreturn("HT") = HT
                                                                DRreturn("HTST") = HTsty
                                                                DRreturn("HSST") = HSST
                                                                ' Several columns hold values other than their
                                                                ' names: R1 receives R2Base, VDD receives E14 and
                                                                ' E14 receives DivisorR2. DH is scaled by 1000.
                                                                DRreturn("R1") = R2Base
                                                                DRreturn("VD") = VD
                                                                DRreturn("VDD") = E14
                                                                DRreturn("LI") = LI
                                                                DRreturn("LS") = LS
                                                                DRreturn("E14") = DivisorR2
                                                                DRreturn("DH") = DH * 1000D
                                                                DRreturn("S") = S
                                                                ' The VDD00 stored here may be the one reloaded by
                                                                ' SetVariables4 for this size.
                                                                DRreturn("X") = VDD00
                                                                DRreturn("C12") = C12
                                                                DRreturn("C21") = C21
                                                                DRreturn("C22") = C22
                                                                DRreturn("DF") = DR3("DF")
                                                                DRreturn("NJOB") = fn_NJOB
                                                                DRreturn("NJOBruido") = DR3("NJOBruido")
                                                                DRreturn("NJOBcalc") = DR3("NJOBcalc")
                                                                DRreturn("EspessuraAten") = DR3("EspessuraAten")
                                                                DRreturn("CalcAtenRuido") = DR3("CalcAtenRuido")
                                                                DRreturn("QtVentil") = DR3("QtVentil")
                                                                DRreturn("Ro") = fn_Ro
                                                                DRreturn("CalcTamHelice") = DR3("CalcTamHelice")
                                                                DRreturn("Linha") = DR3("Linha")
                                                                DRreturn("FatorR2") = DR3("FatorR2")
                                                                DRreturn("DistanciadBA") = 1I
                                                                DRreturn("CalcManta") = DR3("CalcManta")

                                                                'Dados motor

                                                                DRreturn("MaterialImportado") = MaterialImportado
                                                                ' Motor data for the current size as returned by
                                                                ' SetVariables1.
                                                                DRreturn("Fixo_Motor") = Fixo_Motor
                                                                DRreturn("Rendimento_Motor") = Rendimento_Motor
                                                                DRreturn("Tension_Motor") = Tension_Motor
                                                                DRreturn("Protecao_Motor") = Protecao_Motor
                                                                DRreturn("Classe_Motor") = Classe_Motor
                                                                DRreturn("MarcaMot_Motor") = MarcaMot_Motor
                                                                DRreturn("Frequencia_Motor") = Frequencia_Motor
                                                                DRreturn("Fases_Motor") = Fases_Motor
                                                                DRreturn("RPMmax_Motor") = RPMmax_Motor
                                                                DRreturn("Polos_Motor") = Polos_Motor

                                                                ' Ref, RPMref and Hz start at zero in every row.
                                                                DRreturn("Ref") = 0I
                                                                DRreturn("RPMref") = 0I
                                                                DRreturn("Hz") = 0I


                                                                'Bottom Return
                                                                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                                                If DR3("Linha") = "F" Then

                                                                    ' Line F rows are evaluated again at a raised total
                                                                    ' pressure: static pressure plus 45% of the gap to
                                                                    ' HTsty, so hs = 100 and HTsty = 120 give 109. The
                                                                    ' whole chain repeats, and any failed check here
                                                                    ' discards the row and moves to the next sweep step.
                                                                    HT = CalculateHT(fn_hs + (HTsty - fn_hs) * 0.45, fn_Ro, VD)

                                                                    'Z
                                                                    Select Case DR3("CalcTamHelice")
                                                                        Case False
                                                                            Z = CalculateZ(HT, fn_Ro, E14)
                                                                        Case True
                                                                            Z = CalculateZ(HT, fn_Ro, DH)
                                                                    End Select

                                                                    ' Same key as the first pass, so the same size's S,
                                                                    ' LS, LI, C12 and C21 are read again.
                                                                    SetVariables5(CShort(DR3("NJOBcalc")), CHARS, CShort(DR3("NANG")), S, LS, LI, C12, C21)

                                                                    R1 = fn_q / S

                                                                    'Verificar as limitações para R1

                                                                    If Z / R1 ^ 2 < LI OrElse Z / R1 ^ 2 >= LS OrElse (SMax <> -1D AndAlso SMax < R1) Then
                                                                        ' The first pass's acceptance test, written as its
                                                                        ' negation.
                                                                        Continue For
                                                                    End If

                                                                    Z = CalculateZ1(Z, R1)

                                                                    If SetVariables6(CShort(DR3("NJOBcalc")), CHARS, CShort(DR3("NANG")), CoefA, CoefB, CoefC, CoefD, CoefE, CoefF, CoefG, LT, LA, LHT, 0I, 0I, 0I) Then

                                                                        Y = CalculateY(CoefA, CoefB, CoefC, CoefD, CoefE, CoefF, Z)
                                                                        C13 = CalculateC13(CoefG, LT, LA, LHT, Y)

                                                                    Else

                                                                        Y = 0D
                                                                        C13 = 0D

                                                                    End If

                                                                    ' Y must again be positive before it is used as a
                                                                    ' divisor.
                                                                    If Y <= 0D Then Continue For

                                                                    'R2
                                                                    Select Case DR3("CalcTamHelice")
                                                                        Case False
                                                                            R2Base = R1 / (Y * E14 ^ 3)
                                                                        Case True
                                                                            R2Base = R1 / (Y * DH ^ 3)
                                                                    End Select
                                                                    ' R2 and REND are rebuilt from the line F Z. The R1
                                                                    ' column keeps the first pass's R2Base.
                                                                    R2 = R2Base / DivisorR2

                                                                    Select Case DR3("NJOBcalc")
                                                                        Case 30I, 31I
                                                                            R2 = R2 * 1.05
                                                                        Case Else
                                                                            'Do Nothing
                                                                    End Select

                                                                    'REND
                                                                    Select Case DR3("CalcTamHelice")
                                                                        Case False
                                                                            REND = CalculateREND(C13, C12, C21, C22, E14)
                                                                        Case True
                                                                            REND = CalculateREND(C13, C12, C21, C22, DH)
                                                                    End Select

                                                                    'VP[N/m2]
                                                                    VP = (E14 * Math.PI * R2 / 60D)

                                                                    'Class

                                                                    CLS = ClassFan(fn_NJOB, CHARS, R2, VP, NANG)

                                                                    'VP Motor
                                                                    VP = VP * DR3("FatorR2")

                                                                    ' As in the first pass, the class comes from the
                                                                    ' unscaled R2 and VP, and VP is then multiplied by
                                                                    ' FatorR2.
                                                                    If String.IsNullOrWhiteSpace(CLS) Then Continue For

                                                                    'PABST
                                                                    PABST = CalculatePABST(fn_q, HT, fn_Ro, REND)
                                                                    ' PABSE again comes from the power before
                                                                    ' FatorPABST.
                                                                    PABSE = (PABST / (1.2049136486204D / fn_Ro)) * DR3("FatorPABSE")
                                                                    PABST = PABST * DR3("FatorPABST")

                                                                    'R2 Motor
                                                                    R2 = R2 * DR3("FatorR2")

                                                                    'GET P2
                                                                    If CheckPoles AndAlso GetPoles(fn_hz, fn_Arrangement, fn_Inverter, R2) = 0 Then
                                                                        ' R2 was scaled by FatorR2 before this pole test, as
                                                                        ' in the first pass.
                                                                        Continue For
                                                                    End If

                                                                    ' HT is computed again from the same raised pressure
                                                                    ' and VD.
                                                                    HT = CalculateHT(fn_hs + (HTsty - fn_hs) * 0.45, fn_Ro, VD)

                                                                    'REND Motor
                                                                    REND = (fn_q * (HT * (1.2049136486204D / fn_Ro)) / 75 / 3600) / (PABST / DR3("FatorPABST")) * 100

                                                                    ' The line before this replaces REND with the motor
                                                                    ' efficiency for the line F pressure, using the
                                                                    ' first pass's formula.
                                                                    Select Case DR3("NJOBcalc")
                                                                        Case 30I, 31I

                                                                            ' VD was already halved for these jobs in the first
                                                                            ' pass, so here it ends at a quarter. The VD column
                                                                            ' keeps the once-halved value written earlier. Only
                                                                            ' HT and the power use the new one.
                                                                            VD = VD / 2
                                                                            HT = CalculateHT(fn_hs + (HTsty - fn_hs) * 0.45, fn_Ro, VD)

                                                                            PABST = CalculatePABST(fn_q, HT, fn_Ro, REND)
                                                                            PABSE = (PABST / (1.2049136486204D / fn_Ro)) * DR3("FatorPABSE")
                                                                            PABST = PABST * DR3("FatorPABST")

                                                                        Case Else
                                                                            'Do Nothing
                                                                    End Select

                                                                    ' Only these six columns take line F values. HT,
                                                                    ' HTST, HSST and every other column keep what the
                                                                    ' first pass wrote.
                                                                    DRreturn("REND") = REND / 100
                                                                    DRreturn("R2") = R2
                                                                    DRreturn("PABST") = PABST
                                                                    DRreturn("PABSE") = PABSE
                                                                    DRreturn("VP") = VP
                                                                    DRreturn("CLS") = CLS

                                                                Else

                                                                    ' Rows not on line F store the first-pass results.
                                                                    ' REND goes from a percentage to a fraction, so 80
                                                                    ' becomes 0.8.
                                                                    DRreturn("REND") = REND / 100
                                                                    DRreturn("R2") = R2
                                                                    DRreturn("PABST") = PABST
                                                                    DRreturn("PABSE") = PABSE
                                                                    DRreturn("VP") = VP
                                                                    DRreturn("CLS") = CLS

                                                                End If

                                                                ' Cabinet dimensions are collected only when the row
                                                                ' asks for noise attenuation. Otherwise DimensionsOk
                                                                ' is set to True.
                                                                If CBool(DR3("CalcAtenRuido")) Then

                                                                    DT3 = GetTable3(fn_NJOB, CHARS)

                                                                    ' No dimension rows for the size leave the cabinet
                                                                    ' undimensioned.
                                                                    If DT3.Rows.Count > 0 Then

                                                                        For Each DR4 As DataRow In DT3.Rows

                                                                            ' Non-numeric ValorLetra entries are skipped,
                                                                            ' leaving that column as it was.
                                                                            If IsNumeric(DR4("ValorLetra")) Then
                                                                                ' IDdimGab 1 to 7 set one dimension each. 8 and 9
                                                                                ' set both X or both Y positions, and 10 to 13 set
                                                                                ' two or three of width, height and length from one
                                                                                ' value.
                                                                                Select Case DR4("IDdimGab")
                                                                                    Case 1I
                                                                                        DRreturn("Gab_Larg") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 2I
                                                                                        DRreturn("Gab_Alt") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 3I
                                                                                        DRreturn("Gab_Comp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 4I
                                                                                        DRreturn("Gab_X_Asp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 5I
                                                                                        DRreturn("Gab_Y_Asp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 6I
                                                                                        DRreturn("Gab_X_Desc") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 7I
                                                                                        DRreturn("Gab_Y_Desc") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 8I
                                                                                        DRreturn("Gab_X_Desc") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_X_Asp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 9I
                                                                                        DRreturn("Gab_Y_Desc") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_Y_Asp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 10I
                                                                                        DRreturn("Gab_Larg") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_Alt") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 11I
                                                                                        DRreturn("Gab_Larg") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_Comp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 12I
                                                                                        DRreturn("Gab_Alt") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_Comp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case 13I
                                                                                        DRreturn("Gab_Larg") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_Alt") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                        DRreturn("Gab_Comp") = Convert.ToDouble(DR4("ValorLetra"))
                                                                                    Case Else
                                                                                        ' An unknown code stops reading further entries. The
                                                                                        ' product test below then sets DimensionsOk again.
                                                                                        DRreturn("DimensionsOk") = False
                                                                                        Exit For
                                                                                End Select
                                                                            End If

                                                                        Next

                                                                        '####################################GABINETES###################################################

                                                                        If (DRreturn("Gab_Alt") * DRreturn("Gab_Comp") * DRreturn("Gab_Larg") * DRreturn("Gab_X_Desc") * DRreturn("Gab_Y_Desc") * DRreturn("Gab_X_Asp") * DRreturn("Gab_Y_Asp")) = 0 Then

                                                                            ' All seven dimensions must be nonzero, since the
                                                                            ' product is zero as soon as any one of them is
                                                                            ' zero.
                                                                            DRreturn("DimensionsOk") = False

                                                                        Else

                                                                            DRreturn("DimensionsOk") = True

                                                                        End If

                                                                    Else

                                                                        DRreturn("DimensionsOk") = False

                                                                    End If

                                                                Else

                                                                    DRreturn("DimensionsOk") = True

                                                                End If

                                                                ' The row is kept only when STT is zero or the final
                                                                ' motor-scaled R2 does not exceed it. With STT =
                                                                ' 1500, R2 = 1480 is kept and 1520 is dropped.
                                                                If STT = 0D OrElse R2 <= STT Then tmp_TableReturn.Rows.Add(DRreturn)

                                                                ' With a size filter, the first candidate that
                                                                ' reaches this point ends the search, even if the
                                                                ' speed cap kept its row out of the table.
                                                                If fn_Tamanho <> Nothing Then Return tmp_TableReturn

                                                            End If

                                                        End If

                                                    End If

                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            End If

                        End If

                    End If

                Next

            Next

        End If

        ' Reached after every row and sweep step, or at once when GetTable1 returns no rows; in
        ' that case the table comes back unchanged.
        Return tmp_TableReturn

    End Function

#End Region

End Class
