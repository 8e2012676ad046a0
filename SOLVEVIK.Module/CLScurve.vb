' Builds fan curve data as DataTables. CalculateCurve0 sweeps a range from LI to LS and computes
' flow, static and total pressure, and efficiency at each point, using coefficients from
' CLSselection. CalculateCurve1 gathers stored curve points through GetTable1, and its second pass
' adds a mirrored copy below the axis. CalculateCurve2 derives five curves from q_min and DH,
' traces each as an arc of points, and then mirrors the positive points. The two command fields
' are shared by every query method, and Variables.Con_Type chooses between SQL Server and SQLite.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports SOLVEVIK.Values

Public Class CLScurve

    ''' <summary>
    ''' Both commands are reused: each query method overwrites CommandText and clears Parameters
    ''' before running, so one query never inherits another's parameters.
    ''' </summary>
    Private tmp_SQLcommand As New SqlCommand()
    Private tmp_SQLitecommand As New SQLite.SQLiteCommand

    ''' <summary>
    ''' Keys match CurveNumber values. CalculateCurve2 emits 0 for its outline and -1 for the
    ''' outline's mirrored half, and 1 to 6 cover the numbered curves.
    ''' </summary>
    Private Property Cls_CurveColors As Dictionary(Of Short, Color)

    Public Sub New()

        ' Only keys -1 to 6 exist, so reading a higher curve number through the indexer raises
        ' KeyNotFoundException.
        Cls_CurveColors = New Dictionary(Of Short, Color)
        Cls_CurveColors.Add(0, Color.DarkGray)
        Cls_CurveColors.Add(-1, Color.DarkGray)
        Cls_CurveColors.Add(1, Color.Green)
        Cls_CurveColors.Add(2, Color.Black)
        Cls_CurveColors.Add(3, Color.Blue)
        Cls_CurveColors.Add(4, Color.Red)
        Cls_CurveColors.Add(5, Color.Orange)
        Cls_CurveColors.Add(6, Color.Magenta)

    End Sub

    ''' <summary>
    ''' Returns one row per step with q, hs, HT, REND and L. A non-zero fn_Point sets the step count
    ''' directly; zero lets the LS/LI ratio choose it. fn_RPMref, fn_Hz and fn_Ref are passed only
    ''' to SetVariables6.
    ''' </summary>
    Public Function CalculateCurve0(ByVal fn_DGVrow As DataRow,
                                    ByVal fn_Point As Short,
                                    Optional ByVal fn_RPMref As Short = 0,
                                    Optional ByVal fn_Hz As Short = 0,
                                    Optional ByVal fn_Ref As Short = 0) As DataTable

        Dim XO As Decimal = 0
        Dim X1 As Decimal = 0
        Dim X2 As Decimal = 0
        Dim X3 As Decimal = 0
        Dim YO As Decimal = 0
        Dim Y1 As Decimal = 0
        Dim C12 As Decimal = 0
        Dim C21 As Decimal = 0
        Dim C22 As Decimal = 0
        Dim VDD As Decimal = 0
        Dim KN14 As Decimal
        Dim KP1 As Decimal
        Dim L As Decimal
        Dim Y As Decimal
        Dim C13 As Decimal
        Dim Hs As Decimal = 0
        Dim HT As Decimal = 0
        Dim Q As Decimal = 0
        Dim HSTAT As Decimal
        Dim PABST As Decimal
        Dim REND As Decimal = 0
        Dim rslt As DataTable
        Dim AuxVar As String
        Dim CLS_sel As New CLSselection

        rslt = New DataTable

        ' Linha "F" takes the numerator of KN14 from column R1; any other value takes it from R2.
        If fn_DGVrow("Linha") = "F" Then
            AuxVar = "R1"
        Else
            AuxVar = "R2"
        End If

        ' For NJOBcalc 30 and 31, KN14 is additionally divided by 1.05.
        Select Case fn_DGVrow("NJOBcalc")
            Case 30, 31
                '2016.10.31
                KN14 = fn_DGVrow(AuxVar) / 1.05 / fn_DGVrow("FatorR2") * fn_DGVrow("E14")
            Case Else
                KN14 = fn_DGVrow(AuxVar) / fn_DGVrow("FatorR2") * fn_DGVrow("E14")
        End Select
        rslt.Columns.Add("q", Type.GetType("System.Decimal"))
        rslt.Columns.Add("hs", Type.GetType("System.Decimal"))
        rslt.Columns.Add("HT", Type.GetType("System.Decimal"))
        rslt.Columns.Add("REND", Type.GetType("System.Decimal"))
        rslt.Columns.Add("L", Type.GetType("System.Decimal"))
        CLS_sel.SetVariables6(fn_DGVrow("NJOBcalc"), fn_DGVrow("CHARS"), fn_DGVrow("NANG"),
                              XO, X1, X2, X3, YO, Y1, C12, C21, C22, VDD,
                              fn_RPMref, fn_Hz, fn_Ref)
        ' The LS/LI ratio picks the default step count: 50, 100 or 250. The ranges overlap at 100
        ' and 500, and the first matching Case wins, so a ratio of exactly 100 uses 50. Example:
        ' LI=10, LS=600 gives ratio 60, so KP1 = 590/50 = 11.8.
        Select Case fn_DGVrow("LS") / fn_DGVrow("LI")
            Case 0 To 100
                KP1 = (fn_DGVrow("LS") - fn_DGVrow("LI")) / IIf(fn_Point = 0, 50, fn_Point)
            Case 100 To 500
                KP1 = (fn_DGVrow("LS") - fn_DGVrow("LI")) / IIf(fn_Point = 0, 100, fn_Point)
            Case Else
                KP1 = (fn_DGVrow("LS") - fn_DGVrow("LI")) / IIf(fn_Point = 0, 250, fn_Point)
        End Select
        ' LS is included only if the accumulated steps land on it exactly.
        For I = fn_DGVrow("LI") To fn_DGVrow("LS") Step KP1
            L = Math.Log(I) / Math.Log(Math.E)
            Y = CLS_sel.CalculateY(XO, X1, X2, X3, YO, Y1, L)
            C13 = CLS_sel.CalculateC13(C12, C21, C22, VDD, Y)

            ' When CalcTamHelice is True, DH is divided by 1000 and used as the diameter, and the
            ' area is πD²/4. When it is False, VDD is the diameter and the area is VDD² times X.
            Select Case fn_DGVrow("CalcTamHelice")
                Case True
                    Hs = KN14 * Y * (fn_DGVrow("DH") / 1000) ^ 3
                    ' HT uses Hs before it is scaled by S, while Q below uses the scaled value.
                    HT = (fn_DGVrow("Ro") * I * Hs ^ 2) / ((fn_DGVrow("DH") / 1000) ^ 4 * 10 ^ 9 * 1.2049136486204D)
                    Hs *= fn_DGVrow("S")
                    Q = Hs / 3600 / (Math.PI * ((fn_DGVrow("DH") / 1000) ^ 2) / 4)
                Case False
                    Hs = KN14 * Y * (fn_DGVrow("VDD")) ^ 3
                    HT = (fn_DGVrow("Ro") * I * Hs ^ 2) / (fn_DGVrow("VDD") ^ 4 * 10 ^ 9 * 1.2049136486204D)
                    Hs *= fn_DGVrow("S")
                    Q = Hs / 3600 / (fn_DGVrow("VDD") ^ 2 * fn_DGVrow("X"))
            End Select
            ' HSTAT is HT minus Ro·Q²/19.62.
            HSTAT = HT - (fn_DGVrow("Ro") * (Q ^ 2)) / 19.62D
            ' For jobs 30 and 31, HT is rebuilt from HSTAT using Q/2. This adds back a quarter of
            ' the subtracted term: if Ro·Q²/19.62 is 8, HT becomes HSTAT + 2.
            Select Case fn_DGVrow("NJOBcalc")
                Case 30, 31
                    '2016.10.31
                    HT = HSTAT + (fn_DGVrow("Ro") * (CDbl(Q) / 2) ^ 2) / 19.62
            End Select
            ' CalculateREND receives the same diameter that the earlier branch used: VDD, or DH
            ' converted by dividing by 1000.
            Select Case fn_DGVrow("CalcTamHelice")
                Case False
                    REND = CLS_sel.CalculateREND(C13, fn_DGVrow("C12"), fn_DGVrow("C21"), fn_DGVrow("C22"), fn_DGVrow("VDD"))
                Case True
                    REND = CLS_sel.CalculateREND(C13, fn_DGVrow("C12"), fn_DGVrow("C21"), fn_DGVrow("C22"), fn_DGVrow("DH") / 1000)
            End Select
            ' PABST depends on the provisional REND. REND is then overwritten with a percentage
            ' computed from PABST, so the first value is never stored.
            PABST = CLS_sel.CalculatePABST(Hs, HT, fn_DGVrow("Ro"), REND)
            REND = ((Hs * HT) * (1.2049136486204D / fn_DGVrow("Ro"))) / 75 / 3600 / PABST * 100

            Dim nwRW As DataRow = rslt.NewRow

            nwRW("q") = Hs * fn_DGVrow("QtVentil")
            nwRW("hs") = HSTAT
            nwRW("HT") = HT
            nwRW("REND") = REND
            nwRW("L") = I

            rslt.Rows.Add(nwRW)

        Next

        Return rslt

    End Function

    ''' <summary>
    ''' Pass 2 asks GetTable1 for the negated, mirrored points; every other pass asks for the
    ''' positive ones. With fn_i=2 this gives the curve and then its reflection. A value of 0 or
    ''' less returns the empty three-column table.
    ''' </summary>
    Public Function CalculateCurve1(ByVal sb_DGVrow As DataRow, ByVal fn_i As Short) As DataTable

        Dim rslt As New DataTable
        Dim tmpNegative As Boolean

        rslt.Columns.Add("CurveNumber", Type.GetType("System.Int16"))
        rslt.Columns.Add("ValorX", Type.GetType("System.Double"))
        rslt.Columns.Add("ValorY", Type.GetType("System.Double"))

        For I = 1 To fn_i
            tmpNegative = (I = 2)

            Dim tmpdt As DataTable = GetTable1(sb_DGVrow, tmpNegative)

            If tmpdt.Rows.Count > 0 Then

                For Each row As DataRow In tmpdt.Rows

                    Dim nwRow As DataRow = rslt.NewRow

                    nwRow("CurveNumber") = row("CurveNumber")
                    nwRow("ValorX") = row("ValorX")
                    nwRow("ValorY") = row("ValorY")

                    rslt.Rows.Add(nwRow)

                Next

            End If

        Next

        Return rslt

    End Function

    ''' <summary>
    ''' fn_R and fn_DH are outputs returned through ByRef.
    ''' </summary>
    Public Function CalculateCurve2(ByVal fn_DGVrow As DataRow,
                                    ByRef fn_R As Double,
                                    ByRef fn_DH As Double) As DataTable

        Dim rslt As New DataTable
        Dim i, steps As Short

        rslt.Columns.Add("CurveNumber", Type.GetType("System.Int16"))
        rslt.Columns.Add("Vmax", Type.GetType("System.Double"))
        rslt.Columns.Add("Vmed", Type.GetType("System.Double"))
        rslt.Columns.Add("R", Type.GetType("System.Double"))
        rslt.Columns.Add("L", Type.GetType("System.Double"))
        rslt.Columns.Add("W", Type.GetType("System.Double"))
        rslt.Columns.Add("DH", Type.GetType("System.Double"))


        Dim CLSsel As New CLSselection

        ' Example: q_min=2000 and DH=1000 give fn_R = 6970·2² = 27880 and L ≈ 0.2901.
        fn_R = 6970 * (fn_DGVrow("q_min") / fn_DGVrow("DH")) ^ 2
        fn_DH = fn_DGVrow("DH")

        Dim L As Double = fn_R / 96100
        Dim STEPQTD As Short = 5
        Dim desc_dell As Short = 10
        Dim AngDept As Double = 10.2

        For I = 1 To STEPQTD

            Dim tmp_row As DataRow = rslt.NewRow

            tmp_row("CurveNumber") = I
            tmp_row("L") = (L / STEPQTD) * I
            tmp_row("Vmed") = (fn_R / tmp_row("L")) ^ 0.5 / 310
            tmp_row("Vmax") = (fn_DGVrow("DH") / 1850 + 1) * tmp_row("Vmed")
            tmp_row("R") = fn_R
            tmp_row("W") = tmp_row("L") * 0.36 + fn_DGVrow("DH") / 1000
            tmp_row("DH") = fn_DGVrow("DH")

            rslt.Rows.Add(tmp_row)
        Next

        Dim rsltPonits As New DataTable
        rsltPonits.Columns.Add("CurveNumber", Type.GetType("System.Int16"))
        rsltPonits.Columns.Add("Orden", Type.GetType("System.Int16"))
        rsltPonits.Columns.Add("ValorX", Type.GetType("System.Double"))
        rsltPonits.Columns.Add("ValorY", Type.GetType("System.Double"))

        For Each row As DataRow In rslt.Select("", "CurveNumber ASC")
            ' Multiplying by π/180 converts degrees to radians. f − ALFA reduces to
            ' (DH/2000)/tan(AngDept), which is the same for every curve.
            Dim ALFA As Double = ((row("W") / 2) - (fn_DGVrow("DH") / 2000)) / Math.Tan(0.017453292519943295 * AngDept)
            Dim f As Double = (row("W") / 2) / Math.Tan(0.017453292519943295 * AngDept)

            ' Only for the last curve, two rows with CurveNumber 0 are added. Orden 1 lies on the
            ' X=0 axis, and Orden 2 equals that curve's arc start point.
            If row("CurveNumber").Equals(STEPQTD) Then
                Dim nwRow As DataRow = rsltPonits.NewRow

                nwRow("CurveNumber") = 0
                nwRow("Orden") = 1
                nwRow("ValorX") = 0
                nwRow("ValorY") = (f - ALFA) * Math.Sin(0.017453292519943295 * AngDept)

                rsltPonits.Rows.Add(nwRow)

                Dim nwRow2 As DataRow = rsltPonits.NewRow

                nwRow2("CurveNumber") = 0
                nwRow2("Orden") = 2
                nwRow2("ValorX") = (f) * Math.Cos(0.017453292519943295 * AngDept) - (f - ALFA)
                nwRow2("ValorY") = (f) * Math.Sin(0.017453292519943295 * AngDept)

                rsltPonits.Rows.Add(nwRow2)
            End If

            steps = 1
            ' The angle steps from 10.2 down by 1.02, giving about 11 points numbered Orden 1
            ' upward. At angle 0 the point is (ALFA, 0), but floating-point accumulation may stop
            ' the loop just short of 0.
            For angolo = AngDept To 0 Step -AngDept / desc_dell

                Dim tmp_Rlt As DataRow = rsltPonits.NewRow

                tmp_Rlt("CurveNumber") = row("CurveNumber")
                tmp_Rlt("Orden") = steps
                tmp_Rlt("ValorX") = (f) * Math.Cos(0.017453292519943295 * angolo) - (f - ALFA)
                tmp_Rlt("ValorY") = (f) * Math.Sin(0.017453292519943295 * angolo)

                rsltPonits.Rows.Add(tmp_Rlt)
                steps += 1

            Next
        Next

        ' Mirrored rows continue numbering after the highest existing Orden, using one counter
        ' shared across all curves.
        steps = rsltPonits.Compute("Max(Orden)", "") + 1

        ' Select returns a snapshot, so the rows added in this loop are not revisited. Points with
        ' Y=0 are not duplicated, and outline rows with CurveNumber 0 are re-tagged -1.
        For Each row As DataRow In rsltPonits.Select("ValorY > 0", "Orden DESC")

            Dim nwRow As DataRow = rsltPonits.NewRow

            nwRow("CurveNumber") = IIf(row("CurveNumber") = 0, -1, row("CurveNumber"))
            nwRow("Orden") = steps
            nwRow("ValorX") = row("ValorX")
            nwRow("ValorY") = row("ValorY") * -1

            rsltPonits.Rows.Add(nwRow)
            steps += 1

        Next

        Return rsltPonits

    End Function
    ''' <summary>
    ''' fn_Negative negates ValorY, drops points where ValorY is 0, and sorts X in descending order
    ''' so the mirrored points run back along the curve. If Con_Type is neither SQL nor SQLITE, an
    ''' empty table with no columns is returned.
    ''' </summary>
    Public Function GetTable1(ByVal fn_DGVrow As DataRow, ByVal fn_Negative As Boolean) As DataTable

        Dim rslt As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                If (fn_Negative) Then
                    tmp_SQLcommand.CommandText = "
