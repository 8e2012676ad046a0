' Supplies the lookup data for a selection screen: model sizes with their power ranges, motor
' efficiency, voltage, protection, insulation and brand lists, the model series for a fan type,
' and a composed fan description. Every database method branches on Con_Type, case-insensitively.
' "SQL" fills the shared tmp_SQLcommand and runs it through SelReaderSQL. "SQLITE" fills
' tmp_SQLitecommand and runs it through SelReaderSQLite, against tables named schema_table instead
' of schema.table. Each call clears and rebuilds the shared command's parameters before running
' it, so the command only ever holds the most recent call's setup. Any other Con_Type returns the
' empty result the method started with.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SOLVEVIK.Access
Imports SOLVEVIK.Values

Partial Public Class CLSselection

#Region "GET"
    ''' <summary>
    ''' Returns one row per size and power of a series, for one arrangement and one frequency. The
    ''' columns are the Publico code, Tamanho, Ref ("KX|DiametroRef"), Potencia, PotEV and Orden.
    ''' Publico is 1 when no arrangement was given, and 2 when the size has no EV_General row for
    ''' the arrangement and frequency. It is 3 when every matched row has Publico 0, because L1
    ''' keeps MAX(Publico). Otherwise it is 0. Sizes must be non-obsolete, listed in
    ''' T_ModeloTamanhoClasseRPM and enabled for the arrangement at the requested frequency.
    ''' </summary>
    Public Function GetModeloSize(ByVal fn_SerieLinha As String, ByVal fn_Arranjo As String, fn_Hz As Short) As DataTable
        ' Stays empty and is returned as-is when Con_Type is neither "SQL" nor "SQLITE".
        Dim lo_dtResultado As New DataTable
        Select Case Con_Type.ToUpper
            Case "SQL"
                ' The test variant adds the F5 join. It keeps only sizes that have a usable curve,
                ' either a T_Curva2_Teste row whose code has CanUse = 1 or a T_Curva_AFRW_Teste
                ' row with CanUse = 1. The curve's NJOB must match the NJOBcalc of a model in the
                ' same series.
                If Variables.IsTeste Then
                    tmp_SQLcommand.CommandText = vbCrLf &
                        "SELECT TOP (100) PERCENT" & vbCrLf &
                        vbTab & "CASE" & vbCrLf &
                        vbTab & vbTab & "WHEN @Arranjo IS NULL THEN 1" & vbCrLf &
                        vbTab & vbTab & "WHEN L1.Publico IS NULL THEN 2" & vbCrLf &
                        vbTab & vbTab & "WHEN L1.Publico = 0 THEN 3" & vbCrLf &
                        vbTab & vbTab & "ELSE 0" & vbCrLf &
                        vbTab & "END AS Publico, F1.Tamanho, CAST(F2.KX AS NVARCHAR(1)) + '|' + CAST(F2.DiametroRef AS NVARCHAR(4)) AS Ref, L2.Potencia, CAST(CASE WHEN L3.SerieLinha IS NULL THEN 0 ELSE 1 END AS BIT) AS PotEV, F2.Orden" & vbCrLf &
                        "FROM BRlst.T_ModeloTamanho AS F1 WITH(NOLOCK)" & vbCrLf &
                        vbTab & "INNER JOIN BRlst.T_Tamanho AS F2 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & "ON F1.Tamanho = F2.Tamanho" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT SerieLinha, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)) AS F3" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F3.SerieLinha AND F1.Tamanho = F3.Tamanho" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT SerieLinha, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_ModeloTamanhoArranjo WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F4" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F1.Tamanho = F4.Tamanho" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM (" & vbTab & vbTab & "SELECT F1.NJOB, F1.Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent.T_Curva2_Teste AS F1 WITH(NOLOCK)" & vbCrLf &
                        "                                INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)" & vbCrLf &
                        "                                    ON F1.Codigo = F2.Codigo" & vbCrLf &
                        "                            WHERE F2.CanUse = 1" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "UNION ALL" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "SELECT NJOB, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent.T_Curva_AFRW_Teste WITH(NOLOCK)" & vbCrLf &
                        "                            WHERE CanUse = 1) AS G1" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & "INNER JOIN BRlst.T_Modelo AS G2 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "ON G1.NJOB = G2.NJOBcalc" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "WHERE G2.SerieLinha = @SerieLinha) AS F5" & vbCrLf &
                        vbTab & vbTab & "ON F1.Tamanho = F5.Tamanho" & vbCrLf &
                        vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT SerieLinha, Tamanho, MAX(Publico) AS Publico, MIN(cv) AS CVmin, MAX(cv) AS CVmax" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM dbo.EV_General WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND (HZ = CASE WHEN @50Hz = 1 THEN 50 ELSE CASE WHEN @60Hz = 1 THEN 60 ELSE 0 END END OR HZ IS NULL) AND SerieLinha = @SerieLinha" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "GROUP BY SerieLinha, Tamanho) AS L1" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = L1.SerieLinha AND F1.Tamanho = L1.Tamanho" & vbCrLf &
                        vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT Potencia" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_Potencia WITH(NOLOCK)) AS L2" & vbCrLf &
                        vbTab & vbTab & "ON L2.Potencia BETWEEN L1.CVmin AND L1.CVmax" & vbCrLf &
                        vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT SerieLinha, Tamanho, cv" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM dbo.EV_General WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND HZ = CASE WHEN @50Hz = 1 THEN 50 ELSE CASE WHEN @60Hz = 1 THEN 60 ELSE 0 END END AND Publico = 1 AND SerieLinha = @SerieLinha) AS L3" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = L3.SerieLinha AND F1.Tamanho = L3.Tamanho AND L2.Potencia = L3.cv" & vbCrLf &
                        "WHERE F1.SerieLinha = @SerieLinha AND F1.Obsolete = 0"
                Else
                    ' The production variant has no curve-availability join, so every size that
                    ' passes the RPM-class and arrangement checks is listed. L2 fans each size out
                    ' into one row per T_Potencia value between that size's CVmin and CVmax. For
                    ' example, CVmin 5 and CVmax 10 with table powers 5, 7.5 and 10 give three
                    ' rows. PotEV is 1 only where EV_General has that exact cv with Publico = 1 at
                    ' the exact frequency. L1, unlike L3, also accepts rows whose HZ is NULL.
                    tmp_SQLcommand.CommandText = vbCrLf &
                        "SELECT TOP (100) PERCENT" & vbCrLf &
                        vbTab & "CASE" & vbCrLf &
                        vbTab & vbTab & "WHEN @Arranjo IS NULL THEN 1" & vbCrLf &
                        vbTab & vbTab & "WHEN L1.Publico IS NULL THEN 2" & vbCrLf &
                        vbTab & vbTab & "WHEN L1.Publico = 0 THEN 3" & vbCrLf &
                        vbTab & vbTab & "ELSE 0" & vbCrLf &
                        vbTab & "END AS Publico, F1.Tamanho, CAST(F2.KX AS NVARCHAR(1)) + '|' + CAST(F2.DiametroRef AS NVARCHAR(4)) AS Ref, L2.Potencia, CAST(CASE WHEN L3.SerieLinha IS NULL THEN 0 ELSE 1 END AS BIT) AS PotEV, F2.Orden" & vbCrLf &
                        "FROM BRlst.T_ModeloTamanho AS F1 WITH(NOLOCK)" & vbCrLf &
                        vbTab & "INNER JOIN BRlst.T_Tamanho AS F2 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & "ON F1.Tamanho = F2.Tamanho" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT SerieLinha, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_ModeloTamanhoClasseRPM WITH(NOLOCK)) AS F3" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F3.SerieLinha AND F1.Tamanho = F3.Tamanho" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT SerieLinha, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_ModeloTamanhoArranjo WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F4" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F1.Tamanho = F4.Tamanho" & vbCrLf &
                        vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT SerieLinha, Tamanho, MAX(Publico) AS Publico, MIN(cv) AS CVmin, MAX(cv) AS CVmax" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM dbo.EV_General WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND (HZ = CASE WHEN @50Hz = 1 THEN 50 ELSE CASE WHEN @60Hz = 1 THEN 60 ELSE 0 END END OR HZ IS NULL) AND SerieLinha = @SerieLinha" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "GROUP BY SerieLinha, Tamanho) AS L1" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = L1.SerieLinha AND F1.Tamanho = L1.Tamanho" & vbCrLf &
                        vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT Potencia" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BRlst.T_Potencia WITH(NOLOCK)) AS L2" & vbCrLf &
                        vbTab & vbTab & "ON L2.Potencia BETWEEN L1.CVmin AND L1.CVmax" & vbCrLf &
                        vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT SerieLinha, Tamanho, cv" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM dbo.EV_General WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND HZ = CASE WHEN @50Hz = 1 THEN 50 ELSE CASE WHEN @60Hz = 1 THEN 60 ELSE 0 END END AND Publico = 1 AND SerieLinha = @SerieLinha) AS L3" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = L3.SerieLinha AND F1.Tamanho = L3.Tamanho AND L2.Potencia = L3.cv" & vbCrLf &
                        "WHERE F1.SerieLinha = @SerieLinha AND F1.Obsolete = 0"
                End If

                ' The command object is shared by every method of the class, so parameters left
                ' over from an earlier call must be removed first.
                tmp_SQLcommand.Parameters.Clear()
                ' An empty or Nothing series is sent as NULL. An equality test against NULL is
                ' never true, so the final WHERE then matches no rows.
                tmp_SQLcommand.Parameters.Add("@SerieLinha", SqlDbType.NVarChar, 15).Value = IIf(String.IsNullOrEmpty(fn_SerieLinha), DBNull.Value, fn_SerieLinha)
                ' Blank or whitespace-only arrangements become NULL here. The SQLite branch only
                ' maps empty strings to NULL, so a string of spaces is sent there as text.
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 3).Value = IIf(String.IsNullOrWhiteSpace(fn_Arranjo), DBNull.Value, fn_Arranjo)
                ' The comparison yields a Boolean. With fn_Hz = 60, @50Hz is False and @60Hz is
                ' True, so the query's CASE picks HZ 60. Any value other than 50 or 60 sets both
                ' flags False, and the CASE then yields HZ 0.
                tmp_SQLcommand.Parameters.Add("@50Hz", SqlDbType.Bit).Value = fn_Hz = 50
                tmp_SQLcommand.Parameters.Add("@60Hz", SqlDbType.Bit).Value = fn_Hz = 60

                ' The table built from the command replaces the empty one created at the start.
                lo_dtResultado = SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                ' The SQLite query mirrors the production SQL Server query, with no test-table
                ' variant and no curve-availability filter. It uses || for concatenation. IFNULL
                ' turns a missing power into 0, so sizes without an EV_General range show Potencia
                ' 0 here, while SQL Server returns NULL for them.
                tmp_SQLitecommand.CommandText = vbCrLf &
                    "SELECT CASE WHEN @Arranjo IS NULL THEN 1 WHEN L1.Publico IS NULL THEN 2 WHEN L1.Publico = 0 THEN 3 ELSE 0 END AS Publico, F1.Tamanho,F2.KX || '|' || F2.DiametroRef AS Ref, IFNULL(L2.Potencia,0) AS Potencia," & vbCrLf &
                    "    CAST(CASE WHEN L3.SerieLinha IS NULL THEN 0 ELSE 1 END AS BIT) AS PotEV, F2.Orden" & vbCrLf &
                    "FROM BRlst_T_ModeloTamanho AS F1" & vbCrLf &
                    "    INNER JOIN BRlst_T_Tamanho AS F2" & vbCrLf &
                    "        ON F1.Tamanho = F2.Tamanho" & vbCrLf &
                    "    INNER JOIN (SELECT DISTINCT SerieLinha, Tamanho" & vbCrLf &
                    "                FROM BRlst_T_ModeloTamanhoClasseRPM) AS F3" & vbCrLf &
                    "        ON F1.SerieLinha = F3.SerieLinha AND F1.Tamanho = F3.Tamanho" & vbCrLf &
                    "    INNER JOIN (SELECT DISTINCT SerieLinha, Tamanho" & vbCrLf &
                    "                FROM BRlst_T_ModeloTamanhoArranjo" & vbCrLf &
                    "                WHERE Arranjo = @Arranjo AND ([50Hz] = @50Hz OR [60Hz] = @60Hz)) AS F4" & vbCrLf &
                    "        ON F1.SerieLinha = F4.SerieLinha AND F1.Tamanho = F4.Tamanho" & vbCrLf &
                    "    LEFT OUTER JOIN (   SELECT SerieLinha, Tamanho, MAX(Publico) AS Publico, MIN(cv) AS CVmin, MAX(cv) AS CVmax" & vbCrLf &
                    "                        FROM dbo_EV_General" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND (HZ = CASE WHEN @50Hz = 1 THEN 50 ELSE CASE WHEN @60Hz = 1 THEN 60 ELSE 0 END END OR HZ IS NULL) AND SerieLinha = @SerieLinha" & vbCrLf &
                    "                        GROUP BY SerieLinha, Tamanho) AS L1" & vbCrLf &
                    "        ON F1.SerieLinha = L1.SerieLinha AND F1.Tamanho = L1.Tamanho" & vbCrLf &
                    vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT Potencia" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BRlst_T_Potencia) AS L2" & vbCrLf &
                    vbTab & vbTab & "ON L2.Potencia BETWEEN L1.CVmin AND L1.CVmax" & vbCrLf &
                    vbTab & "LEFT OUTER JOIN (" & vbTab & "SELECT SerieLinha, Tamanho, cv" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM dbo_EV_General" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "WHERE Arranjo = @Arranjo AND HZ = CASE WHEN @50Hz = 1 THEN 50 ELSE CASE WHEN @60Hz = 1 THEN 60 ELSE 0 END END AND Publico = 1 AND SerieLinha = @SerieLinha) AS L3" & vbCrLf &
                    vbTab & vbTab & "ON F1.SerieLinha = L3.SerieLinha AND F1.Tamanho = L3.Tamanho AND L2.Potencia = L3.cv" & vbCrLf &
                    "WHERE F1.SerieLinha = @SerieLinha AND F1.Obsolete = 0"


                ' Same reason as the SQL Server branch: the SQLite command is reused across calls.
                tmp_SQLitecommand.Parameters.Clear()
                ' The parameters are typed AnsiString with the same lengths as the SQL Server
                ' NVarChar parameters (15 and 3).
                tmp_SQLitecommand.Parameters.Add("@SerieLinha", DbType.AnsiString, 15).Value = IIf(String.IsNullOrEmpty(fn_SerieLinha), DBNull.Value, fn_SerieLinha)
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiString, 3).Value = IIf(String.IsNullOrEmpty(fn_Arranjo), DBNull.Value, fn_Arranjo)
                tmp_SQLitecommand.Parameters.Add("@50Hz", DbType.Boolean).Value = fn_Hz = 50
                tmp_SQLitecommand.Parameters.Add("@60Hz", DbType.Boolean).Value = fn_Hz = 60

                ' SelReaderSQLite builds the DataTable from the SQLite command.
                lo_dtResultado = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select
        Return lo_dtResultado
    End Function
    ''' <summary>
    ''' Lists the efficiency values (Rendimento) of motors that are not marked obsolete, sorted
    ''' ascending; the list is empty when no branch runs.
    ''' </summary>
    Public Function GetMotorType() As List(Of String)
        Dim lo_ListaMotTipo As New List(Of String)

        Select Case Con_Type.ToUpper
            Case "SQL"
                ' The ORDER BY belongs to the outermost SELECT, so the sort order is kept. TOP
                ' (100) PERCENT does not limit the rows.
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT Rendimento FROM BRlst.T_MotorRendimento WITH(NOLOCK) WHERE Obsolete = 0 ORDER BY Rendimento"

                tmp_SQLcommand.Parameters.Clear()
                ' SelReaderSQL.SelStringList turns the rows into the returned list of strings.
                lo_ListaMotTipo = SelReaderSQL.SelStringList(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Rendimento FROM BRlst_T_MotorRendimento WHERE Obsolete = 0 ORDER BY Rendimento"

                tmp_SQLitecommand.Parameters.Clear()
                lo_ListaMotTipo = SelReaderSQLite.SelStringList(tmp_SQLitecommand)
        End Select

        Return lo_ListaMotTipo
    End Function

    ''' <summary>
    ''' Lists every voltage in T_MotorTension in ascending order. Unlike GetMotorType there is no
    ''' Obsolete filter, so all rows are returned.
    ''' </summary>
    Public Function GetTensao() As List(Of String)
        Dim lo_ListaTension As New List(Of String)

        Select Case Con_Type.ToUpper
            Case "SQL"
                ' The sort follows the column's own type, so a text column sorts "220" before
                ' "38".
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT Tension FROM BRlst.T_MotorTension WITH(NOLOCK) ORDER BY Tension"

                tmp_SQLcommand.Parameters.Clear()
                lo_ListaTension = SelReaderSQL.SelStringList(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Tension FROM BRlst_T_MotorTension ORDER BY Tension"

                tmp_SQLitecommand.Parameters.Clear()
                lo_ListaTension = SelReaderSQLite.SelStringList(tmp_SQLitecommand)
        End Select

        Return lo_ListaTension
    End Function

    ''' <summary>
    ''' Lists every protection degree in T_MotorProtecao, sorted ascending, with no obsolete
    ''' filtering.
    ''' </summary>
    Public Function GetGrauProtecao() As List(Of String)
        Dim lo_ListaIP As New List(Of String)

        Select Case Con_Type.ToUpper
            Case "SQL"
                ' There are no parameters, but Clear below still drops those of the previous call
                ' on the shared command.
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT Protecao FROM BRlst.T_MotorProtecao WITH(NOLOCK) ORDER BY Protecao"

                tmp_SQLcommand.Parameters.Clear()
                lo_ListaIP = SelReaderSQL.SelStringList(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Protecao FROM BRlst_T_MotorProtecao ORDER BY Protecao"

                tmp_SQLitecommand.Parameters.Clear()
                lo_ListaIP = SelReaderSQLite.SelStringList(tmp_SQLitecommand)
        End Select

        Return lo_ListaIP
    End Function

    ''' <summary>
    ''' Lists every insulation class in T_MotorClasse in ascending order; neither backend filters
    ''' the rows.
    ''' </summary>
    Public Function GetIsolamento() As List(Of String)
        Dim lo_ListaIsolamento As New List(Of String)

        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT Classe FROM BRlst.T_MotorClasse WITH(NOLOCK) ORDER BY Classe"

                tmp_SQLcommand.Parameters.Clear()
                lo_ListaIsolamento = SelReaderSQL.SelStringList(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Classe FROM BRlst_T_MotorClasse ORDER BY Classe"

                tmp_SQLitecommand.Parameters.Clear()
                lo_ListaIsolamento = SelReaderSQLite.SelStringList(tmp_SQLitecommand)
        End Select

        Return lo_ListaIsolamento
    End Function

    ''' <summary>
    ''' Lists every motor brand in T_MarcaMot in ascending order. Both backends run the same query
    ''' apart from table naming and the SQL Server locking hint.
    ''' </summary>
    Public Function GetMarcaMot() As List(Of String)
        Dim lo_ListaMarca As New List(Of String)

        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT MarcaMot FROM BRlst.T_MarcaMot WITH(NOLOCK) ORDER BY MarcaMot"

                tmp_SQLcommand.Parameters.Clear()
                lo_ListaMarca = SelReaderSQL.SelStringList(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT MarcaMot FROM BRlst_T_MarcaMot ORDER BY MarcaMot"

                tmp_SQLitecommand.Parameters.Clear()
                lo_ListaMarca = SelReaderSQLite.SelStringList(tmp_SQLitecommand)
        End Select

        Return lo_ListaMarca
    End Function

    ''' <summary>
    ''' Returns the model series available for a fan type, sorted by SerieLinha. Each row also
    ''' carries NJOB as "NJOB|TipoCalculo", NJOBinfo as "NJOB|NJOBcalc|TipoCalculo" and NJOBnum as
    ''' the raw number. For example, NJOB 123, NJOBcalc 120 and TipoCalculo 2 give "123|2" and
    ''' "123|120|2". A series appears only if a non-obsolete size of it has an arrangement row and a
    ''' curve whose NJOB equals the model's NJOBcalc.
    ''' </summary>
    Public Function GetSerieLine(ByVal fn_FanType As Short) As DataTable
        Dim lo_dtData As New DataTable

        Select Case Con_Type.ToUpper
            Case "SQL"
                ' The test variant reads the _Teste curve tables and keeps only curves flagged
                ' CanUse = 1. The production variant below reads T_Curva2 and T_Curva_AFRW with no
                ' CanUse filter.
                If Variables.IsTeste Then
                    ' A curve whose Tamanho is '0' matches every size of the series, because the
                    ' CASE then compares F2.Tamanho with itself. DISTINCT collapses the duplicate
                    ' rows produced when several sizes, curves or arrangements match the same
                    ' model.
                    tmp_SQLcommand.CommandText = vbCrLf &
                        "SELECT DISTINCT TOP (100) PERCENT F1.SerieLinha,CAST(F1.NJOB AS NVARCHAR(5)) + '|' + CAST(F1.TipoCalculo AS NVARCHAR(1)) AS NJOB," & vbCrLf &
                        "    CAST(F1.NJOB AS NVARCHAR(5)) + '|' + CAST(F1.NJOBcalc AS NVARCHAR(5)) + '|' + CAST(F1.TipoCalculo AS NVARCHAR(1)) AS NJOBinfo,F1.NJOB AS NJOBnum" & vbCrLf &
                        "FROM (" & vbTab & "SELECT NJOB, NJOBcalc, SerieLinha, TipoCalculo, FanType" & vbCrLf &
                        vbTab & vbTab & "FROM BRlst.T_Modelo WITH(NOLOCK)) AS F1" & vbCrLf &
                        vbTab & "INNER JOIN BRlst.T_ModeloTamanho AS F2 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F2.SerieLinha" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT NJOB, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM (" & vbTab & vbTab & "SELECT F1.NJOB, F1.Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent.T_Curva2_Teste AS F1 WITH(NOLOCK)" & vbCrLf &
                        "                                INNER JOIN BREasyVent.T_CodigoCurva AS F2 WITH(NOLOCK)" & vbCrLf &
                        "                                    ON F1.Codigo = F2.Codigo" & vbCrLf &
                        "                            WHERE F2.CanUse = 1" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "UNION ALL" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "SELECT NJOB, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent.T_Curva_AFRW_Teste WITH(NOLOCK)" & vbCrLf &
                        "                            WHERE CanUse = 1) AS G1) AS F3" & vbCrLf &
                        vbTab & vbTab & "ON F1.NJOBcalc = F3.NJOB AND F2.Tamanho = CASE WHEN F3.Tamanho = '0' THEN F2.Tamanho ELSE F3.Tamanho END" & vbCrLf &
                        "    INNER JOIN BRlst.T_ModeloTamanhoArranjo AS F4 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho" & vbCrLf &
                        "WHERE F1.FanType = CASE WHEN @FanType = 0 THEN F1.FanType ELSE @FanType END AND F2.Obsolete = 0" & vbCrLf &
                        "ORDER BY F1.SerieLinha"
                Else
                    ' Same columns, joins and fan-type rule as the test query, so callers can read
                    ' either result the same way.
                    tmp_SQLcommand.CommandText = vbCrLf &
                        "SELECT DISTINCT TOP (100) PERCENT F1.SerieLinha,CAST(F1.NJOB AS NVARCHAR(5)) + '|' + CAST(F1.TipoCalculo AS NVARCHAR(1)) AS NJOB," & vbCrLf &
                        "    CAST(F1.NJOB AS NVARCHAR(5)) + '|' + CAST(F1.NJOBcalc AS NVARCHAR(5)) + '|' + CAST(F1.TipoCalculo AS NVARCHAR(1)) AS NJOBinfo,F1.NJOB AS NJOBnum" & vbCrLf &
                        "FROM (" & vbTab & "SELECT NJOB, NJOBcalc, SerieLinha, TipoCalculo, FanType" & vbCrLf &
                        vbTab & vbTab & "FROM BRlst.T_Modelo WITH(NOLOCK)) AS F1" & vbCrLf &
                        vbTab & "INNER JOIN BRlst.T_ModeloTamanho AS F2 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F2.SerieLinha" & vbCrLf &
                        vbTab & "INNER JOIN (SELECT DISTINCT NJOB, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & "FROM (" & vbTab & vbTab & "SELECT NJOB, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent.T_Curva2 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "UNION ALL" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "SELECT NJOB, Tamanho" & vbCrLf &
                        vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent.T_Curva_AFRW WITH(NOLOCK)) AS G1) AS F3" & vbCrLf &
                        vbTab & vbTab & "ON F1.NJOBcalc = F3.NJOB AND F2.Tamanho = CASE WHEN F3.Tamanho = '0' THEN F2.Tamanho ELSE F3.Tamanho END" & vbCrLf &
                        "    INNER JOIN BRlst.T_ModeloTamanhoArranjo AS F4 WITH(NOLOCK)" & vbCrLf &
                        vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho" & vbCrLf &
                        "WHERE F1.FanType = CASE WHEN @FanType = 0 THEN F1.FanType ELSE @FanType END AND F2.Obsolete = 0" & vbCrLf &
                        "ORDER BY F1.SerieLinha"
                End If

                tmp_SQLcommand.Parameters.Clear()
                ' A FanType of 0 disables the fan-type filter, because the WHERE CASE then
                ' compares F1.FanType with itself. Any other value must match exactly.
                tmp_SQLcommand.Parameters.Add("@FanType", SqlDbType.SmallInt).Value = fn_FanType

                lo_dtData = SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                ' Same four columns as the SQL Server query, NJOBnum included.
                tmp_SQLitecommand.CommandText = vbCrLf &
                    "SELECT DISTINCT F1.SerieLinha,F1.NJOB || '|' || F1.TipoCalculo AS NJOB,F1.NJOB || '|' || F1.NJOBcalc || '|' || F1.TipoCalculo AS NJOBinfo,F1.NJOB AS NJOBnum" & vbCrLf &
                    "FROM (" & vbTab & "SELECT NJOB, NJOBcalc, SerieLinha, TipoCalculo, FanType" & vbCrLf &
                    vbTab & vbTab & "FROM BRlst_T_Modelo) AS F1" & vbCrLf &
                    "    INNER JOIN BRlst_T_ModeloTamanho AS F2" & vbCrLf &
                    "        ON F1.SerieLinha = F2.SerieLinha" & vbCrLf &
                    "    INNER JOIN (SELECT DISTINCT NJOB, Tamanho" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & "FROM (" & vbTab & vbTab & "SELECT NJOB, Tamanho" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent_T_Curva2" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "UNION ALL" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "SELECT NJOB, Tamanho" & vbCrLf &
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "FROM BREasyVent_T_Curva_AFRW) AS G1) AS F3" & vbCrLf &
                    "        ON F1.NJOBcalc = F3.NJOB And F2.Tamanho = CASE WHEN F3.Tamanho = '0' THEN F2.Tamanho ELSE F3.Tamanho END" & vbCrLf &
                    "    INNER JOIN BRlst_T_ModeloTamanhoArranjo AS F4" & vbCrLf &
                    vbTab & vbTab & "ON F1.SerieLinha = F4.SerieLinha AND F2.Tamanho = F4.Tamanho" & vbCrLf &
                    "WHERE F1.FanType = CASE WHEN @FanType = 0 THEN F1.FanType ELSE @FanType END" & vbTab & "AND F2.Obsolete = 0" & vbCrLf &
                    "ORDER BY F1.SerieLinha"

                tmp_SQLitecommand.Parameters.Clear()
                ' SQLite receives the fan type as Int16, matching the SmallInt parameter of the
                ' SQL Server branch.
                tmp_SQLitecommand.Parameters.Add("@FanType", DbType.Int16).Value = fn_FanType

                lo_dtData = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        Return lo_dtData
    End Function

    ''' <summary>
    ''' Lists the non-obsolete sizes of one series, ordered by T_Tamanho.Orden rather than by name.
    ''' Unlike GetModeloSize, it checks neither arrangement, frequency nor curves.
    ''' </summary>
    Public Function GetSize(ByVal fn_serie As String) As List(Of String)
        Dim lo_LstTamanho As New List(Of String)

        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (100) PERCENT F1.Tamanho FROM BRlst.T_ModeloTamanho AS F1 WITH(NOLOCK) INNER JOIN BRlst.T_Tamanho AS F2 WITH(NOLOCK) ON F1.Tamanho = F2.Tamanho " & _
                                                "WHERE (F1.SerieLinha = @SerieLinha) AND (F1.Obsolete = 0) ORDER BY F2.Orden"

                tmp_SQLcommand.Parameters.Clear()
                ' The series is passed as given, without converting an empty string to NULL. An
                ' empty series therefore looks for rows whose SerieLinha is the empty string.
                tmp_SQLcommand.Parameters.Add("@SerieLinha", SqlDbType.NVarChar, 15).Value = fn_serie
                lo_LstTamanho = SelReaderSQL.SelStringList(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT F1.Tamanho FROM BRlst_T_ModeloTamanho AS F1 INNER JOIN BRlst_T_Tamanho AS F2 ON F1.Tamanho = F2.Tamanho " & _
                                                "WHERE (F1.SerieLinha = @SerieLinha) AND (F1.Obsolete = 0) ORDER BY F2.Orden"

                tmp_SQLitecommand.Parameters.Clear()
                ' Same lookup for SQLite, with an AnsiString parameter of length 15.
                tmp_SQLitecommand.Parameters.Add("@SerieLinha", DbType.AnsiString, 15).Value = fn_serie
                lo_LstTamanho = SelReaderSQLite.SelStringList(tmp_SQLitecommand)
        End Select

        Return lo_LstTamanho
    End Function

    ''' <summary>
    ''' Builds a one-line description from its arguments plus a localized word, with no database
    ''' access. The result is assigned to the function name, which VB returns on exit.
    ''' </summary>
    Public Function FanDesc(ByVal fn_serie As String, ByVal fn_CHARS As String, ByVal fn_NANG As Short, ByVal fn_classe As String, ByVal fn_RC As String) As String
        ' ObjectLookUp supplies the localized text inserted between the RC part and the class.
        Dim lo_string As New ObjectLookUp

        ' Order of parts: serie, a space, CHARS, then "/" and NANG only when NANG > 0, padded with
        ' a space when NANG is below 10. Next come a space and RC when RC is not empty, then a
        ' space, the text for entry 17 in Variables.Language, a space and classe. With NANG 5 the
        ' middle part is "/ 5", with NANG 12 it is "/12", and with 0 or less it is omitted. VB
        ' treats a Nothing RC as equal to "", so it is skipped.
        FanDesc = fn_serie + " " + fn_CHARS + "" + IIf(fn_NANG > 0, "/" + IIf(fn_NANG < 10, " ", "") + fn_NANG.ToString, "") + IIf(fn_RC <> "", " " + fn_RC, "") + " " + lo_string.GetText(17, Variables.Language) + " " + fn_classe
    End Function
#End Region
End Class
