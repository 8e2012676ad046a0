Imports System.Data.SqlClient

Partial Public Class CLSselection

#Region " Variaveis Tabelas SQL "


#End Region

#Region " Funcoes de retorno de Tabelas SQL "

    ''' <summary>
    ''' Returns the noise data for every size of the model whose tabulated airflow reaches fn_Vazao
    ''' at frequency fn_HZ. Rows are ordered by the size's Orden. If no size reaches the airflow,
    ''' the result is empty.
    ''' </summary>
    Public Function GetTable2(ByVal fn_NJOB As Int16, ByVal fn_Vazao As Integer, ByVal fn_HZ As Int16) As DataTable

        Dim dt As DataTable = New DataTable

        ' Con_Type is compared upper-cased, so "sql" or "Sqlite" also match. Any other value
        ' matches no Case, and the method returns the empty table created above instead of
        ' Nothing.
        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper

            ' TOP (100) PERCENT keeps every row, and since the ORDER BY belongs to the outermost
            ' SELECT, SQL Server does return the rows sorted by Orden. Rows of the same size have
            ' no defined order among themselves.
            Case Is = "SQL"

                ' fn_NJOB is matched through T_Modelo. The curve rows are stored under the model's
                ' NJOBcalc, not its NJOB.
                tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F1.Tamanho, F1.cv, F1.HZ, F1.POLOS, F1.CODTENSION, F1.Vazao, F1.dBA, F1.DistanciadBA, F2.DiametroRef, F3.NJOBcalc, F2.Orden, F1.NANG
FROM BREasyVent.T_Curva8 AS F1 WITH(NOLOCK)
    INNER JOIN BRlst.T_Tamanho AS F2 WITH(NOLOCK)
        ON F1.Tamanho = F2.Tamanho
    INNER JOIN BRlst.T_Modelo AS F3 WITH(NOLOCK)
        ON F1.NJOB = F3.NJOBcalc
WHERE F3.NJOB = @NJOB AND F1.Vazao >= @Vazao AND F1.HZ = @HZ
ORDER BY F2.Orden"

                ' tmp_SQLcommand is the same command object used by every method here, so the
                ' previous call's parameters are cleared first. Otherwise they would stay on the
                ' command beside the new ones.
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                ' Example: with fn_Vazao = 5000, a size whose rows at this frequency list Vazao
                ' 4800 and 5200 contributes only the 5200 row. Each qualifying T_Curva8 row
                ' becomes its own output row, so one size can appear more than once.
                tmp_SQLcommand.Parameters.Add("@Vazao", SqlDbType.Int).Value = fn_Vazao
                ' fn_HZ must equal the stored HZ exactly; there is no tolerance and no fallback to
                ' another frequency.
                tmp_SQLcommand.Parameters.Add("@HZ", SqlDbType.SmallInt).Value = fn_HZ


                dt = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Is = "SQLITE"

                ' The SQLite copy names tables schema_table and has no lock hints. The selected
                ' columns must stay the same as in the SQL Server query so callers get the same
                ' columns from either source.
                tmp_SQLitecommand.CommandText = "
SELECT F1.Tamanho, F1.cv, F1.HZ, F1.POLOS, F1.CODTENSION, F1.Vazao, F1.dBA, F1.DistanciadBA, F2.DiametroRef, F3.NJOBcalc, F2.Orden, F1.NANG
FROM BREasyVent_T_Curva8 AS F1
    INNER JOIN BRlst_T_Tamanho AS F2
        ON F1.Tamanho = F2.Tamanho
    INNER JOIN BRlst_T_Modelo AS F3
        ON F1.NJOB = F3.NJOBcalc
WHERE F3.NJOB = @NJOB AND F1.Vazao >= @Vazao AND F1.HZ = @HZ
ORDER BY F2.Orden"

                ' tmp_SQLitecommand is reused the same way, so clearing first keeps an earlier
                ' query's parameters off it.
                tmp_SQLitecommand.Parameters.Clear()
                ' DbType Int16 and Int32 mirror the SmallInt and Int used on the SQL Server path,
                ' so both sources filter on the same values.
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_SQLitecommand.Parameters.Add("@Vazao", DbType.Int32).Value = fn_Vazao
                tmp_SQLitecommand.Parameters.Add("@HZ", DbType.Int16).Value = fn_HZ

                dt = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

        Return dt

    End Function

    ''' <summary>
    ''' Returns the dimension letters for the model's series line and one size. Rows whose IDdimGab
    ''' is NULL are left out.
    ''' </summary>
    Public Function GetTable3(ByVal fn_NJOB As Int16, ByVal fn_CHARS As String) As DataTable

        Dim dt As DataTable = New DataTable

        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper

            Case Is = "SQL"

                ' Dimension rows are keyed by SerieLinha, not by model, so every model sharing
                ' fn_NJOB's series line gets the same letters for a size. There is no ORDER BY, so
                ' row order is whatever the database returns.
                tmp_SQLcommand.CommandText = "SELECT F2.ValorLetra, F2.IDdimGab FROM BRlst.T_Modelo AS F1 WITH(NOLOCK) INNER JOIN BREasyVent.T_VentiladorDim AS F2 WITH(NOLOCK) ON F1.SerieLinha = F2.SerieLinha WHERE (F1.NJOB = @NJOB) AND (F2.Tamanho = @Tamanho) AND (NOT (F2.IDdimGab IS NULL))"

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                ' The size is declared with a length of 15 on both providers.
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS

                ' If fn_CHARS is Nothing, the parameter value is null rather than DBNull, which
                ' SqlClient reports as @Tamanho not being supplied. The call then fails instead of
                ' returning an empty table.
                dt = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Is = "SQLITE"

                tmp_SQLitecommand.CommandText = "SELECT F2.ValorLetra, F2.IDdimGab FROM BRlst_T_Modelo AS F1 INNER JOIN BREasyVent_T_VentiladorDim AS F2 ON F1.SerieLinha = F2.SerieLinha WHERE (F1.NJOB = @NJOB) AND (F2.Tamanho = @Tamanho) AND (NOT (F2.IDdimGab IS NULL))"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS

                dt = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

        Return dt

    End Function

    ''' <summary>
    ''' Returns one row per non-obsolete size and blade angle of the model, with the curve data used
    ''' for sizing. Rows are ordered by reference diameter.
    ''' </summary>
    Public Function GetTable4(ByVal fn_NJOB As Int16) As DataTable

        Dim dt As DataTable = New DataTable

        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper

            ' RPMmax: when the size's RPM flag is 1, the largest LimitValue for the series line
            ' and size is used as it is. Otherwise it becomes 60000 × LimitValue / (DiametroRotor
            ' × π). Example: LimitValue 50 and DiametroRotor 1000 give 3000000 / 3141.59 ≈ 954.9.
            ' With no limit row, the LEFT JOIN yields NULL and ISNULL turns it into 0.
            Case Is = "SQL"

                ' The test tables exist only on the SQL Server path. The SQLite branch always
                ' reads the regular tables.
                If SOLVEVIK.Values.Variables.IsTeste Then
                    ' The test variant keeps one T_Curva4_Teste row per NJOB and KX: the one with
                    ' the highest Codigo. T_Curva6_Teste is then joined on that same Codigo, so
                    ' VDD belongs to the chosen curve code. In the regular query, every matching
                    ' T_Curva4 and T_Curva6 row produces its own output row.
                    tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F1.NJOBcalc, F2.NANG, F3.Tamanho, F5.LI AS L, F5.S, F1.CalcTamHelice, F7.VDD, F6.X, F8.DiametroRotor AS DH,
	ISNULL(CASE WHEN F3.RPM = 1 THEN L1.LimitValue ELSE (60000 * L1.LimitValue) / (F8.DiametroRotor * PI()) END, 0) AS RPMmax
FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)
    INNER JOIN BREasyVent.T_ModeloNANG AS F2 WITH(NOLOCK)
        ON F1.SerieLinha = F2.SerieLinha
    INNER JOIN BRlst.T_ModeloTamanho AS F3 WITH(NOLOCK)
        ON F1.SerieLinha = F3.SerieLinha
	INNER JOIN BRlst.T_Tamanho AS F4 WITH(NOLOCK)
		ON F3.Tamanho = F4.Tamanho
	INNER JOIN BREasyVent.T_Curva1 AS F5 WITH(NOLOCK)
		ON F1.NJOBcalc = F5.NJOB AND F3.Tamanho = F5.Tamanho AND F2.NANG = F5.NANG
    INNER JOIN (SELECT NJOB, X, Codigo
				FROM (	SELECT ROW_NUMBER() OVER (PARTITION BY F1.NJOB, F1.KX ORDER BY F2.Codigo DESC) AS #Row, F1.NJOB, F1.KX, F1.X, F2.Codigo
						FROM BREasyVent.T_Curva4_Teste AS F1 WITH(NOLOCK)
							INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)
								ON F1.Codigo = F2.Codigo) AS F1
				WHERE F1.#Row = 1) AS F6
        ON F1.NJOBcalc = F6.NJOB
    INNER JOIN BREasyVent.T_Curva6_Teste AS F7 WITH(NOLOCK)
        ON F1.NJOBcalc = F7.NJOB AND F2.NANG = F7.NANG AND F6.Codigo = F7.Codigo
	INNER JOIN BRlst.T_TamanhoDiamRotor AS F8 WITH(NOLOCK)
		ON F1.DiamRot = F8.DiamRot AND F3.Tamanho = F8.Tamanho
	LEFT OUTER JOIN (	SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue
						FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)
						GROUP BY SerieLinha, Tamanho) AS L1
		ON F1.SerieLinha = L1.SerieLinha AND F3.Tamanho = L1.Tamanho
WHERE F1.NJOB = @NJOB AND F3.Obsolete = 0
ORDER BY F4.DiametroRef"
                Else
                    ' A size or angle lacking a T_Curva1, T_Curva6 or T_TamanhoDiamRotor row is
                    ' dropped without notice. Example: 3 non-obsolete sizes and 2 angles that have
                    ' all those rows, plus 2 T_Curva4 rows for the model, give 3 × 2 × 2 = 12
                    ' rows.
                    tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F1.NJOBcalc, F2.NANG, F3.Tamanho, F5.LI AS L, F5.S, F1.CalcTamHelice, F7.VDD, F6.X, F8.DiametroRotor AS DH,
	ISNULL(CASE WHEN F3.RPM = 1 THEN L1.LimitValue ELSE (60000 * L1.LimitValue) / (F8.DiametroRotor * PI()) END, 0) AS RPMmax
FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)
    INNER JOIN BREasyVent.T_ModeloNANG AS F2 WITH(NOLOCK)
        ON F1.SerieLinha = F2.SerieLinha
    INNER JOIN BRlst.T_ModeloTamanho AS F3 WITH(NOLOCK)
        ON F1.SerieLinha = F3.SerieLinha
	INNER JOIN BRlst.T_Tamanho AS F4 WITH(NOLOCK)
		ON F3.Tamanho = F4.Tamanho
	INNER JOIN BREasyVent.T_Curva1 AS F5 WITH(NOLOCK)
		ON F1.NJOBcalc = F5.NJOB AND F3.Tamanho = F5.Tamanho AND F2.NANG = F5.NANG
    INNER JOIN BREasyVent.T_Curva4 AS F6 WITH(NOLOCK)
        ON F1.NJOBcalc = F6.NJOB
    INNER JOIN BREasyVent.T_Curva6 AS F7 WITH(NOLOCK)
        ON F1.NJOBcalc = F7.NJOB AND F2.NANG = F7.NANG
	INNER JOIN BRlst.T_TamanhoDiamRotor AS F8 WITH(NOLOCK)
		ON F1.DiamRot = F8.DiamRot AND F3.Tamanho = F8.Tamanho
	LEFT OUTER JOIN (	SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue
						FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)
						GROUP BY SerieLinha, Tamanho) AS L1
		ON F1.SerieLinha = L1.SerieLinha AND F3.Tamanho = L1.Tamanho
WHERE F1.NJOB = @NJOB AND F3.Obsolete = 0
ORDER BY F4.DiametroRef"
                End If


                tmp_SQLcommand.Parameters.Clear()
                ' Both SQL Server texts above use only @NJOB; PI() is built into SQL Server, so no
                ' pi parameter is needed here.
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB

                dt = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Is = "SQLITE"

                ' This query also selects F1.NJOBruido, which neither SQL Server query returns. A
                ' SQLite result therefore has one more column, and every column after NANG sits
                ' one position later than on the SQL Server path.
                tmp_SQLitecommand.CommandText = "
SELECT F1.NJOBcalc, F2.NANG, F1.NJOBruido, F3.Tamanho, F5.LI AS L, F5.S, F1.CalcTamHelice, F7.VDD, F6.X, F8.DiametroRotor AS DH,
	IFNULL(CASE WHEN F3.RPM = 1 THEN L1.LimitValue ELSE (60000 * L1.LimitValue) / (F8.DiametroRotor * @PI) END, 0) AS RPMmax
FROM BRlst_T_Modelo AS F1
    INNER JOIN BREasyVent_T_ModeloNANG AS F2
        ON F1.SerieLinha = F2.SerieLinha
    INNER JOIN BRlst_T_ModeloTamanho AS F3
        ON F1.SerieLinha = F3.SerieLinha
	INNER JOIN BRlst_T_Tamanho AS F4
		ON F3.Tamanho = F4.Tamanho
	INNER JOIN BREasyVent_T_Curva1 AS F5
		ON F1.NJOBcalc = F5.NJOB AND F3.Tamanho = F5.Tamanho AND F2.NANG = F5.NANG
    INNER JOIN BREasyVent_T_Curva4 AS F6
        ON F1.NJOBcalc = F6.NJOB
    INNER JOIN BREasyVent_T_Curva6 AS F7
        ON F1.NJOBcalc = F7.NJOB AND F2.NANG = F7.NANG
	INNER JOIN BRlst_T_TamanhoDiamRotor AS F8
		ON F1.DiamRot = F8.DiamRot AND F3.Tamanho = F8.Tamanho
	LEFT OUTER JOIN (	SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue
						FROM BRlst_T_ModeloTamanhoClasseRPM
						GROUP BY SerieLinha, Tamanho) AS L1
		ON F1.SerieLinha = L1.SerieLinha AND F3.Tamanho = L1.Tamanho
WHERE F1.NJOB = @NJOB AND F3.Obsolete = 0
ORDER BY F4.DiametroRef"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                ' Pi is passed as a parameter so the SQLite query does not depend on a pi()
                ' function being available.
                tmp_SQLitecommand.Parameters.Add("@PI", DbType.Double).Value = Math.PI

                dt = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

        Return dt

    End Function

    ''' <summary>
    ''' Returns the performance-curve coefficients for a model. Only sizes are kept that are not
    ''' obsolete, have a curve at the given frequency whose QMAXI reaches fn_q, and have a
    ''' T_ModeloTamanhoArranjo row for fn_Arranjo. Rows are ordered by size order, then by catalogue
    ''' RPM.
    ''' </summary>
    Public Function GetTable5(ByVal fn_NJOB As Int16, ByVal fn_q As Double, ByVal fn_Arranjo As String, ByVal fn_hz As Decimal, ByVal fn_rpm As Int16, ByVal fn_IDauto As Int32) As DataTable

        Dim dt As DataTable = New DataTable

        Select Case SOLVEVIK.Values.Variables.Con_Type.ToUpper

            ' RPMmaxVent uses LimiteRPMmax as it is when LimiteRPMmaxVP is 0; otherwise it
            ' converts with the propeller's DiamExtHelice. Example: 60000 × 40 / (800 × π) ≈
            ' 954.9. RPMmax follows the same scheme with F2.RPM and LimitValue. F7 is an inner
            ' join here, unlike in GetTable4, so a size with no T_ModeloTamanhoClasseRPM row is
            ' dropped rather than given RPMmax 0.
            Case Is = "SQL"

                ' When two revisions share the same DataCreate, ROW_NUMBER keeps one of them with
                ' no defined preference.
                If SOLVEVIK.Values.Variables.IsTeste Then
                    ' The test variant keeps only the newest row, by DataCreate, for each NJOB,
                    ' Tamanho, RPM, Hz and Ref. Older curve revisions are ignored.
                    tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F1.NJOBcalc, F1.FatorR2, F1.FatorPABST, F1.FatorPABSE, ISNULL(F1.Linha,'') AS Linha, F2.Tamanho, F2.RPM AS RPMref, F2.Hz, F2.Ref, F2.S, F2.LS, F2.LI, F2.C12, F2.C21,
	F2.A0, F2.A1, F2.A2, F2.A3, F2.A4, F2.A5, F2.B0, F2.B1, F2.B2, F2.B3, F2.E14, F2.C22, F2.QMAXI, F1.QtVentil, F1.CalcTamHelice, F5.DiamExtHelice,
	ISNULL(CASE WHEN F4.LimiteRPMmaxVP = 0 THEN F4.LimiteRPMmax ELSE (60000 * F4.LimiteRPMmax) / (F5.DiamExtHelice * PI()) END,0) AS RPMmaxVent, CAST(F3.DiametroRef AS FLOAT) / 1000 AS VDD,
	ISNULL(CASE WHEN F2.RPM = 1 THEN F7.LimitValue ELSE (60000 * F7.LimitValue) / (F5.DiamExtHelice * PI()) END, 0) AS RPMmax, F5.AnguloPa, F5.NumeroPas, F5.Tipo, F2.IDauto,
    CASE WHEN F2.IDauto = @IDauto THEN @rpm ELSE F2.RPM END AS RPM
FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)
	INNER JOIN (SELECT *
				FROM (	SELECT ROW_NUMBER() OVER (PARTITION BY NJOB , Tamanho, RPM, Hz, Ref ORDER BY DataCreate DESC) AS #Row, *
						FROM BREasyVent.T_Curva_AFRW_Teste WITH(NOLOCK)) AS F1
				WHERE #Row = 1) AS F2
		ON F1.NJOBcalc = F2.NJOB
	INNER JOIN BRlst.T_Tamanho AS F3 WITH(NOLOCK)
		ON F2.Tamanho = F3.Tamanho
    INNER JOIN BRlst.T_ModeloTamanho AS F4 WITH(NOLOCK)
        ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho
    INNER JOIN BREasyVent.T_Ref_AFRW AS F5 WITH(NOLOCK)
        ON F2.Ref = F5.Ref
	INNER JOIN (SELECT Tamanho, SerieLinha, MaterialImportado
				FROM BRlst.T_ModeloTamanhoArranjo WITH(NOLOCK)
				WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F6
		ON F2.Tamanho = F6.Tamanho AND F1.SerieLinha = F6.SerieLinha
	INNER JOIN (SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue
				FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)
				GROUP BY SerieLinha, Tamanho) AS F7
		ON F1.SerieLinha = F7.SerieLinha AND F2.Tamanho = F7.Tamanho
WHERE F1.NJOB = @NJOB AND F2.QMAXI >= @q AND F4.Obsolete = 0 AND F2.Hz = @Hz
ORDER BY F3.Orden ASC, F2.RPM ASC"
                Else
                    ' VDD casts DiametroRef to FLOAT before dividing by 1000, so 630 becomes 0.63.
                    ' If the column is an integer type, dividing before the cast would yield an
                    ' integer quotient.
                    tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT F1.NJOBcalc, F1.FatorR2, F1.FatorPABST, F1.FatorPABSE, ISNULL(F1.Linha,'') AS Linha, F2.Tamanho, F2.RPM AS RPMref, F2.Hz, F2.Ref, F2.S, F2.LS, F2.LI, F2.C12, F2.C21,
	F2.A0, F2.A1, F2.A2, F2.A3, F2.A4, F2.A5, F2.B0, F2.B1, F2.B2, F2.B3, F2.E14, F2.C22, F2.QMAXI, F1.QtVentil, F1.CalcTamHelice, F5.DiamExtHelice,
	ISNULL(CASE WHEN F4.LimiteRPMmaxVP = 0 THEN F4.LimiteRPMmax ELSE (60000 * F4.LimiteRPMmax) / (F5.DiamExtHelice * PI()) END,0) AS RPMmaxVent, CAST(F3.DiametroRef AS FLOAT) / 1000 AS VDD,
	ISNULL(CASE WHEN F2.RPM = 1 THEN F7.LimitValue ELSE (60000 * F7.LimitValue) / (F5.DiamExtHelice * PI()) END, 0) AS RPMmax, F5.AnguloPa, F5.NumeroPas, F5.Tipo, F2.IDauto,
    CASE WHEN F2.IDauto = @IDauto THEN @rpm ELSE F2.RPM END AS RPM
FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)
	INNER JOIN BREasyVent.T_Curva_AFRW AS F2 WITH(NOLOCK)
		ON F1.NJOBcalc = F2.NJOB
	INNER JOIN BRlst.T_Tamanho AS F3 WITH(NOLOCK)
		ON F2.Tamanho = F3.Tamanho
    INNER JOIN BRlst.T_ModeloTamanho AS F4 WITH(NOLOCK)
        ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho
    INNER JOIN BREasyVent.T_Ref_AFRW AS F5 WITH(NOLOCK)
        ON F2.Ref = F5.Ref
	INNER JOIN (SELECT Tamanho, SerieLinha, MaterialImportado
				FROM BRlst.T_ModeloTamanhoArranjo WITH(NOLOCK)
				WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F6
		ON F2.Tamanho = F6.Tamanho AND F1.SerieLinha = F6.SerieLinha
	INNER JOIN (SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue
				FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)
				GROUP BY SerieLinha, Tamanho) AS F7
		ON F1.SerieLinha = F7.SerieLinha AND F2.Tamanho = F7.Tamanho
WHERE F1.NJOB = @NJOB AND F2.QMAXI >= @q AND F4.Obsolete = 0 AND F2.Hz = @Hz
ORDER BY F3.Orden ASC, F2.RPM ASC"
                End If

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                ' Only curves whose QMAXI is at least fn_q survive. A row with NULL QMAXI never
                ' passes, even for fn_q = 0.
                tmp_SQLcommand.Parameters.Add("@q", SqlDbType.Float).Value = fn_q
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 5).Value = fn_Arranjo
                ' @Hz filters the curve rows, while @50Hz and @60Hz filter the arrangement rows. A
                ' size appears only when both filters let it through.
                tmp_SQLcommand.Parameters.Add("@Hz", SqlDbType.SmallInt).Value = fn_hz
                ' These flags are true only when fn_hz converts to exactly 50 or 60.
                ' Convert.ToInt16 rounds the Decimal first.
                tmp_SQLcommand.Parameters.Add("@50Hz", SqlDbType.Bit).Value = (Convert.ToInt16(fn_hz) = 50)
                ' Trace for fn_hz = 60: @50Hz is false and @60Hz is true, so the arrangement
                ' subquery keeps rows where [60Hz] = 1 or [50Hz] = 0. Rounding goes to the nearest
                ' integer with halves to even, so 50.5 gives 50. Convert.ToInt16 throws
                ' OverflowException when fn_hz lies outside the Int16 range.
                tmp_SQLcommand.Parameters.Add("@60Hz", SqlDbType.Bit).Value = (Convert.ToInt16(fn_hz) = 60)
                ' @rpm and @IDauto work together. The curve row whose IDauto equals fn_IDauto
                ' reports fn_rpm in the RPM column, while RPMref keeps the catalogue speed. ORDER
                ' BY still uses F2.RPM, so that row keeps its place. An fn_IDauto matching no row
                ' leaves every RPM unchanged.
                tmp_SQLcommand.Parameters.Add("@rpm", SqlDbType.SmallInt).Value = fn_rpm
                tmp_SQLcommand.Parameters.Add("@IDauto", SqlDbType.Int).Value = fn_IDauto

                dt = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case Is = "SQLITE"

                ' SQLite accepts square-bracket quoting, so [50Hz] and [60Hz] keep their SQL
                ' Server spelling. IFNULL stands in for ISNULL, and @PI for PI().
                tmp_SQLitecommand.CommandText = "
SELECT F1.NJOBcalc, F1.FatorR2, F1.FatorPABST, F1.FatorPABSE, IFNULL(F1.Linha,'') AS Linha, F2.Tamanho, F2.RPM AS RPMref, F2.Hz, F2.Ref, F2.S, F2.LS, F2.LI, F2.C12, F2.C21,
	F2.A0, F2.A1, F2.A2, F2.A3, F2.A4, F2.A5, F2.B0, F2.B1, F2.B2, F2.B3, F2.E14, F2.C22, F2.QMAXI, F1.QtVentil, F1.CalcTamHelice, F5.DiamExtHelice,
	IFNULL(CASE WHEN F4.LimiteRPMmaxVP = 0 THEN F4.LimiteRPMmax ELSE (60000 * F4.LimiteRPMmax) / (F5.DiamExtHelice * @PI) END,0) AS RPMmaxVent, CAST(F3.DiametroRef AS FLOAT) / 1000 AS VDD,
	IFNULL(CASE WHEN F2.RPM = 1 THEN F7.LimitValue ELSE (60000 * F7.LimitValue) / (F5.DiamExtHelice * @PI) END, 0) AS RPMmax, F5.AnguloPa, F5.NumeroPas, F5.Tipo, F2.IDauto,
    CASE WHEN F2.IDauto = @IDauto THEN @rpm ELSE F2.RPM END AS RPM
FROM BRlst_T_Modelo AS F1
	INNER JOIN BREasyVent_T_Curva_AFRW AS F2
		ON F1.NJOBcalc = F2.NJOB
	INNER JOIN BRlst_T_Tamanho AS F3
		ON F2.Tamanho = F3.Tamanho
    INNER JOIN BRlst_T_ModeloTamanho AS F4
        ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho
    INNER JOIN BREasyVent_T_Ref_AFRW AS F5
        ON F2.Ref = F5.Ref
	INNER JOIN (SELECT Tamanho, SerieLinha, MaterialImportado
				FROM BRlst_T_ModeloTamanhoArranjo
				WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F6
		ON F2.Tamanho = F6.Tamanho AND F1.SerieLinha = F6.SerieLinha
	INNER JOIN (SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue
				FROM BRlst_T_ModeloTamanhoClasseRPM
				GROUP BY SerieLinha, Tamanho) AS F7
		ON F1.SerieLinha = F7.SerieLinha AND F2.Tamanho = F7.Tamanho
WHERE F1.NJOB = @NJOB AND F2.QMAXI >= @q AND F4.Obsolete = 0 AND F2.Hz = @Hz
ORDER BY F3.Orden ASC, F2.RPM ASC"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_SQLitecommand.Parameters.Add("@q", DbType.Double).Value = fn_q
                ' Both speed conversions in this query divide by DiamExtHelice × @PI, so this
                ' parameter is required; without it the expression would divide by NULL and IFNULL
                ' would return 0.
                tmp_SQLitecommand.Parameters.Add("@PI", DbType.Double).Value = Math.PI
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiStringFixedLength, 5).Value = fn_Arranjo
                tmp_SQLitecommand.Parameters.Add("@Hz", DbType.Int16).Value = fn_hz
                ' Both flags come from the rounded fn_hz, while @Hz above is bound from the
                ' Decimal fn_hz as passed.
                tmp_SQLitecommand.Parameters.Add("@50Hz", DbType.Boolean).Value = (Convert.ToInt16(fn_hz) = 50)
                tmp_SQLitecommand.Parameters.Add("@60Hz", DbType.Boolean).Value = (Convert.ToInt16(fn_hz) = 60)
                tmp_SQLitecommand.Parameters.Add("@rpm", DbType.Int16).Value = fn_rpm
                tmp_SQLitecommand.Parameters.Add("@IDauto", DbType.Int32).Value = fn_IDauto

                dt = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

        Return dt

    End Function

#End Region

End Class