SELECT CurveNumber, ValorX, - ValorY AS ValorY
FROM BREasyVent.T_Curva7 WITH(NOLOCK)
WHERE NJOB = @NJOB AND Tamanho = @Tamanho AND HZ = @HZ AND cv = @cv AND POLOS = @POLOS AND ValorY != 0
ORDER BY CurveNumber ASC, ValorX DESC"
                Else
                    tmp_SQLcommand.CommandText = "
SELECT CurveNumber, ValorX, ValorY
FROM BREasyVent.T_Curva7 WITH(NOLOCK)
WHERE NJOB = @NJOB AND Tamanho = @Tamanho AND HZ = @HZ AND cv = @cv AND POLOS = @POLOS
ORDER BY CurveNumber ASC, ValorX ASC"

                End If

                ' Clearing the parameters is required because the shared command may still hold
                ' parameters from an earlier query.
                tmp_SQLcommand.Parameters.Clear()

                ' The same five row values bind in both branches: NJOBcalc, CHARS, POTMOT, hz and
                ' Polos.
                tmp_SQLcommand.Parameters.Add("@NJOB", SqlDbType.SmallInt).Value = fn_DGVrow("NJOBcalc")
                tmp_SQLcommand.Parameters.Add("@Tamanho", SqlDbType.NVarChar, 15).Value = fn_DGVrow("CHARS")
                tmp_SQLcommand.Parameters.Add("@cv", SqlDbType.Float).Value = fn_DGVrow("POTMOT")
                tmp_SQLcommand.Parameters.Add("@HZ", SqlDbType.SmallInt).Value = fn_DGVrow("hz")
                tmp_SQLcommand.Parameters.Add("@POLOS", SqlDbType.SmallInt).Value = fn_DGVrow("Polos")

                rslt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                If (fn_Negative) Then
                    tmp_SQLitecommand.CommandText = "
