' Copies tables from SQL Server into a new SQLite file at a fixed path. CreateDBsqlite deletes any
' existing file and creates an empty one. CreateTables then reads a list of source tables from a
' metadata table and, for each, rebuilds the column and primary-key definitions from
' INFORMATION_SCHEMA, creates the table in SQLite and inserts every source row inside one
' transaction. CreateTables works on whatever file sits at that path, so running CreateDBsqlite
' first is what gives it an empty file where the CREATE TABLE statements do not meet existing
' tables. Progress goes out through two events, and a password is set on the file once the loop
' ends.
Imports SOLVEVIK.Values
Imports SOLVEVIK.Access
Imports System.Data.SQLite

Public Class CLSdbSQLite
#Region " Constructors/Destructors "
    ''' <summary>
    ''' The path is fixed here, and the private property has no other writer in this class, so every
    ''' method works on this one file.
    ''' </summary>
    Sub New()
        Cls_DbFile = IO.Path.Combine("C:\SOLVEVIK", "SOLVEVIK_DB.db")
    End Sub
    Private Property Cls_DbFile As String
#End Region

#Region "Comandos SQL"
    ''' <summary>
    ''' These two commands are shared by every query in CreateTables, which is why each use sets
    ''' CommandText and clears Parameters first; otherwise parameters left from the previous query
    ''' would go out with the next one.
    ''' </summary>
    Private tmp_SQLcommand As New SqlClient.SqlCommand
    Private tmp_SQLitecommand As New SQLite.SQLiteCommand
#End Region


    ''' <summary>
    ''' Returns False without creating anything if an existing file cannot be deleted, for example
    ''' while another connection holds it. Errors from CreateFile are swallowed, so the result rests
    ''' only on the final existence check.
    ''' </summary>
    Public Function CreateDBsqlite() As Boolean

        If IO.File.Exists(Cls_DbFile) Then
            Try
                'Delete Database file
                IO.File.Delete(Cls_DbFile)
            Catch ex As Exception
                Return False
            End Try
        End If

        'Cria  o arquivo fisico
        Try
            SQLiteConnection.CreateFile(Cls_DbFile)
        Catch ex As Exception

        End Try

        'verifica se foi criado
        Return IO.File.Exists(Cls_DbFile)
    End Function
    ''' <summary>
    ''' Returns False at once if a table has no column list or a column has an unmapped type,
    ''' leaving earlier tables in place. A failed insert or password change returns False. Otherwise
    ''' the result is True when the password change or any table copy succeeded.
    ''' </summary>
    Public Function CreateTables() As Boolean
        'cria a connection string
        Variables.CONSQLite = "Data Source=" & Cls_DbFile & "; Version=3;"

        'Aux Variables
        Dim tmp_DataTable As New DataTable
        ' tmp_ColumnDef holds two different lists in turn: first the typed column definitions for
        ' CREATE TABLE, later the bare bracketed names for INSERT.
        Dim tmp_ColumnDef, tmp_Params, tmp_PkColumns As String
        Dim tmp_Return As Boolean = False

        ' Each metadata row names one source table by catalog, schema and name, with an optional
        ' CommandText that replaces the plain SELECT * as the row source.
        Dim tmp_sel = "SELECT TABLE_CATALOG,TABLE_SCHEMA,TABLE_NAME,CommandText " &
                      "FROM BREasyVent.T_Tables WITH(NOLOCK)"
        tmp_SQLcommand.CommandText = tmp_sel
        tmp_SQLcommand.Parameters.Clear()

        ' The row count is passed to InitializeTableProgress, whose parameter is a Short.
        tmp_DataTable = SelReaderSQL.SelDataTable(tmp_SQLcommand)

        'Initialize Table Progress
        RaiseEvent InitializeTableProgress(tmp_DataTable.Rows.Count)

        'Create each table (create table - insert rows)
        For Each tmp_Row As DataRow In tmp_DataTable.Rows
            Dim tmp_time = Now
            'Create table (create table - insert rows)
            tmp_ColumnDef = Nothing : tmp_PkColumns = Nothing
            ' Builds the whole SQLite column list as one scalar in ordinal order; FOR XML PATH
            ' joins the parts and STUFF drops the leading comma. A non-null nvarchar(50) Name and
            ' a nullable int Qty give "[Name] nvarchar(50) NOT NULL ON CONFLICT FAIL,[Qty] int
            ' NULL". Defaults of SUSER_SNAME() and GETDATE() are dropped, and N'...' literals lose
            ' the N, since those are SQL Server forms. TOP (100) PERCENT is what allows ORDER BY
            ' inside the derived table.
            tmp_sel = "SELECT ColumnDef " &
                    "FROM ( " &
                    "SELECT STUFF (( " &
                        "SELECT ',' + F1.ColumnDef " &
                        "FROM ( " &
                            "SELECT TOP (100) PERCENT " &
                                "'[' + COLUMN_NAME + '] ' + DATA_TYPE + " &
                                "CASE WHEN CHARACTER_MAXIMUM_LENGTH IS NULL THEN '' " &
                                "ELSE '(' + CAST(CHARACTER_MAXIMUM_LENGTH AS NVARCHAR(10)) + ')' END + " &
                                "CASE WHEN IS_NULLABLE = 'NO' THEN ' NOT NULL ON CONFLICT FAIL' ELSE ' NULL' END + " &
                                "CASE WHEN COLUMN_DEFAULT IS NULL OR COLUMN_DEFAULT = '(SUSER_SNAME())' OR COLUMN_DEFAULT = '(GETDATE())' " &
                                "THEN '' ELSE ' DEFAULT' + REPLACE(COLUMN_DEFAULT,'(N''','(''') END AS ColumnDef " &
                            "FROM INFORMATION_SCHEMA.COLUMNS WITH(NOLOCK) " &
                            "WHERE TABLE_CATALOG = @Catalog " &
                            "AND TABLE_SCHEMA = @Schema " &
                            "AND TABLE_NAME = @Name " &
                            "ORDER BY ORDINAL_POSITION" &
                        ") AS F1 FOR XML PATH('')), 1, 1, '') AS ColumnDef" &
                    ") AS F2"

            tmp_SQLcommand.CommandText = tmp_sel
            tmp_SQLcommand.Parameters.Clear()
            ' NVarChar(128) matches the sysname length of SQL Server object names.
            tmp_SQLcommand.Parameters.Add("@Catalog", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_CATALOG")
            tmp_SQLcommand.Parameters.Add("@Schema", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_SCHEMA")
            tmp_SQLcommand.Parameters.Add("@Name", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_NAME")
            tmp_ColumnDef = SelScalarSQL.sel(tmp_SQLcommand)

            'return
            If String.IsNullOrWhiteSpace(tmp_ColumnDef) Then
                Return False
            End If

            'obtem as colunas q compõe a pk
            tmp_sel = "SELECT PrimaryKey " &
                    "FROM ( " &
                    "SELECT STUFF (( " &
                        "SELECT ',' + F1.COLUMN_NAME " &
                        "FROM ( " &
                            "SELECT COLUMN_NAME " &
                            "FROM INFORMATION_SCHEMA.KEY_COLUMN_USAGE WITH(NOLOCK) " &
                            "WHERE TABLE_CATALOG = @Catalog " &
                            "AND TABLE_SCHEMA = @Schema " &
                            "AND TABLE_NAME = @Name " &
                            "AND OBJECTPROPERTY(OBJECT_ID(CONSTRAINT_SCHEMA + '.' + QUOTENAME(CONSTRAINT_NAME)), 'IsPrimaryKey') = 1" &
                        ") AS F1 FOR XML PATH('')), 1, 1, '') AS PrimaryKey" &
                    ") AS F2"

            ' The query just built lists the primary-key columns joined by commas; the
            ' OBJECTPROPERTY test keeps only primary-key constraints, so unique and foreign-key
            ' columns are left out.
            tmp_SQLcommand.CommandText = tmp_sel
            tmp_SQLcommand.Parameters.Clear()
            tmp_SQLcommand.Parameters.Add("@Catalog", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_CATALOG")
            tmp_SQLcommand.Parameters.Add("@Schema", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_SCHEMA")
            tmp_SQLcommand.Parameters.Add("@Name", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_NAME")
            tmp_PkColumns = SelScalarSQL.sel(tmp_SQLcommand)

            'Return
            If String.IsNullOrWhiteSpace(tmp_PkColumns) Then
                'cria a tabela sem primary key
                tmp_SQLitecommand.CommandText = "CREATE TABLE [" + tmp_Row("TABLE_SCHEMA").ToString.Replace("]", "]]") + "_" + tmp_Row("TABLE_NAME").ToString.Replace("]", "]]") + "](" + tmp_ColumnDef + ")"
            Else
                'cria a tabela com primary key
                tmp_SQLitecommand.CommandText = "CREATE TABLE [" + tmp_Row("TABLE_SCHEMA").ToString.Replace("]", "]]") + "_" + tmp_Row("TABLE_NAME").ToString.Replace("]", "]]") + "](" + tmp_ColumnDef + ",PRIMARY KEY(" + tmp_PkColumns + ") ON CONFLICT FAIL)"
            End If

            ' The SQLite table is named schema_table with any ] doubled, so dbo.Items becomes
            ' [dbo_Items]. The return value of the create call is not checked here.
            tmp_SQLitecommand.Parameters.Clear()
            SelNoQuerySQLite.sel(tmp_SQLitecommand)

            'get source data
            Dim tmp_tableData As New DataTable
            ' A null CommandText means the whole source table is read; otherwise the stored query
            ' runs as it stands.
            If IsDBNull(tmp_Row("CommandText")) Then
                tmp_SQLcommand.CommandText = "SELECT * FROM [" + tmp_Row("TABLE_SCHEMA").ToString.Replace("]", "]]") + "].[" + tmp_Row("TABLE_NAME").ToString.Replace("]", "]]") + "] WITH(NOLOCK)"
            Else
                ' The stored query's column names must match the target's @COLUMN_NAME
                ' placeholders, because the insert parameters are named after the columns of this
                ' result set.
                tmp_SQLcommand.CommandText = tmp_Row("CommandText")
            End If
            tmp_SQLcommand.Parameters.Clear()
            tmp_tableData = SelReaderSQL.SelDataTable(tmp_SQLcommand)

            'Return
            If tmp_tableData.Rows.Count > 0 Then
                'create insert command
                tmp_ColumnDef = Nothing : tmp_Params = Nothing
                ' This query and the next turn the same ordinal-ordered columns into "[Id],[Name]"
                ' and "@Id,@Name". For dbo.Items(Id, Name) the insert becomes INSERT INTO
                ' [dbo_Items] ([Id],[Name]) VALUES (@Id,@Name).
                tmp_sel = "SELECT ColumnDef " &
                        "FROM ( " &
                        "SELECT STUFF (( " &
                            "SELECT ',' + F1.ColumnDef " &
                            "FROM ( " &
                                "SELECT TOP (100) PERCENT " &
                                    "'[' + COLUMN_NAME + ']' AS ColumnDef " &
                                "FROM INFORMATION_SCHEMA.COLUMNS WITH(NOLOCK) " &
                                "WHERE TABLE_CATALOG = @Catalog " &
                                "AND TABLE_SCHEMA = @Schema " &
                                "AND TABLE_NAME = @Name " &
                                "ORDER BY ORDINAL_POSITION" &
                            ") AS F1 FOR XML PATH('')), 1, 1, '') AS ColumnDef" &
                        ") AS F2"

                tmp_SQLcommand.CommandText = tmp_sel
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Catalog", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_CATALOG")
                tmp_SQLcommand.Parameters.Add("@Schema", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_SCHEMA")
                tmp_SQLcommand.Parameters.Add("@Name", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_NAME")
                tmp_ColumnDef = SelScalarSQL.sel(tmp_SQLcommand)

                'Return
                If String.IsNullOrWhiteSpace(tmp_ColumnDef) Then
                    Return False
                End If

                'get params
                tmp_sel = "SELECT ColumnDef " &
                        "FROM ( " &
                        "SELECT STUFF (( " &
                            "SELECT ',' + F1.ColumnDef " &
                            "FROM ( " &
                                "SELECT TOP (100) PERCENT " &
                                    "'@' + COLUMN_NAME AS ColumnDef " &
                                "FROM INFORMATION_SCHEMA.COLUMNS WITH(NOLOCK) " &
                                "WHERE TABLE_CATALOG = @Catalog " &
                                "AND TABLE_SCHEMA = @Schema " &
                                "AND TABLE_NAME = @Name " &
                                "ORDER BY ORDINAL_POSITION" &
                            ") AS F1 FOR XML PATH('')), 1, 1, '') AS ColumnDef" &
                        ") AS F2"

                tmp_SQLcommand.CommandText = tmp_sel
                tmp_SQLcommand.Parameters.Clear()
                tmp_SQLcommand.Parameters.Add("@Catalog", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_CATALOG")
                tmp_SQLcommand.Parameters.Add("@Schema", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_SCHEMA")
                tmp_SQLcommand.Parameters.Add("@Name", SqlDbType.NVarChar, 128).Value = tmp_Row("TABLE_NAME")
                tmp_Params = SelScalarSQL.sel(tmp_SQLcommand)

                'Return
                If String.IsNullOrWhiteSpace(tmp_Params) Then
                    Return False
                End If

                'raise event
                RaiseEvent UpdateTableProgress()

                'insert command
                tmp_SQLitecommand.CommandText = "INSERT INTO [" + tmp_Row("TABLE_SCHEMA").ToString.Replace("]", "]]") + "_" + tmp_Row("TABLE_NAME").ToString.Replace("]", "]]") + "] (" + tmp_ColumnDef + ") VALUES (" + tmp_Params + ")"
                ' UpdateTableProgress has just been raised, which happens only for tables that
                ' returned at least one row.
                tmp_SQLitecommand.Parameters.Clear()
                'create params
                For i = 0 To tmp_tableData.Columns.Count - 1
                    ' Only Short, Integer, Double, String, Date and Boolean columns are mapped.
                    ' Any other .NET type, such as Decimal or Long, returns False before a row is
                    ' inserted, so that table is left created but empty.
                    Dim par As SQLiteParameter = tmp_SQLitecommand.CreateParameter
                    par.ParameterName = "@" & tmp_tableData.Columns(i).ColumnName
                    Select Case tmp_tableData.Columns(i).DataType
                        Case GetType(Short)
                            par.DbType = DbType.Int16
                        Case GetType(Integer)
                            par.DbType = DbType.Int32
                        Case GetType(Double)
                            par.DbType = DbType.Double
                        Case GetType(String)
                            par.DbType = DbType.String
                        Case GetType(Date)
                            par.DbType = DbType.DateTime
                        Case GetType(Boolean)
                            par.DbType = DbType.Boolean
                        Case Else
                            Return False
                    End Select
                    tmp_SQLitecommand.Parameters.Add(par)
                Next

                ' Exceptions from creating or opening the connection land in the outer Catch,
                ' which swallows them, so the loop goes on to the next table with tmp_Return
                ' unchanged.
                Try
                    ' Each table gets its own connection from Variables.CONSQLite, which at this
                    ' point holds only the data source and version, with no password.
                    Using factory = New SQLiteFactory
                        Using connection = factory.CreateConnection()
                            connection.ConnectionString = Variables.CONSQLite
                            connection.Open()
                            Try
                                'insert rows
                                tmp_SQLitecommand.CommandType = CommandType.Text
                                tmp_SQLitecommand.Connection = connection

                                ' All rows of one table go in one transaction. If a row throws,
                                ' the transaction is disposed without Commit, so the table stays
                                ' empty and the method returns False.
                                Using transaction = connection.BeginTransaction()
                                    For Each tmp_RowInsert As DataRow In tmp_tableData.Rows
                                        For i = 0 To tmp_tableData.Columns.Count - 1
                                            ' Values are read from the row by index but assigned
                                            ' to parameters by name, so the data table's column
                                            ' order and names must line up. DBNull values are
                                            ' passed through as they are.
                                            tmp_SQLitecommand.Parameters("@" & tmp_tableData.Columns(i).ColumnName).Value = tmp_RowInsert(i)
                                        Next
                                        ' A row that affects nothing is turned into an exception,
                                        ' so the transaction ends without Commit.
                                        If tmp_SQLitecommand.ExecuteNonQuery = 0 Then Throw New Exception
                                    Next
                                    transaction.Commit()
                                    transaction.Dispose()
                                End Using

                                ' Set only after a table's rows commit, so one successful table is
                                ' enough to make the later result True.
                                tmp_Return = True
                            Catch ex As ArgumentException
                                ' ArgumentException is caught before the general Exception because
                                ' it derives from it. It shows a message and continues with the
                                ' next table rather than returning; any other exception returns
                                ' False.
                                MsgBox("Invalid connection string to DB! Wrong password!", MsgBoxStyle.Exclamation, "Example Company")
                            Catch ex As Exception
                                Return False
                            Finally
                                ' Runs on every exit path, including the Return False above, so
                                ' the file is not left open.
                                If connection.State <> ConnectionState.Closed Then connection.Close()
                                connection.Dispose()
                                factory.Dispose()
                            End Try
                        End Using
                    End Using
                Catch ex As Exception

                End Try
            End If
        Next
        'change password
        Try
            ' Opens the file with the same password-free connection string and sets the password.
            ' After that, further connections need the password added to the connection string.
            Using conn As New SQLiteConnection(Variables.CONSQLite)
                conn.Open()
                Try
                    conn.ChangePassword("SOLVEVIK_Catalogue_2026")
                    tmp_Return = True
                Catch ex As Exception
                    Return False
                Finally
                    If conn.State <> ConnectionState.Closed Then conn.Close()
                    conn.Dispose()
                End Try
            End Using
        Catch ex As Exception

        End Try

        Return tmp_Return
    End Function
#Region "Events"
    ''' <summary>
    ''' Raised once, with the number of metadata rows, before any table is processed.
    ''' </summary>
    Public Event InitializeTableProgress(ByVal tmp_MaxValue As Short)
    ''' <summary>
    ''' Raised once per table that has source rows, just before its inserts run.
    ''' </summary>
    Public Event UpdateTableProgress()
#End Region

#Region "Get Properties"
    ''' <summary>
    ''' Exposes the fixed database path set in the constructor.
    ''' </summary>
    Public ReadOnly Property Get_DbFile As String
        Get
            Return Cls_DbFile
        End Get
    End Property
#End Region
End Class
