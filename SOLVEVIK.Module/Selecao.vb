' Looks up motor and fan selection data from either a SQL Server or a SQLite database, choosing
' the branch by upper-casing Variables.Con_Type and matching "SQL" or "SQLITE"; any other value
' leaves each method's starting result (an empty DataTable or zero) as the return value. Each pair
' of branches sends the same query, adapted to its engine: SQL Server uses schema-qualified names
' with NOLOCK hints, and SQLite uses underscore-joined table names with IFNULL or LIMIT. The
' CLSselection methods all reuse the members tmp_SQLcommand and tmp_SQLitecommand, so every method
' rewrites CommandText and clears the parameters before adding its own, and calls on one instance
' must not overlap. CLSexecuteSelection keeps its own SQLite command and always queries SQLite,
' whatever Con_Type holds.
Imports System.Data.SqlClient
Imports SOLVEVIK.Values

Partial Public Class CLSselection

#Region "New"

#End Region

#Region "Public functions"
    'Retorna os valores de potência disponíveis
#Region "GetAllPower"
    ''' <summary>
    ''' Returns every power rating listed for the given frequency and pole count as a single
    ''' Potencia column in ascending order. GetPower picks its final answer from the same table, so
    ''' this list holds every value GetPower can return for those inputs.
    ''' </summary>
    Public Function GetAllPower(ByVal fn_Hz As Int16, ByVal fn_Poles As Int16) As DataTable
        GetAllPower = New DataTable
        Select Case Variables.Con_Type.ToUpper
#Region "SQL"
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT Potencia FROM BRlst.T_PotenciaHzPolos " &
                    "WHERE Frequencia = @Frequencia AND Polos = @Polos " &
                    "ORDER BY Potencia ASC"

                ' Clearing is needed because the command is shared with the other methods and
                ' still carries the previous call's parameters; skipping it would leave stale
                ' parameters on the command.
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Frequencia", SqlDbType.SmallInt).Value = fn_Hz
                tmp_SQLcommand.Parameters.Add("@Polos", SqlDbType.SmallInt).Value = fn_Poles

                GetAllPower = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

#End Region

#Region "SQLite"
            Case "SQLITE"
                ' SQLite table names join schema and table with an underscore (BRlst_T_...) where
                ' SQL Server uses a dot. Without TOP, the ORDER BY alone gives the ascending
                ' order.
                tmp_SQLitecommand.CommandText = "SELECT Potencia FROM BRlst_T_PotenciaHzPolos " &
                    "WHERE Frequencia = @Frequencia AND Polos = @Polos " &
                    "ORDER BY Potencia ASC"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Frequencia", DbType.Int16).Value = fn_Hz
                tmp_SQLitecommand.Parameters.Add("@Polos", DbType.Int16).Value = fn_Poles

                GetAllPower = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

#End Region

        End Select
    End Function

#End Region

#Region "GetPower"
    ''' <summary>
    ''' Turns a required power into a catalogue rating in two queries on the same command. First it
    ''' scales the input by the factor for the arrangement's power band. Then it rounds the result
    ''' up to the nearest rating listed for the frequency and pole count.
    ''' </summary>
    Public Function GetPower(ByVal fn_Power As Double, ByVal fn_Arrangement As String, ByVal fn_Hz As Int16, ByVal fn_Poles As Int16) As Double
        GetPower = 0.0
        Select Case Variables.Con_Type.ToUpper
