' Computes eight octave-band levels for each row of a DataTable, plus the summed levels derived
' from them, using coefficients read from SQL Server or SQLite tables chosen by
' Variables.Con_Type. CalculateNoise reads each row's inputs and looks up a ratio, a tone value
' and a base spectrum through the SetVariables methods. It then writes band columns, HZ columns
' and rwa back into the row. CalculateAttenuationScale and CalculateAttenuationManta work only on
' the first row, reading its HZ and B columns and adding scale offsets or lining attenuation in
' place. Every lookup goes through the two shared command fields, and every band total is an
' energy sum made by CalculateRWE.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SOLVEVIK.Values

Public Class CLSnoise

    ''' <summary>
    ''' Shared by every SetVariables lookup on the SQL Server path. Each lookup replaces CommandText
    ''' and clears Parameters before adding its own, so one lookup's settings never carry into the
    ''' next, but lookups on one instance must run one at a time.
    ''' </summary>
    Private tmp_SQLcommand As New SqlCommand
    ''' <summary>
    ''' SQLite counterpart of tmp_SQLcommand, reused the same way; which of the two runs depends
    ''' only on Variables.Con_Type.
    ''' </summary>
    Private tmp_SQLitecommand As New SQLiteCommand

#Region " CALCULATE "

    ''' <summary>
    ''' For each row, builds eight bands from the T_Ruido2 base spectrum plus the row level _DL and
    ''' the adjusted sb_Acrecimo, and adds the BFI tone to one band chosen by _FV. sb_Ponto "O"
    ''' writes the bands and rwa back to the row; "T" first adds the attenuation-scale offsets and
    ''' writes only rwa; any other value computes the bands and writes nothing. Every row reads
    ''' EspessuraAten from the table's first row.
    ''' </summary>
    Public Sub CalculateNoise(ByVal sb_Ponto As String, ByVal sb_Acrecimo As Decimal, ByVal sb_AttScale As String, ByRef sb_Table As DataTable)

        ' sb_Acrecimo is ByVal, so this shift by 3 applies once to the local copy, which is then
        ' added to every band of every row.
        sb_Acrecimo -= 3

        For Each _row As DataRow In sb_Table.Rows

            ' SET VARIABLES
            Dim _FP As Double = 0
            Dim _DF As Double = _row("DF")
            ' _FP becomes REND relative to the RENDMAX found for NJOBruido and CHARS, times 100.
            ' With no match it stays 0, which falls in no range below and leaves _DF unchanged.
            ' Example: REND 0.7 and RENDMAX 80 give 0.7 / 0.8 * 100 = 87.5, so _DF rises by 3.
            SetVariables1(_row("NJOBruido"), _row("CHARS"), _row("REND"), _FP)
            ' A lower _FP gives a larger addition, from 15 at 50 down to 3 just below 90; values
            ' under 50 or from 90 up add nothing.
            Select Case _FP
                Case 50 To 54.9999999999
                    _DF += 15
                Case 55 To 64.9999999999
                    _DF += 12
                Case 65 To 74.9999999999
                    _DF += 9
                Case 75 To 84.9999999999
                    _DF += 6
                Case 85 To 89.9999999999
                    _DF += 3
            End Select
            ' _v is q split over QtVentil units, then divided by 0.02832 and by 60.
            Dim _v As Double = Convert.ToDouble(_row("q")) / Convert.ToDouble(_row("QtVentil")) / 0.02832 / 60
            Dim _DR As Double = Convert.ToDouble(_row("HT")) / 25.4
            Dim _FV As Double = 0
            ' Despite the parameter name, this fills _FV, not _FP: R2 times the Z looked up for
            ' VDD, divided by 60. Without a match _FV stays 0 and no band receives BFI.
            SetVariables2(_row("NJOBruido"), _row("VDD"), _row("R2"), _FV)
            ' Each Log ratio reduces to a base-10 logarithm, so _DL = 10*log10(_v) + 20*log10(_DR)
            ' - 45 + _DF. Example: _v 10, _DR 10 and _DF 0 give 10 + 20 - 45 = -15.
            Dim _DL As Double = 10 * CDbl(Math.Log(_v) / Math.Log(Math.E) / (Math.Log(10) / Math.Log(Math.E))) + 20 * CDbl(Math.Log(_DR) / Math.Log(Math.E) / (Math.Log(10) / Math.Log(Math.E))) - 45 + _DF

            ' _B1 to _B8 hold the eight octave bands named in the trailing comments; they stay 0
            ' when T_Ruido2 has no matching row.
            Dim _B1 As Double = 0 ' 63
            Dim _B2 As Double = 0 ' 125
            Dim _B3 As Double = 0 ' 250
            Dim _B4 As Double = 0 ' 500
            Dim _B5 As Double = 0 ' 1000
            Dim _B6 As Double = 0 ' 2000
            Dim _B7 As Double = 0 ' 4000
            Dim _B8 As Double = 0 ' 8000
            Dim _BFI As Double = 0.0

            SetVariables3(_row("NJOBruido"), _row("VDD"), _B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8, _BFI)

            ' The same offset _DL + sb_Acrecimo lifts every band, so the shape of the spectrum
            ' comes only from T_Ruido2.
            _B1 += _DL + sb_Acrecimo : _B2 += _DL + sb_Acrecimo : _B3 += _DL + sb_Acrecimo : _B4 += _DL + sb_Acrecimo
            _B5 += _DL + sb_Acrecimo : _B6 += _DL + sb_Acrecimo : _B7 += _DL + sb_Acrecimo : _B8 += _DL + sb_Acrecimo
            ' Adjacent ranges share their end points and Select Case takes the first match, so a
            ' boundary goes to the lower band: _FV 90 adds BFI to _B1, and _FV 1000 adds it to
            ' _B5. Below 45 or above 11200, BFI goes into no band.
            Select Case _FV
                Case 45 To 90
                    _B1 += _BFI
                Case 90 To 180
                    _B2 += _BFI
                Case 180 To 355
                    _B3 += _BFI
                Case 355 To 710
                    _B4 += _BFI
                Case 710 To 1400
                    _B5 += _BFI
                Case 1400 To 2800
                    _B6 += _BFI
                Case 2800 To 5600
                    _B7 += _BFI
                Case 5600 To 11200
                    _B8 += _BFI
            End Select

            Dim _RWEfonte As Double = 0
            Dim _RWE As Double = 0
            Select Case sb_Ponto
                Case "O"
                    ' _RWEfonte is the summed level before any attenuation.
                    _RWEfonte = CalculateRWE(_B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
                    ' The B columns keep the unattenuated bands; the HZ columns written further
                    ' down get the attenuated values when attenuation applies.
                    _row("B1") = _B1
                    _row("B2") = _B2
                    _row("B3") = _B3
                    _row("B4") = _B4
                    _row("B5") = _B5
                    _row("B6") = _B6
                    _row("B7") = _B7
                    _row("B8") = _B8
                    ' CALC ATEN NOISE IF ACTIVE
                    If _row("CalcAtenRuido") AndAlso _row("DimensionsOk") Then
                        ' Reached only when the row has both CalcAtenRuido and DimensionsOk set.
                        ' Each band loses the attenuation computed at its centre frequency, and
                        ' the thickness for every row comes from the table's first row.
                        _B1 -= CalculateAtenuacao(63.5, sb_Table.Rows(0)("EspessuraAten"))
                        _B2 -= CalculateAtenuacao(125, sb_Table.Rows(0)("EspessuraAten"))
                        _B3 -= CalculateAtenuacao(250, sb_Table.Rows(0)("EspessuraAten"))
                        _B4 -= CalculateAtenuacao(500, sb_Table.Rows(0)("EspessuraAten"))
                        _B5 -= CalculateAtenuacao(1000, sb_Table.Rows(0)("EspessuraAten"))
                        _B6 -= CalculateAtenuacao(2000, sb_Table.Rows(0)("EspessuraAten"))
                        _B7 -= CalculateAtenuacao(4000, sb_Table.Rows(0)("EspessuraAten"))
                        _B8 -= CalculateAtenuacao(8000, sb_Table.Rows(0)("EspessuraAten"))
                        ' CalculateRWA with True throws at once inside its Try and returns its
                        ' fallback, so rwa here is Round(_RWE - 10.9) at distance 1; _RWEfonte and
                        ' the row play no part in that path.
                        _RWE = CalculateRWE(_B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
                        _row("rwa") = CalculateRWA(_RWEfonte, _RWE, 1, True, _row)
                    Else
                        ' Passing Nothing as the row makes CalculateRWA fail on its first row
                        ' access and fall back, so rwa is Round(_RWEfonte - 10.9). Example:
                        ' _RWEfonte 80 gives 69.
                        _row("rwa") = CalculateRWA(0, _RWEfonte, 1, False, Nothing)
                    End If

                    ' The HZ columns get the bands after attenuation, or the same values as B1 to
                    ' B8 when attenuation was skipped.
                    _row("Ponto") = sb_Ponto
                    _row("HZ63") = _B1
                    _row("HZ125") = _B2
                    _row("HZ250") = _B3
                    _row("HZ500") = _B4
                    _row("HZ1000") = _B5
                    _row("HZ2000") = _B6
                    _row("HZ4000") = _B7
                    _row("HZ8000") = _B8
                    _row("BFI") = _BFI
                Case "T"
                    ' On this path the attenuation-scale offsets are added to the bands before
                    ' summing, and the bands themselves are not stored in the row.
                    SetVariables4(sb_AttScale, _B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
                    _RWEfonte = CalculateRWE(_B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
                    ' CALC ATEN NOISE IF ACTIVE
                    If _row("CalcAtenRuido") AndAlso _row("DimensionsOk") Then
                        ' Same attenuation as the "O" path; rwa again comes from CalculateRWA's
                        ' fallback, using the attenuated level here or the source level when
                        ' attenuation is off.
                        _B1 -= CalculateAtenuacao(63.5, sb_Table.Rows(0)("EspessuraAten"))
                        _B2 -= CalculateAtenuacao(125, sb_Table.Rows(0)("EspessuraAten"))
                        _B3 -= CalculateAtenuacao(250, sb_Table.Rows(0)("EspessuraAten"))
                        _B4 -= CalculateAtenuacao(500, sb_Table.Rows(0)("EspessuraAten"))
                        _B5 -= CalculateAtenuacao(1000, sb_Table.Rows(0)("EspessuraAten"))
                        _B6 -= CalculateAtenuacao(2000, sb_Table.Rows(0)("EspessuraAten"))
                        _B7 -= CalculateAtenuacao(4000, sb_Table.Rows(0)("EspessuraAten"))
                        _B8 -= CalculateAtenuacao(8000, sb_Table.Rows(0)("EspessuraAten"))
                        _RWE = CalculateRWE(_B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
                        _row("rwa") = CalculateRWA(_RWEfonte, _RWE, 1, True, _row)
                    Else
                        _row("rwa") = CalculateRWA(0, _RWEfonte, 1, False, Nothing)
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Works only on the first row. It adds the sb_AttScale offsets to the HZ columns and writes
    ''' them back, then sets rwe from those bands. It sets rweFONTE from the B columns plus the same
    ''' offsets, leaving B1 to B8 unchanged. Because the HZ columns are overwritten, each further
    ''' call adds the offsets again.
    ''' </summary>
    Public Sub CalculateAttenuationScale(ByVal sb_AttScale As String, ByRef sb_Table As DataTable)
        Dim _B1 As Double = 0
        Dim _B2 As Double = 0
        Dim _B3 As Double = 0
        Dim _B4 As Double = 0
        Dim _B5 As Double = 0
        Dim _B6 As Double = 0
        Dim _B7 As Double = 0
        Dim _B8 As Double = 0
        Dim _G1 As Double = 0
        Dim _G2 As Double = 0
        Dim _G3 As Double = 0
        Dim _G4 As Double = 0
        Dim _G5 As Double = 0
        Dim _G6 As Double = 0
        Dim _G7 As Double = 0
        Dim _G8 As Double = 0

        ' SetVariables4 adds to the zeroed locals, so _B1 to _B8 start as the plain offsets; with
        ' no matching AttScale they stay 0.
        SetVariables4(sb_AttScale, _B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
        _B1 += sb_Table.Rows(0)("HZ63") : _B2 += sb_Table.Rows(0)("HZ125") : _B3 += sb_Table.Rows(0)("HZ250") : _B4 += sb_Table.Rows(0)("HZ500")
        _B5 += sb_Table.Rows(0)("HZ1000") : _B6 += sb_Table.Rows(0)("HZ2000") : _B7 += sb_Table.Rows(0)("HZ4000") : _B8 += sb_Table.Rows(0)("HZ8000")

        SetVariables4(sb_AttScale, _G1, _G2, _G3, _G4, _G5, _G6, _G7, _G8)
        _G1 += sb_Table.Rows(0)("B1") : _G2 += sb_Table.Rows(0)("B2") : _G3 += sb_Table.Rows(0)("B3") : _G4 += sb_Table.Rows(0)("B4")
        _G5 += sb_Table.Rows(0)("B5") : _G6 += sb_Table.Rows(0)("B6") : _G7 += sb_Table.Rows(0)("B7") : _G8 += sb_Table.Rows(0)("B8")

        sb_Table.Rows(0)("HZ63") = _B1 : sb_Table.Rows(0)("HZ125") = _B2 : sb_Table.Rows(0)("HZ250") = _B3 : sb_Table.Rows(0)("HZ500") = _B4
        sb_Table.Rows(0)("HZ1000") = _B5 : sb_Table.Rows(0)("HZ2000") = _B6 : sb_Table.Rows(0)("HZ4000") = _B7 : sb_Table.Rows(0)("HZ8000") = _B8
        ' rwe reflects the offset HZ bands and rweFONTE the offset source bands; neither is
        ' rounded.
        sb_Table.Rows(0)("rwe") = CalculateRWE(_B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
        sb_Table.Rows(0)("rweFONTE") = CalculateRWE(_G1, _G2, _G3, _G4, _G5, _G6, _G7, _G8)
    End Sub

    ''' <summary>
    ''' Adds a lining attenuation to the first row of sb_Table. AttManta turns the per-band
    ''' coefficients for sb_IDauto into negative levels using fn_DataRow's dimensions, the
    ''' sb_AttScale offsets are added, and the sum is added to the HZ columns. rweATT is then taken
    ''' from the updated HZ columns, so repeated calls keep stacking attenuation.
    ''' </summary>
    Public Sub CalculateAttenuationManta(ByVal sb_AttScale As String, ByVal sb_IDauto As Integer, ByVal fn_DataRow As DataRow, ByRef sb_Table As DataTable)
        Dim _B1 As Double = 0
        Dim _B2 As Double = 0
        Dim _B3 As Double = 0
        Dim _B4 As Double = 0
        Dim _B5 As Double = 0
        Dim _B6 As Double = 0
        Dim _B7 As Double = 0
        Dim _B8 As Double = 0

        ' Assigns the eight coefficients; with no row for sb_IDauto they stay 0, which AttManta
        ' keeps at 0 when the outlet area is non-zero.
        SetVariables5(sb_IDauto, _B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
        AttManta(fn_DataRow, _B1) : AttManta(fn_DataRow, _B2) : AttManta(fn_DataRow, _B3) : AttManta(fn_DataRow, _B4)
        AttManta(fn_DataRow, _B5) : AttManta(fn_DataRow, _B6) : AttManta(fn_DataRow, _B7) : AttManta(fn_DataRow, _B8)

        ' Called after AttManta, so the scale offsets are added to the computed attenuations
        ' rather than to the raw coefficients.
        SetVariables4(sb_AttScale, _B1, _B2, _B3, _B4, _B5, _B6, _B7, _B8)
        sb_Table.Rows(0)("HZ63") += _B1 : sb_Table.Rows(0)("HZ125") += _B2 : sb_Table.Rows(0)("HZ250") += _B3 : sb_Table.Rows(0)("HZ500") += _B4
        sb_Table.Rows(0)("HZ1000") += _B5 : sb_Table.Rows(0)("HZ2000") += _B6 : sb_Table.Rows(0)("HZ4000") += _B7 : sb_Table.Rows(0)("HZ8000") += _B8
        ' The HZ items are late-bound Objects, so they must hold numeric values for the += above
        ' and for the Double parameters of CalculateRWE.
        sb_Table.Rows(0)("rweATT") = CalculateRWE(sb_Table.Rows(0)("HZ63"), sb_Table.Rows(0)("HZ125"), sb_Table.Rows(0)("HZ250"), sb_Table.Rows(0)("HZ500"), sb_Table.Rows(0)("HZ1000"), sb_Table.Rows(0)("HZ2000"), sb_Table.Rows(0)("HZ4000"), sb_Table.Rows(0)("HZ8000"))

    End Sub

    ''' <summary>
    ''' Replaces sb_Var with -(1.05 * sb_Var^1.4 * perimeter / outlet area * length), where the
    ''' perimeter is 2*Gab_Larg + 2*Gab_Alt and the area is Gab_X_Desc*Gab_Y_Desc. Example:
    ''' coefficient 10, Larg and Alt 0.5, outlet 0.5 by 0.5 and Comp 1 give about -(1.05 * 25.12 * 2
    ''' / 0.25) = -211. A negative coefficient raised to 1.4 gives NaN.
    ''' </summary>
    Private Sub AttManta(ByVal sb_DataRow As DataRow, ByRef sb_Var As Double)
        sb_Var = -(1.05 * sb_Var ^ 1.4 * ((sb_DataRow("Gab_Larg") * 2 + sb_DataRow("Gab_Alt") * 2) / (sb_DataRow("Gab_X_Desc") * sb_DataRow("Gab_Y_Desc"))) * sb_DataRow("Gab_Comp"))
    End Sub

#End Region

#Region " SETS "

    ''' <summary>
    ''' Looks up RENDMAX for NJOBruido and the size text, also accepting rows whose Tamanho is '0';
    ''' of the matches, the one with the highest TamanhoRef is used. fn_RPERC is set only when a row
    ''' is found, and a RENDMAX of 0 or one that won't convert leaves it 0 through the Catch.
    ''' </summary>
    Private Sub SetVariables1(ByVal fn_NJOBruido As Short, ByVal fn_CHARS As String, ByVal fn_REND As Decimal, ByRef fn_RPERC As Double)

        Dim _table As DataTable = New DataTable

        ' Any Con_Type other than SQL or SQLITE (case ignored) runs no query, so _table stays
        ' empty and the ByRef output keeps the caller's value; the other SetVariables methods
        ' behave the same.
        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (1) F2.RENDMAX" & _
                                             " FROM BRlst.T_Tamanho AS F1 WITH(NOLOCK)" & _
                                             " INNER JOIN BREasyVent.T_Ruido3 AS F2 WITH(NOLOCK) ON F1.TamanhoRef = F2.TamanhoRef" & _
                                             " WHERE (F2.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho OR F1.Tamanho = N'0')" & _
                                             " ORDER BY F2.TamanhoRef DESC"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBruido
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_CHARS
                _table = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT F2.RENDMAX" & _
                                                " FROM BRlst_T_Tamanho AS F1" & _
                                                " INNER JOIN BREasyVent_T_Ruido3 AS F2 ON F1.TamanhoRef = F2.TamanhoRef" & _
                                                " WHERE (F2.NJOB = @NJOB) AND (F1.Tamanho = @Tamanho OR F1.Tamanho = '0')" & _
                                                " ORDER BY F2.TamanhoRef DESC LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBruido
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_CHARS
                _table = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        If _table.Rows.Count > 0 Then
            Try
                ' REND / (RENDMAX / 100) * 100 equals 10000 * REND / RENDMAX, computed in Decimal.
                fn_RPERC = fn_REND / (Convert.ToDecimal(_table.Rows(0)("RENDMAX")) / 100) * 100
            Catch ex As Exception
                fn_RPERC = 0
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the T_Ruido1 row for NJOBruido with the largest Tamanho not above VDD * 1000, and sets
    ''' fn_FP to R2 * Z / 60. Example: VDD 0.45 gives 450; with rows at 400 and 500, the 400 row is
    ''' used. A VDD below the smallest Tamanho finds nothing and leaves fn_FP unchanged.
    ''' </summary>
    Private Sub SetVariables2(ByVal fn_NJOBruido As Short, ByVal fn_VDD As Decimal, ByVal fn_R2 As Decimal, ByRef fn_FP As Double)

        Dim _table As DataTable = New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (1) Z FROM BREasyVent.T_Ruido1 WITH(NOLOCK) WHERE (NJOB = @NJOB) AND (Tamanho <= @Tamanho) ORDER BY Tamanho DESC"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBruido
                ' Convert.ToInt16 rounds VDD * 1000 to a whole number, ties to even, and throws
                ' OverflowException above 32767.
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.SmallInt).Value = Convert.ToInt16(fn_VDD * 1000)
                _table = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT Z FROM BREasyVent_T_Ruido1 WHERE (NJOB = @NJOB) AND (Tamanho <= @Tamanho) ORDER BY Tamanho DESC LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBruido
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.Int16).Value = Convert.ToInt16(fn_VDD * 1000)
                _table = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        ' Unlike SetVariables1, nothing here catches a failed conversion of the Z item.
        If _table.Rows.Count > 0 Then fn_FP = CDbl(fn_R2) * _table.Rows(0)("Z") / 60
    End Sub

    ''' <summary>
    ''' Uses the same floor lookup on Tamanho as SetVariables2, against T_Ruido2, and assigns the
    ''' base spectrum and BFI. With no row every output keeps its incoming value, which
    ''' CalculateNoise sets to 0.
    ''' </summary>
    Private Sub SetVariables3(ByVal fn_NJOBruido As Short, ByVal fn_VDD As Decimal, _
                              ByRef fn_B1 As Double, ByRef fn_B2 As Double, ByRef fn_B3 As Double, ByRef fn_B4 As Double, ByRef fn_B5 As Double, ByRef fn_B6 As Double, ByRef fn_B7 As Double, ByRef fn_B8 As Double, ByRef fn_BFI As Double)

        Dim _table As DataTable = New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT TOP (1) B1,B2,B3,B4,B5,B6,B7,B8,BFI FROM BREasyVent.T_Ruido2 WHERE (NJOB = @NJOB) AND (Tamanho <= @Tamanho) ORDER BY Tamanho DESC"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_NJOBruido
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.SmallInt).Value = Convert.ToInt16(fn_VDD * 1000)
                _table = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT B1,B2,B3,B4,B5,B6,B7,B8,BFI FROM BREasyVent_T_Ruido2 WHERE (NJOB = @NJOB) AND (Tamanho <= @Tamanho) ORDER BY Tamanho DESC LIMIT 1"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_NJOBruido
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.Int16).Value = Convert.ToInt16(fn_VDD * 1000)
                _table = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        If _table.Rows.Count > 0 Then
            fn_B1 = Convert.ToDouble(_table.Rows(0)("B1"))
            fn_B2 = Convert.ToDouble(_table.Rows(0)("B2"))
            fn_B3 = Convert.ToDouble(_table.Rows(0)("B3"))
            fn_B4 = Convert.ToDouble(_table.Rows(0)("B4"))
            fn_B5 = Convert.ToDouble(_table.Rows(0)("B5"))
            fn_B6 = Convert.ToDouble(_table.Rows(0)("B6"))
            fn_B7 = Convert.ToDouble(_table.Rows(0)("B7"))
            fn_B8 = Convert.ToDouble(_table.Rows(0)("B8"))
            fn_BFI = Convert.ToDouble(_table.Rows(0)("BFI"))
        End If

    End Sub

    ''' <summary>
    ''' Adds, rather than assigns, the eight offsets stored for fn_AttScale, so callers can pass
    ''' bands that already hold values. The query has no ORDER BY, so if several rows share an
    ''' AttScale, the first one returned is used.
    ''' </summary>
    Private Sub SetVariables4(ByVal fn_AttScale As String, ByRef fn_B1 As Double, ByRef fn_B2 As Double, ByRef fn_B3 As Double, ByRef fn_B4 As Double, ByRef fn_B5 As Double, ByRef fn_B6 As Double, ByRef fn_B7 As Double, ByRef fn_B8 As Double)

        Dim _table As DataTable = New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT B1,B2,B3,B4,B5,B6,B7,B8 FROM BREasyVent.T_Ruido4 WITH(NOLOCK) WHERE (AttScale = @AttScale)"
                tmp_SQLcommand.Parameters.Clear()
                ' SqlParameter sends at most Size characters, so only the first character of
                ' fn_AttScale is compared.
                tmp_SQLcommand.Parameters.Add("@AttScale", SqlDbType.NVarChar, 1).Value = fn_AttScale
                _table = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT B1,B2,B3,B4,B5,B6,B7,B8 FROM BREasyVent_T_Ruido4 WHERE (AttScale = @AttScale)"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@AttScale", DbType.AnsiString, 1).Value = fn_AttScale
                _table = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        If _table.Rows.Count > 0 Then
            fn_B1 += Convert.ToDouble(_table.Rows(0)("B1"))
            fn_B2 += Convert.ToDouble(_table.Rows(0)("B2"))
            fn_B3 += Convert.ToDouble(_table.Rows(0)("B3"))
            fn_B4 += Convert.ToDouble(_table.Rows(0)("B4"))
            fn_B5 += Convert.ToDouble(_table.Rows(0)("B5"))
            fn_B6 += Convert.ToDouble(_table.Rows(0)("B6"))
            fn_B7 += Convert.ToDouble(_table.Rows(0)("B7"))
            fn_B8 += Convert.ToDouble(_table.Rows(0)("B8"))
        End If

    End Sub

    ''' <summary>
    ''' Assigns the eight lining coefficients stored under fn_IDauto in T_Manta; with no row the
    ''' outputs keep their incoming values.
    ''' </summary>
    Private Sub SetVariables5(ByVal fn_IDauto As Integer, ByRef fn_B1 As Double, ByRef fn_B2 As Double, ByRef fn_B3 As Double, ByRef fn_B4 As Double, ByRef fn_B5 As Double, ByRef fn_B6 As Double, ByRef fn_B7 As Double, ByRef fn_B8 As Double)

        Dim _table As DataTable = New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT B1,B2,B3,B4,B5,B6,B7,B8 FROM BREasyVent.T_Manta WITH(NOLOCK) WHERE (IDauto = @IDauto)"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@IDauto", SqlDbType.Int).Value = fn_IDauto
                _table = SOLVEVIK.Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT B1,B2,B3,B4,B5,B6,B7,B8 FROM BREasyVent_T_Manta WHERE (IDauto = @IDauto)"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@IDauto", DbType.Int32).Value = fn_IDauto
                _table = SOLVEVIK.Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        If _table.Rows.Count > 0 Then
            fn_B1 = Convert.ToDouble(_table.Rows(0)("B1"))
            fn_B2 = Convert.ToDouble(_table.Rows(0)("B2"))
            fn_B3 = Convert.ToDouble(_table.Rows(0)("B3"))
            fn_B4 = Convert.ToDouble(_table.Rows(0)("B4"))
            fn_B5 = Convert.ToDouble(_table.Rows(0)("B5"))
            fn_B6 = Convert.ToDouble(_table.Rows(0)("B6"))
            fn_B7 = Convert.ToDouble(_table.Rows(0)("B7"))
            fn_B8 = Convert.ToDouble(_table.Rows(0)("B8"))
        End If

    End Sub

#End Region

#Region " FUNCTIONS "

    ''' <summary>
    ''' Returns a per-band attenuation from thickness t and frequency f. Above the threshold _frc it
    ''' uses 20*log10(7850*t*f) + 10*log10(0.01*f/_frc) - 45. Otherwise it uses 20*log10(7850*t*f)
    ''' minus 53 when 7850*t is under 150, and minus 48 when it is not.
    ''' </summary>
    Private Function CalculateAtenuacao(ByVal fn_hz As Double, ByVal fn_EspessuraAten As Decimal) As Double

        ' _frc works out to about 5.877 / thickness; a thickness of 0.001 puts it near 5877, so
        ' bands up to 4000 use the lower formula and 8000 the upper one.
        Dim _frc As Double = ((63733.5 / fn_EspessuraAten) * 0.00018443607745413223) / 2

        If fn_hz > _frc Then
            ' Example: thickness 0.001 at 8000 gives 20*log10(62800) + 10*log10(80 / 5877) - 45,
            ' about 95.96 - 18.66 - 45 = 32.3.
            CalculateAtenuacao = 20 * (Math.Log(7850.0 * fn_EspessuraAten * fn_hz) / (Math.Log(10))) + 10 * (Math.Log(0.01 * fn_hz / _frc) / (Math.Log(10))) - 45
        Else
            ' Example: thickness 0.001 at 1000 gives 20*log10(7850) - 53, about 77.90 - 53 = 24.9,
            ' because 7850 * 0.001 = 7.85 is under 150.
            CalculateAtenuacao = (20 * Math.Log(7850.0 * fn_EspessuraAten * fn_hz) / (Math.Log(10))) - (IIf(7850.0 * fn_EspessuraAten < 150, 53, 48))
        End If

    End Function

    ''' <summary>
    ''' Adds the bands as energies: 10*log10 of the sum of 10^(Bi/10). Example: eight bands of 70
    ''' give 70 + 10*log10(8), about 79.03; one band far above the rest dominates the total.
    ''' </summary>
    Private Function CalculateRWE(ByVal fn_B1 As Double,
                                  ByVal fn_B2 As Double,
                                  ByVal fn_B3 As Double,
                                  ByVal fn_B4 As Double,
                                  ByVal fn_B5 As Double,
                                  ByVal fn_B6 As Double,
                                  ByVal fn_B7 As Double,
                                  ByVal fn_B8 As Double) As Double

        CalculateRWE = 10 * (Math.Log((10 ^ (fn_B1 / 10)) + (10 ^ (fn_B2 / 10)) + (10 ^ (fn_B3 / 10)) + (10 ^ (fn_B4 / 10)) + (10 ^ (fn_B5 / 10)) + (10 ^ (fn_B6 / 10)) + (10 ^ (fn_B7 / 10)) + (10 ^ (fn_B8 / 10))) / Math.Log(Math.E) / (Math.Log(10) / Math.Log(Math.E)))

    End Function

    ''' <summary>
    ''' The Try body computes a level from the surface areas of the casing in fn_DataRow. Any
    ''' exception, including the one thrown on purpose when fn_CalcAtenRuido is True, falls back to
    ''' fn_RWE - 20*log10(fn_Distance) - 10.9. Either result is rounded to a whole number.
    ''' </summary>
    Public Function CalculateRWA(ByVal fn_RWEfonte As Double, ByVal fn_RWE As Double, ByVal fn_Distance As Double, ByVal fn_CalcAtenRuido As Boolean, ByVal fn_DataRow As DataRow) As Double

        ' _alfa is the box surface 2*(Comp*Larg + Alt*Comp + Alt*Larg) minus the two openings, and
        ' _beta is the area of those openings. The last step weighs them by the drop from
        ' fn_RWEfonte to fn_RWE relative to _a. A missing row or a non-numeric column also ends in
        ' the Catch.
        Try
            ' CALCULATE RWA AFTER APPLICATION
            If fn_CalcAtenRuido Then Throw New Exception
            ' CALCULATE RWA BEFORE APPLICATION
            'A
            Dim _a As Double = fn_RWEfonte - 20 * Math.Log10(fn_Distance) - 10.9
            'B
            Dim _alfa As Double = ((fn_DataRow("Gab_Comp") * fn_DataRow("Gab_Larg") * 2 + fn_DataRow("Gab_Alt") * fn_DataRow("Gab_Comp") * 2 + fn_DataRow("Gab_Alt") * fn_DataRow("Gab_Larg") * 2) - (fn_DataRow("Gab_X_Desc") * fn_DataRow("Gab_Y_Desc") + fn_DataRow("Gab_X_Asp") * fn_DataRow("Gab_Y_Asp")))
            'C
            Dim _beta As Double = fn_DataRow("Gab_X_Desc") * fn_DataRow("Gab_Y_Desc") + fn_DataRow("Gab_X_Asp") * fn_DataRow("Gab_Y_Asp")
            'D
            CalculateRWA = _a - 10 * Math.Log10((_alfa + _beta) / (0.99 * _beta + _alfa * ((_a - (fn_RWE - 20 * Math.Log10(fn_Distance) - 10.9)) / _a)))
        Catch ex As Exception
            ' A distance of 1 makes the log term 0, so the callers in this class get fn_RWE -
            ' 10.9.
            CalculateRWA = fn_RWE - 20 * (Math.Log(fn_Distance) / Math.Log(Math.E) / (Math.Log(10) / Math.Log(Math.E))) - 10.9
        End Try

        ' Math.Round with no mode rounds midpoints to even: 69.5 becomes 70 and 68.5 becomes 68.
        CalculateRWA = Math.Round(CalculateRWA, 0)

    End Function

    ''' <summary>
    ''' Combines three levels at fn_Distance: _a from the source, _a1 from fn_RWE and _ati from
    ''' fn_RWEatt. _r = (_a - _a1) / _a and _r1 = (_a1 - _ati) / _a1 are the relative drops.
    ''' Example: 70, 60 and 50 give _r about 0.143 and _r1 about 0.167. A zero _a or _a1 makes these
    ''' ratios infinite or NaN.
    ''' </summary>
    Public Function CalculateRWAmanta(ByVal fn_RWEfonte As Double, ByVal fn_RWE As Double, ByVal fn_RWEatt As Double, ByVal fn_Distance As Double, ByVal fn_DataRow As DataRow) As Double
        'A
        Dim _a1 As Double = fn_RWE - 20 * Math.Log10(fn_Distance) - 10.9
        'A
        Dim _a As Double = fn_RWEfonte - 20 * Math.Log10(fn_Distance) - 10.9
        'att
        Dim _ati As Double = fn_RWEatt - 20 * Math.Log10(fn_Distance) - 10.9
        'R
        Dim _r As Double = (_a - _a1) / _a
        'B
        Dim _alfa As Double = ((fn_DataRow("Gab_Comp") * fn_DataRow("Gab_Larg") * 2 + fn_DataRow("Gab_Alt") * fn_DataRow("Gab_Comp") * 2 + fn_DataRow("Gab_Alt") * fn_DataRow("Gab_Larg") * 2) - (fn_DataRow("Gab_X_Desc") * fn_DataRow("Gab_Y_Desc") + fn_DataRow("Gab_X_Asp") * fn_DataRow("Gab_Y_Asp")))
        'C
        Dim _beta As Double = fn_DataRow("Gab_X_Desc") * fn_DataRow("Gab_Y_Desc") + fn_DataRow("Gab_X_Asp") * fn_DataRow("Gab_Y_Asp")
        'S
        Dim _s As Double = fn_DataRow("Gab_Alt") * fn_DataRow("Gab_Comp") * 2
        'R1
        Dim _r1 As Double = (_a1 - _ati) / _a1
        Dim _calc As Double

        ' With a non-zero _alfa, the first log term equals 10*log10(2 / (_r + _r1)); with the
        ' example ratios, about 8.1 is subtracted from _a. The second term uses _s = 2 * Gab_Alt *
        ' Gab_Comp and the opening area _beta.
        _calc = _a - 10 * Math.Log10((_alfa + _alfa) / ((_r * _alfa) + (_r1 * _alfa))) + 10 * Math.Log10((_s + _beta) / ((_r * _s) + (_r1 * _s) + _beta))
        ' Rounded like CalculateRWA, midpoints to even.
        CalculateRWAmanta = Math.Round(_calc, 0)
    End Function

#End Region

End Class
