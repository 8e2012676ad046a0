' Three selection procedures that read candidate rows, filter them against the requested fn_q,
' fn_Ro, frequency and an optional size, and append each match to the shared tmp_TableReturn,
' which they return. CalculateProcedure1 keeps catalogue rows from GetTable2 that SetVariables8
' accepts. CalculateProcedure2 evaluates each GetTable4 curve row at fixed nominal speeds.
' CalculateProcedure3 bisects each GetTable5 row for the point matching fn_q, then checks fn_hs
' against a tolerance band. Nothing here creates or clears tmp_TableReturn, so its columns must
' already exist and new rows are appended after any it already holds. GetTable1 picks an SQL
' Server or SQLite query from Con_Type.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SOLVEVIK.Values
Imports SOLVEVIK.Values.Variables
Imports SOLVEVIK.Access
Imports SOLVEVIK.[Module]

Partial Public Class CLSselection

#Region "Variables"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Fills one result row per GetTable2 row that passes both the SetVariables8 check and the size
    ''' filter. Every copied value comes straight from the source row or the arguments, except R2.
    ''' </summary>
    Public Function CalculateProcedure1(fn_NJOB As Short, fn_q As Decimal, fn_Ro As Decimal, fn_hz As Short, fn_Tamanho As String) As DataTable
        Dim tmp_DataTable As DataTable, tmp_R2 As Double = 0.0

        tmp_DataTable = GetTable2(fn_NJOB, fn_q, fn_hz)
        If tmp_DataTable.Rows.Count > 0 Then
            For Each Tmp_Row As DataRow In tmp_DataTable.Rows
                ' Runs for every row, including rows rejected below. tmp_R2 is declared once
                ' outside the loop and is passed here before being stored as R2.
                SetVariables7(Tmp_Row("POLOS"), Tmp_Row("cv"), Tmp_Row("CODTENSION"), fn_hz, tmp_R2)
                If SetVariables8(fn_NJOB, Tmp_Row("Tamanho"), Tmp_Row("cv"), fn_hz, Tmp_Row("POLOS")) Then
                    ' VB string equality treats Nothing and "" alike, so either one disables the
                    ' size filter.
                    If Tmp_Row("Tamanho") = fn_Tamanho OrElse fn_Tamanho = vbNullString Then
                        Dim tmp_DataRow As DataRow = tmp_TableReturn.NewRow

                        tmp_DataRow("CHARS") = Tmp_Row("Tamanho")
                        tmp_DataRow("Ro") = fn_Ro
                        tmp_DataRow("q") = Tmp_Row("Vazao")
                        tmp_DataRow("NANG") = Tmp_Row("NANG")
                        tmp_DataRow("NJOB") = fn_NJOB
                        tmp_DataRow("NJOBcalc") = Tmp_Row("NJOBcalc")
                        tmp_DataRow("R2") = tmp_R2
                        tmp_DataRow("POTMOT") = Tmp_Row("cv")
                        tmp_DataRow("Polos") = Tmp_Row("POLOS")
                        tmp_DataRow("rwa") = Tmp_Row("dBA")
                        tmp_DataRow("DistanciadBA") = Tmp_Row("DistanciadBA")
                        ' REND and the boolean flags get fixed defaults, so every added row has
                        ' them set.
                        tmp_DataRow("REND") = 0
                        tmp_DataRow("hz") = fn_hz
                        tmp_DataRow("CalcAtenRuido") = False
                        tmp_DataRow("CalcTamHelice") = False
                        tmp_DataRow("DimensionsOk") = False
                        tmp_DataRow("CalcManta") = False
                        tmp_DataRow("MaterialImportado") = False
                        tmp_DataRow("Fixo_Motor") = False
                        tmp_TableReturn.Rows.Add(tmp_DataRow)
                    End If
                End If
            Next
        End If

        Return tmp_TableReturn
    End Function

    ''' <summary>
    ''' For each curve row and each entry of the speed table, this derives a volume value and a
    ''' velocity. A row is produced only when fn_q falls inside the window built around that
    ''' velocity and the derived tmp_x stays at or below Pe_Limit, so one source row can yield up to
    ''' four results.
    ''' </summary>
    Public Function CalculateProcedure2(fn_NJOB As Short, fn_q As Decimal, fn_Ro As Decimal, fn_hz As Short, fn_Tamanho As String) As DataTable
        Dim tmp_DataTable As DataTable
        Dim tmp_classe As String, tmp_EA As Decimal = 0, tmp_EF As Decimal = 0, tmp_EE As Decimal = 0, tmp_EB As Decimal = 0, tmp_EC As Decimal = 0, tmp_ED As Decimal = 0
        Dim tmp_EV As Decimal = 0, tmp_DH As Decimal = 0, tmp_S As Decimal = 0, tmp_C12 As Decimal = 0
        Dim tmp_L, tmp_Ps, tmp_x, tmp_y As Decimal : tmp_x = 0 : tmp_y = 0
        Dim tmp_VP, tmp_vel_max, tmp_q_min, tmp_q_max As Decimal : tmp_VP = 0 : tmp_q_min = 0 : tmp_q_max = 0
        ' The formula calls run on this separate instance, so anything SetVariables6 sets stays on
        ' it and not on Me.
        Dim Obj_Formulars As New CLSselection
        Dim tmp_Dictionary As New Dictionary(Of Short, Short)

        tmp_DataTable = GetTable4(fn_NJOB)
        ' Only exactly 50 selects the first speed set. Any other fn_hz, including 0, gets the
        ' second. Keys are stored as Polos and values as R2.
        If fn_hz = 50 Then
            tmp_Dictionary.Add(8, 720)
            tmp_Dictionary.Add(6, 950)
            tmp_Dictionary.Add(4, 1450)
            tmp_Dictionary.Add(2, 2900)
        Else
            tmp_Dictionary.Add(8, 850)
            tmp_Dictionary.Add(6, 1150)
            tmp_Dictionary.Add(4, 1750)
            tmp_Dictionary.Add(2, 3500)
        End If

        If tmp_DataTable.Rows.Count > 0 Then
            For Each Tmp_Row As DataRow In tmp_DataTable.Rows
                ' Here only Nothing disables the size filter. An empty string keeps only rows
                ' whose Tamanho compares equal to "".
                If fn_Tamanho Is Nothing OrElse Not (Tmp_Row("Tamanho") <> fn_Tamanho) Then
                    For Each KVP As KeyValuePair(Of Short, Short) In tmp_Dictionary
                        Obj_Formulars.SetVariables6(Tmp_Row("NJOBcalc"), Tmp_Row("Tamanho"), Tmp_Row("NANG"), tmp_EA, tmp_EF, tmp_EE, tmp_EB, tmp_EC, tmp_ED, tmp_EV, tmp_DH, tmp_S, tmp_C12, 0, 0, 0)
                        ' Dividing by Math.Log(e) leaves the natural log of L unchanged. L must be
                        ' positive, or the log is NaN or -Infinity.
                        tmp_L = Math.Log(Tmp_Row("L")) / Math.Log(2.718281828459045)
                        ' tmp_Ps comes from CalculateY using the coefficients passed to
                        ' SetVariables6 and ln L. It feeds both CalculateC13 and the volume
                        ' formula below.
                        tmp_Ps = Obj_Formulars.CalculateY(tmp_EA, tmp_EF, tmp_EE, tmp_EB, tmp_EC, tmp_ED, tmp_L)
                        Obj_Formulars.CalculateC13(tmp_EV, tmp_DH, tmp_S, tmp_C12, tmp_Ps)

                        ' With CalcTamHelice True the diameter comes from DH/1000; otherwise VDD
                        ' is used directly and the flow area becomes VDD²·X instead of a circle.
                        Select Case Tmp_Row("CalcTamHelice")
                            Case True
                                ' Example: 4 poles at 50 Hz gives 1450. With DH = 500, (0.5)³ =
                                ' 0.125, so tmp_vel_max = 181.25·tmp_Ps.
                                tmp_vel_max = KVP.Value * tmp_Ps * ((Tmp_Row("DH") / 1000) ^ 3)
                                tmp_y = (fn_Ro * Tmp_Row("L") * (tmp_vel_max ^ 2)) / ((((Tmp_Row("DH") / 1000) ^ 4) * 1000000000.0 * 1.2049136486204D))
                                ' The S factor is applied only after tmp_y is computed. tmp_y uses
                                ' the unscaled value, while VP and the stored q use the scaled
                                ' one.
                                tmp_vel_max *= Tmp_Row("S")
                                ' Divides volume per hour by 3600 and then by the circle area
                                ' π·D²/4. For D = 0.5 the area is about 0.19635.
                                tmp_VP = (tmp_vel_max / 3600) / ((3.141592653589793 * ((Tmp_Row("DH") / 1000) ^ 2)) / 4)
                            Case False
                                tmp_vel_max = KVP.Value * tmp_Ps * (Tmp_Row("VDD") ^ 3)
                                tmp_y = (fn_Ro * Tmp_Row("L") * (tmp_vel_max ^ 2)) / ((Tmp_Row("VDD") ^ 4) * 1000000000.0 * 1.2049136486204D)
                                tmp_vel_max *= Tmp_Row("S")
                                tmp_VP = (tmp_vel_max / 3600) / ((Tmp_Row("VDD") ^ 2) * Tmp_Row("X"))
                        End Select

                        ' The window is the row's flow at VP shifted by Vd_Neg and Vd_Pos. Both
                        ' bounds are inclusive in the test below.
                        tmp_q_min = CalculateQ(tmp_VP + Vd_Neg, Tmp_Row("DH"))
                        tmp_q_max = CalculateQ(tmp_VP + Vd_Pos, Tmp_Row("DH"))
                        If fn_q >= tmp_q_min AndAlso fn_q <= tmp_q_max Then
                            ' Subtracts fn_Ro·VP²/19.62 from tmp_y, and the row is kept only if
                            ' the result is at or below Pe_Limit.
                            tmp_x = tmp_y - fn_Ro * (tmp_VP ^ 2) / 19.62

                            Select Case Tmp_Row("NJOBcalc")
                                Case 30, 31
                                    tmp_y = tmp_x + fn_Ro * ((tmp_VP / 2.0) ^ 2) / 19.62
                            End Select

                            If tmp_x <= Pe_Limit Then
                                ' The fourth argument is the peripheral speed DH/1000·π·rpm/60.
                                ' For DH 500 at 1450 it is about 37.96.
                                tmp_classe = ClassFan(fn_NJOB, Tmp_Row("Tamanho"), KVP.Value, ((Tmp_Row("DH") / 1000) * (3.141592653589793 * KVP.Value / 60)), Tmp_Row("RPMmax"))

                                Dim tmp_DataRow As DataRow = tmp_TableReturn.NewRow

                                tmp_DataRow("CHARS") = Tmp_Row("Tamanho")
                                tmp_DataRow("Ro") = fn_Ro
                                tmp_DataRow("NANG") = Tmp_Row("NANG")
                                tmp_DataRow("NJOB") = fn_NJOB
                                tmp_DataRow("NJOBcalc") = Tmp_Row("NJOBcalc")
                                tmp_DataRow("DH") = Tmp_Row("DH")
                                tmp_DataRow("R2") = KVP.Value
                                tmp_DataRow("CLS") = tmp_classe
                                tmp_DataRow("Polos") = KVP.Key
                                ' q holds the S-scaled volume rounded to a whole number, while VD
                                ' keeps the unrounded velocity.
                                tmp_DataRow("q") = Math.Round(tmp_vel_max, 0)
                                tmp_DataRow("q_min") = tmp_q_min
                                tmp_DataRow("VD") = tmp_VP
                                tmp_DataRow("REND") = 0
                                tmp_DataRow("CalcAtenRuido") = False
                                tmp_DataRow("CalcTamHelice") = False
                                tmp_DataRow("DimensionsOk") = False
                                tmp_DataRow("CalcManta") = False
                                tmp_DataRow("MaterialImportado") = False
                                tmp_DataRow("Fixo_Motor") = False
                                tmp_TableReturn.Rows.Add(tmp_DataRow)
                            End If
                        End If
                    Next
                End If
            Next
        End If

        Return tmp_TableReturn
    End Function

    ''' <summary>
    ''' For each GetTable5 row the code looks for the point in the interval LI..LS where
    ''' GetMaxPoint's volume output equals the per-unit fn_q. A row becomes a result only if that
    ''' point's HSST value lies within the Pe_Neg/Pe_Pos percentage band around fn_hs.
    ''' </summary>
    Public Function CalculateProcedure3(fn_NJOB As Short, fn_q As Decimal, fn_Ro As Decimal, fn_hs As Decimal, fn_hz As Decimal, fn_Tamanho As String, fn_Arrangement As String, Optional fn_rpm As Short = 0, Optional fn_IDauto As Integer = 0) As DataTable
        Dim tmp_DataTable As DataTable
        Dim tmp_Dic As Dictionary(Of String, Double)
        Dim tmp_RPM As Short
        Dim tmp_L, tmp_R, tmp_LM As Double
        Dim tmp_etaT_Max, tmp_VHT_Max, tmp_HT, tmp_VHT, tmp_PABST, tmp_VD As Double

        tmp_DataTable = GetTable5(fn_NJOB, fn_q, fn_Arrangement, fn_hz, fn_rpm, fn_IDauto)
        If tmp_DataTable.Rows.Count > 0 Then
            ' Turns the total into a per-unit value using the first row's QtVentil for all rows. A
            ' zero there throws DivideByZeroException.
            fn_q /= Convert.ToDecimal(tmp_DataTable.Rows(0)("QtVentil"))
            For Each Tmp_Row As DataRow In tmp_DataTable.Rows
                If Not (Tmp_Row("Tamanho") <> fn_Tamanho) OrElse fn_Tamanho = vbNullString Then
                    tmp_Dic = New Dictionary(Of String, Double)
                    ' Every non-string column is copied by name into a Double dictionary for
                    ' GetMaxPoint, so each such value must convert to Double.
                    For Each tmp_Column As DataColumn In tmp_DataTable.Columns
                        If Not tmp_Column.DataType = Type.GetType("System.String") Then
                            tmp_Dic.Add(tmp_Column.ColumnName, Tmp_Row(tmp_Column.ColumnName))
                        End If
                    Next

                    ' Example: RPM 1450, FatorR2 1, E14 1 gives 1450. Convert.ToInt16 rounds half
                    ' to even and throws OverflowException above 32767.
                    tmp_RPM = Convert.ToInt16(Convert.ToDouble(Tmp_Row("RPM")) / Convert.ToDouble(Tmp_Row("FatorR2")) * Convert.ToDouble(Tmp_Row("E14")))
                    tmp_L = tmp_Dic("LI")
                    tmp_R = tmp_Dic("LS")
                    tmp_LM = ((tmp_R - tmp_L) / 2) + tmp_L
                    tmp_etaT_Max = 0 : tmp_VHT_Max = 0 : tmp_HT = 0 : tmp_VHT = 0 : tmp_PABST = 0 : tmp_VD = 0
                    ' GetMaxPoint refreshes the tmp_ outputs on each call, and they hold the
                    ' values of the last point evaluated. The code assumes tmp_VHT_Max falls from
                    ' LI toward LS. fn_q above the LI value skips the row, and fn_q below the LS
                    ' value skips it too.
                    GetMaxPoint(tmp_RPM, tmp_L, Tmp_Row("DiamExtHelice"), tmp_Dic, Tmp_Row("CalcTamHelice"), fn_Ro, tmp_etaT_Max, tmp_VHT_Max, tmp_HT, tmp_PABST, tmp_VHT, tmp_VD)
                    If fn_q < tmp_VHT_Max Then
                        ' If fn_q equals the value at LS exactly, neither branch below runs, and
                        ' the LS outputs are used as they are.
                        GetMaxPoint(tmp_RPM, tmp_R, Tmp_Row("DiamExtHelice"), tmp_Dic, Tmp_Row("CalcTamHelice"), fn_Ro, tmp_etaT_Max, tmp_VHT_Max, tmp_HT, tmp_PABST, tmp_VHT, tmp_VD)
                        If fn_q > tmp_VHT_Max Then
                            ' Bisection moves whichever bound keeps fn_q bracketed and stops at an
                            ' exact hit or when the interval is 0.1 or narrower. Example: 10..20
                            ' needs seven halvings (10, 5, 2.5, …, 0.078).
                            Do
                                GetMaxPoint(tmp_RPM, tmp_LM, Tmp_Row("DiamExtHelice"), tmp_Dic, Tmp_Row("CalcTamHelice"), fn_Ro, tmp_etaT_Max, tmp_VHT_Max, tmp_HT, tmp_PABST, tmp_VHT, tmp_VD)
                                If tmp_VHT_Max > fn_q Then
                                    tmp_L = tmp_LM
                                Else
                                    tmp_R = tmp_LM
                                End If
                                tmp_LM = ((tmp_R - tmp_L) / 2) + tmp_L
                                If tmp_VHT_Max = fn_q Then
                                    Exit Do
                                End If
                            Loop While tmp_R - tmp_L > 0.1
                        ElseIf fn_q < tmp_VHT_Max Then
                            Continue For
                        End If
                    ElseIf fn_q > tmp_VHT_Max Then
                        Continue For
                    End If

                    ' Example: with Pe_Pos = 5 and Pe_Neg = -5 and tmp_VHT = 100, fn_hs must lie
                    ' between 95 and 105 inclusive.
                    If tmp_VHT * (1 + (Pe_Pos / 100)) >= fn_hs AndAlso tmp_VHT * (1 + (Pe_Neg / 100)) <= fn_hs Then
                        Dim tmp_DataRow As DataRow = tmp_TableReturn.NewRow

                        ' Multiplies the per-unit value back by QtVentil, so the stored q is the
                        ' caller's total.
                        tmp_DataRow("q") = fn_q * Convert.ToDecimal(tmp_DataTable.Rows(0)("QtVentil"))
                        tmp_DataRow("NANG") = Tmp_Row("AnguloPa")
                        tmp_DataRow("IDauto") = Tmp_Row("IDauto")
                        tmp_DataRow("hs") = fn_hs
                        tmp_DataRow("CHARS") = Tmp_Row("Tamanho")
                        tmp_DataRow("RC") = ""
                        tmp_DataRow("HT") = tmp_HT
                        tmp_DataRow("Hz") = fn_hz
                        tmp_DataRow("Ref") = Tmp_Row("Ref")
                        ' HTST scales HT by the fixed constant divided by fn_Ro. PABSE below
                        ' divides PABST by the same ratio and then applies FatorPABSE.
                        tmp_DataRow("HTST") = (tmp_HT * (1.2049136486204D / fn_Ro))
                        tmp_DataRow("HSST") = tmp_VHT
                        tmp_DataRow("R1") = Tmp_Row("RPM")
                        tmp_DataRow("R2") = Tmp_Row("RPM")
                        tmp_DataRow("RPMref") = Tmp_Row("RPMref")
                        tmp_DataRow("VD") = tmp_VD
                        tmp_DataRow("LI") = Tmp_Row("LI")
                        tmp_DataRow("LS") = Tmp_Row("LS")
                        tmp_DataRow("E14") = Tmp_Row("E14")
                        tmp_DataRow("DH") = Tmp_Row("DiamExtHelice")
                        tmp_DataRow("S") = Tmp_Row("S")
                        tmp_DataRow("C12") = Tmp_Row("C12")
                        tmp_DataRow("C21") = Tmp_Row("C21")
                        tmp_DataRow("C22") = Tmp_Row("C22")
                        tmp_DataRow("NJOB") = fn_NJOB
                        tmp_DataRow("NJOBcalc") = Tmp_Row("NJOBcalc")
                        tmp_DataRow("QtVentil") = Tmp_Row("QtVentil")
                        tmp_DataRow("Ro") = fn_Ro
                        tmp_DataRow("CalcTamHelice") = Tmp_Row("CalcTamHelice")
                        tmp_DataRow("Linha") = Tmp_Row("Linha")
                        tmp_DataRow("FatorR2") = Tmp_Row("FatorR2")
                        tmp_DataRow("DistanciadBA") = 1
                        ' Divides the efficiency returned as a percentage by 100 to store a
                        ' fraction.
                        tmp_DataRow("REND") = tmp_etaT_Max / 100
                        tmp_DataRow("PABST") = tmp_PABST
                        tmp_DataRow("PABSE") = (tmp_PABST / (1.2049136486204D / fn_Ro)) * Tmp_Row("FatorPABSE")
                        ' VP must be written before the next line, because ClassFan reads it back
                        ' from tmp_DataRow.
                        tmp_DataRow("VP") = ((Tmp_Row("DiamExtHelice") / 1000) * 3.141592653589793 * Tmp_Row("RPM")) / 60
                        tmp_DataRow("CLS") = ClassFan(fn_NJOB, Tmp_Row("Tamanho"), Tmp_Row("RPM"), tmp_DataRow("VP"), Tmp_Row("RPMmax"))

                        tmp_DataRow("CalcAtenRuido") = False
                        tmp_DataRow("DimensionsOk") = False
                        tmp_DataRow("CalcManta") = False
                        tmp_DataRow("MaterialImportado") = False
                        tmp_DataRow("Fixo_Motor") = False
                        tmp_TableReturn.Rows.Add(tmp_DataRow)
                    End If
                End If
            Next
        End If

        Return tmp_TableReturn
    End Function

#End Region

#Region "GetTables"

    ''' <summary>
    ''' Returns the model row for fn_NJOB joined with its curve tables through NJOBcalc, one row per
    ''' NANG/KX combination, ordered by NANG ascending and then KX descending.
    ''' </summary>
    Public Function GetTable1(fn_NJOB As Short) As DataTable
        Dim tmp_DataTable As New DataTable

        ' The match ignores case. Any Con_Type other than SQL or SQLITE returns the empty table
        ' created above.
        Select Case Con_Type.ToUpper
            Case "SQL"
                If IsTeste Then
                    ' Test mode keeps, per NJOB and KX, only the curve with the highest Codigo,
                    ' then restricts it to the newest Codigo recorded for @NJOB in T_CodigoCurva.
                    tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F2.NJOB,F2.KX,F2.X,F3.NANG,F3.VDD,F3.VDMAX,F1.CalcTamHelice,F1.NJOBcalc,F1.FatorR2,F1.FatorPABST,F1.FatorPABSE,F1.QtVentil,ISNULL(F1.Linha,'') AS Linha,F1.DF,F1.NJOBruido,
    F1.EspessuraAten,F1.CalcAtenRuido,F1.CalcManta
FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)
    INNER JOIN (SELECT NJOB, KX, X, Codigo
				FROM (	SELECT ROW_NUMBER() OVER (PARTITION BY F1.NJOB, F1.KX ORDER BY F2.Codigo DESC) AS #Row, F1.NJOB, F1.KX, F1.X, F2.Codigo
						FROM BREasyVent.T_Curva4_Teste AS F1 WITH(NOLOCK)
							INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)
								ON F1.Codigo = F2.Codigo) AS F1
				WHERE F1.#Row = 1) AS F2
        ON F1.NJOBcalc = F2.NJOB
    INNER JOIN BREasyVent.T_Curva6_Teste AS F3 WITH(NOLOCK)
        ON F1.NJOBcalc = F3.NJOB AND F2.Codigo = F3.Codigo
	INNER JOIN (SELECT MAX(Codigo) AS Codigo
				FROM BREasyVent.T_CodigoCurva WITH(NOLOCK)
				WHERE NJOB = @NJOB) AS F4
		ON F2.Codigo = F4.Codigo
WHERE F1.NJOB = @NJOB
ORDER BY F3.NANG ASC, F2.KX DESC"

                Else
                    tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F2.NJOB,F2.KX,F2.X,F3.NANG,F3.VDD,F3.VDMAX,F1.CalcTamHelice,F1.NJOBcalc,F1.FatorR2,F1.FatorPABST,F1.FatorPABSE,F1.QtVentil,ISNULL(F1.Linha,'') AS Linha,F1.DF,F1.NJOBruido,
    F1.EspessuraAten,F1.CalcAtenRuido,F1.CalcManta
FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)
    INNER JOIN BREasyVent.T_Curva4 AS F2 WITH(NOLOCK)
        ON F1.NJOBcalc = F2.NJOB
    INNER JOIN BREasyVent.T_Curva6 AS F3 WITH(NOLOCK)
        ON F1.NJOBcalc = F3.NJOB
WHERE F1.NJOB = @NJOB
ORDER BY F3.NANG ASC, F2.KX DESC"

                End If
                ' The command object is shared across calls, so old parameters are cleared before
                ' @NJOB is added again.
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                tmp_DataTable = SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                ' The SQLite path has no test-mode variant, so IsTeste is ignored here. It uses
                ' underscore-joined table names and IFNULL in place of ISNULL.
                tmp_SQLitecommand.CommandText = "
SELECT F2.NJOB,F2.KX,F2.X,F3.NANG,F3.VDD,F3.VDMAX,F1.CalcTamHelice,F1.NJOBcalc,F1.FatorR2,F1.FatorPABST,F1.FatorPABSE,F1.QtVentil,IFNULL(F1.Linha,'') AS Linha,F1.DF,F1.NJOBruido,F1.EspessuraAten,
    F1.CalcAtenRuido,F1.CalcManta
FROM BRlst_T_Modelo AS F1
    INNER JOIN BREasyVent_T_Curva4 AS F2
        ON F1.NJOBcalc = F2.NJOB
    INNER JOIN BREasyVent_T_Curva6 AS F3
        ON F1.NJOBcalc = F3.NJOB
WHERE F1.NJOB = @NJOB
ORDER BY F3.NANG ASC, F2.KX DESC"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_DataTable = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        Return tmp_DataTable
    End Function

#End Region

End Class
