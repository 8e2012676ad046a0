Imports SOLVEVIK.Values
Imports SOLVEVIK.Access

Public Class ObjectLookUp

    ''' <summary>
    ''' Shared by every method: each one overwrites CommandText and clears or re-adds Parameters
    ''' before executing, so the command's contents are only meaningful for the duration of the
    ''' current call.
    ''' </summary>
    Private tmp_SQLcommand As New SqlClient.SqlCommand
    ''' <summary>
    ''' SQLite counterpart of the command above; SQLite queries name tables as schema_table (e.g.
    ''' BREasyVent_T_Un) where SQL Server uses schema.table (BREasyVent.T_Un).
    ''' </summary>
    Private tmp_SQLitecommand As New SQLite.SQLiteCommand


    ''' <summary>
    ''' Returns the units of one unit type for a combo or grid, ordered by the language column.
    ''' fn_Language is spliced in as a column name, so both that column and the same name plus "un"
    ''' must exist in T_Un; a row with those columns holding "a" and "b" yields Text = "a (b)" and
    ''' TextUn = "b".
    ''' </summary>
    Public Function GetUnTable(ByVal fn_IdUnType As Int16, ByVal fn_Language As String) As DataTable

        ' Stays an empty DataTable when Con_Type matches neither branch below.
        GetUnTable = New DataTable

        ' Con_Type is upper-cased first, so "sql", "Sql" and "SQL" all select the same branch.
        Select Case Variables.Con_Type.ToUpper
            Case "SQL"

                ' SQL Server concatenates with +, so a NULL in either language column normally
                ' makes the whole Text value NULL.
                tmp_SQLcommand.CommandText = "
SELECT IdUn, " & fn_Language & " + ' (' + " & fn_Language & "un + ')' AS [Text], " & fn_Language & "un AS [TextUn], CoefToMultiple, CoefToAdd, IdUnType
FROM BREasyVent.T_Un WITH(NOLOCK)
WHERE IdUnType = @IdUnType
ORDER BY " & fn_Language

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@IdUnType", SqlDbType.SmallInt).Value = fn_IdUnType
                GetUnTable = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"

                ' Same query for SQLite, using || for concatenation and no table hints.
                tmp_SQLitecommand.CommandText = "
SELECT IdUn, " & fn_Language & " || ' (' || " & fn_Language & "un || ')' AS [Text], " & fn_Language & "un AS [TextUn], CoefToMultiple, CoefToAdd, IdUnType
FROM BREasyVent_T_Un
WHERE IdUnType = @IdUnType
ORDER BY " & fn_Language

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@IdUnType", DbType.Int16).Value = fn_IdUnType
                GetUnTable = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

    End Function

    ''' <summary>
    ''' Records that a table was edited by stamping DeteEdition with the server time, inserting the
    ''' row when it does not exist yet. It runs only on SQL Server, whatever Con_Type is. Returns
    ''' True when the update touched a row or the insert added one.
    ''' </summary>
    Public Function SetEditTable(ByVal fn_TABLE_CATALOG As String, ByVal fn_TABLE_SCHEMA As String, ByVal fn_TABLE_NAME As String) As Boolean

        tmp_SQLcommand.CommandText = "UPDATE BREasyVent.T_TablesEdition SET DeteEdition = GETDATE() WHERE TABLE_CATALOG = @TABLE_CATALOG AND TABLE_SCHEMA = @TABLE_SCHEMA AND TABLE_NAME = @TABLE_NAME"
        tmp_SQLcommand.Parameters.Clear()
        tmp_SQLcommand.Parameters.Add("@TABLE_CATALOG", SqlDbType.NVarChar, 128).Value = fn_TABLE_CATALOG
        tmp_SQLcommand.Parameters.Add("@TABLE_SCHEMA", SqlDbType.NVarChar, 128).Value = fn_TABLE_SCHEMA
        tmp_SQLcommand.Parameters.Add("@TABLE_NAME", SqlDbType.NVarChar, 128).Value = fn_TABLE_NAME
        ' The result is compared to zero as an affected-row count; zero means no row exists yet
        ' for this catalog, schema and name.
        If SelNoQuerySQL.sel(tmp_SQLcommand) = 0 Then
            ' Only the text changes, so the three parameters added for the UPDATE are reused by
            ' the INSERT.
            tmp_SQLcommand.CommandText = "INSERT INTO BREasyVent.T_TablesEdition (TABLE_CATALOG,TABLE_SCHEMA,TABLE_NAME) VALUES (@TABLE_CATALOG,@TABLE_SCHEMA,@TABLE_NAME)"
            SetEditTable = SelNoQuerySQL.sel(tmp_SQLcommand) > 0
        Else
            SetEditTable = True
        End If

    End Function

    ''' <summary>
    ''' Configures one grid column from T_Columns joined to the per-form, per-procedure row in
    ''' T_ColumnsForm. sb_Column is late bound, so it must expose DataGridViewColumn-style members
    ''' (HeaderCell, DefaultCellStyle, SortMode, MinimumWidth) or a run-time error follows.
    ''' </summary>
    Public Sub InitializeDataGridColumn(ByVal fn_Procedure As Int16, ByVal sb_FormName As String, ByVal sb_ColumnName As String, ByRef sb_Column As Object)

        Dim tmp_DT As New DataTable

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                ' The language comes from Variables.Language rather than a parameter; ISNULL keeps
                ' the text, tooltip and format columns from arriving as DBNull when they are
                ' assigned to string properties.
                tmp_SQLcommand.CommandText = "
SELECT ISNULL([F1].[" & Variables.Language & "],'') AS [Text],ISNULL([F1].[ToolText" & Variables.Language & "],'') AS [ToolText],[F1].[Filterable],[F1].[Width],[F1].[SortMode],[F1].[Alignment],
    ISNULL([F1].[Format],'') AS [Format],[F1].[ReadOnly],[F2].[Visible],[F1].[BackColorRed],[F1].[BackColorGreen],[F1].[BackColorBlue],
    [F1].[BackColorRedDefault],[F1].[BackColorGreenDefault],[F1].[BackColorBlueDefault],[F1].[ForeColorRed],[F1].[ForeColorGreen], [F1].[ForeColorBlue]
FROM BREasyVent.T_Columns AS F1 WITH(NOLOCK)
	INNER JOIN BREasyVent.T_ColumnsForm AS F2 WITH(NOLOCK)
		ON F1.ColumnName = F2.ColumnName
WHERE F1.ColumnName = @ColumnName AND F2.FormName = @FormName AND F2.[Procedure] = @Procedure"

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@FormName", SqlDbType.NVarChar, 30).Value = sb_FormName
                tmp_SQLcommand.Parameters.Add("@ColumnName", SqlDbType.NVarChar, 30).Value = sb_ColumnName
                tmp_SQLcommand.Parameters.Add("@Procedure", SqlDbType.SmallInt).Value = fn_Procedure
                tmp_DT = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "
SELECT IFNULL([F1].[" & Variables.Language & "],'') AS [Text],IFNULL([F1].[ToolText" & Variables.Language & "],'') AS [ToolText],[F1].[Filterable],[F1].[Width],[F1].[SortMode],[F1].[Alignment],
    IFNULL([F1].[Format],'') AS [Format],[F1].[ReadOnly],[F2].[Visible],[F1].[BackColorRed],[F1].[BackColorGreen],[F1].[BackColorBlue],
    [F1].[BackColorRedDefault],[F1].[BackColorGreenDefault],[F1].[BackColorBlueDefault],[F1].[ForeColorRed],[F1].[ForeColorGreen],[F1].[ForeColorBlue]
FROM BREasyVent_T_Columns AS F1
    INNER JOIN BREasyVent_T_ColumnsForm AS F2
        ON F1.ColumnName = F2.ColumnName
WHERE F1.ColumnName = @ColumnName AND F2.FormName = @FormName AND F2.[Procedure] = @Procedure"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@FormName", DbType.AnsiString, 30).Value = sb_FormName
                tmp_SQLitecommand.Parameters.Add("@ColumnName", DbType.AnsiString, 30).Value = sb_ColumnName
                tmp_SQLitecommand.Parameters.Add("@Procedure", DbType.Int16).Value = fn_Procedure
                tmp_DT = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

        End Select

        ' Exactly one matching row is required; no row or duplicate rows both hide the column.
        If tmp_DT.Rows.Count = 1 Then

            ' Visible is coerced to Boolean through late binding.
            If tmp_DT.Rows(0).Item("Visible") Then
                sb_Column.Visible = True
                sb_Column.HeaderText = tmp_DT.Rows(0).Item("Text")
                sb_Column.ToolTipText = tmp_DT.Rows(0).Item("ToolText")
                ' The stored Alignment number is converted to the alignment enum, so it has to be
                ' a valid DataGridViewContentAlignment value.
                sb_Column.HeaderCell.Style.Alignment = tmp_DT.Rows(0).Item("Alignment")
                sb_Column.DefaultCellStyle.Alignment = tmp_DT.Rows(0).Item("Alignment")
                sb_Column.SortMode = tmp_DT.Rows(0).Item("SortMode")
                ' The Filterable flag is stored in Tag rather than in a dedicated property.
                sb_Column.Tag = tmp_DT.Rows(0).Item("Filterable")
                sb_Column.Width = tmp_DT.Rows(0).Item("Width")
                sb_Column.DefaultCellStyle.Format = tmp_DT.Rows(0).Item("Format")
                sb_Column.ReadOnly = tmp_DT.Rows(0).Item("ReadOnly")
                ' In default-colour mode only the header background changes, using the *Default
                ' colour columns, and the header text colour is left alone. Otherwise both the
                ' header background and text colours come from the custom columns.
                If Variables.DefaultColor Then
                    sb_Column.HeaderCell.Style.BackColor = Color.FromArgb(tmp_DT.Rows(0).Item("BackColorRedDefault"), tmp_DT.Rows(0).Item("BackColorGreenDefault"), tmp_DT.Rows(0).Item("BackColorBlueDefault"))
                Else
                    sb_Column.HeaderCell.Style.BackColor = Color.FromArgb(tmp_DT.Rows(0).Item("BackColorRed"), tmp_DT.Rows(0).Item("BackColorGreen"), tmp_DT.Rows(0).Item("BackColorBlue"))
                    sb_Column.HeaderCell.Style.ForeColor = Color.FromArgb(tmp_DT.Rows(0).Item("ForeColorRed"), tmp_DT.Rows(0).Item("ForeColorGreen"), tmp_DT.Rows(0).Item("ForeColorBlue"))
                End If
            Else
                ' Hidden columns are also shrunk to their minimum width.
                sb_Column.Visible = False
                sb_Column.Width = sb_Column.MinimumWidth
            End If

        Else
            sb_Column.Visible = False
            sb_Column.Width = sb_Column.MinimumWidth
        End If

    End Sub

    ''' <summary>
    ''' Returns the translation of a numeric text code in the given language column. The result is
    ''' Nothing when Con_Type matches neither branch.
    ''' </summary>
    Public Function GetText(ByVal fn_TextCode As Int16, ByVal fn_Language As String) As String

        Select Case Variables.Con_Type.ToUpper
            Case "SQL"

                tmp_SQLcommand.CommandText = "SELECT " & fn_Language & " FROM BREasyVent.T_Text WITH(NOLOCK) WHERE TextCode = @TextCode"
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@TextCode", SqlDbType.SmallInt).Value = fn_TextCode
                GetText = SelScalarSQL.sel(tmp_SQLcommand)

            Case "SQLITE"

                tmp_SQLitecommand.CommandText = "SELECT " & fn_Language & " FROM BREasyVent_T_Text WHERE TextCode = @TextCode"
                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@TextCode", DbType.Int16).Value = fn_TextCode
                GetText = SelScalarSQLite.sel(tmp_SQLitecommand)

        End Select

    End Function

    ''' <summary>
    ''' Reads the two conversion coefficients of one unit. The query filters on IdUn even though the
    ''' parameter is named sb_IdUnType, so callers pass a unit id. When not exactly one row is found
    ''' the outputs fall back to 1 and 0.
    ''' </summary>
    Public Sub GetUn(ByVal sb_IdUnType As Int16, ByRef sb_CoefToMultiple As Double, ByRef sb_CoefToAdd As Double)

        Try

            Dim tmp_DT As New DataTable

            Select Case Variables.Con_Type.ToUpper
                Case "SQL"
                    tmp_SQLcommand.CommandText = "SELECT CoefToMultiple, CoefToAdd FROM BREasyVent.T_Un WITH(NOLOCK) WHERE IdUn = @IdUn"

                    tmp_SQLcommand.Parameters.Clear()
                    tmp_SQLcommand.Parameters.Add("@IdUn", SqlDbType.SmallInt).Value = sb_IdUnType
                    tmp_DT = SelReaderSQL.SelDataTable(tmp_SQLcommand)

                Case "SQLITE"
                    tmp_SQLitecommand.CommandText = "SELECT CoefToMultiple, CoefToAdd FROM BREasyVent_T_Un WHERE IdUn = @IdUn"

                    tmp_SQLitecommand.Parameters.Clear()
                    tmp_SQLitecommand.Parameters.Add("@IdUn", DbType.Int16).Value = sb_IdUnType
                    tmp_DT = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

            End Select

            If tmp_DT.Rows.Count = 1 Then
                sb_CoefToMultiple = tmp_DT.Rows(0).Item("CoefToMultiple")
                sb_CoefToAdd = tmp_DT.Rows(0).Item("CoefToAdd")
            Else
                sb_CoefToMultiple = 1
                sb_CoefToAdd = 0
            End If

        Catch ex As Exception
            ' After an exception the ByRef outputs keep whatever they held before the failing
            ' step, because the Catch block assigns nothing.
            MessageBox.Show("ponto 1: " & ex.Message)


        End Try

    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object. The whole query is assembled from
    ''' the four strings with no parameters, so fn_Where must be a complete SQL predicate. Any
    ''' failure is swallowed and the function returns 0, as it also does for an unknown Con_Type.
    ''' </summary>
    Public Function GetInt32(ByVal fn_ColumnName As String, ByVal fn_TableSchema As String, ByVal fn_TableName As String, ByVal fn_Where As String)

        GetInt32 = 0
        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT " & fn_ColumnName & " FROM " & fn_TableSchema & "." & fn_TableName & " WITH(NOLOCK) WHERE " & fn_Where
                tmp_SQLcommand.Parameters.Clear()
                Try
                    GetInt32 = SelScalarSQL.selInt32(tmp_SQLcommand)
                Catch ex As Exception
                End Try

            Case "SQLITE"
                ' The schema and table are joined with an underscore here, e.g. "BREasyVent" and
                ' "T_Un" give BREasyVent_T_Un, matching the SQLite naming used throughout.
                tmp_SQLitecommand.CommandText = "SELECT " & fn_ColumnName & " FROM " & fn_TableSchema & "_" & fn_TableName & " WHERE " & fn_Where
                tmp_SQLitecommand.Parameters.Clear()
                Try
                    GetInt32 = SelScalarSQLite.selInt32(tmp_SQLitecommand)
                Catch ex As Exception
                End Try
        End Select

    End Function

    ''' <summary>
    ''' Fetches the translated caption registered for an object name, then replaces every "XXX"
    ''' placeholder with fn_XXX. With the default empty fn_XXX the placeholder is simply removed.
    ''' </summary>
    Public Function GetObjectsLanguages(ByVal ObjectName As String, ByVal fn_Language As String, Optional ByVal fn_XXX As String = "") As String

        ' Stays Nothing when Con_Type matches neither branch.
        GetObjectsLanguages = Nothing
        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "SELECT " & fn_Language & " FROM BREasyVent.T_ObjectsLanguages WHERE ObjectName = @ObjectName"

                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@ObjectName", SqlDbType.NVarChar, 30).Value = ObjectName
                GetObjectsLanguages = SelScalarSQL.sel(tmp_SQLcommand)

            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "SELECT " & fn_Language & " FROM BREasyVent_T_ObjectsLanguages WHERE ObjectName = @ObjectName"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@ObjectName", DbType.AnsiString, 30).Value = ObjectName
                GetObjectsLanguages = SelScalarSQLite.sel(tmp_SQLitecommand)
        End Select

        GetObjectsLanguages = Replace(GetObjectsLanguages, "XXX", fn_XXX)

    End Function

    ''' <summary>
    ''' Applies the translated text and colours to a control found by its Name, then walks into its
    ''' child controls or tool-strip items. Unnamed controls are skipped entirely, children
    ''' included. fn_Control is late bound, so members such as Items, DropDownItems and Controls are
    ''' resolved at run time by type.
    ''' </summary>
    Public Sub ControlReturn(ByRef fn_Control As Object, ByVal fn_Language As String, ByVal fn_FormName As String, Optional ByVal fn_XXX As String = "", Optional ByVal fn_TextCode As Int16 = 0, Optional ByVal fn_Add As String = "", Optional ByVal fn_VerticalText As Boolean = False)
        If fn_Control.Name <> "" Then

            Dim dt As New DataTable

            Select Case Variables.Con_Type.ToUpper
                Case "SQL"
                    ' L2 looks up the current user's setting named "<form name> <IdUnType>", whose
                    ' value is a unit id. L3 turns that id into the short unit text. REPLACE then
                    ' swaps every occurrence of the control's name inside the caption for that
                    ' unit text. When no unit is found, the pattern becomes '' and the caption is
                    ' returned as stored.
                    tmp_SQLcommand.CommandText = "
SELECT REPLACE(ISNULL(F1." & fn_Language & ",''), CASE WHEN L3.Textun IS NULL THEN '' ELSE @ObjectName END, ISNULL(L3.Textun, '')) AS ObjectsLanguages, L1.[Text],
	F1.BackColorRed, F1.BackColorGreen, F1.BackColorBlue, F1.ForeColorRed, F1.ForeColorGreen, F1.ForeColorBlue, F1.IdUnType
FROM BREasyVent.T_ObjectsLanguages AS F1 WITH(NOLOCK)
    LEFT OUTER JOIN (   SELECT " & fn_Language & " AS [Text], TextCode
                        FROM BREasyVent.T_Text WITH(NOLOCK)
                        WHERE TextCode = @TextCode) AS L1
        ON @TextCode = L1.TextCode
	LEFT OUTER JOIN (	SELECT NomeVar, ValorVar
						FROM BREasyVent.T_UserSetting WITH(NOLOCK)
						WHERE UserName = @UserName) AS L2
		ON @FormName + ' ' + CAST(F1.IdUnType AS NVARCHAR(33)) = L2.NomeVar
	LEFT OUTER JOIN (	SELECT " & fn_Language & "un AS [Textun], IdUn
						FROM BREasyVent.T_Un WITH(NOLOCK)) AS L3
		ON L2.ValorVar = L3.IdUn
WHERE F1.ObjectName = @ObjectName"

                    tmp_SQLcommand.Parameters.Clear()
                    tmp_SQLcommand.Parameters.Add("@ObjectName", SqlDbType.NVarChar, 30).Value = fn_Control.Name
                    tmp_SQLcommand.Parameters.Add("@TextCode", SqlDbType.SmallInt).Value = fn_TextCode
                    tmp_SQLcommand.Parameters.Add("@FormName", SqlDbType.NVarChar, 33).Value = fn_FormName
                    ' The current Windows user name is read from the environment and identifies
                    ' whose unit settings apply.
                    tmp_SQLcommand.Parameters.Add("@UserName", SqlDbType.NVarChar, 30).Value = Convert.ToString(Environ("UserName"))
                    dt = SelReaderSQL.SelDataTable(tmp_SQLcommand)

                Case "SQLITE"
                    tmp_SQLitecommand.CommandText = "
SELECT IFNULL(F1." & fn_Language & ",'') AS ObjectsLanguages, IFNULL(L1.[Text],'') AS [Text], F1.BackColorRed, F1.BackColorGreen, F1.BackColorBlue, F1.ForeColorRed, F1.ForeColorGreen, F1.ForeColorBlue,
    F1.IdUnType
FROM BREasyVent_T_ObjectsLanguages AS F1
    LEFT OUTER JOIN (   SELECT " & fn_Language & " AS [Text], TextCode
                        FROM BREasyVent_T_Text
                        WHERE TextCode = @TextCode) AS L1
        ON @TextCode = L1.TextCode
WHERE F1.ObjectName = @ObjectName"

                    tmp_SQLitecommand.Parameters.Clear()
                    tmp_SQLitecommand.Parameters.Add("@ObjectName", DbType.AnsiString, 30).Value = fn_Control.Name
                    tmp_SQLitecommand.Parameters.Add("@TextCode", DbType.Int16).Value = fn_TextCode
                    dt = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

                    ' SQLite has no user-setting join. Instead, when the caption contains the
                    ' control's name and IdUnType is set, the unit id is taken from
                    ' GlobalVariables.UnDic, keyed by the upper-cased form name, a space and the
                    ' IdUnType (e.g. "FRMX 3"). The SQL branch passes the form name unchanged.
                    If dt.Rows.Count = 1 AndAlso Not IsDBNull(dt.Rows(0).Item("IdUnType")) AndAlso dt.Rows(0).Item("ObjectsLanguages").ToString.Contains(fn_Control.Name) Then
                        tmp_SQLitecommand.CommandText = "
SELECT " & fn_Language & "un AS [Textun]
FROM BREasyVent_T_Un
WHERE IdUn = @IdUn"
                        tmp_SQLitecommand.Parameters.Clear()
                        tmp_SQLitecommand.Parameters.Add("@IdUn", DbType.Int16).Value = GlobalVariables.UnDic(fn_FormName.ToUpper & " " & dt.Rows(0).Item("IdUnType").ToString).IdUn
                        ' The substituted caption is written back into the DataTable, so the
                        ' text-setting code below reads the same column for both providers.
                        dt.Rows(0).Item("ObjectsLanguages") = dt.Rows(0).Item("ObjectsLanguages").ToString.Replace(fn_Control.Name, SelScalarSQLite.sel(tmp_SQLitecommand))
                    End If
            End Select

            ' Without exactly one row the control is left untouched and its children are not
            ' visited.
            If dt.Rows.Count = 1 Then

                ' Select Case on a Type matches exact types only, so derived classes, including
                ' forms, fall through to Case Else.
                Select Case fn_Control.GetType()
                    ' These types receive neither text nor colour.
                    Case GetType(ToolStripSeparator), GetType(DataVisualization.Charting.Chart), GetType(PictureBox), GetType(TableLayoutPanel)

                    ' These types receive colours only, and only outside default-colour mode;
                    ' their Text is not changed.
                    Case GetType(TextBox), GetType(DataGridView), GetType(ProgressBar), GetType(ToolStrip), GetType(ToolStripTextBox), GetType(HScrollBar), GetType(VScrollBar), GetType(Panel)
                        If Not Variables.DefaultColor Then
                            fn_Control.BackColor = Color.FromArgb(dt.Rows(0).Item("BackColorRed"), dt.Rows(0).Item("BackColorGreen"), dt.Rows(0).Item("BackColorBlue"))
                            fn_Control.foreColor = Color.FromArgb(dt.Rows(0).Item("ForeColorRed"), dt.Rows(0).Item("ForeColorGreen"), dt.Rows(0).Item("ForeColorBlue"))
                        End If
                    Case Else
                        ' Vertical text puts each character on its own line: a caption "Ab" with
                        ' fn_Add "c" becomes "A", "b", "c" joined by new lines.
                        If fn_VerticalText Then
                            ' A positive fn_TextCode makes the T_Text translation win over the
                            ' object's own caption.
                            If fn_TextCode > 0 Then
                                fn_Control.Text = String.Join(Environment.NewLine, Array.ConvertAll((Replace(dt.Rows(0).Item("Text"), "XXX", fn_XXX) & fn_Add).ToCharArray, Function(c) c.ToString))
                            Else
                                fn_Control.Text = String.Join(Environment.NewLine, Array.ConvertAll((Replace(dt.Rows(0).Item("ObjectsLanguages"), "XXX", fn_XXX) & fn_Add).ToCharArray, Function(c) c.ToString))
                            End If
                        Else
                            If fn_TextCode > 0 Then
                                fn_Control.Text = Replace(dt.Rows(0).Item("Text"), "XXX", fn_XXX) & fn_Add
                            Else
                                fn_Control.Text = Replace(dt.Rows(0).Item("ObjectsLanguages"), "XXX", fn_XXX) & fn_Add
                            End If
                        End If

                        ' Controls whose name starts with "LbGraph" get their stored colours even
                        ' in default-colour mode.
                        If Not Variables.DefaultColor OrElse fn_Control.name Like "LbGraph*" Then
                            fn_Control.BackColor = Color.FromArgb(dt.Rows(0).Item("BackColorRed"), dt.Rows(0).Item("BackColorGreen"), dt.Rows(0).Item("BackColorBlue"))
                            fn_Control.foreColor = Color.FromArgb(dt.Rows(0).Item("ForeColorRed"), dt.Rows(0).Item("ForeColorGreen"), dt.Rows(0).Item("ForeColorBlue"))
                        End If
                End Select

                ' The third dot-separated part of the type's full name is compared with form class
                ' names. For a System.Windows.Forms control it is "Forms", which matches nothing
                ' here, and a type name with fewer than three parts would throw.
                Select Case Split(fn_Control.GetType().ToString, ".")(2)
                    ' For these forms the method stops here, so none of their child controls are
                    ' visited by this call.
                    Case "FRMconnection", "FRMcurve", "FRMexportCurve", "FRMlanguage", "FRMmodification", "FRMnoise", "FRMpassword", "FRMregister", "FRMselection", "FRMaten", "FRMcolor", "FRMtorque", "FrmUn", "FRMlimits"
                        If Variables.Con_Type.ToUpper = "SQL" AndAlso Variables.IsTeste Then
                            ' Both colours are set to orange only on a SQL connection when
                            ' Variables.IsTeste is set.
                            fn_Control.BackColor = Color.Orange
                            fn_Control.foreColor = Color.Orange
                        End If
                        Exit Sub
                End Select

                ' This second type switch only decides whether and how to recurse.
                Select Case fn_Control.GetType()
                    Case GetType(ToolStripButton), GetType(ToolStripSeparator), GetType(ToolStripLabel), GetType(TableLayoutPanel)

                    Case GetType(ToolStrip)
                        ' Child calls pass only language, form name and fn_XXX, so each item uses
                        ' the default text code, no suffix and horizontal text.
                        If fn_Control.items.Count > 0 Then
                            For Each campos_ As Object In fn_Control.items
                                ControlReturn(campos_, fn_Language, fn_FormName, fn_XXX)
                            Next
                        End If

                    Case GetType(ToolStripDropDownButton), GetType(ToolStripMenuItem)
                        If fn_Control.DropDownItems.Count > 0 Then
                            For Each campos_ As Object In fn_Control.DropDownItems
                                ControlReturn(campos_, fn_Language, fn_FormName, fn_XXX)
                            Next
                        End If
                    Case GetType(Label), GetType(TextBox)
                        ' The unit type from the caption row is kept in Tag; it may be DBNull when
                        ' the row has no IdUnType.
                        fn_Control.Tag = dt.Rows(0).Item("IdUnType")

                    Case Else
                        ' Any other type, forms and container panels included, recurses through
                        ' its Controls collection.
                        If fn_Control.Controls.Count > 0 Then
                            Dim ctl As Control
                            For Each ctl In fn_Control.Controls
                                ControlReturn(ctl, fn_Language, fn_FormName, fn_XXX)
                            Next
                        End If

                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets a GroupBox caption to the name of the unit type whose id is stored in the box's Tag.
    ''' Convert.ToInt16 turns a Nothing Tag into 0 and a string such as "3" into 3; a non-numeric
    ''' Tag throws.
    ''' </summary>
    Public Sub GroupBoxReturn(ByRef fn_Control As GroupBox, ByVal fn_Language As String)

        If fn_Control.Name <> "" Then

            Dim tmp_DT As New DataTable

            Select Case Variables.Con_Type.ToUpper
                Case "SQL"
                    tmp_SQLcommand.CommandText = "
