' Builds the fixed column schema of a private in-memory DataTable, tmp_TableReturn, which starts
' with no rows. Each instance also creates one SQL Server command and one SQLite command, but
' nothing here sets them up or runs them. Any code that fills or reads the table depends on the
' exact column names and types added in the constructor.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports SOLVEVIK.Values
Imports SOLVEVIK.Access
Imports System.Reflection

Partial Public Class CLSselection

    ''' <summary>
    ''' Created as a field initializer before the constructor body runs, so there is one command
    ''' object per instance; anything that reuses it sees the text and parameters left by its
    ''' previous use.
    ''' </summary>
    Private tmp_SQLcommand As New SqlCommand
    ''' <summary>
    ''' The SQLite counterpart of the command above, also created once per instance.
    ''' </summary>
    Private tmp_SQLitecommand As New SQLiteCommand
    ' Local table
    Private WithEvents tmp_TableReturn As New DataTable

    ''' <summary>
    ''' Columns are appended in the listed order, so ordinals follow it: hs is 0, IDauto is 1 and Hz
    ''' is 5. Code that reads columns by index depends on this sequence.
    ''' </summary>
    Public Sub New()
        'Local Table
        tmp_TableReturn.Columns.Add("hs", GetType(System.Decimal))
        ' Only a type is set here, with no AutoIncrement or key, so rows must supply IDauto
        ' themselves.
        tmp_TableReturn.Columns.Add("IDauto", GetType(System.Int32))
        tmp_TableReturn.Columns.Add("CHARS", GetType(System.String))
        tmp_TableReturn.Columns.Add("RC", GetType(System.String))
        ' Int16 columns hold -32768 to 32767, so storing a larger value fails conversion.
        tmp_TableReturn.Columns.Add("NANG", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("Hz", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("Ref", GetType(System.Int16))
        ' Decimal columns keep exact base-10 values, unlike the Double columns further down, such
        ' as DF and rwa.
        tmp_TableReturn.Columns.Add("HT", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("HTST", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("HSST", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("REND", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("R1", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("R2", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("RPMref", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("q", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("q_min", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("PABST", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("PABSE", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("VP", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("VD", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("VDD", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("CLS", GetType(System.String))
        tmp_TableReturn.Columns.Add("Polos", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("LI", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("LS", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("E14", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("DH", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("S", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("X", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("C12", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("C21", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("C22", GetType(System.Decimal))
        ' Double is used here, while the neighbouring numeric columns are Decimal.
        tmp_TableReturn.Columns.Add("DF", GetType(System.Double))
        tmp_TableReturn.Columns.Add("NJOB", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("NJOBruido", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("NJOBcalc", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("EspessuraAten", GetType(System.Double))
        ' No DefaultValue is given to this or any other column, so a new row holds DBNull here
        ' until code assigns a value.
        tmp_TableReturn.Columns.Add("CalcAtenRuido", GetType(System.Boolean))
        tmp_TableReturn.Columns.Add("QtVentil", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("rwa", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Ro", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("CalcTamHelice", GetType(System.Boolean))
        tmp_TableReturn.Columns.Add("Linha", GetType(System.String))
        tmp_TableReturn.Columns.Add("FatorR2", GetType(System.Decimal))
        tmp_TableReturn.Columns.Add("DistanciadBA", GetType(System.Double))
        tmp_TableReturn.Columns.Add("POTMOT", GetType(System.Double))
        tmp_TableReturn.Columns.Add("hz", GetType(System.Int16))
        ' The Gab_ columns form a group of Double values: height, length and width, followed by
        ' two X/Y pairs.
        tmp_TableReturn.Columns.Add("Gab_Alt", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Gab_Comp", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Gab_Larg", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Gab_X_Desc", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Gab_Y_Desc", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Gab_X_Asp", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Gab_Y_Asp", GetType(System.Double))
        tmp_TableReturn.Columns.Add("DimensionsOk", GetType(System.Boolean))
        tmp_TableReturn.Columns.Add("CalcManta", GetType(System.Boolean))
        tmp_TableReturn.Columns.Add("MaterialImportado", GetType(System.Boolean))
        tmp_TableReturn.Columns.Add("Fixo_Motor", GetType(System.Boolean))
        ' The motor descriptors are strings, while frequency and maximum RPM are Double and phases
        ' and poles are Int16.
        tmp_TableReturn.Columns.Add("Rendimento_Motor", GetType(System.String))
        tmp_TableReturn.Columns.Add("Tension_Motor", GetType(System.String))
        tmp_TableReturn.Columns.Add("Protecao_Motor", GetType(System.String))
        tmp_TableReturn.Columns.Add("Classe_Motor", GetType(System.String))
        tmp_TableReturn.Columns.Add("MarcaMot_Motor", GetType(System.String))
        tmp_TableReturn.Columns.Add("Frequencia_Motor", GetType(System.Double))
        tmp_TableReturn.Columns.Add("Fases_Motor", GetType(System.Int16))
        tmp_TableReturn.Columns.Add("RPMmax_Motor", GetType(System.Double))
        ' This is the last column, at ordinal 66 of 67.
        tmp_TableReturn.Columns.Add("Polos_Motor", GetType(System.Int16))

    End Sub

End Class
