' Looks up fan selection data on either SQL Server or SQLite, chosen by upper-casing Con_Type and
' matching it against "SQL" or "SQLITE". ClassFan rates a speed or velocity value against
' per-class limits for a job number and size. GetModeloArranjo lists the arrangements of a series
' line, and GetCanUseInverter and InverterUse read inverter flags by series line and arrangement,
' or by arrangement alone. Every method rewrites the shared tmp_SQLcommand or tmp_SQLitecommand
' and passes it to a reader helper, so calls on one instance must not overlap. With any other
' Con_Type no query runs and each method returns its starting value.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SOLVEVIK.Values
Imports SOLVEVIK.Access
Partial Public Class CLSselection
#Region "Sql Commands"
#End Region
    ''' <summary>
    ''' Returns a class code for a fan by comparing fn_R2, or fn_VP when the size's RPM is zero,
    ''' against the class limit values stored for fn_NJOB and fn_Tamanho.
    ''' </summary>
    Public Function ClassFan(fn_NJOB As Short, fn_Tamanho As String, fn_R2 As Decimal, fn_VP As Decimal, fn_RPMmax As Short) As String
        ' When fn_R2 exceeds fn_RPMmax no lookup is done. Only job numbers 32, 313 and 314 get
        ' "I". For any other job number nothing is assigned, so the function's default result is
        ' returned.
        If fn_R2 > fn_RPMmax Then
            Select Case fn_NJOB
                Case 32, 313, 314
                    Return "I"
            End Select
        Else
            Dim DT As New DataTable
            Select Case Con_Type.ToUpper
                Case "SQL"
                    ' Pivots the limit rows of every class into one row of columns I, II, III, IV,
                    ' L and SR. AVG merges duplicate limits for the same class, and ISNULL turns a
                    ' missing class into 0 so the ranges below see a number.
                    tmp_SQLcommand.CommandText = vbNewLine & "SELECT TOP 1 G2.RPM, ISNULL(G2.I,0) AS I, ISNULL(G2.II,0) AS II, ISNULL(G2.III,0) AS III, ISNULL(G2.IV,0) AS IV, ISNULL(G2.L,0) AS L, ISNULL(G2.SR,0) AS SR" & vbNewLine _
                    & "FROM (  SELECT F2.RPM, F1.Classe, F1.LimitValue" & vbNewLine _
                    & "        FROM BRlst.T_ModeloTamanhoClasseRPM AS F1 WITH(NOLOCK)" & vbNewLine _
                    & "            INNER JOIN BRlst.T_ModeloTamanho AS F2 WITH(NOLOCK)" & vbNewLine _
                    & "                ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho" & vbNewLine _
                    & "            INNER JOIN BRlst.T_Modelo AS F3 WITH(NOLOCK)" & vbNewLine _
                    & "                ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "        WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F2.Obsolete = 0)) AS G1" & vbNewLine _
                    & "PIVOT (AVG(LimitValue) FOR Classe IN (I, II, III, IV, L, SR)) AS G2"
                    ' The command object is shared with the other methods, so parameters left from
                    ' an earlier query are cleared before these are added.
                    tmp_SQLcommand.Parameters.Clear()
                    tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOB
                    tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_Tamanho
                    DT = SelReaderSQL.SelDataTable(tmp_SQLcommand)
                Case "SQLITE"
                    ' SQLite has no PIVOT, so each class is read by its own subquery and
                    ' left-joined to the size's RPM rows, with IFNULL giving 0 for a missing
                    ' class. There is no row limit here, so several rows can come back, but only
                    ' row 0 is read below.
                    tmp_SQLitecommand.CommandText = _
                    "SELECT G1.RPM,IFNULL(G2.LimitValue,0) AS 'I',IFNULL(G3.LimitValue,0) AS 'II',IFNULL(G4.LimitValue,0) AS 'III',IFNULL(G5.LimitValue,0) AS 'IV'," & vbNewLine _
                    & "IFNULL(G6.LimitValue,0) As 'L',IFNULL(G7.LimitValue,0) AS 'SR'" & vbNewLine _
                    & "FROM(" & vbNewLine _
                    & "SELECT F1.RPM FROM BRlst_T_ModeloTamanho AS F1 INNER JOIN BRlst_T_Modelo AS F2 ON F1.SerieLinha = F2.SerieLinha" & vbNewLine _
                    & "WHERE (F2.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Obsolete = 0)) AS G1 LEFT OUTER JOIN" & vbNewLine _
                    & "(SELECT F2.RPM,F1.LimitValue FROM BRlst_T_ModeloTamanhoClasseRPM AS F1" & vbNewLine _
                    & "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho INNER JOIN BRlst_T_Modelo AS F3 ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Classe = 'I')) AS G2 ON G1.RPM = G2.RPM LEFT OUTER JOIN" & vbNewLine _
                    & "(SELECT F2.RPM,F1.LimitValue FROM BRlst_T_ModeloTamanhoClasseRPM AS F1" & vbNewLine _
                    & "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho INNER JOIN BRlst_T_Modelo AS F3 ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Classe = 'II')) AS G3 ON G1.RPM = G3.RPM LEFT OUTER JOIN" & vbNewLine _
                    & "(SELECT F2.RPM,F1.LimitValue FROM BRlst_T_ModeloTamanhoClasseRPM AS F1" & vbNewLine _
                    & "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho INNER JOIN BRlst_T_Modelo AS F3 ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Classe = 'III')) AS G4 ON G1.RPM = G4.RPM LEFT OUTER JOIN" & vbNewLine _
                    & "(SELECT F2.RPM,F1.LimitValue FROM BRlst_T_ModeloTamanhoClasseRPM AS F1" & vbNewLine _
                    & "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho INNER JOIN BRlst_T_Modelo AS F3 ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Classe = 'IV')) AS G5 ON G1.RPM = G5.RPM LEFT OUTER JOIN" & vbNewLine _
                    & "(SELECT F2.RPM,F1.LimitValue FROM BRlst_T_ModeloTamanhoClasseRPM AS F1" & vbNewLine _
                    & "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho INNER JOIN BRlst_T_Modelo AS F3 ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Classe = 'L')) AS G6 ON G1.RPM = G6.RPM LEFT OUTER JOIN" & vbNewLine _
                    & "(SELECT F2.RPM,F1.LimitValue FROM BRlst_T_ModeloTamanhoClasseRPM AS F1" & vbNewLine _
                    & "INNER JOIN BRlst_T_ModeloTamanho AS F2 ON F1.SerieLinha = F2.SerieLinha AND F1.Tamanho = F2.Tamanho INNER JOIN BRlst_T_Modelo AS F3 ON F2.SerieLinha = F3.SerieLinha" & vbNewLine _
                    & "WHERE (F3.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho) AND (F1.Classe = 'SR')) AS G7 ON G1.RPM = G7.RPM"
                    tmp_SQLitecommand.Parameters.Clear()
                    tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOB
                    tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_Tamanho
                    DT = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
            End Select

            ' An empty result, from no matching size or an unknown Con_Type, leaves the default
            ' result of the function.
            If DT.Rows.Count > 0 Then
                ' Fallback code kept when the value falls in none of the ranges below.
                ClassFan = "SP"
                ' The RPM value is converted to Boolean: a nonzero RPM rates fn_R2, and zero rates
                ' fn_VP.
                If DT.Rows(0)("RPM") Then
                    Select Case fn_R2
                        ' Cases are tried in order and the first match wins, so a value equal to a
                        ' shared bound goes to the lower class. A range whose low end is above its
                        ' high end, such as "1800 To 0" when IV is 0, matches nothing. With
                        ' I=1000, II=1400, III=1800, IV=0, L=2000 and 1900 as the value, the first
                        ' four fail and "L" is returned. A value of 2100 passes every case and
                        ' "SP" remains.
                        Case 0D To DT.Rows(0)("I") : Return "I"
                        Case DT.Rows(0)("I") To DT.Rows(0)("II") : Return "II"
                        Case DT.Rows(0)("II") To DT.Rows(0)("III") : Return "III"
                        Case DT.Rows(0)("III") To DT.Rows(0)("IV") : Return "IV"
                        Case 0D To DT.Rows(0)("L") : Return "L"
                        Case 0D To DT.Rows(0)("SR") : Return "SR"
                    End Select
                Else
                    ' Same ladder as above, applied to fn_VP for sizes stored with RPM 0.
                    Select Case fn_VP
                        Case 0D To DT.Rows(0)("I") : Return "I"
                        Case DT.Rows(0)("I") To DT.Rows(0)("II") : Return "II"
                        Case DT.Rows(0)("II") To DT.Rows(0)("III") : Return "III"
                        Case DT.Rows(0)("III") To DT.Rows(0)("IV") : Return "IV"
                        Case 0D To DT.Rows(0)("L") : Return "L"
                        Case 0D To DT.Rows(0)("SR") : Return "SR"
                    End Select
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns one row per distinct arrangement of the series line. An unknown Con_Type returns the
    ''' new empty table.
    ''' </summary>
    Public Function GetModeloArranjo(fn_SerieLinha As String) As DataTable
        Dim DT As New DataTable
        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT DISTINCT Arranjo FROM BRlst.T_ModeloArranjo WITH(NOLOCK) WHERE SerieLinha = @SerieLinha"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@SerieLinha", SqlDbType.NVarChar, 15).Value = fn_SerieLinha
                DT = SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT DISTINCT Arranjo FROM BRlst_T_ModeloArranjo WHERE SerieLinha = @SerieLinha"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@SerieLinha", DbType.AnsiString, 15).Value = fn_SerieLinha
                DT = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select
        Return DT
    End Function
    ''' <summary>
    ''' Reads the CanUseInverter flag for one series line and arrangement pair. It stays False when
    ''' Con_Type matches neither backend.
    ''' </summary>
    Public Function GetCanUseInverter(fn_SerieLinha As String, fn_Arranjo As String) As Boolean
        Dim lCanUseInverter As Boolean = False
        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT CanUseInverter FROM BRlst.T_ModeloArranjo WITH(NOLOCK) WHERE SerieLinha = @SerieLinha AND Arranjo = @Arranjo"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@SerieLinha", SqlDbType.NVarChar, 15).Value = fn_SerieLinha
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 5).Value = fn_Arranjo
                ' How a missing row or NULL value becomes a Boolean is decided inside selBoolean.
                lCanUseInverter = SelScalarSQL.selBoolean(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT CanUseInverter FROM BRlst_T_ModeloArranjo WHERE SerieLinha = @SerieLinha AND Arranjo = @Arranjo"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@SerieLinha", DbType.AnsiString, 15).Value = fn_SerieLinha
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiString, 5).Value = fn_Arranjo
                lCanUseInverter = SelScalarSQLite.selBoolean(tmp_SQLitecommand)
        End Select
        Return lCanUseInverter
    End Function
    ''' <summary>
    ''' Reads the ConsiderateInverterUse flag for an arrangement from the arrangement table alone,
    ''' independent of series line. It stays False when Con_Type matches neither backend.
    ''' </summary>
    Public Function InverterUse(fn_Arranjo As String) As Boolean
        Dim lConsiderateInverterUse As Boolean = False
        Select Case Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = vbNewLine & "SELECT ConsiderateInverterUse" & vbNewLine _
                & "FROM BRlst.T_Arranjo WITH(NOLOCK)" & vbNewLine _
                & "WHERE Arranjo = @Arranjo"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Arranjo", SqlDbType.NVarChar, 5).Value = fn_Arranjo
                lConsiderateInverterUse = SelScalarSQL.selBoolean(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = vbNewLine & "SELECT ConsiderateInverterUse" & vbNewLine _
                & "FROM BRlst_T_Arranjo" & vbNewLine _
                & "WHERE Arranjo = @Arranjo"
                tmp_SQLitecommand.Parameters.Clear()
                ' The SQLite parameter is declared with length 15, while the SQL Server one uses
                ' 5.
                tmp_SQLitecommand.Parameters.Add("@Arranjo", DbType.AnsiString, 15).Value = fn_Arranjo
                lConsiderateInverterUse = SelScalarSQLite.selBoolean(tmp_SQLitecommand)
        End Select
        Return lConsiderateInverterUse
    End Function
End Class