#Region "SQL"
            Case "SQL"
                ' First step: this finds the factor whose PotenciaMin–PotenciaMax band contains
                ' the input power for this arrangement. BETWEEN is inclusive at both ends, so a
                ' power equal to a band edge matches that band.
                tmp_SQLcommand.CommandText = "SELECT Fator FROM BREasyVent.T_Potencia AS F1 WITH(NOLOCK) " &
                    "INNER JOIN BREasyVent.T_ArranjoPotencia AS F2 WITH(NOLOCK) ON F1.IDpotencia = F2.IDpotencia " &
                    "WHERE F2.Arranjo = @Arranjo AND @Potencia BETWEEN F1.PotenciaMin AND F1.PotenciaMax"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 5).Value = fn_Arrangement
                tmp_SQLcommand.Parameters.Add("@Potencia", SqlDbType.Float).Value = fn_Power

                ' Worked number: a power of 10 with a factor of 1.15 gives 11.5, and that scaled
                ' value, not the input, is carried into the second query.
                GetPower = Access.SelScalarSQL.selDouble(tmp_SQLcommand) * fn_Power

                ' Second step: this takes the smallest listed rating at or above the scaled power.
                ' With ratings 7.5, 11 and 15 for this Hz and pole count, 11.5 yields 15, while
                ' exactly 11 would yield 11.
                tmp_SQLcommand.CommandText = "SELECT TOP 1 Potencia FROM BRlst.T_PotenciaHzPolos " &
                    "WHERE Potencia >= @Potencia AND Frequencia = @Frequencia AND Polos = @Polos " &
                    "ORDER BY Potencia ASC"

                ' Clearing again is required because the second query reuses the name @Potencia
                ' with the scaled value and adds the frequency and pole parameters.
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Potencia", SqlDbType.Float).Value = GetPower
                tmp_SQLcommand.Parameters.Add("@Frequencia", SqlDbType.SmallInt).Value = fn_Hz
                tmp_SQLcommand.Parameters.Add("@Polos", SqlDbType.SmallInt).Value = fn_Poles

                GetPower = Access.SelScalarSQL.selDouble(tmp_SQLcommand)

#End Region

#Region "SQLite"
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Fator FROM BREasyVent_T_Potencia AS F1 " &
                    "INNER JOIN BREasyVent_T_ArranjoPotencia AS F2 ON F1.IDpotencia = F2.IDpotencia " &
                    "WHERE F2.Arranjo = @Arranjo AND @Potencia BETWEEN F1.PotenciaMin AND F1.PotenciaMax"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiString, 5).Value = fn_Arrangement
                tmp_SQLitecommand.Parameters.Add("@Potencia", DbType.Double).Value = fn_Power

                GetPower = Access.SelScalarSQLite.selDouble(tmp_SQLitecommand) * fn_Power

                ' LIMIT 1 is SQLite's form of TOP 1, and the ascending order makes the first row
                ' the smallest qualifying rating.
                tmp_SQLitecommand.CommandText = "SELECT Potencia FROM BRlst_T_PotenciaHzPolos " &
                    "WHERE Potencia >= @Potencia AND Frequencia = @Frequencia AND Polos = @Polos " &
                    "ORDER BY Potencia ASC LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Potencia", DbType.Double).Value = GetPower
                tmp_SQLitecommand.Parameters.Add("@Frequencia", DbType.Int16).Value = fn_Hz
                tmp_SQLitecommand.Parameters.Add("@Polos", DbType.Int16).Value = fn_Poles

                ' Unlike the SQL Server branch, this reads the raw scalar and converts it with
                ' CDbl instead of calling selDouble.
                GetPower = CDbl(Access.SelScalarSQLite.sel(tmp_SQLitecommand))

#End Region

        End Select
    End Function

#End Region

    'Retorna o Polos do motor
#Region "GetPoles"
    ''' <summary>
    ''' Picks the pole count from the row whose RPMmin–RPMmax band contains fn_RPM, matching on the
    ''' frequency, the inverter flag and the arrangement. BETWEEN is inclusive at both ends.
    ''' </summary>
    Public Function GetPoles(ByVal fn_Hz As Int16, ByVal fn_Arrangement As String, ByVal fn_Inverter As Boolean, ByVal fn_RPM As Double) As Double
        GetPoles = 0
        Select Case Variables.Con_Type.ToUpper
