' Collects fan-selection inputs through write-only properties, checks them, and runs a catalogue
' lookup and performance calculation whose outputs are exposed through read-only properties.
' InitializeProgram prepares folders, settings and a database connection, and InitializeSelection
' depends on it before showing the selection form and copying the chosen motor and electrical
' options and the form's three dictionaries back into this object. ExecuteSelection resolves the
' air conditions, picks a calculation procedure by the catalogue's type code, and stores the
' single result row, its curve points, optional sound and attenuation rows and named values in the
' dictionaries. Failures are reported as a numeric code mapped to text through Dictionary_Error,
' so callers set inputs, call ExecuteSelection, then read Get_ErroNumber before the result
' getters.
Imports SOLVEVIK.[Module]
Imports SOLVEVIK.Values

Public Class CLSopenAllObjects

#Region " CLASS PROPERTIES "

    ''' <summary>
    ''' Flow input; ExecuteSelection rejects zero with code 2, and the value is also handed to the
    ''' selection form as its starting flow.
    ''' </summary>
    Private Property cls_q As Double
    ''' <summary>
    ''' Pressure input; zero is rejected only for calculation type 0 (code 9), and only types 0 and
    ''' 3 pass it on to their procedures.
    ''' </summary>
    Private Property cls_hs As Double
    ''' <summary>
    ''' Air temperature; Nothing makes ExecuteSelection substitute 20 before the density is
    ''' computed.
    ''' </summary>
    Private Property cls_t As Double?
    ''' <summary>
    ''' Barometric pressure and altitude (next field) are nullable so either can be derived from the
    ''' other; when altitude is given it wins, and this value is overwritten from it.
    ''' </summary>
    Private Property cls_pb As Double?
    Private Property cls_H As Double?
    ''' <summary>
    ''' Phase and frequency come back from the selection form; a frequency of 0 makes every
    ''' procedure call use 60 instead.
    ''' </summary>
    Private Property cls_phase As Short
    Private Property cls_hz As Short
    ''' <summary>
    ''' Result code of ExecuteSelection, used as the key into Dictionary_Error; it starts at 0 and
    ''' is written only on a failed check or the noise-dimension case, so a later successful run
    ''' does not clear an earlier code.
    ''' </summary>
    Private Property cls_ErroNumber As Short
    ''' <summary>
    ''' When True, and the result row carries noise data, ExecuteSelection builds the sound spectrum
    ''' row using cls_Sound as the option string.
    ''' </summary>
    Private Property cls_SoundCalc As Boolean
    Private Property cls_arrangement As String
    Private Property cls_motorType As String
    Private Property cls_SerieLinha As String
    Private Property cls_Tamanho As String
    ''' <summary>
    ''' Folder holding the SQLite catalogue file; ExecuteSelection builds the connection string from
    ''' it, so it has to be set before that call.
    ''' </summary>
    Private Property cls_FolderDB As String
    ''' <summary>
    ''' Attenuation option string; when non-blank, the computed sound spectrum is also run through
    ''' the attenuation scale.
    ''' </summary>
    Private Property cls_Att As String
    Private Property cls_Sound As String
    ''' <summary>
    ''' Handed unchanged to the selection form; it stays 0 when never set.
    ''' </summary>
    Private Property cls_DLL As Short = 0
    Private Property cls_tension As String
    Private Property cls_degree_protection As String
    Private Property cls_isolation As String
    Private Property cls_brand As String
    Private Property cls_inverter As Boolean

    ''' <summary>
    ''' Characteristic curve points; it starts as an empty table, so callers get a table with no
    ''' rows rather than Nothing when no curve was computed, as with type 3 or a result that is not
    ''' a single row.
    ''' </summary>
    Private Property cls_char_points As DataTable = New DataTable
    ''' <summary>
    ''' Both sound rows stay Nothing unless the sound branch of ExecuteSelection runs; the
    ''' attenuation row also needs a non-blank cls_Att.
    ''' </summary>
    Private Property cls_sound_row As DataRow = Nothing
    Private Property cls_att_row As DataRow = Nothing
    ''' <summary>
    ''' The single row returned by the calculation procedure, kept whole for callers that need
    ''' columns not copied into the dictionaries.
    ''' </summary>
    Private Property cls_result As DataRow = Nothing

    ''' <summary>
    ''' Named outputs read by the Get_ properties; InitializeSelection replaces these three with the
    ''' form's dictionaries, and ExecuteSelection adds to whichever instance is current at that
    ''' time.
    ''' </summary>
    Private Property Dictionary_String As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private Property Dictionary_Decimal As Dictionary(Of String, Decimal) = New Dictionary(Of String, Decimal)
    Private Property Dictionary_Double As Dictionary(Of String, Double) = New Dictionary(Of String, Double)
    ''' <summary>
    ''' Error text by code; only ExecuteSelection fills it, so Get_Erro and
    ''' Get_ProgramDictionaryErrors see an empty map before that call.
    ''' </summary>
    Private Property Dictionary_Error As Dictionary(Of Short, String) = New Dictionary(Of Short, String)
    ''' <summary>
    ''' True only after the selection form closed with OK; it gates copying the form's choices back
    ''' into this object.
    ''' </summary>
    Private Property cls_Import As Boolean = False

