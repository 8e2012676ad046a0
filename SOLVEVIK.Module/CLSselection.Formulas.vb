' Looks up fan-curve coefficients, motor speeds and model settings from SQL Server or SQLite,
' chosen by Variables.Con_Type, and supplies the formulas that turn those values into an operating
' point. Each lookup rewrites the shared tmp_SQLcommand or tmp_SQLitecommand, clears and re-adds
' its parameters, and runs it through Access.SelReaderSQL or Access.SelReaderSQLite SelDataTable.
' It then copies the first row into ByRef outputs. Because the command objects are shared fields,
' each call replaces the text and parameters left by the previous one. GetMaxPoint chains the
' formulas in a fixed order: log, CalculateY, CalculateC13, flow, head, velocity, efficiency, then
' power.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SOLVEVIK.Values

Partial Public Class CLSselection
#Region "Variables"
#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns True and fills A0–A5 and B0–B3 from the first row of a union of T_Curva2 (matched on
    ''' NANG) and T_Curva_AFRW (matched on RPM, HZ and Ref). In both tables a row whose Tamanho is
    ''' '0' also matches, and ORDER BY Tamanho DESC ranks it below the requested size whenever that
    ''' size sorts above '0' as text. The optional RPMref, Hz and Ref default to 0, so callers that
    ''' omit them match only AFRW rows stored with zeros.
    ''' </summary>
    Public Function SetVariables6(ByVal fn_NJOBcalc As Short,
                          ByVal fn_CHARS As String,
                          ByVal fn_NANG As Short,
                          ByRef fn_A0 As Decimal,
                          ByRef fn_A1 As Decimal,
                          ByRef fn_A2 As Decimal,
                          ByRef fn_A3 As Decimal,
                          ByRef fn_A4 As Decimal,
                          ByRef fn_A5 As Decimal,
                          ByRef fn_B0 As Decimal,
                          ByRef fn_B1 As Decimal,
                          ByRef fn_B2 As Decimal,
                          ByRef fn_B3 As Decimal,
                          Optional ByVal fn_RPMref As Short = 0,
                          Optional ByVal fn_Hz As Short = 0,
                          Optional ByVal fn_Ref As Short = 0) As Boolean

        Dim dt As New DataTable

        ' Upper-casing makes "sql" and "Sql" equivalent. Any other value runs no query, leaves dt
        ' empty and makes this method return False.
        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                If Variables.IsTeste Then
                    ' In test mode the newest DataCreate from T_CodigoCurva is ranked before
                    ' Tamanho, so a newer generic '0' row beats an older size-specific row. The
                    ' SQLite branch has no test-mode variant.
                    tmp_SQLcommand.CommandText = "
SELECT TOP 1 A0, A1, A2, A3, A4, A5, B0, B1, B2, B3
FROM (		SELECT F1.A0, F1.A1, F1.A2, F1.A3, F1.A4, F1.A5, F1.B0, F1.B1, F1.B2, F1.B3, F1.Tamanho, F2.DataCreate
			FROM BREasyVent.T_Curva2_Teste AS F1 WITH(NOLOCK)
				INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)
					ON F1.Codigo = F2.Codigo
			WHERE F1.NJOB = @NJOB AND (F1.Tamanho = @Tamanho OR F1.Tamanho = '0') AND F1.NANG = @NANG
		UNION ALL
			SELECT A0, A1, A2, A3, A4, A5, B0, B1, B2, B3, Tamanho, DataCreate
			FROM BREasyVent.T_Curva_AFRW_Teste WITH(NOLOCK)
			WHERE NJOB = @NJOB AND (Tamanho = @Tamanho OR Tamanho = '0') AND RPM = @RPMref AND HZ = @HZ AND Ref = @Ref) AS F1
ORDER BY DataCreate DESC, Tamanho DESC"
                Else
                    tmp_SQLcommand.CommandText = "
SELECT TOP 1 A0, A1, A2, A3, A4, A5, B0, B1, B2, B3
FROM (		SELECT A0, A1, A2, A3, A4, A5, B0, B1, B2, B3, Tamanho
			FROM BREasyVent.T_Curva2 WITH(NOLOCK)
			WHERE NJOB = @NJOB AND (Tamanho = @Tamanho OR Tamanho = '0') AND NANG = @NANG
		UNION ALL
			SELECT A0, A1, A2, A3, A4, A5, B0, B1, B2, B3, Tamanho
			FROM BREasyVent.T_Curva_AFRW WITH(NOLOCK)
			WHERE NJOB = @NJOB AND (Tamanho = @Tamanho OR Tamanho = '0') AND RPM = @RPMref AND HZ = @HZ AND Ref = @Ref) AS F1
ORDER BY Tamanho DESC"
                End If
                ' The command is shared with every other lookup, so earlier parameters must be
                ' removed before these are added.
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBcalc
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS
                tmp_SQLcommand.Parameters.Add("@NANG", SqlDbType.SmallInt).Value = fn_NANG
                tmp_SQLcommand.Parameters.Add("@RPMref", SqlDbType.SmallInt).Value = fn_RPMref
                tmp_SQLcommand.Parameters.Add("@HZ", SqlDbType.SmallInt).Value = fn_Hz
                tmp_SQLcommand.Parameters.Add("@Ref", SqlDbType.SmallInt).Value = fn_Ref
                ' Only row 0 is read below; the TOP 1 and LIMIT 1 clauses make it the
                ' highest-ranked match.
                dt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "
SELECT A0, A1, A2, A3, A4, A5, B0, B1, B2, B3
FROM (		SELECT A0, A1, A2, A3, A4, A5, B0, B1, B2, B3, Tamanho
			FROM BREasyVent_T_Curva2
			WHERE NJOB = @NJOB AND (Tamanho = @Tamanho OR Tamanho = '0') AND NANG = @NANG
		UNION ALL
			SELECT A0, A1, A2, A3, A4, A5, B0, B1, B2, B3, Tamanho
			FROM BREasyVent_T_Curva_AFRW
			WHERE NJOB = @NJOB AND (Tamanho = @Tamanho OR Tamanho = '0') AND RPM = @RPMref AND HZ = @HZ AND Ref = @Ref) AS F1
ORDER BY Tamanho DESC LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBcalc
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS
                tmp_SQLitecommand.Parameters.Add("@NANG", DbType.Int16).Value = fn_NANG
                tmp_SQLitecommand.Parameters.Add("@RPMref", DbType.Int16).Value = fn_RPMref
                tmp_SQLitecommand.Parameters.Add("@HZ", DbType.Int16).Value = fn_Hz
                tmp_SQLitecommand.Parameters.Add("@Ref", DbType.Int16).Value = fn_Ref
                dt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        ' When no row is found, Nothing assigned to a Decimal ByRef gives 0D, so callers must
        ' check the returned Boolean rather than test the coefficients.
        If dt.Rows.Count > 0 Then
            ' Item returns Object and is narrowed to Decimal implicitly; a DBNull in any
            ' coefficient column raises InvalidCastException here.
            fn_A0 = dt.Rows(0).Item("A0")
            fn_A1 = dt.Rows(0).Item("A1")
            fn_A2 = dt.Rows(0).Item("A2")
            fn_A3 = dt.Rows(0).Item("A3")
            fn_A4 = dt.Rows(0).Item("A4")
            fn_A5 = dt.Rows(0).Item("A5")
            fn_B0 = dt.Rows(0).Item("B0")
            fn_B1 = dt.Rows(0).Item("B1")
            fn_B2 = dt.Rows(0).Item("B2")
            fn_B3 = dt.Rows(0).Item("B3")

            Return True
        Else
            fn_A0 = Nothing
            fn_A1 = Nothing
            fn_A2 = Nothing
            fn_A3 = Nothing
            fn_A4 = Nothing
            fn_A5 = Nothing
            fn_B0 = Nothing
            fn_B1 = Nothing
            fn_B2 = Nothing
            fn_B3 = Nothing

            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the RPMVENT of the first motor that matches the given poles, power, tension code and
    ''' frequency. The brand, enclosure, class, category, transmission, frame and efficiency filters
    ''' are fixed in the query text.
    ''' </summary>
    Public Sub SetVariables7(ByVal fn_POLOS As Short,
                          ByVal fn_cv As Double,
                          ByVal fn_CODTENSION As Integer,
                          ByVal fn_HZ As Short,
                          ByRef fn_R2 As Double)

        Dim dt As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT TOP 1 F1.RPMVENT