#Region "SQL"
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT Polos FROM BREasyVent.T_Polos AS F1 WITH(NOLOCK) " &
                        "INNER JOIN BREasyVent.T_ArranjoPolos AS F2 WITH(NOLOCK) ON F1.IDpolos = F2.IDpolos " &
                        "WHERE F1.Frequencia = @Frequencia AND F1.Inverter = @Inverter AND F2.Arranjo = @Arranjo AND @RPM BETWEEN F1.RPMmin AND F1.RPMmax"

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Frequencia", SqlDbType.SmallInt).Value = fn_Hz
                tmp_SQLcommand.Parameters.Add("@Inverter", SqlDbType.Bit).Value = fn_Inverter
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 5).Value = fn_Arrangement
                tmp_SQLcommand.Parameters.Add("@RPM", SqlDbType.Float).Value = fn_RPM

                ' CShort rounds the scalar to the nearest whole number, with halves going to the
                ' even number, and raises an OverflowException outside the Int16 range. The Int16
                ' is then widened to the Double return type.
                GetPoles = CShort(Access.SelScalarSQL.selDouble(tmp_SQLcommand))

#End Region

#Region "SQLite"

            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Polos FROM BREasyVent_T_Polos AS F1 " &
                        "INNER JOIN BREasyVent_T_ArranjoPolos AS F2 ON F1.IDpolos = F2.IDpolos " &
                        "WHERE F1.Frequencia = @Frequencia AND F1.Inverter = @Inverter AND F2.Arranjo = @Arranjo AND @RPM BETWEEN F1.RPMmin AND F1.RPMmax"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Frequencia", DbType.Int16).Value = fn_Hz
                tmp_SQLitecommand.Parameters.Add("@Inverter", DbType.Boolean).Value = fn_Inverter
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiString, 5).Value = fn_Arrangement
                tmp_SQLitecommand.Parameters.Add("@RPM", DbType.Double).Value = fn_RPM

                GetPoles = CShort(Access.SelScalarSQLite.selDouble(tmp_SQLitecommand))

#End Region

        End Select
    End Function