#End Region

#Region " CLASS METHODS "
    ''' <summary>
    ''' Returns True when start-up has to stop and False when the program can continue, so False is
    ''' the success case. It first ensures the proposal folder, and only if that returns False does
    ''' it choose between the local SQLite route and the SQL route. The SQLite route creates
    ''' settings, reads them from the text file and tests the connection; the SQL route may refresh
    ''' the local catalogue copy and then loads settings from SQL.
    ''' </summary>
    Public Function InitializeProgram(fnTrySQLconnection As Boolean) As Boolean
        Dim InitProgram As Boolean = False
        Dim tmp_ConnectionModule As CLSconnection = New CLSconnection

        InitProgram = tmp_ConnectionModule.CreatePropostaFolder()
        PrgInfo.Add(String.Format("CLSopenAllObjects.InitializeProgram.frm_Close = {0}", InitProgram))
        PrgInfo.Add(String.Format("CLSopenAllObjects.InitializeProgram.fnTrySQLconnection = {0}", fnTrySQLconnection))
        PrgInfo.Add(String.Format("CLSopenAllObjects.InitializeProgram.Variables.SQLitePath = {0}", SQLitePath))
        PrgInfo.Add(String.Format("CLSopenAllObjects.InitializeProgram Exists(Variables.SQLitePath) = {0}", IO.Directory.Exists(SQLitePath)))
        If InitProgram = False Then
            ' The SQL route is taken only when the caller asks for it, the shared SQLite folder
            ' exists and the SQL connection test passes; AndAlso stops at the first False, so the
            ' SQL test is skipped when the flag is off or the folder is missing. Every other case
            ' falls to local SQLite.
            If Not (fnTrySQLconnection = True AndAlso IO.Directory.Exists(SQLitePath) AndAlso tmp_ConnectionModule.SQL_ControlConnection = True) Then
                '-------------------------------------------------------------------------
                InitProgram = tmp_ConnectionModule.CreateCustomSettingsFolder()
                PrgInfo.Add(String.Format("CLSopenAllObjects.tmp_ClassForm.CreateCustomSettingsFolder = {0}", InitProgram))
                ' Each later settings step runs only while InitProgram is still False, so the
                ' first step returning True skips the rest of this chain; the SQLite connection
                ' test further down runs regardless of InitProgram.
                If InitProgram = False Then
                    '-------------------------------------------------------------------------
                    InitProgram = tmp_ConnectionModule.CreateCustomSettingsTXTfile()
                    PrgInfo.Add(String.Format("CLSopenAllObjects.tmp_ClassForm.CreateCustomSettingsTXTfile = {0}", InitProgram))
                    '-------------------------------------------------------------------------
                End If
                ' Set on this route even when a settings step returned True, so code after this
                ' sees SQLite as the connection type.
                Con_Type = "SQLITE"
                PrgInfo.Add(String.Format("CLSopenAllObjects.Variables.Con_Type = {0}", Con_Type))
                If InitProgram = False Then
                    InitProgram = tmp_ConnectionModule.GetCustomValuesTXT()
                    PrgInfo.Add(String.Format("CLSopenAllObjects.tmp_ClassForm.CreateCustomSettingsTXTfile = {0}", InitProgram))
                End If
                '-------------------------------------------------------------------------
                If tmp_ConnectionModule.SQLite_ControlConnection() = False Then
                    ' When the SQLite test fails the connection form is shown so the user can
                    ' correct it, then the test is repeated once; a second failure shows a message
                    ' and makes the method return True.
                    Dim tmp_FRMconnection = New FRMconnection
                    tmp_FRMconnection.ShowDialog()
                    If Not tmp_ConnectionModule.SQLite_ControlConnection() Then
                        MsgBox("Invalids connections!", MsgBoxStyle.OkOnly, "Fan Selection")
                        InitProgram = True
                    End If
                End If
            Else
                '------------------------------------------------------------------------------------------------
                Dim tmp_LookUpModule As New ObjectLookUp
                Try
                    ' A battery status other than NoSystemBattery is taken as a machine with a
                    ' battery, and only then is the catalogue file copied to the fixed local
                    ' folder.
                    Dim batteryStatus As String = SystemInformation.PowerStatus.BatteryChargeStatus.ToString()
                    PrgInfo.Add(String.Format("CLSopenAllObjects.batteryStatus = {0}", batteryStatus))
                    If batteryStatus <> "NoSystemBattery" Then
                        '-------------------------------------------------------------------------
                        If tmp_ConnectionModule.CreateCustomSettingsFolder() = False Then
                            ' Runs only after the settings folder step returns False. When a local
                            ' copy exists it is overwritten only if the shared file's creation
                            ' time is later; when none exists a new copy is made without
                            ' overwrite. For example, a shared file created after the local one
                            ' replaces it, while an older or equally old one leaves it alone.
                            If IO.File.Exists(IO.Path.Combine(SQLitePath, "SOLVEVIK_DB.db")) Then
                                If IO.File.Exists(IO.Path.Combine("C:\SOLVEVIK", "SOLVEVIK_DB.db")) Then
                                    If IO.File.GetCreationTime(IO.Path.Combine(SQLitePath, "SOLVEVIK_DB.db")) > IO.File.GetCreationTime(IO.Path.Combine("C:\SOLVEVIK", "SOLVEVIK_DB.db")) Then
                                        My.Computer.FileSystem.CopyFile(IO.Path.Combine(SQLitePath, "SOLVEVIK_DB.db"), IO.Path.Combine("C:\SOLVEVIK", "SOLVEVIK_DB.db"), True)
                                    End If
                                Else
                                    My.Computer.FileSystem.CopyFile(IO.Path.Combine(SQLitePath, "SOLVEVIK_DB.db"), IO.Path.Combine("C:\SOLVEVIK", "SOLVEVIK_DB.db"), False)
                                End If
                            Else
                                ' The shared catalogue file is missing, so the user is warned with
                                ' lookup text 23 and start-up still continues.
                                MessageBox.Show(tmp_LookUpModule.GetText(23, Language), "Fan Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Any exception from reading the power status or copying the file is shown as
                    ' a warning and swallowed, so settings are still loaded below and InitProgram
                    ' stays False.
                    MessageBox.Show(tmp_LookUpModule.GetText(22, Language), "Fan Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                End Try
                ' Runs on the SQL route whatever happened to the copy, and its result is not
                ' checked, so this route always ends with the method returning False.
                tmp_ConnectionModule.GetCustomValuesSQL()
            End If
        End If
        Return InitProgram
    End Function


    ''' <summary>
    ''' Shows the selection form only when InitializeProgram reports it can continue; passing False
    ''' for the SQL flag sends it down the local SQLite route. The form starts from the current
    ''' flow, pressure and DLL value, and on OK the motor and electrical options and the three
    ''' dictionaries are taken from it; get_Import tells callers whether that happened.
    ''' </summary>
    Public Sub InitializeSelection()
        If Not InitializeProgram(fnTrySQLconnection:=False) Then
            Dim FRMselection As New FRMselection
            FRMselection.Set_Flow = cls_q
            FRMselection.Set_Pressure = cls_hs
            FRMselection.Set_DLL = cls_DLL
            FRMselection.ShowDialog()
            ' DialogResult is read after ShowDialog returns; any other result, such as closing the
            ' window, leaves the earlier options and dictionaries as they were.
            cls_Import = (FRMselection.DialogResult = Windows.Forms.DialogResult.OK)
            If cls_Import Then
                cls_phase = FRMselection.Get_phase()
                cls_hz = FRMselection.Get_hz()
                cls_arrangement = FRMselection.Get_arrangement
                cls_motorType = FRMselection.Get_motorType
                cls_tension = FRMselection.Get_tension
                cls_degree_protection = FRMselection.Get_degree_protection
                cls_isolation = FRMselection.Get_isolation
                cls_brand = FRMselection.Get_brand

                ' The dictionaries are replaced by the instances the form returns rather than
                ' merged, so values added by an earlier ExecuteSelection are no longer reachable
                ' through the getters.
                Dictionary_String = FRMselection.Get_Dictionary_String_Value
                Dictionary_Decimal = FRMselection.Get_Dictionary_Decimal_Value
                Dictionary_Double = FRMselection.Get_Dictionary_Double_Value
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' with the windows it owns; left to the finalizer, they fail once GDI+ has shut down.
            FRMselection.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first failure, leaving its code in
    ''' cls_ErroNumber and all outputs unchanged. On success it resolves temperature, pressure,
    ''' altitude and air density, runs the procedure chosen by the catalogue type, then fills the
    ''' result row, curve points, dictionaries and, when requested, the sound and attenuation rows.
    ''' </summary>
    Public Sub ExecuteSelection()
        ' Codes 0 to 10 have to match the numbers assigned below, since Get_Erro looks the text up
        ' by cls_ErroNumber.
        Dictionary_Error.Add(0, "All ok!")
        Dictionary_Error.Add(1, "Invalids connections!")
        Dictionary_Error.Add(2, "Flow can´t be null or 0!")
        Dictionary_Error.Add(3, "Fan line can´t be null!")
        Dictionary_Error.Add(4, "Fan size can´t be null!")
        Dictionary_Error.Add(5, "Altitude in meters can´t be negative!")
        Dictionary_Error.Add(6, "Barometric pressure must be bigger than 0!")
        Dictionary_Error.Add(7, "The fan can´t be found in data base!")
        Dictionary_Error.Add(8, "The fan has been deprecated!")
        Dictionary_Error.Add(9, "Pressure can´t be null or 0!")
        Dictionary_Error.Add(10, "Failure to inform fan dimensions for noise attenuation calculation!")

        ' Built before the connection test below; the file path is cls_FolderDB followed by the
        ' catalogue file name, so the folder has to be set first.
        CONSQLite = "Data Source=" & cls_FolderDB & "\SOLVEVIK_DB.db; Version=3; Password = SOLVEVIK_Catalogue_2026"
        Dim cls_connection As CLSconnection = New CLSconnection

        ' The checks run in this order and the first failure wins: connection, flow, line, size,
        ' altitude, pressure, then the catalogue lookups; for example, a zero flow together with a
        ' blank line reports 2, not 3.
        If cls_connection.SQLite_ControlConnection() = False Then
            cls_ErroNumber = 1
            Exit Sub
        End If
        If cls_q = 0 Then
            cls_ErroNumber = 2
            Exit Sub
        End If
        If IsNothing(cls_SerieLinha) OrElse String.IsNullOrWhiteSpace(cls_SerieLinha) Then
            cls_ErroNumber = 3
            Exit Sub
        End If
        If IsNothing(cls_Tamanho) OrElse String.IsNullOrWhiteSpace(cls_Tamanho) Then
            cls_ErroNumber = 4
            Exit Sub
        End If
        ' cls_H and cls_pb are nullable, and comparing Nothing yields Nothing, which If treats as
        ' False, so an absent altitude or pressure passes these checks; for example cls_H = -5
        ' gives code 5, while cls_H = Nothing continues.
        If cls_H < 0.0R Then
            cls_ErroNumber = 5
            Exit Sub
        End If

        If cls_pb <= 0.0R Then
            cls_ErroNumber = 6
            Exit Sub
        End If

        Dim tmp_ExecuteSelectionModule As CLSexecuteSelection = New CLSexecuteSelection
        Dim tmp_CalculateModule As CLSselection
        Dim tmp_Ro As Decimal
        Dim tmp_dtResultado As DataTable = New DataTable

        ' Looks up the catalogue entry for the line and size; only its first row is used, for the
        ' obsolete flag, the calculation type and the job number.
        Dim dtTipoCalculo As DataTable = tmp_ExecuteSelectionModule.GetTipoCalculo(cls_SerieLinha, cls_Tamanho)

        If dtTipoCalculo.Rows.Count = 0 Then
            cls_ErroNumber = 7
            Exit Sub
        End If

        If CBool(dtTipoCalculo.Rows(0)("Obsolete")) Then
            cls_ErroNumber = 8
            Exit Sub
        End If

        ' Pressure is required only for calculation type 0, even though type 3 also receives it.
        If dtTipoCalculo.Rows(0)("TipoCalculo") = 0 Then
            If cls_hs = 0 Then
                cls_ErroNumber = 9
                Exit Sub
            End If
        End If

        If IsNothing(cls_t) Then
            cls_t = 20.0R
        End If

        tmp_CalculateModule = New CLSselection

        ' Without an altitude it is derived from pressure, with pressure defaulting to 760;
        ' otherwise pressure is recomputed from altitude, so a given altitude overrides any given
        ' pressure. Both are rounded to one decimal, and this rounded pb is the value later stored
        ' under the pb key.
        If IsNothing(cls_H) Then
            If IsNothing(cls_pb) Then cls_pb = 760.0R
            cls_H = Math.Round(tmp_CalculateModule.CalculateH(cls_pb), 1)
        Else
            cls_pb = Math.Round(tmp_CalculateModule.CalculatePb(cls_H), 1)
        End If

        ' Air density from the resolved pressure and temperature; every procedure below takes it.
        tmp_Ro = tmp_CalculateModule.CalculateRo(cls_pb, cls_t, 287.04R)


        ' Dispatches on the catalogue's type code; there is no Case Else, so an unknown type
        ' leaves the empty table created above, nothing further is recorded and the error code is
        ' not changed.
        Select Case dtTipoCalculo.Rows(0)("TipoCalculo")
            ' Every procedure gets 60 when the frequency is 0; for example cls_hz = 50 passes 50,
            ' while an unset cls_hz passes 60.
            Case 0
                'Profile X Diameter - Needs hs and HT
                tmp_dtResultado = tmp_CalculateModule.CalculateProcedure0(dtTipoCalculo.Rows(0)("NJOB"), cls_q, tmp_Ro, cls_hs, IIf(cls_hz = 0, 60, cls_hz), cls_Tamanho, cls_inverter, cls_arrangement)

            Case 1
                'Profile F Diameter
                tmp_dtResultado = tmp_CalculateModule.CalculateProcedure1(dtTipoCalculo.Rows(0)("NJOB"), cls_q, tmp_Ro, IIf(cls_hz = 0, 60, cls_hz), cls_Tamanho)

            Case 2
                'Profile G Diameter
                tmp_dtResultado = tmp_CalculateModule.CalculateProcedure2(dtTipoCalculo.Rows(0)("NJOB"), cls_q, tmp_Ro, IIf(cls_hz = 0, 60, cls_hz), cls_Tamanho)

            ' Type 3 also takes the arrangement and two trailing zeros, and later gets no curve.
            Case 3
                'Profile L Diameter - Needs hs and HT  
                tmp_dtResultado = tmp_CalculateModule.CalculateProcedure3(dtTipoCalculo.Rows(0)("NJOB"), cls_q, tmp_Ro, cls_hs, IIf(cls_hz = 0, 60, cls_hz), cls_Tamanho, cls_arrangement, 0, 0)
        End Select

        ' Results are recorded only when the procedure returns exactly one row; zero or several
        ' rows leave every output untouched and set no error code.
        If tmp_dtResultado.Rows.Count = 1 Then
            ' The rounded pressure is stored first, so Get_pb reflects a value derived from
            ' altitude rather than the caller's input.
            Dictionary_Decimal.Add("pb", cls_pb)

            ' The description is built from the fan line and size plus the NANG, CLS and RC
            ' columns of the result row; a type that leaves them empty gets the form's defaults.
            Dictionary_String.Add("FanDesc", tmp_CalculateModule.FanDesc(cls_SerieLinha, cls_Tamanho, IIf(IsDBNull(tmp_dtResultado.Rows(0)("NANG")), 0, tmp_dtResultado.Rows(0)("NANG")), IIf(IsDBNull(tmp_dtResultado.Rows(0)("CLS")), 0, tmp_dtResultado.Rows(0)("CLS")), IIf(IsDBNull(tmp_dtResultado.Rows(0)("RC")), Nothing, tmp_dtResultado.Rows(0)("RC"))))
            cls_result = tmp_dtResultado.Rows(0)
            Dim tmp_Curve As CLScurve = New CLScurve
            ' The curve method depends on the type: type 1 passes 2 as an extra argument, type 2
            ' passes two local Double variables, and type 0 runs the noise calculation on the
            ' result table first.
            If dtTipoCalculo.Rows(0)("TipoCalculo") = 1 Then
                cls_char_points = tmp_Curve.CalculateCurve1(tmp_dtResultado.Rows(0), 2)
            ElseIf dtTipoCalculo.Rows(0)("TipoCalculo") = 2 Then
                Dim Y As Double
                Dim XYP As Double
                cls_char_points = tmp_Curve.CalculateCurve2(tmp_dtResultado.Rows(0), Y, XYP)
            ElseIf dtTipoCalculo.Rows(0)("TipoCalculo") = 0 Then
                Dim tmp_Noise As CLSnoise = New CLSnoise
                ' The noise calculation works on the whole result table before the curve, and the
                ' CalcAtenRuido and DimensionsOk columns of its first row are read right after it.
                tmp_Noise.CalculateNoise("T", 3, "A", tmp_dtResultado)
                ' Code 10 is recorded but processing continues, so curve points, dictionary values
                ' and sound rows are still filled; a non-zero code here does not mean the outputs
                ' are empty.
                If CBool(tmp_dtResultado.Rows(0)("CalcAtenRuido")) AndAlso Not CBool(tmp_dtResultado.Rows(0)("DimensionsOk")) Then cls_ErroNumber = 10

                cls_char_points = tmp_Curve.CalculateCurve0(tmp_dtResultado.Rows(0), 0, 0, 0, 0)
            ElseIf dtTipoCalculo.Rows(0)("TipoCalculo") = 3 Then

            End If
            ' Copies the first row's non-null columns into the dictionaries by name, the listed
            ' ones as Decimal and rwa as Double; other columns and any listed column holding
            ' DBNull are left out, and the matching getter then returns Nothing.
            For Each tmp_Column As DataColumn In tmp_dtResultado.Columns
                If IsDBNull(tmp_dtResultado.Rows(0)(tmp_Column)) Then Continue For
                Select Case tmp_Column.ColumnName
                    Case "hs", "HSST", "HT", "HTST", "PABSE", "PABST", "q", "R2", "REND", "Ro", "t", "VD", "VP"
                        Dictionary_Decimal.Add(tmp_Column.ColumnName, tmp_dtResultado.Rows(0)(tmp_Column.ColumnName))

                    Case "rwa"
                        Dictionary_Double.Add(tmp_Column.ColumnName, tmp_dtResultado.Rows(0)(tmp_Column.ColumnName))
                End Select
            Next

            ' The sound spectrum is computed only when sound is requested, the type carries noise
            ' data and a sound option string is given. Otherwise the sound row and attenuation row
            ' stay Nothing.
            If cls_SoundCalc = True AndAlso Not IsDBNull(tmp_dtResultado.Rows(0)("NJOBruido")) AndAlso Not IsDBNull(tmp_dtResultado.Rows(0)("DF")) Then
                ' A blank sound option string skips all sound work even when sound is requested.
                If Not IsNothing(cls_Sound) AndAlso Not String.IsNullOrWhiteSpace(cls_Sound) Then

                    ' Builds a one-row table in the layout CalculateNoise takes: the operating and
                    ' dimension values are copied from the result row, while Ponto, the frequency
                    ' bands, BFI, rwa and B1 to B8 start as DBNull.
                    Dim tmp_pointsForSound As DataTable = New DataTable
                    tmp_pointsForSound.Columns.Add("q", Type.GetType("System.Decimal"))
                    tmp_pointsForSound.Columns.Add("CHARS", Type.GetType("System.String"))
                    tmp_pointsForSound.Columns.Add("HT", Type.GetType("System.Decimal"))
                    tmp_pointsForSound.Columns.Add("REND", Type.GetType("System.Decimal"))
                    tmp_pointsForSound.Columns.Add("R2", Type.GetType("System.Decimal"))
                    tmp_pointsForSound.Columns.Add("VDD", Type.GetType("System.Decimal"))
                    tmp_pointsForSound.Columns.Add("NJOBruido", Type.GetType("System.Int16"))
                    tmp_pointsForSound.Columns.Add("EspessuraAten", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("CalcAtenRuido", Type.GetType("System.Boolean"))
                    tmp_pointsForSound.Columns.Add("QtVentil", Type.GetType("System.Int16"))
                    tmp_pointsForSound.Columns.Add("DF", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Ponto", Type.GetType("System.String"))
                    tmp_pointsForSound.Columns.Add("HZ63", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ125", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ250", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ500", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ1000", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ2000", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ4000", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("HZ8000", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("BFI", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("rwa", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B1", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B2", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B3", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B4", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B5", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B6", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B7", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("B8", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_Alt", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_Comp", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_Larg", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_X_Desc", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_Y_Desc", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_X_Asp", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("Gab_Y_Asp", Type.GetType("System.Double"))
                    tmp_pointsForSound.Columns.Add("DimensionsOk", Type.GetType("System.Boolean"))
                    tmp_pointsForSound.Columns.Add("CalcManta", Type.GetType("System.Boolean"))

                    ' Every copied column has to exist in the result row, or the item lookup
                    ' throws.
                    Dim Row_NR As DataRow = tmp_pointsForSound.NewRow
                    Row_NR.Item("q") = tmp_dtResultado.Rows(0).Item("q")
                    Row_NR.Item("CHARS") = tmp_dtResultado.Rows(0).Item("CHARS")
                    Row_NR.Item("HT") = tmp_dtResultado.Rows(0).Item("HT")
                    Row_NR.Item("REND") = tmp_dtResultado.Rows(0).Item("REND")
                    Row_NR.Item("R2") = tmp_dtResultado.Rows(0).Item("R2")
                    Row_NR.Item("VDD") = tmp_dtResultado.Rows(0).Item("VDD")
                    Row_NR.Item("NJOBruido") = tmp_dtResultado.Rows(0).Item("NJOBruido")
                    Row_NR.Item("EspessuraAten") = tmp_dtResultado.Rows(0).Item("EspessuraAten")
                    Row_NR.Item("CalcAtenRuido") = tmp_dtResultado.Rows(0).Item("CalcAtenRuido")
                    Row_NR.Item("QtVentil") = tmp_dtResultado.Rows(0).Item("QtVentil")
                    Row_NR.Item("DF") = tmp_dtResultado.Rows(0).Item("DF")
                    Row_NR.Item("Gab_Alt") = tmp_dtResultado.Rows(0).Item("Gab_Alt")
                    Row_NR.Item("Gab_Comp") = tmp_dtResultado.Rows(0).Item("Gab_Comp")
                    Row_NR.Item("Gab_Larg") = tmp_dtResultado.Rows(0).Item("Gab_Larg")
                    Row_NR.Item("Gab_X_Desc") = tmp_dtResultado.Rows(0).Item("Gab_X_Desc")
                    Row_NR.Item("Gab_Y_Desc") = tmp_dtResultado.Rows(0).Item("Gab_Y_Desc")
                    Row_NR.Item("Gab_X_Asp") = tmp_dtResultado.Rows(0).Item("Gab_X_Asp")
                    Row_NR.Item("Gab_Y_Asp") = tmp_dtResultado.Rows(0).Item("Gab_Y_Asp")
                    Row_NR.Item("DimensionsOk") = tmp_dtResultado.Rows(0).Item("DimensionsOk")
                    Row_NR.Item("CalcManta") = tmp_dtResultado.Rows(0).Item("CalcManta")
                    tmp_pointsForSound.Rows.Add(Row_NR)

                    'Obtenção e adição do espectro sonoro total no ponto de máximo rendimento. 
                    Dim cls_Noise As CLSnoise = New CLSnoise
                    ' The frequency bands and B1 to B8 are read back from this row after the call,
                    ' and the whole row is kept as the sound result.
                    cls_Noise.CalculateNoise("O", 0, cls_Sound, tmp_pointsForSound)
                    cls_sound_row = tmp_pointsForSound.Rows(0)
                    ' The attenuation scale runs only with a non-blank attenuation option, on a
                    ' second one-row table holding the band values, the attenuation flag and
                    ' thickness, and B1 to B8; rwe and rweFONTE start as DBNull.
                    If Not IsNothing(cls_Att) AndAlso Not String.IsNullOrWhiteSpace(cls_Att) Then
                        Dim tmp_dtRWe As New DataTable
                        tmp_dtRWe.Columns.Add("HZ63", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ125", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ250", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ500", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ1000", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ2000", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ4000", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("HZ8000", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("rwe", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("CalcAtenRuido", Type.GetType("System.Boolean"))
                        tmp_dtRWe.Columns.Add("EspessuraAten", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B1", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B2", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B3", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B4", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B5", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B6", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B7", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("B8", Type.GetType("System.Double"))
                        tmp_dtRWe.Columns.Add("rweFONTE", Type.GetType("System.Double"))

                        Dim Row_NEW As DataRow = tmp_dtRWe.NewRow
                        Row_NEW.Item("HZ63") = tmp_pointsForSound.Rows(0).Item("HZ63")
                        Row_NEW.Item("HZ125") = tmp_pointsForSound.Rows(0).Item("HZ125")
                        Row_NEW.Item("HZ250") = tmp_pointsForSound.Rows(0).Item("HZ250")
                        Row_NEW.Item("HZ500") = tmp_pointsForSound.Rows(0).Item("HZ500")
                        Row_NEW.Item("HZ1000") = tmp_pointsForSound.Rows(0).Item("HZ1000")
                        Row_NEW.Item("HZ2000") = tmp_pointsForSound.Rows(0).Item("HZ2000")
                        Row_NEW.Item("HZ4000") = tmp_pointsForSound.Rows(0).Item("HZ4000")
                        Row_NEW.Item("HZ8000") = tmp_pointsForSound.Rows(0).Item("HZ8000")
                        Row_NEW.Item("CalcAtenRuido") = tmp_pointsForSound.Rows(0).Item("CalcAtenRuido")
                        Row_NEW.Item("EspessuraAten") = tmp_pointsForSound.Rows(0).Item("EspessuraAten")
                        Row_NEW.Item("B1") = tmp_pointsForSound.Rows(0).Item("B1")
                        Row_NEW.Item("B2") = tmp_pointsForSound.Rows(0).Item("B2")
                        Row_NEW.Item("B3") = tmp_pointsForSound.Rows(0).Item("B3")
                        Row_NEW.Item("B4") = tmp_pointsForSound.Rows(0).Item("B4")
                        Row_NEW.Item("B5") = tmp_pointsForSound.Rows(0).Item("B5")
                        Row_NEW.Item("B6") = tmp_pointsForSound.Rows(0).Item("B6")
                        Row_NEW.Item("B7") = tmp_pointsForSound.Rows(0).Item("B7")
                        Row_NEW.Item("B8") = tmp_pointsForSound.Rows(0).Item("B8")
                        tmp_dtRWe.Rows.Add(Row_NEW)

                        cls_Noise.CalculateAttenuationScale(cls_Att, tmp_dtRWe)

                        ' The first row of this table, as it stands after the attenuation call,
                        ' becomes the attenuation result.
                        cls_att_row = tmp_dtRWe.Rows(0)
                    End If

                End If
            End If
        End If

    End Sub

#End Region

#Region " GET AND SET METHOTS "
    ''' <summary>
    ''' Each write-only input stores its value with no checking; validation happens only inside
    ''' ExecuteSelection.
    ''' </summary>
    Public WriteOnly Property set_q As Double
        Set(ByVal value As Double)
            cls_q = value
        End Set
    End Property
    Public WriteOnly Property set_hs As Double
        Set(ByVal value As Double)
            cls_hs = value
        End Set
    End Property
    Public WriteOnly Property set_t As Double?
        Set(ByVal value As Double?)
            cls_t = value
        End Set
    End Property
    Public WriteOnly Property set_pb As Double?
        Set(ByVal value As Double?)
            cls_pb = value
        End Set
    End Property
    Public WriteOnly Property set_H As Double?
        Set(ByVal value As Double?)
            cls_H = value
        End Set
    End Property
    Public WriteOnly Property set_SerieLinha As String
        Set(ByVal value As String)
            cls_SerieLinha = value
        End Set
    End Property
    Public WriteOnly Property set_Tamanho As String
        Set(ByVal value As String)
            cls_Tamanho = value
        End Set
    End Property

    Public WriteOnly Property set_phase As Short
        Set(Value As Short)
            cls_phase = Value
        End Set
    End Property

    Public WriteOnly Property set_hz As Short
        Set(Value As Short)
            cls_hz = Value
        End Set
    End Property

    Public WriteOnly Property set_arrangement As String
        Set(value As String)
            cls_arrangement = value
        End Set
    End Property

    Public WriteOnly Property set_motorType As String
        Set(value As String)
            cls_motorType = value
        End Set
    End Property

    Public WriteOnly Property set_FolderDB As String
        Set(value As String)
            cls_FolderDB = value
        End Set
    End Property

    Public WriteOnly Property set_Att As String
        Set(value As String)
            cls_Att = value
        End Set
    End Property

    Public WriteOnly Property set_Sound As String
        Set(value As String)
            cls_Sound = value
        End Set
    End Property
    Public WriteOnly Property set_SoundCalc As Boolean
        Set(value As Boolean)
            cls_SoundCalc = value
        End Set
    End Property

    Public WriteOnly Property set_DLL As Short
        Set(value As Short)
            cls_DLL = value
        End Set
    End Property

    Public WriteOnly Property set_inverter As Boolean
        Set(value As Boolean)
            cls_inverter = value
        End Set
    End Property

    ''' <summary>
    ''' These untyped getters return Object and read options that only InitializeSelection fills, so
    ''' they hold Nothing or 0 until the form has returned OK.
    ''' </summary>
    Public ReadOnly Property get_phase
        Get
            Return cls_phase
        End Get
    End Property

    Public ReadOnly Property get_hz
        Get
            Return cls_hz
        End Get
    End Property

    Public ReadOnly Property get_tension
        Get
            Return cls_tension
        End Get
    End Property

    Public ReadOnly Property get_degree_protection
        Get
            Return cls_degree_protection
        End Get
    End Property

    Public ReadOnly Property get_isolation
        Get
            Return cls_isolation
        End Get
    End Property

    Public ReadOnly Property get_brand
        Get
            Return cls_brand
        End Get
    End Property

    Public ReadOnly Property get_arrangement
        Get
            Return cls_arrangement
        End Get
    End Property

    Public ReadOnly Property get_motorType
        Get
            Return cls_motorType
        End Get
    End Property

    Public ReadOnly Property get_Import
        Get
            Return cls_Import
        End Get
    End Property

    ''' <summary>
    ''' Unlike the result getters below this lookup has no catch, so it throws when the serie key is
    ''' absent; this class never adds that key itself.
    ''' </summary>
    Public ReadOnly Property get_serie
        Get
            Return Dictionary_String("serie")
        End Get
    End Property

    ''' <summary>
    ''' Returns a fixed text, separate from str_Version, which is read from the assembly.
    ''' </summary>
    Public ReadOnly Property Get_Version
        Get
            Return "4.0 (0.274)"
        End Get
    End Property

    ''' <summary>
    ''' Each result getter reads one dictionary key written by ExecuteSelection and returns Nothing
    ''' when the key is missing, for example after a failed check or when that result column was
    ''' DBNull.
    ''' </summary>
    Public ReadOnly Property Get_hs
        Get
            Try
                Return Dictionary_Decimal("hs")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_HSST
        Get
            Try
                Return Dictionary_Decimal("HSST")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_HT
        Get
            Try
                Return Dictionary_Decimal("HT")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_HTST
        Get
            Try
                Return Dictionary_Decimal("HTST")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property Get_PABSE
        Get
            Try
                Return Dictionary_Decimal("PABSE")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    Public ReadOnly Property Get_PABST
        Get
            Try
                Return Dictionary_Decimal("PABST")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Holds the one-decimal pressure resolved in ExecuteSelection, not the raw input.
    ''' </summary>
    Public ReadOnly Property Get_pb
        Get
            Try
                Return Dictionary_Decimal("pb")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_q
        Get
            Try
                Return Dictionary_Decimal("q")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_R2
        Get
            Try
                Return Dictionary_Decimal("R2")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_REND
        Get
            Try
                Return Dictionary_Decimal("REND")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_Ro
        Get
            Try
                Return Dictionary_Decimal("Ro")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Reads the Double dictionary, where rwa is the only key the column loop stores.
    ''' </summary>
    Public ReadOnly Property Get_rwa
        Get
            Try
                Return Dictionary_Double("rwa")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_t
        Get
            Try
                Return Dictionary_Decimal("t")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_VD
        Get
            Try
                Return Dictionary_Decimal("VD")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_VP
        Get
            Try
                Return Dictionary_Decimal("VP")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' FanDesc is added only when the procedure returned a single row.
    ''' </summary>
    Public ReadOnly Property Get_FanDesc
        Get
            Try
                Return Dictionary_String("FanDesc")
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property Get_char_points
        Get
            Return cls_char_points
        End Get
    End Property

    ''' <summary>
    ''' Nothing unless sound was requested, the result had noise data and a sound option was given.
    ''' </summary>
    Public ReadOnly Property Get_sound_row
        Get
            Return cls_sound_row
        End Get
    End Property

    Public ReadOnly Property Get_att_row
        Get
            Return cls_att_row
        End Get
    End Property

    Public ReadOnly Property Get_result
        Get
            Return cls_result
        End Get
    End Property

    Public ReadOnly Property Get_ErroNumber
        Get
            Return cls_ErroNumber
        End Get
    End Property

    ''' <summary>
    ''' Needs ExecuteSelection to have filled the map first; code 0 maps to the all-ok text.
    ''' </summary>
    Public ReadOnly Property Get_Erro
        Get
            Return Dictionary_Error(cls_ErroNumber)
        End Get
    End Property

    Public ReadOnly Property Get_ProgramDictionaryErrors
        Get
            Return Dictionary_Error
        End Get
    End Property

#End Region

#Region " PROPERTIES "
#Region " Assembly Info "
    ''' <summary>
    ''' Falls back to the assembly name without its extension when no title is set.
    ''' </summary>
    Public ReadOnly Property str_Title As Object
        Get
            If My.Application.Info.Title <> "" Then
                Return My.Application.Info.Title
            Else
                Return System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If
        End Get
    End Property

    Public ReadOnly Property str_Version As Object
        Get
            Return My.Application.Info.Version.Major.ToString + "." + My.Application.Info.Version.Minor.ToString + " (" + My.Application.Info.Version.Build.ToString + "." + My.Application.Info.Version.Revision.ToString + ")"
        End Get
    End Property

    ''' <summary>
    ''' These return the assembly attributes as they are, with no fallback when empty.
    ''' </summary>
    Public ReadOnly Property str_Copyright As Object
        Get
            Return My.Application.Info.Copyright
        End Get
    End Property

    Public ReadOnly Property str_Company As Object
        Get
            Return My.Application.Info.CompanyName
        End Get
    End Property

    Public ReadOnly Property str_Product As Object
        Get
            Return My.Application.Info.Description
        End Get
    End Property
#End Region

#End Region
End Class
