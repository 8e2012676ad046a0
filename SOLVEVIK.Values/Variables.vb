''' <summary>
''' The program-wide values: connection, language, paths, flags and the selection limits.
''' </summary>
Public Module Variables

    Public Con_Type As String = ""
    Public CONSQLite As String = ""
    ' SQL Server connection; the SQL classes of SOLVEVIK.Access open it.
    Public CONSQL As String = "Data Source=localhost;Initial Catalog=SOLVEVIK;Integrated Security=True;Connect Timeout=3"
    Public CONSQLiteUseDefaultConnection As Boolean = False
    Public Language As String = "ENG"
    Public LanguageReports As String = "ENG"
    Public DefaultColor As Boolean = True
    Public PrgInfo As New List(Of String)
    Public IsTeste As Boolean = False

    Public SQLitePath As String = "\\files.example\data\Public\ACCESS\SOLVEVIK_Data"
    Public Proposta_FileAddress As String = "C:\SOLVEVIK\TOTUS"
    Public Proposta_FileName As String = "Proposta.txt"
    Public Retorno_FileName As String = "Retorno.txt"

    ' Flow window around the jet velocity (m/s) and static-pressure limit of procedure 2.
    Public Vd_Pos As Double = 2
    Public Vd_Neg As Double = -2
    Public Pe_Limit As Double = 100
    ' Pressure band (%) of procedure 3 and of a new speed.
    Public Pe_Pos As Double = 10
    Public Pe_Neg As Double = -5

    ''' <summary>T_Text codes of captions that FRMcurve shows outside the computed curves.</summary>
    Public Enum objStr As Short
        NA = 0
        Flow = 101
        HeigthCABRE = 102
        overallEffic = 103
    End Enum

    ''' <summary>The calculation type (TipoCalculo) that FRMcurve draws.</summary>
    Public Enum objFrmProcedure As Short
        Solved = 0
        Import = 1
        Selection = 2
        Insert = 3
    End Enum

    ''' <summary>ADMfunc codes (T_Functions) that CanExecuteADMfunc checks.</summary>
    Public Enum ADMmodules
        solvevik_noise = 40
    End Enum

    Public Enum ADMobjects
        WdgCurvas = 41
    End Enum

End Module