#End Region
#Region "GetFanType"
    ''' <summary>
    ''' Builds the fan-type picker list. A synthetic first row with FanType 0 stands for all types.
    ''' It is followed by each distinct fan type reached through the join of models, sizes, curves
    ''' (T_Curva2), arrangements and fan-type descriptions, limited to sizes with Obsolete = 0.
    ''' </summary>
    Public Function GetFanType() As DataTable
        GetFanType = New DataTable
        ' This keeps only the letters and digits of Variables.Language and turns Nothing into an
        ' empty string. The value is concatenated into the SQL text as a suffix of the FanTypeDesc
        ' column name rather than passed as a parameter, so "ENG" selects column FanTypeDescENG.
        Dim tmp_Language As String = New String(If(Variables.Language, "").Where(Function(tmp_Char) Char.IsLetterOrDigit(tmp_Char)).ToArray())

        Select Case Variables.Con_Type.ToUpper

#Region "SQL"
            Case "SQL"
                ' Orden is 1 on the synthetic row and 2 on the real rows, so the ORDER BY puts the
                ' "all" entry first and sorts the rest by description. The nested CASE maps POR,
                ' ENG and ESP to their word and any other code to TUTTI. A curve row whose Tamanho
                ' is '0' matches every size of its series line.
                tmp_SQLcommand.CommandText = _
                    "" & vbCrLf & _
                    "SELECT FanType, FanTypeDesc" & vbCrLf & _
                    "FROM (" & vbTab & vbTab & _
                        "SELECT 0 AS FanType," & vbCrLf & _
                        vbTab & vbTab & vbTab & vbTab & "CASE WHEN @Language = 'POR' THEN 'TODOS' ELSE CASE WHEN @Language = 'ENG' THEN 'ALL' ELSE CASE WHEN @Language = 'ESP' THEN 'TODOS' ELSE 'TUTTI' END END END AS FanTypeDesc, 1 AS Orden" & vbCrLf & _
                        vbTab & vbTab & "UNION ALL" & vbCrLf & _
                        vbTab & vbTab & vbTab & "SELECT DISTINCT TOP (100) PERCENT F1.FanType, F5.FanTypeDesc" & tmp_Language & " AS FanTypeDesc, 2 AS Orden" & vbCrLf & _
                        vbTab & vbTab & vbTab & "FROM (" & vbTab & "SELECT NJOB, NJOBcalc, SerieLinha, FanType" & vbCrLf & _
                              vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_Modelo WITH(NOLOCK)) AS F1" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst.T_ModeloTamanho AS F2 WITH(NOLOCK)" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.SerieLinha = F2.SerieLinha" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BREasyVent.T_Curva2 AS F3 WITH(NOLOCK)" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.NJOBcalc = F3.NJOB AND F2.Tamanho = CASE WHEN F3.Tamanho = '0' THEN F2.Tamanho ELSE F3.Tamanho END" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst.T_ModeloTamanhoArranjo AS F4 WITH(NOLOCK)" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst.T_ModeloFanType AS F5 WITH(NOLOCK)" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.FanType = F5.FanType" & vbCrLf & _
                        vbTab & vbTab & vbTab & "WHERE F2.Obsolete = 0) AS G1" & vbCrLf & _
                    "ORDER BY Orden, FanTypeDesc"
                tmp_SQLcommand.Parameters.Clear()
                ' The unfiltered Variables.Language feeds @Language for the CASE label, while the
                ' column suffix uses the filtered copy. The label and the descriptions agree only
                ' when both name the same language.
                tmp_SQLcommand.Parameters.Add("@Language", SqlDbType.NVarChar, 3).Value = Variables.Language

                GetFanType = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
#End Region
#Region "SQLite"
            Case "SQLITE"
                ' This is the same query as the SQL Server branch, minus the NOLOCK hints and TOP,
                ' and with underscore table names.
                tmp_SQLitecommand.CommandText = _
                    "" & vbCrLf & _
                    "SELECT FanType, FanTypeDesc" & vbCrLf & _
                    "FROM (" & vbTab & vbTab & _
                        "SELECT 0 AS FanType," & vbCrLf & _
                        vbTab & vbTab & vbTab & vbTab & "CASE WHEN @Language = 'POR' THEN 'TODOS' ELSE CASE WHEN @Language = 'ENG' THEN 'ALL' ELSE CASE WHEN @Language = 'ESP' THEN 'TODOS' ELSE 'TUTTI' END END END AS FanTypeDesc, 1 AS Orden" & vbCrLf & _
                        vbTab & vbTab & "UNION ALL" & vbCrLf & _
                        vbTab & vbTab & vbTab & "SELECT DISTINCT F1.FanType, F5.FanTypeDesc" & tmp_Language & " AS FanTypeDesc, 2 AS Orden" & vbCrLf & _
                        vbTab & vbTab & vbTab & "FROM (" & vbTab & "SELECT NJOB, NJOBcalc, SerieLinha, FanType" & vbCrLf & _
                              vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BRlst_T_Modelo) AS F1" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst_T_ModeloTamanho AS F2" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.SerieLinha = F2.SerieLinha" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BREasyVent_T_Curva2 AS F3" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.NJOBcalc = F3.NJOB AND F2.Tamanho = CASE WHEN F3.Tamanho = '0' THEN F2.Tamanho ELSE F3.Tamanho END" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst_T_ModeloTamanhoArranjo AS F4" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho" & vbCrLf & _
                             vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst_T_ModeloFanType AS F5" & vbCrLf & _
                                vbTab & vbTab & vbTab & vbTab & vbTab & "ON F1.FanType = F5.FanType" & vbCrLf & _
                        vbTab & vbTab & vbTab & "WHERE F2.Obsolete = 0) AS G1" & vbCrLf & _
                    "ORDER BY Orden, FanTypeDesc"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Language", DbType.AnsiString, 3).Value = Variables.Language

                GetFanType = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
#End Region
        End Select
    End Function
#End Region

#Region "GetTSM"
    ''' <summary>
    ''' Returns the distinct ObjectName of each function that the current user may use, granted
    ''' either directly through T_FunctionsUser or through a group through T_FunctionsGroupUser.
    ''' Functions with a NULL ObjectName or Click are left out.
    ''' </summary>
    Public Function GetTSM() As DataTable
        GetTSM = New DataTable
        Select Case Variables.Con_Type.ToUpper