SELECT IdUnType, " & fn_Language & " AS [Text]
FROM BREasyVent.T_UnType WITH(NOLOCK)
WHERE IdUnType = @IdUnType"

                    tmp_SQLcommand.Parameters.Clear()
                    tmp_SQLcommand.Parameters.Add("@IdUnType", SqlDbType.SmallInt).Value = Convert.ToInt16(fn_Control.Tag)
                    tmp_DT = SelReaderSQL.SelDataTable(tmp_SQLcommand)

                Case "SQLITE"
                    tmp_SQLitecommand.CommandText = "
SELECT IdUnType, " & fn_Language & " AS [Text]
FROM BREasyVent_T_UnType AS F1
WHERE IdUnType = @IdUnType"

                    tmp_SQLitecommand.Parameters.Clear()
                    tmp_SQLitecommand.Parameters.Add("@IdUnType", DbType.Int16).Value = Convert.ToInt16(fn_Control.Tag)
                    tmp_DT = SelReaderSQLite.SelDataTable(tmp_SQLitecommand)

            End Select

            ' The caption is left unchanged unless exactly one unit type matches.
            If tmp_DT.Rows.Count = 1 Then
                fn_Control.Text = tmp_DT.Rows(0).Item("Text")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the current Windows user is linked, through SISTUsuario and
    ''' T_FunctionsUser, to at least one of the two function codes. When fn_ADMfunc2 is omitted it
    ''' is 0, so rows whose ADMfunc is 0 also count.
    ''' </summary>
    Public Function CanExecuteADMfunc(ByVal fn_ADMfunc1 As Integer, Optional ByVal fn_ADMfunc2 As Integer = 0) As Boolean
        CanExecuteADMfunc = False
        Select Case Variables.Con_Type.ToUpper
            Case "SQL"
                tmp_SQLcommand.CommandText = "
SELECT COUNT(*)
FROM dbo.SISTUsuario AS F1 WITH(NOLOCK)
    INNER JOIN BREasyVent.T_FunctionsUser AS F2 WITH(NOLOCK)
        ON F1.UsuarioCod = F2.ADMuserCode
WHERE (F1.Usuario = @Usuario) AND (F2.ADMfunc = @ADMfunc1 OR F2.ADMfunc = @ADMfunc2)"

                tmp_SQLcommand.Parameters.Clear()
                ' The user name is sent as a 15-character NVarChar parameter.
                tmp_SQLcommand.Parameters.Add("@Usuario", SqlDbType.NVarChar, 15).Value = Environ("UserName")
                tmp_SQLcommand.Parameters.Add("@ADMfunc1", SqlDbType.Int).Value = fn_ADMfunc1
                tmp_SQLcommand.Parameters.Add("@ADMfunc2", SqlDbType.Int).Value = fn_ADMfunc2
                ' COUNT(*) is read as a Double, and any count above zero grants access.
                CanExecuteADMfunc = SelScalarSQL.selDouble(tmp_SQLcommand) > 0

            Case "SQLITE"
                tmp_SQLitecommand.CommandText = "
SELECT COUNT(*)
FROM dbo_SISTUsuario AS F1
    INNER JOIN BREasyVent_T_FunctionsUser AS F2
    ON F1.UsuarioCod = F2.ADMuserCode
WHERE (F1.Usuario = @Usuario) AND (F2.ADMfunc = @ADMfunc1 OR F2.ADMfunc = @ADMfunc2)"

                tmp_SQLitecommand.Parameters.Clear()
                tmp_SQLitecommand.Parameters.Add("@Usuario", DbType.AnsiString, 15).Value = Environ("UserName")
                tmp_SQLitecommand.Parameters.Add("@ADMfunc1", DbType.Int32).Value = fn_ADMfunc1
                tmp_SQLitecommand.Parameters.Add("@ADMfunc2", DbType.Int32).Value = fn_ADMfunc2
                CanExecuteADMfunc = SelScalarSQLite.selDouble(tmp_SQLitecommand) > 0
        End Select

    End Function

End Class
