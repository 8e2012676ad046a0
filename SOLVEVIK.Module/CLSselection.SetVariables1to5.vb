' Looks up fan selection data for a model number (NJOB) and a size code (Tamanho), running each
' query against SQL Server or SQLite depending on Con_Type. Each method fills the shared command
' object (tmp_SQLcommand or tmp_SQLitecommand), clears its old parameters, reads the result into a
' DataTable and copies the first row into its ByRef arguments. SetVariables1 picks the size and
' returns its code in fn_CHARS, and SetVariables2 to SetVariables5 take a size string as fn_CHARS
' to read rotor diameter and curve coefficients. IsTeste switches SetVariables3 to SetVariables5
' to test curve tables, but only on the SQL Server path.
Imports SOLVEVIK.Values.Variables
Imports SOLVEVIK.Access

Partial Public Class CLSselection

#Region "--Statements--"
#End Region


    ''' <summary>
    ''' Picks the smallest size whose reference diameter is at least fn_DR, for model fn_NJOB, KX
    ''' code fn_KX, arrangement fn_Arranjo and frequency fn_hz. It then returns that size's
    ''' diameter, code, speed limits and the fixed motor data through the ByRef arguments. Diameters
    ''' are passed in metres and stored in millimetres: fn_DR = 0.5 queries DiametroRef &gt;= 500,
    ''' and a matching row of 560 comes back as fn_DD = 0.56. Returns True when a row matched.
    ''' </summary>
    Public Function SetVariables1(ByVal fn_NJOB As Short, _
                                  ByVal fn_KX As Short, _
                                  ByVal fn_DR As Decimal, _
                                  ByVal fn_hz As Decimal, _
                                  ByRef fn_DD As Decimal, _
                                  ByRef fn_CHARS As String, _
                                  ByRef fn_RPMmax As Short, _
                                  ByVal fn_Arranjo As String, _
                                  ByRef fn_MaterialImportado As Boolean, _
                                  ByRef fn_Fixo_Motor As Boolean, _
                                  ByRef fn_Rendimento_Motor As String, _
                                  ByRef fn_Tension_Motor As String, _
                                  ByRef fn_Protecao_Motor As String, _
                                  ByRef fn_Classe_Motor As String, _
                                  ByRef fn_MarcaMot_Motor As String, _
                                  ByRef fn_Frequencia_Motor As Short, _
                                  ByRef fn_Fases_Motor As Short, _
                                  ByRef fn_RPMmax_Motor As Short, _
                                  ByRef fn_Polos_Motor As Short, _
                                  ByRef fn_RPMmax_Ventilador As Short _
                                  ) As Boolean

        ' The table starts empty, so a Con_Type other than SQL or SQLITE skips both branches,
        ' gives zero rows and makes the method return False.
        Dim sql_tmp_DT0 As New DataTable

        ' ToUpper makes the provider match ignore case, so "sql", "Sql" and "SQL" all take the SQL
        ' Server branch.
        Select Case Con_Type.ToUpper
            Case "SQL"
                ' RPMmax uses LimitValue as it stands when F2.RPM = 1. Otherwise it converts it
                ' with 60000·v/(D·π), with D the rotor diameter in mm: LimitValue 50 and
                ' DiametroRotor 500 give 3000000/1570.8 ≈ 1909.9. L2 keeps the largest LimitValue
                ' per series and size. Because L2 to L5 are outer joins, a missing limit, rotor or
                ' motor yields 0 or an empty string rather than dropping the size. Fixo is 1
                ' exactly when a motor code exists for the series and size.
                tmp_SQLcommand.CommandText = "" & _
                    "" & vbCrLf & _
                    "SELECT TOP 1 F2.Tamanho, F3.DiametroRef, ISNULL(CASE WHEN F2.RPM = 1 THEN L2.LimitValue ELSE (60000 * L2.LimitValue) / (L3.DiametroRotor * PI()) END, 0) AS RPMmax, F4.MaterialImportado," & vbCrLf & _
                    vbTab & "CAST(CASE WHEN L4.CodigoMotor IS NULL THEN 0 ELSE 1 END AS BIT) AS Fixo, ISNULL(L5.Rendimento,'') AS Rendimento, ISNULL(L5.Tension,'') AS Tension, ISNULL(L5.Protecao,'') AS Protecao," & vbCrLf & _
                    "    ISNULL(L5.Classe,'') AS Classe, ISNULL(L5.MarcaMot,'') AS MarcaMot, ISNULL(L5.Frequencia,0) AS Frequencia, ISNULL(L5.Fases,0) AS Fases, ISNULL(L5.RPMmax,0) AS RPMmax1, ISNULL(L5.Polos,0) AS Polos," & vbCrLf & _
                    vbTab & "ISNULL(CASE WHEN F2.LimiteRPMmaxVP = 0 THEN F2.LimiteRPMmax ELSE (60000 * F2.LimiteRPMmax) / (L3.DiametroRotor * PI()) END,0) AS RPMmaxVent" & vbCrLf & _
                    "FROM BRlst.T_Modelo AS F1 WITH(NOLOCK)" & vbCrLf & _
                    vbTab & "INNER JOIN BRlst.T_ModeloTamanho AS F2 WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & "ON F1.SerieLinha = F2.SerieLinha" & vbCrLf & _
                    vbTab & "INNER JOIN BRlst.T_Tamanho AS F3 WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & "ON F2.Tamanho = F3.Tamanho" & vbCrLf & _
                    vbTab & "INNER JOIN (SELECT Tamanho, SerieLinha, MaterialImportado" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_ModeloTamanhoArranjo WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F4" & vbCrLf & _
                    vbTab & vbTab & "ON F2.Tamanho = F4.Tamanho AND F1.SerieLinha = F4.SerieLinha" & vbCrLf & _
                    vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "GROUP BY SerieLinha, Tamanho) AS L2" & vbCrLf & _
                    vbTab & vbTab & "ON F2.SerieLinha = L2.SerieLinha AND F2.Tamanho = L2.Tamanho" & vbCrLf & _
                    vbTab & "LEFT OUTER JOIN BRlst.T_TamanhoDiamRotor AS L3 WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & "ON F1.DiamRot = L3.DiamRot AND F2.Tamanho = L3.Tamanho" & vbCrLf & _
                    vbTab & "LEFT OUTER JOIN BREasyVent.T_ModeloTamanhoMotor AS L4 WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & "ON F2.SerieLinha = L4.SerieLinha AND F2.Tamanho = L4.Tamanho" & vbCrLf & _
                    vbTab & "LEFT OUTER JOIN BREasyVent.T_MotorValores AS L5 WITH(NOLOCK)" & vbCrLf & _
                    vbTab & vbTab & "ON L4.CodigoMotor = L5.CodigoMotor" & vbCrLf & _
                    "WHERE (F1.NJOB = @NJOB) AND (F3.KX = @KX) AND (F3.DiametroRef >= @DiametroRef) AND (F2.Obsolete = 0)" & vbCrLf & _
                    "ORDER BY F3.DiametroRef" & _
                    ""
                ' The command object is shared by every method in this class, so the old parameter
                ' set is cleared before the new names are added to avoid duplicate parameter
                ' names.
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                tmp_SQLcommand.Parameters.Add("@KX", SqlDbType.SmallInt).Value = fn_KX
                ' Scales the diameter from metres to the millimetres held in DiametroRef; the
                ' matching division by 1000 is applied to the result.
                tmp_SQLcommand.Parameters.Add("@DiametroRef", SqlDbType.Float).Value = CDbl(fn_DR) * 1000
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 5).Value = fn_Arranjo
                ' CShort rounds fn_hz before comparing, so 59.6 counts as 60. With fn_hz = 50,
                ' @50Hz is true and @60Hz is false. The arrangement filter then accepts a row
                ' whose [50Hz] is 1 or whose [60Hz] is 0. Any frequency other than 50 or 60 sends
                ' both flags as false.
                tmp_SQLcommand.Parameters.Add("@50Hz", SqlDbType.Bit).Value = (CShort(fn_hz) = 50)
                tmp_SQLcommand.Parameters.Add("@60Hz", SqlDbType.Bit).Value = (CShort(fn_hz) = 60)

                sql_tmp_DT0 = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"
                ' Same selection as the SQL Server query, adapted to SQLite: π arrives as the @PI
                ' parameter because the query does not call PI(), LIMIT 1 replaces TOP 1, and
                ' table names use an underscore in place of the schema dot.
                tmp_SQLitecommand.CommandText = "" & vbCrLf & _
                    "SELECT F2.Tamanho, F3.DiametroRef, IFNULL(CASE WHEN F2.RPM = 1 THEN L2.LimitValue ELSE (60000 * L2.LimitValue) / (L3.DiametroRotor * @PI) END, 0) AS RPMmax, F4.MaterialImportado," & vbCrLf & _
                    vbTab & "CAST(CASE WHEN L4.CodigoMotor IS NULL THEN 0 ELSE 1 END AS BIT) AS Fixo, IFNULL(L5.Rendimento,'') AS Rendimento, IFNULL(L5.Tension,'') AS Tension, IFNULL(L5.Protecao,'') AS Protecao," & vbCrLf & _
                    "    IFNULL(L5.Classe,'') AS Classe, IFNULL(L5.MarcaMot,'') AS MarcaMot, IFNULL(L5.Frequencia,0) AS Frequencia, IFNULL(L5.Fases,0) AS Fases, IFNULL(L5.RPMmax,0) AS RPMmax1, IFNULL(L5.Polos,0) AS Polos," & vbCrLf & _
                    "    IFNULL(CASE WHEN F2.LimiteRPMmaxVP = 0 THEN F2.LimiteRPMmax ELSE (60000 * F2.LimiteRPMmax) / (L3.DiametroRotor * @PI) END,0) AS RPMmaxVent" & vbCrLf & _
                    "FROM BRlst_T_Modelo AS F1" & vbCrLf & _
                    "    INNER JOIN BRlst_T_ModeloTamanho AS F2" & vbCrLf & _
                    "        ON F1.SerieLinha = F2.SerieLinha" & vbCrLf & _
                    "    INNER JOIN BRlst_T_Tamanho AS F3" & vbCrLf & _
                    "        ON F2.Tamanho = F3.Tamanho" & vbCrLf & _
                    "    INNER JOIN (SELECT Tamanho, SerieLinha, MaterialImportado" & vbCrLf & _
                    "                FROM BRlst_T_ModeloTamanhoArranjo" & vbCrLf & _
                    "                WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F4" & vbCrLf & _
                    "        ON F2.Tamanho = F4.Tamanho AND F1.SerieLinha = F4.SerieLinha" & vbCrLf & _
                    "    LEFT OUTER JOIN (   SELECT SerieLinha, Tamanho, MAX(LimitValue) AS LimitValue" & vbCrLf & _
                    "                        FROM BRlst_T_ModeloTamanhoClasseRPM" & vbCrLf & _
                    "                        GROUP BY SerieLinha, Tamanho) AS L2" & vbCrLf & _
                    "        ON F2.SerieLinha = L2.SerieLinha AND F2.Tamanho = L2.Tamanho" & vbCrLf & _
                    "    LEFT OUTER JOIN BRlst_T_TamanhoDiamRotor AS L3" & vbCrLf & _
                    "        ON F1.DiamRot = L3.DiamRot AND F2.Tamanho = L3.Tamanho" & vbCrLf & _
                    vbTab & "LEFT OUTER JOIN BREasyVent_T_ModeloTamanhoMotor AS L4" & vbCrLf & _
                    vbTab & vbTab & "ON F2.SerieLinha = L4.SerieLinha AND F2.Tamanho = L4.Tamanho" & vbCrLf & _
                    vbTab & "LEFT OUTER JOIN BREasyVent_T_MotorValores AS L5" & vbCrLf & _
                    vbTab & vbTab & "ON L4.CodigoMotor = L5.CodigoMotor" & vbCrLf & _
                    "WHERE (F1.NJOB = @NJOB) AND (F3.KX = @KX) AND (F3.DiametroRef >= @DiametroRef) AND (F2.Obsolete = 0)" & vbCrLf & _
                    "ORDER BY F3.DiametroRef LIMIT 1"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_SQLitecommand.Parameters.Add("@KX", DbType.Int16).Value = fn_KX
                ' Math.PI fills @PI so the rpm conversion in the SQLite query uses the same
                ' constant as PI() on the SQL Server side.
                tmp_SQLitecommand.Parameters.Add("@PI", DbType.Double).Value = Math.PI
                tmp_SQLitecommand.Parameters.Add("@DiametroRef", DbType.Double).Value = CDbl(fn_DR) * 1000
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiStringFixedLength, 5).Value = fn_Arranjo
                tmp_SQLitecommand.Parameters.Add("@50Hz", DbType.Boolean).Value = (CShort(fn_hz) = 50)
                tmp_SQLitecommand.Parameters.Add("@60Hz", DbType.Boolean).Value = (CShort(fn_hz) = 60)

                sql_tmp_DT0 = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

        ' Only the first row is read; the ORDER BY makes it the one with the smallest qualifying
        ' DiametroRef.
        If sql_tmp_DT0.Rows.Count > 0 Then
            ' Converting to Decimal before dividing keeps fn_DD in Decimal metres, e.g. 630
            ' becomes 0.63.
            fn_DD = Convert.ToDecimal(sql_tmp_DT0.Rows(0)("DiametroRef")) / 1000
            fn_CHARS = sql_tmp_DT0.Rows(0)("Tamanho").ToString
            ' The computed rpm arrives as a floating value and is narrowed implicitly to Short,
            ' which rounds: 1909.9 becomes 1910. A value above 32767 would raise
            ' OverflowException.
            fn_RPMmax = sql_tmp_DT0.Rows(0)("RPMmax")
            fn_MaterialImportado = sql_tmp_DT0.Rows(0)("MaterialImportado")

            ' The motor columns were defaulted to 0, an empty string or a 0/1 bit in the query, so
            ' these assignments do not meet DBNull when no motor is linked to the size.
            fn_Fixo_Motor = sql_tmp_DT0.Rows(0)("Fixo")
            fn_Rendimento_Motor = sql_tmp_DT0.Rows(0)("Rendimento")
            fn_Tension_Motor = sql_tmp_DT0.Rows(0)("Tension")
            fn_Protecao_Motor = sql_tmp_DT0.Rows(0)("Protecao")
            fn_Classe_Motor = sql_tmp_DT0.Rows(0)("Classe")
            fn_MarcaMot_Motor = sql_tmp_DT0.Rows(0)("MarcaMot")
            fn_Frequencia_Motor = sql_tmp_DT0.Rows(0)("Frequencia")
            fn_Fases_Motor = sql_tmp_DT0.Rows(0)("Fases")
            fn_RPMmax_Motor = sql_tmp_DT0.Rows(0)("RPMmax1")
            fn_Polos_Motor = sql_tmp_DT0.Rows(0)("Polos")
            fn_RPMmax_Ventilador = sql_tmp_DT0.Rows(0)("RPMmaxVent")

            Return True
        Else
            ' On a miss none of the ByRef arguments is written, so the caller keeps whatever
            ' values it passed in.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns in tmp_DH the smallest rotor diameter, in metres, linked to model fn_NJOB and size
    ''' fn_CHARS. It divides the stored millimetres by 1000, so 630 yields 0.63. Returns False and
    ''' leaves tmp_DH untouched when no rotor matches.
    ''' </summary>
    Public Function SetVariables2(ByVal fn_NJOB As Short, _
                                  ByVal fn_CHARS As String, _
                                  ByRef tmp_DH As Decimal _
                                  ) As Boolean
        Dim sql_tmp_DT0 As New DataTable

        Select Case Con_Type.ToUpper
            Case "SQL"
                ' Ascending ORDER BY with TOP 1 selects the smallest diameter when several rotor
                ' rows match the model and size.
                tmp_SQLcommand.CommandText = "SELECT DISTINCT TOP 1 F2.DiametroRotor FROM BRlst.T_Modelo AS F1 WITH(NOLOCK) INNER JOIN BRlst.T_TamanhoDiamRotor AS F2 WITH(NOLOCK) ON F1.DiamRot = F2.DiamRot WHERE (F1.NJOB = @NJOB) AND (F2.Tamanho = @Tamanho) ORDER BY F2.DiametroRotor"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS

                sql_tmp_DT0 = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"
                ' SQLite form of the same lookup, with LIMIT 1 in place of TOP 1 and underscore
                ' table names.
                tmp_SQLitecommand.CommandText = "SELECT DISTINCT F2.DiametroRotor FROM BRlst_T_Modelo AS F1 INNER JOIN BRlst_T_TamanhoDiamRotor AS F2 ON F1.DiamRot = F2.DiamRot WHERE (F1.NJOB = @NJOB) AND (F2.Tamanho = @Tamanho) ORDER BY F2.DiametroRotor LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS

                sql_tmp_DT0 = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select
        If sql_tmp_DT0.Rows.Count > 0 Then
            'Adicionado na ordenação para evitar que o diâmetro seja explodido (ex 0.999999999)
            tmp_DH = Convert.ToDecimal(sql_tmp_DT0.Rows(0)("DiametroRotor")) / 1000

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the E14, C22 and QMAXI coefficients for calculation model fn_NJOBcalc, size fn_CHARS
    ''' and fn_NANG. A row whose Tamanho is '0' serves as a fallback for any size. Returns True on a
    ''' match. On a miss it returns False and sets all three outputs to zero.
    ''' </summary>
    Public Function SetVariables3(ByVal fn_NJOBcalc As Short, _
                                  ByVal fn_CHARS As String, _
                                  ByVal fn_NANG As Short, _
                                  ByRef fn_QMAXI As Decimal, _
                                  ByRef fn_E14 As Decimal, _
                                  ByRef fn_C22 As Decimal _
                                  ) As Boolean

        Dim sql_tmp_DT0 As New DataTable

        Select Case Con_Type.ToUpper
            Case "SQL"

                ' IsTeste only changes the SQL Server branch: the SQLite branch always reads the
                ' regular curve table.
                If IsTeste Then
                    ' Test rows are joined to T_CodigoCurva and sorted by Codigo descending first,
                    ' so the highest curve code wins before the size preference is applied.
                    tmp_SQLcommand.CommandText = "" & _
                        "" & vbCrLf & _
                        "SELECT TOP 1 F1.E14, F1.C22, F1.QMAXI" & vbCrLf & _
                        "FROM BREasyVent.T_Curva3_Teste AS F1 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & "INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & vbTab & "ON F1.Codigo = F2.Codigo" & vbCrLf & _
                        "WHERE F1.NJOB = @NJOB AND (F1.Tamanho = @Tamanho OR F1.Tamanho = '0') AND F1.NANG = @NANG" & vbCrLf & _
                        "ORDER BY F2.Codigo DESC, F1.Tamanho DESC" & _
                        ""
                Else
                    ' Descending text order puts an exact-size row such as '450' ahead of the
                    ' generic '0' row, so the fallback is used only when no exact row exists. A
                    ' missing QMAXI comes back as -1 rather than NULL.
                    tmp_SQLcommand.CommandText = "" & vbCrLf & _
                        "SELECT TOP 1 E14, C22, ISNULL(QMAXI,-1) AS QMAXI" & vbCrLf & _
                        "FROM BREasyVent.T_Curva3 WITH(NOLOCK)" & vbCrLf & _
                        "WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho OR Tamanho = '0') AND (NANG = @NANG)" & vbCrLf & _
                        "ORDER BY Tamanho DESC"
                End If
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBcalc
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS
                tmp_SQLcommand.Parameters.Add("@NANG", SqlDbType.SmallInt).Value = fn_NANG

                sql_tmp_DT0 = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"
                ' SQLite version of the regular curve lookup, with the same '0' fallback ordering
                ' and -1 default for QMAXI.
                tmp_SQLitecommand.CommandText = "" & vbCrLf & _
                    "SELECT E14, C22, IFNULL(QMAXI,-1) AS QMAXI" & vbCrLf & _
                    "FROM BREasyVent_T_Curva3 WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho OR Tamanho = '0') AND (NANG = @NANG)" & vbCrLf & _
                    "ORDER BY Tamanho DESC LIMIT 1" & _
                    ""
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBcalc
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS
                tmp_SQLitecommand.Parameters.Add("@NANG", DbType.Int16).Value = fn_NANG

                sql_tmp_DT0 = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select
        If sql_tmp_DT0.Rows.Count > 0 Then
            ' The values are narrowed implicitly to Decimal, so a QMAXI of -1 arrives as -1D.
            fn_QMAXI = sql_tmp_DT0.Rows(0)("QMAXI")
            fn_E14 = sql_tmp_DT0.Rows(0)("E14")
            fn_C22 = sql_tmp_DT0.Rows(0)("C22")

            'retorna o resultado
            Return True
        Else
            ' Nothing is the Decimal default, so all three outputs become 0 and only the False
            ' return tells a miss from real zero coefficients.
            fn_QMAXI = Nothing
            fn_E14 = Nothing
            fn_C22 = Nothing

            'retorna o resultado
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the X coefficient for calculation model fn_NJOBcalc, size fn_CHARS and fn_NANG,
    ''' preferring an exact size over the generic '0' row. As a Sub it returns no status. On a miss
    ''' fn_x keeps the value the caller passed in.
    ''' </summary>
    Public Sub SetVariables4(ByVal fn_NJOBcalc As Short, _
                             ByVal fn_CHARS As String, _
                             ByVal fn_NANG As Short, _
                             ByRef fn_x As Decimal)

        Dim sql_tmp_DT0 As New DataTable

        Select Case Con_Type.ToUpper
            Case "SQL"

                ' Test mode reads the test copy of the X curve table and orders by curve code
                ' before size, as the other test queries do.
                If IsTeste Then
                    tmp_SQLcommand.CommandText = "" & _
                        "" & vbCrLf & _
                        "SELECT TOP 1 F1.X" & vbCrLf & _
                        "FROM BREasyVent.T_Curva5_Teste AS F1 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & "INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & vbTab & "ON F1.Codigo = F2.Codigo" & vbCrLf & _
                        "WHERE F1.NJOB = @NJOB AND (F1.Tamanho = @Tamanho OR F1.Tamanho = '0') AND F1.NANG = @NANG" & vbCrLf & _
                        "ORDER BY F2.Codigo DESC, F1.Tamanho DESC" & _
                        ""
                Else
                    tmp_SQLcommand.CommandText = "" & vbCrLf & _
                        "SELECT TOP 1 X" & vbCrLf & _
                        "FROM BREasyVent.T_Curva5 WITH(NOLOCK)" & vbCrLf & _
                        "WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho OR Tamanho = '0') AND (NANG = @NANG)" & vbCrLf & _
                        "ORDER BY Tamanho DESC"
                End If
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBcalc
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS
                tmp_SQLcommand.Parameters.Add("@NANG", SqlDbType.SmallInt).Value = fn_NANG

                sql_tmp_DT0 = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"
                ' The SQLite query always uses the regular X table, whatever IsTeste holds.
                tmp_SQLitecommand.CommandText = "" & vbCrLf & _
                    "SELECT X" & vbCrLf & _
                    "FROM BREasyVent_T_Curva5" & vbCrLf & _
                    "WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho OR Tamanho = '0') AND (NANG = @NANG)" & vbCrLf & _
                    "ORDER BY Tamanho DESC LIMIT 1" & _
                    ""
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBcalc
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS
                tmp_SQLitecommand.Parameters.Add("@NANG", DbType.Int16).Value = fn_NANG

                sql_tmp_DT0 = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select
        ' Without an Else branch, fn_x is written only when a row is found.
        If sql_tmp_DT0.Rows.Count > 0 Then
            fn_x = sql_tmp_DT0.Rows(0)("X")
        End If
    End Sub

    ''' <summary>
    ''' Reads the S, LS, LI, C12 and C21 coefficients for calculation model fn_NJOBcalc, size
    ''' fn_CHARS and fn_NANG. It uses the same exact-size-before-'0' preference and the same
    ''' test-table switch as the other curve lookups. As a Sub it gives no status, and on a miss all
    ''' five outputs are zeroed.
    ''' </summary>
    Public Sub SetVariables5(ByVal fn_NJOBcalc As Short, _
                              ByVal fn_CHARS As String, _
                              ByVal fn_NANG As Short, _
                              ByRef fn_S As Decimal, _
                              ByRef fn_LS As Decimal, _
                              ByRef fn_LI As Decimal, _
                              ByRef fn_C12 As Decimal, _
                              ByRef fn_C21 As Decimal _
                              )

        Dim sql_tmp_DT0 As New DataTable

        Select Case Con_Type.ToUpper
            Case "SQL"
                ' In test mode rows come from the test copy of this curve table, ranked by
                ' descending Codigo first and then by size.
                If IsTeste Then
                    tmp_SQLcommand.CommandText = "" & _
                        "" & vbCrLf & _
                        "SELECT TOP 1 F1.S, F1.LS, F1.LI, F1.C12, F1.C21" & vbCrLf & _
                        "FROM BREasyVent.T_Curva1_Teste AS F1 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & "INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & vbTab & "ON F1.Codigo = F2.Codigo" & vbCrLf & _
                        "WHERE F1.NJOB = @NJOB AND (F1.Tamanho = @Tamanho OR F1.Tamanho = '0') AND F1.NANG = @NANG" & vbCrLf & _
                        "ORDER BY F2.Codigo DESC, F1.Tamanho DESC" & _
                        ""
                Else
                    tmp_SQLcommand.CommandText = "" & vbCrLf & _
                        "SELECT TOP 1 S, LS, LI, C12, C21" & vbCrLf & _
                        "FROM BREasyVent.T_Curva1 WITH(NOLOCK)" & vbCrLf & _
                        "WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho OR Tamanho = '0') AND (NANG = @NANG)" & vbCrLf & _
                        "ORDER BY Tamanho DESC"
                End If
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBcalc
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS
                tmp_SQLcommand.Parameters.Add("@NANG", SqlDbType.SmallInt).Value = fn_NANG

                sql_tmp_DT0 = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"
                ' SQLite path reads only the regular curve table and uses LIMIT 1 for the single
                ' row.
                tmp_SQLitecommand.CommandText = "" & vbCrLf & _
                    "SELECT S, LS, LI, C12, C21" & vbCrLf & _
                    "FROM BREasyVent_T_Curva1" & vbCrLf & _
                    "WHERE (NJOB = @NJOB) AND (Tamanho = @Tamanho OR Tamanho = '0') AND (NANG = @NANG)" & vbCrLf & _
                    "ORDER BY Tamanho DESC LIMIT 1" & _
                    ""
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBcalc
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS
                tmp_SQLitecommand.Parameters.Add("@NANG", DbType.Int16).Value = fn_NANG

                sql_tmp_DT0 = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select
        ' Only the first row counts; ordering by Tamanho descending makes it the exact-size row
        ' when one exists.
        If sql_tmp_DT0.Rows.Count > 0 Then
            fn_S = sql_tmp_DT0.Rows(0)("S")
            fn_LS = sql_tmp_DT0.Rows(0)("LS")
            fn_LI = sql_tmp_DT0.Rows(0)("LI")
            fn_C12 = sql_tmp_DT0.Rows(0)("C12")
            fn_C21 = sql_tmp_DT0.Rows(0)("C21")
        Else
            ' Assigning Nothing to Decimal stores 0, so a miss cannot be told apart from a row
            ' whose coefficients are all zero.
            fn_S = Nothing
            fn_LS = Nothing
            fn_LI = Nothing
            fn_C12 = Nothing
            fn_C21 = Nothing
        End If
    End Sub

End Class