#Region "SQL"
            Case "SQL"
                ' ISNULL compares the directly linked user's name when one exists, and the group
                ' member's name only when it does not. A group grant therefore counts only on
                ' joined rows whose direct link yields no user name. A function with no user
                ' reached either way gives NULL, which never equals @Usuario, so it drops out.
                tmp_SQLcommand.CommandText = _
                    "" & vbCrLf & _
                    "SELECT DISTINCT F1.ObjectName" & vbCrLf & _
                    "FROM BREasyVent.T_Functions AS F1 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent.T_FunctionsUser AS L1 WITH(NOLOCK)" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMfunc = L1.ADMfunc" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN dbo.SISTUsuario AS L1_1 WITH(NOLOCK)" & vbCrLf & _
                            vbTab & vbTab & "ON L1.ADMuserCode = L1_1.UsuarioCod" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent.T_FunctionsGroupUser AS L2 WITH(NOLOCK)" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMgroup = L2.ADMgroup" & vbCrLf & _
                        "    LEFT OUTER JOIN dbo.SISTUsuario AS L2_1 WITH(NOLOCK)" & vbCrLf & _
                            "        ON L2.ADMuserCode = L2_1.UsuarioCod" & vbCrLf & _
                    "WHERE ISNULL(L1_1.Usuario,L2_1.Usuario) = @Usuario AND NOT F1.ObjectName IS NULL AND NOT F1.Click IS NULL"

                tmp_SQLcommand.Parameters.Clear()
                ' Environ("UserName") reads the process's UserName environment variable, so the
                ' result follows whatever account that variable names.
                tmp_SQLcommand.Parameters.Add("@Usuario", SqlDbType.NVarChar, 15).Value = Environ("UserName")

                GetTSM = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

#End Region

#Region "SQLite"
            Case "SQLITE"
                ' IFNULL is SQLite's counterpart of ISNULL and keeps the same first-non-null rule
                ' for choosing between the direct and the group user.
                tmp_SQLitecommand.CommandText = _
                    "" & vbCrLf & _
                    "SELECT DISTINCT F1.ObjectName" & vbCrLf & _
                    "FROM BREasyVent_T_Functions AS F1" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent_T_FunctionsUser AS L1" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMfunc = L1.ADMfunc" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN dbo_SISTUsuario AS L1_1" & vbCrLf & _
                            vbTab & vbTab & "ON L1.ADMuserCode = L1_1.UsuarioCod" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent_T_FunctionsGroupUser AS L2" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMgroup = L2.ADMgroup" & vbCrLf & _
                        "    LEFT OUTER JOIN dbo_SISTUsuario AS L2_1" & vbCrLf & _
                            "        ON L2.ADMuserCode = L2_1.UsuarioCod" & vbCrLf & _
                    "WHERE IFNULL(L1_1.Usuario,L2_1.Usuario) = @Usuario AND NOT F1.ObjectName IS NULL AND NOT F1.Click IS NULL"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Usuario", DbType.AnsiString, 15).Value = Environ("UserName")

                GetTSM = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

#End Region

        End Select
    End Function
#End Region
#Region "GetTSMI"
    ''' <summary>
    ''' Applies the same permission filter as GetTSM, but returns ADMfunc, ADMfuncDesc, ObjectName
    ''' and Click for each permitted function, sorted by description.
    ''' </summary>
    Public Function GetTSMI() As DataTable
        GetTSMI = New DataTable
        Select Case Variables.Con_Type.ToUpper
#Region "SQL"
            Case "SQL"
                tmp_SQLcommand.CommandText = _
                    "" & vbCrLf & _
                    "SELECT DISTINCT TOP (100) PERCENT F1.ADMfunc, F1.ADMfuncDesc, F1.ObjectName, F1.Click" & vbCrLf & _
                    "FROM BREasyVent.T_Functions AS F1 WITH(NOLOCK)" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent.T_FunctionsUser AS L1 WITH(NOLOCK)" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMfunc = L1.ADMfunc" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN dbo.SISTUsuario AS L1_1 WITH(NOLOCK)" & vbCrLf & _
                            vbTab & vbTab & "ON L1.ADMuserCode = L1_1.UsuarioCod" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent.T_FunctionsGroupUser AS L2 WITH(NOLOCK)" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMgroup = L2.ADMgroup" & vbCrLf & _
                        "    LEFT OUTER JOIN dbo.SISTUsuario AS L2_1 WITH(NOLOCK)" & vbCrLf & _
                            "        ON L2.ADMuserCode = L2_1.UsuarioCod" & vbCrLf & _
                    "WHERE ISNULL(L1_1.Usuario,L2_1.Usuario) = @Usuario AND NOT F1.ObjectName IS NULL AND NOT F1.Click IS NULL" & vbCrLf & _
                    "ORDER BY ADMfuncDesc"

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Usuario", SqlDbType.NVarChar, 15).Value = Environ("UserName")

                GetTSMI = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)