FROM dbo.tblMotores AS F1 WITH(NOLOCK)
    INNER JOIN dbo.tblOptTension AS F2 WITH(NOLOCK)
        ON F1.VoltageT = F2.VoltageT
WHERE (F1.CodMarca = 5) AND (F1.Activo = 1) AND (F1.IP = 'IP55') AND (F1.Clase = 'F') AND (F1.FRECUENCIA = @FRECUENCIA) AND (F1.CATEGORIA = 'ST') AND (F1.Polos1 = @Polos1) AND (F1.Polos2 = 0)
    AND (F1.Transmision = 1) AND (F1.Frame_STD = 'IEC') AND (F1.EFMotor = 'IE2') AND (F1.PotMot1HP = @PotMot1HP) AND (F1.PotMot2HP = 0) AND (F2.CodTension = @CodTension)"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Polos1", SqlDbType.SmallInt).Value = fn_POLOS
                tmp_SQLcommand.Parameters.Add("@PotMot1HP", SqlDbType.Float).Value = fn_cv
                tmp_SQLcommand.Parameters.Add("@CodTension", SqlDbType.Int).Value = fn_CODTENSION
                ' FRECUENCIA is compared as text, so an fn_HZ of 60 is sent as "60".
                tmp_SQLcommand.Parameters.Add("@FRECUENCIA", SqlDbType.NVarChar, 50).Value = fn_HZ.ToString()
                dt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT F1.RPMVENT FROM dbo_tblMotores AS F1 INNER JOIN dbo_tblOptTension AS F2 ON F1.VoltageT = F2.VoltageT WHERE (F1.CodMarca = 5) AND (F1.Activo = 1) AND (F1.IP = 'IP55') AND (F1.Clase = 'F') AND (F1.FRECUENCIA = @FRECUENCIA) AND (F1.CATEGORIA = 'ST') AND (F1.Polos1 = @Polos1) AND (F1.Polos2 = 0) AND (F1.Transmision = 1) AND (F1.Frame_STD = 'IEC') AND (F1.EFMotor = 'IE2') AND (F1.PotMot1HP = @PotMot1HP) AND (F1.PotMot2HP = 0) AND (F2.CodTension = @CodTension) LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Polos1", DbType.Int16).Value = fn_POLOS
                tmp_SQLitecommand.Parameters.Add("@PotMot1HP", DbType.Double).Value = fn_cv
                tmp_SQLitecommand.Parameters.Add("@CodTension", DbType.Int32).Value = fn_CODTENSION
                tmp_SQLitecommand.Parameters.Add("@FRECUENCIA", DbType.AnsiString, 50).Value = fn_HZ.ToString()
                dt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        ' Unlike the other lookups, a miss leaves fn_R2 holding whatever value the caller passed
        ' in.
        If dt.Rows.Count > 0 Then fn_R2 = dt.Rows(0).Item("RPMVENT")
    End Sub

    ''' <summary>
    ''' Returns True when T_Curva7 holds at least one row for the model's calculation job, size,
    ''' power, frequency and poles. The caller passes the model NJOB, and the join through T_Modelo
    ''' maps it to the NJOBcalc stored in T_Curva7.
    ''' </summary>
    Public Function SetVariables8(ByVal fn_NJOB As Short,
                          ByVal fn_Tamanho As String,
                          ByVal fn_cv As Double,
                          ByVal fn_HZ As Short,
                          ByVal fn_POLOS As Short) As Boolean

        Dim dt As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT COUNT(*) AS Counter
FROM BREasyVent.T_Curva7 AS F1 WITH(NOLOCK) INNER JOIN BRlst.T_Modelo AS F2 WITH(NOLOCK) ON F1.NJOB = F2.NJOBcalc
WHERE (F2.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.cv = @cv) AND (F1.HZ = @HZ) AND (F1.POLOS = @POLOS) AND (F1.HZ = @HZ)"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_Tamanho
                tmp_SQLcommand.Parameters.Add("@cv", SqlDbType.Float).Value = fn_cv
                tmp_SQLcommand.Parameters.Add("@HZ", SqlDbType.SmallInt).Value = fn_HZ
                tmp_SQLcommand.Parameters.Add("@POLOS", SqlDbType.SmallInt).Value = fn_POLOS
                dt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT COUNT(*) AS Counter FROM BREasyVent_T_Curva7 AS F1 INNER JOIN BRlst_T_Modelo AS F2 ON F1.NJOB = F2.NJOBcalc WHERE (F2.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.cv = @cv) AND (F1.HZ = @HZ) AND (F1.POLOS = @POLOS) AND (F1.HZ = @HZ)"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_Tamanho
                tmp_SQLitecommand.Parameters.Add("@cv", DbType.Double).Value = fn_cv
                tmp_SQLitecommand.Parameters.Add("@HZ", DbType.Int16).Value = fn_HZ
                tmp_SQLitecommand.Parameters.Add("@POLOS", DbType.Int32).Value = fn_POLOS
                dt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        ' COUNT(*) always produces exactly one row, so only row 0 is examined for the count.
        If dt.Rows(0).Item("Counter") > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Reads four model settings for a SerieLinha from T_Modelo into ByRef outputs.
    ''' </summary>
    Public Sub SetVariables9(ByVal sb_SerieLinha As String,
                          ByRef sb_CalcTamHelice As Boolean,
                          ByRef sb_FatorR2 As Decimal,
                          ByRef sb_Linha As String,
                          ByRef sb_QtVentil As Short)

        Dim dt As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                ' A NULL Linha comes back as '-', so a found row never yields Nothing for
                ' sb_Linha.
                tmp_SQLcommand.CommandText = "SELECT CalcTamHelice,FatorR2,ISNULL(Linha,'-') AS Linha,QtVentil FROM BRlst.T_Modelo WITH(NOLOCK) WHERE SerieLinha = @SerieLinha"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@SerieLinha", SqlDbType.NVarChar, 15).Value = sb_SerieLinha
                dt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT CalcTamHelice,FatorR2,IFNULL(Linha,'-') AS Linha,QtVentil FROM BRlst_T_Modelo WHERE SerieLinha = @SerieLinha"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@SerieLinha", DbType.AnsiString, 15).Value = sb_SerieLinha
                dt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        If dt.Rows.Count > 0 Then
            sb_CalcTamHelice = dt.Rows(0).Item("CalcTamHelice")
            sb_FatorR2 = dt.Rows(0).Item("FatorR2")
            sb_Linha = dt.Rows(0).Item("Linha")
            sb_QtVentil = dt.Rows(0).Item("QtVentil")
        Else
            ' On a miss the flag becomes False, the Decimal and Short outputs become 0, and
            ' sb_Linha becomes Nothing.
            sb_CalcTamHelice = False
            sb_FatorR2 = Nothing
            sb_Linha = Nothing
            sb_QtVentil = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Returns the X value for a job and KX. A size- and angle-specific X from T_Curva5 takes
    ''' precedence over the general X in T_Curva4 through ISNULL or IFNULL. A miss sets fn_X to 0.
    ''' </summary>
    Public Sub SetVariables10(ByVal fn_NJOBcalc As Short,
                              ByVal fn_CHARS As String,
                              ByVal fn_NANG As Short,
                              ByVal fn_KX As Short,
                              ByRef fn_X As Decimal)

        Dim dt As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                If Variables.IsTeste Then
                    ' The test query keeps the highest Codigo on both sides: TOP 1 inside the
                    ' derived table for T_Curva5_Teste, and the outer ORDER BY for T_Curva4_Teste.
                    tmp_SQLcommand.CommandText = "