SELECT CurveNumber, ValorX, - ValorY AS ValorY
FROM BREasyVent_T_Curva7
WHERE NJOB = @NJOB AND Tamanho = @Tamanho AND HZ = @HZ AND cv = @cv AND POLOS = @POLOS AND ValorY != 0
ORDER BY CurveNumber ASC, ValorX DESC"
                Else
                    tmp_SQLitecommand.CommandText = "
SELECT CurveNumber, ValorX, ValorY
FROM BREasyVent_T_Curva7
WHERE NJOB = @NJOB AND Tamanho = @Tamanho AND HZ = @HZ AND cv = @cv AND POLOS = @POLOS
ORDER BY CurveNumber ASC, ValorX ASC"

                End If

                tmp_SQLitecommand.Parameters.Clear()

                tmp_SQLitecommand.Parameters.Add("@NJOB", DbType.Int16).Value = fn_DGVrow("NJOBcalc")
                tmp_SQLitecommand.Parameters.Add("@Tamanho", DbType.AnsiString, 15).Value = fn_DGVrow("CHARS")
                tmp_SQLitecommand.Parameters.Add("@cv", DbType.Double).Value = fn_DGVrow("POTMOT")
                tmp_SQLitecommand.Parameters.Add("@HZ", DbType.Int16).Value = fn_DGVrow("hz")
                tmp_SQLitecommand.Parameters.Add("@POLOS", DbType.Int16).Value = fn_DGVrow("Polos")

                rslt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        Return rslt

    End Function
    ''' <summary>
    ''' Returns IDauto with a description of the form "name ( thickness mm.)", sorted by name and
    ''' then thickness. Any other Con_Type yields an empty table.
    ''' </summary>
    Public Function GetManta() As DataTable

        Dim rslt As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT TOP (100) PERCENT IDauto, MantaName + ' ( ' + CAST(MantaEsp AS NVARCHAR(5)) + ' mm.)' AS MantaDesc
FROM BREasyVent.T_Manta WITH(NOLOCK)
ORDER BY MantaName, MantaEsp"

                tmp_SQLcommand.Parameters.Clear()

                rslt = Access.SelReaderSQL.SelDataTable(tmp_SQLcommand)
            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "
SELECT IDauto, MantaName || ' ( ' || MantaEsp || ' mm.)' AS MantaDesc
FROM BREasyVent_T_Manta
ORDER BY MantaName, MantaEsp"

                tmp_SQLitecommand.Parameters.Clear()

                rslt = Access.SelReaderSQLite.SelDataTable(tmp_SQLitecommand)
        End Select

        Return rslt

    End Function

    ''' <summary>
    ''' Returns the same Dictionary instance, so changes made by a caller alter the colours seen by
    ''' every later caller.
    ''' </summary>
    Public ReadOnly Property Get_CurveColors As Dictionary(Of Short, Color)
        Get
            Return Cls_CurveColors
        End Get
    End Property

End Class