#End Region

#Region "SQLite"
            Case "SQLITE"
                ' This SQLite query also excludes ADMfunc 34, which the SQL Server branch keeps.
                ' The two engines can therefore return different lists for the same user.
                tmp_SQLitecommand.CommandText = _
                    "" & vbCrLf & _
                    "SELECT DISTINCT F1.ADMfunc, F1.ADMfuncDesc, F1.ObjectName, F1.Click" & vbCrLf & _
                    "FROM BREasyVent_T_Functions AS F1" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent_T_FunctionsUser AS L1" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMfunc = L1.ADMfunc" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN dbo_SISTUsuario AS L1_1" & vbCrLf & _
                            vbTab & vbTab & "ON L1.ADMuserCode = L1_1.UsuarioCod" & vbCrLf & _
                        vbTab & "LEFT OUTER JOIN BREasyVent_T_FunctionsGroupUser AS L2" & vbCrLf & _
                            vbTab & vbTab & "ON F1.ADMgroup = L2.ADMgroup" & vbCrLf & _
                        "    LEFT OUTER JOIN dbo_SISTUsuario AS L2_1" & vbCrLf & _
                            "        ON L2.ADMuserCode = L2_1.UsuarioCod" & vbCrLf & _
                    "WHERE IFNULL(L1_1.Usuario,L2_1.Usuario) = @Usuario AND NOT F1.ObjectName IS NULL AND NOT F1.Click IS NULL AND F1.ADMfunc != 34" & vbCrLf & _
                    "ORDER BY ADMfuncDesc"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Usuario", DbType.AnsiString, 15).Value = Environ("UserName")

                GetTSMI = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

#End Region

        End Select
    End Function
#End Region

#End Region

End Class

''' <summary>
''' Runs a SQLite-only lookup through a command object owned by this instance, separate from the
''' CLSselection commands and independent of Variables.Con_Type.
''' </summary>
Public Class CLSexecuteSelection

#Region "Variables"

#Region "New"
    ''' <summary>
    ''' The command is created once with the instance and reused by every call, with CommandText and
    ''' parameters rewritten each time, so one instance should not serve overlapping calls.
    ''' </summary>
    Private tmp_SQLitecommand As SQLite.SQLiteCommand = New SQLite.SQLiteCommand
#End Region

#End Region

#Region "Public functions"

#Region "GetTipoCalculo"
    ''' <summary>
    ''' Returns NJOB, TipoCalculo and the size's Obsolete flag for a series line and size, joining
    ''' models to sizes on SerieLinha. An unknown pair gives an empty table, and several model rows
    ''' sharing a series line each produce their own row.
    ''' </summary>
    Public Function GetTipoCalculo(ByVal fn_SerieLinha As String, ByVal fn_Tamanho As String) As DataTable
        tmp_SQLitecommand.CommandText = "SELECT F1.NJOB, F1.TipoCalculo, F2.Obsolete FROM BRlst_T_Modelo AS F1 " &
            "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha " &
            "WHERE F1.SerieLinha = @SerieLinha AND F2.Tamanho = @Tamanho"
        tmp_SQLitecommand.Parameters.Clear()
        tmp_SQLitecommand.Parameters.Add("@SerieLinha", DbType.AnsiString, 15).Value = fn_SerieLinha
        tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_Tamanho

        GetTipoCalculo = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
    End Function

#End Region

#End Region

End Class