SELECT TOP 1 ISNULL(L1.X, F1.X) AS X
FROM BREasyVent.T_Curva4_Teste AS F1 WITH(NOLOCK)
	INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)
		ON F1.Codigo = F2.Codigo
	LEFT OUTER JOIN (	SELECT TOP 1 F1.NJOB, F1.X, F1.Codigo
						FROM BREasyVent.T_Curva5_Teste AS F1 WITH(NOLOCK)
							INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)
								ON F1.Codigo = F2.Codigo
						WHERE F1.NJOB = @NJOB AND F1.Tamanho = @Tamanho AND F1.NANG = @NANG
						ORDER BY F2.Codigo DESC) AS L1
		ON F1.NJOB = L1.NJOB
WHERE F1.NJOB = @NJOB AND F1.KX = @KX
ORDER BY F1.Codigo DESC"
                Else
                    ' The LEFT OUTER JOIN keeps the T_Curva4 row when T_Curva5 has no match, and
                    ' ISNULL then falls back to F1.X.
                    tmp_SQLcommand.CommandText = "
SELECT ISNULL(F2.X, F1.X) AS X
FROM BREasyVent.T_Curva4 AS F1 WITH(NOLOCK) LEFT OUTER JOIN (SELECT NJOB, X FROM BREasyVent.T_Curva5 WITH(NOLOCK)
WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho) AND (NANG = @NANG)) AS F2 ON F1.NJOB = F2.NJOB
WHERE (F1.NJOB = @NJOB) AND (F1.KX = @KX)"
                End If
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBcalc
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS
                tmp_SQLcommand.Parameters.Add("@NANG", SqlDbType.SmallInt).Value = fn_NANG
                tmp_SQLcommand.Parameters.Add("@KX", SqlDbType.SmallInt).Value = fn_KX
                dt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT IFNULL(F2.X, F1.X) AS X FROM BREasyVent_T_Curva4 AS F1 LEFT OUTER JOIN (SELECT NJOB, X FROM BREasyVent_T_Curva5 WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho) AND (NANG = @NANG)) AS F2 ON F1.NJOB = F2.NJOB WHERE (F1.NJOB = @NJOB) AND (F1.KX = @KX)"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBcalc
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS
                tmp_SQLitecommand.Parameters.Add("@NANG", DbType.Int16).Value = fn_NANG
                tmp_SQLitecommand.Parameters.Add("@KX", DbType.Int16).Value = fn_KX
                dt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        ' Without TOP or LIMIT in the non-test queries, several matches are possible and row 0 is
        ' whichever the provider returns first.
        If dt.Rows.Count > 0 Then
            fn_X = dt.Rows(0).Item("X")
        Else
            fn_X = Nothing
        End If
    End Sub

    ''' <summary>
    ''' REND is a percentage and is divided by 100. Example: q=3600, HT=75, Ro=1.2049136486204,
    ''' REND=100 makes numerator and denominator equal, giving 1. A zero Ro or REND raises
    ''' DivideByZeroException.
    ''' </summary>
    Public Function CalculatePABST(ByVal fn_q As Decimal,
                                ByVal fn_HT As Decimal,
                                ByVal fn_Ro As Decimal,
                                ByVal fn_REND As Decimal) As Decimal
        Return (fn_q * fn_HT * 1.2049136486204D) / (fn_Ro * 3600 * 75 * (fn_REND / 100))
    End Function
    ''' <summary>
    ''' Evaluates the fifth-degree polynomial A0 + A1·Z + … + A5·Z^5. VB's ^ always yields Double,
    ''' so the sum is computed in Double and narrowed back to Decimal. Example: A0=1, A1=2, others
    ''' 0, Z=3 gives 7.
    ''' </summary>
    Public Function CalculateY(ByVal fn_A0 As Decimal,
                               ByVal fn_A1 As Decimal,
                               ByVal fn_A2 As Decimal,
                               ByVal fn_A3 As Decimal,
                               ByVal fn_A4 As Decimal,
                               ByVal fn_A5 As Decimal,
                               ByVal fn_Z As Decimal) As Decimal
        Return (fn_A0 + (fn_A1 * fn_Z) + (fn_A2 * (fn_Z ^ 2)) + (fn_A3 * (fn_Z ^ 3)) + (fn_A4 * (fn_Z ^ 4)) + (fn_A5 * (fn_Z ^ 5)))
    End Function

    ''' <summary>
    ''' Evaluates the cubic B0 + B1·Y + B2·Y² + B3·Y³. Example: B0=1, B3=1, others 0, Y=2 gives 9.
    ''' </summary>
    Public Function CalculateC13(ByVal fn_B0 As Decimal,
                               ByVal fn_B1 As Decimal,
                               ByVal fn_B2 As Decimal,
                               ByVal fn_B3 As Decimal,
                               ByVal fn_Y As Decimal) As Decimal
        Return (fn_B0 + (fn_B1 * fn_Y) + (fn_B2 * (fn_Y ^ 2)) + (fn_B3 * (fn_Y ^ 3)))
    End Function

    ''' <summary>
    ''' Dividing by Math.Log(Math.E), which is 1, leaves the natural log of Z/Q_s². A zero or
    ''' negative ratio gives -Infinity or NaN, and converting that to Decimal raises
    ''' OverflowException.
    ''' </summary>
    Public Function CalculateZ1(ByVal fn_Z As Decimal,
                                ByVal fn_Q_s As Decimal) As Decimal
        Return (Math.Log(fn_Z / (fn_Q_s ^ 2)) / Math.Log(Math.E))
    End Function

    ''' <summary>
    ''' The inner expression is C12 − (C21 − (C22 + 0.5/VDD^0.2))·(C21 − C12), which is then
    ''' subtracted from C13. Example: C13=80, C12=2, C21=3, C22=0.5, VDD=1 gives 0.5/1=0.5, then
    ''' 3−1=2, 2·1=2, 2−2=0, and the result is 80.
    ''' </summary>
    Public Function CalculateREND(ByVal fn_C13 As Decimal,
                                  ByVal fn_C12 As Decimal,
                                  ByVal fn_C21 As Decimal,
                                  ByVal fn_C22 As Decimal,
                                  ByVal fn_VDD As Decimal) As Decimal
        Return (fn_C13 - (fn_C12 - (fn_C21 - (fn_C22 + (0.5 / (fn_VDD ^ 0.2))) * (fn_C21 - fn_C12)))) 'REND
    End Function

    ''' <summary>
    ''' Solving this expression for HT gives the head formula used in GetMaxPoint, where L·Q_ref²
    ''' takes the place of Z.
    ''' </summary>
    Public Function CalculateZ(ByVal fn_HT As Decimal,
                               ByVal fn_Ro As Decimal,
                               ByVal fn_DD As Decimal) As Decimal
        Return (fn_HT * (fn_DD ^ 4) * 1000000000 * 1.2049136486204) / fn_Ro
    End Function

    ''' <summary>
    ''' Adds Ro·VD²/19.62 to hs; 19.62 is twice the 9.81 used in CalculateRo. Example: hs=100,
    ''' Ro=1.2, VD=10 gives 100 + 120/19.62 ≈ 106.116.
    ''' </summary>
    Public Function CalculateHT(ByVal fn_hs As Decimal,
                                ByVal fn_Ro As Decimal,
                                ByVal fn_VD As Decimal) As Decimal
        Return (fn_hs + (fn_Ro * (fn_VD ^ 2) / 19.62))
    End Function

    ''' <summary>
    ''' Divides q by 3600, then by DD²·x. Example: q=3600, DD=1, x=0.5 gives 2.
    ''' </summary>
    Public Function CalculateVD(ByVal fn_q As Decimal,
                                ByVal fn_DD As Decimal,
                                ByVal fn_x As Decimal) As Decimal
        Return ((fn_q / 3600) / ((fn_DD ^ 2) * fn_x))
    End Function

    ''' <summary>
    ''' Inverse of CalculatePb. Int floors the result, so heights are whole numbers, and Pb=760
    ''' gives ln 1 = 0, hence 0. Pressures below 760 give positive heights.
    ''' </summary>
    Public Function CalculateH(ByVal fn_FPb As Decimal) As Decimal
        Return Int((Math.Log(fn_FPb / 760) / Math.Log(Math.E)) / -0.00011692)
    End Function

    ''' <summary>
    ''' Decays exponentially from 760 at FH=0. The Decimal exponent is widened to Double for
    ''' Math.Pow, and the result is narrowed back to Decimal.
    ''' </summary>
    Public Function CalculatePb(ByVal fn_FH As Decimal) As Decimal
        Return 760 * (Math.Pow(Math.E, (-0.00011692D * fn_FH)))
    End Function

    ''' <summary>
    ''' Computes FPb·9.81·13.592 / ((273+Ft)·FR) and rounds it to 3 places. Math.Round on Decimal
    ''' uses banker's rounding, so midpoints go to the even digit.
    ''' </summary>
    Public Function CalculateRo(ByVal fn_FPb As Decimal, ByVal fn_Ft As Decimal, ByVal fn_FR As Decimal) As Decimal
        Return Math.Round(((fn_FPb * 9.81D * 13.592D) / ((273 + fn_Ft) * fn_FR)), 3)
    End Function

    ''' <summary>
    ''' Uses the same expression as CalculateRo but rounds to 2 places. Its parameter order is (FRo,
    ''' Ft, FPb), not the (FPb, Ft, FR) order of CalculateRo, so swapping calls between them needs
    ''' reordered arguments.
    ''' </summary>
    Public Function CalculateRRo(ByVal fn_FRo As Decimal, ByVal fn_Ft As Decimal, ByVal fn_FPb As Decimal) As Decimal
        Return Math.Round(((fn_FPb * 9.81D * 13.592D) / ((273 + fn_Ft) * fn_FRo)), 2)
    End Function

    ''' <summary>
    ''' Has no return type, so it returns Object. Example: VD=10, DH=1000 gives 10·π/4·3600 ≈
    ''' 28274.3.
    ''' </summary>
    Public Function CalculateQ(ByVal fn_VD As Decimal, ByVal fn_DH As Decimal)
        Return (fn_VD * ((((fn_DH / 1000) ^ 2) * Math.PI) / 4)) * 3600
    End Function
#End Region

    ''' <summary>
    ''' dic must hold A0–A5, B0–B3, S, C12, C21, C22 and QtVentil. When CalcTamHelice is True it
    ''' also needs DiamExtHelice; otherwise it needs VDD and X. A missing key raises
    ''' KeyNotFoundException. All outputs except Q_ref describe a single unit.
    ''' </summary>
    Private Sub GetMaxPoint(ByVal RP As Short, ByVal L As Double, ByVal DH As Double, ByVal dic As Dictionary(Of String, Double), ByVal CalcTamHelice As Boolean, ByVal fn_Ro As Decimal,
                            ByRef REND As Double, ByRef Q_ref As Double, ByRef HT As Double,
                            ByRef PABST As Double,
                            ByRef HSST As Double,
                            ByRef VD As Double)
        Dim flag As Boolean = True

        ' Z1 is ln L, the same form CalculateZ1 produces. L must be positive or the Decimal
        ' conversion overflows.
        Dim Z1 As Decimal = (Math.Log(L) / Math.Log(Math.E))
        Dim Y As Decimal = Me.CalculateY(dic("A0"), dic("A1"), dic("A2"), dic("A3"), dic("A4"), dic("A5"), Z1)
        Dim C13 As Decimal = Me.CalculateC13(dic("B0"), dic("B1"), dic("B2"), dic("B3"), Y)
        ' Case flag is just a test for True. The True branch uses DH/1000 as the diameter and a
        ' circular area for VD; the other branch uses VDD and the area factor X from dic.
        Select Case CalcTamHelice
            Case flag
                ' Q_ref = RP·Y·D³. For example, RP=1000, Y=2, DH=500 gives 1000·2·0.125 = 250.
                Q_ref = (RP * CDbl(Y) * ((DH / 1000) ^ 3))
                ' HT is CalculateZ solved for head with Z = L·Q_ref². It is computed before the S
                ' scaling, so S changes VD, power and flow but not HT.
                HT = (fn_Ro * L * (Q_ref ^ 2)) / ((((DH / 1000) ^ 4) * (10 ^ 9) * 1.2049136486204))
                ' Scaling by S must follow the HT line and precede VD; moving it earlier would
                ' change HT.
                Q_ref *= dic("S")
                VD = ((Q_ref / 3600) / (((((DH / 1000) ^ 2) * Math.PI) / 4)))
            Case Else
                Q_ref = (RP * Y * (dic("VDD") ^ 3))
                HT = (fn_Ro * L * (Q_ref ^ 2)) / ((dic("VDD") ^ 4) * (10 ^ 9) * 1.2049136486204)
                Q_ref *= dic("S")
                VD = ((Q_ref / 3600) / ((dic("VDD") ^ 2) * dic("X")))
        End Select
        ' Subtracts the velocity term from HT, reversing CalculateHT. Here ^ binds tighter than *,
        ' so this is Ro·(VD²).
        HSST = (HT - (fn_Ro * VD ^ 2) / 19.62)


        ' The diameter passed to CalculateREND follows the same choice made for the flow above.
        Select Case CalcTamHelice
            Case flag
                REND = Me.CalculateREND(C13, dic("C12"), dic("C21"), dic("C22"), (dic("DiamExtHelice") / 1000))
            Case Else
                REND = Me.CalculateREND(C13, dic("C12"), dic("C21"), dic("C22"), dic("VDD"))
        End Select
        ' Power uses the S-scaled, single-unit Q_ref.
        PABST = Me.CalculatePABST(Q_ref, HT, fn_Ro, REND)
        ' Recomputes REND from Q_ref, HT and PABST. Algebraically this returns the same
        ' percentage, differing only by Decimal/Double rounding, so it keeps REND consistent with
        ' the stored PABST.
        REND = ((Q_ref * HT * (1.2049136486204D / fn_Ro)) / 75 / 3600 / PABST) * 100
        ' Multiplying by QtVentil last makes Q_ref the total flow while PABST, VD and REND stay
        ' per unit.
        Q_ref *= dic("QtVentil")
    End Sub
End Class
