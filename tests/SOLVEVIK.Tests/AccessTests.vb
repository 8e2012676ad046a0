Imports System.Data.SQLite
Imports System.IO
Imports SOLVEVIK.Access
Imports SOLVEVIK.Values
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The SQLite readers against an encrypted file made here.</summary>
Public Class AccessTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own freshly made database
    ''' file under the temp folder.
    ''' </summary>
    Private ReadOnly dbFile As String = Path.Combine(Path.GetTempPath(), "solvevik_access_" & Guid.NewGuid.ToString("N") & ".db")
    ''' <summary>
    ''' Variables.CONSQLite is shared state, so it is restored in Dispose, and the assembly
    ''' attribute runs the tests one at a time.
    ''' </summary>
    Private ReadOnly savedConnection As String = Variables.CONSQLite

    Public Sub New()
        ' Opening with a password encrypts the new file, so later connections must give the same
        ' password.
        Using conn As New SQLiteConnection("Data Source=" & dbFile & ";Version=3;Password=secret")
            conn.Open()
            Using cmd As New SQLiteCommand("CREATE TABLE T ([Id] smallint, [Name] nvarchar(10), [Ok] bit, [V] float);
INSERT INTO T VALUES (1, 'one', 1, 1.5), (2, 'two', 0, 2.5);", conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Variables.CONSQLite = "Data Source=" & dbFile & ";Version=3;Password=secret"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Variables.CONSQLite = savedConnection
        ' Pooled connections can keep the file open, and clearing them lets File.Delete succeed.
        SQLiteConnection.ClearAllPools()
        File.Delete(dbFile)
    End Sub

    <Fact>
    Public Sub Readers_ReturnRowsWithTheDeclaredTypes()
        ' The commands carry no connection, so the test relies on the readers to open one from
        ' Variables.CONSQLite.
        Dim dt = SelReaderSQLite.SelDataTable(New SQLiteCommand("SELECT Id, Name, Ok, V FROM T ORDER BY Id"))
        Assert.Equal(2, dt.Rows.Count)
        ' SQLite stores these as integer and real values, so these checks show that the declared
        ' smallint, bit and float types come back as Short, Boolean and Double.
        Assert.IsType(Of Short)(dt.Rows(0)("Id"))
        Assert.IsType(Of Boolean)(dt.Rows(0)("Ok"))
        Assert.IsType(Of Double)(dt.Rows(0)("V"))
        Assert.Equal(New List(Of String) From {"one", "two"}, SelReaderSQLite.SelStringList(New SQLiteCommand("SELECT Name FROM T ORDER BY Id")))
    End Sub

    <Fact>
    Public Sub Scalars_ReadOneValue()
        Dim cmd As New SQLiteCommand("SELECT Name FROM T WHERE Id = @Id")
        cmd.Parameters.Add("@Id", DbType.Int16).Value = 2
        Assert.Equal("two", SelScalarSQLite.sel(cmd))
        ' The two rows hold 1.5 and 2.5, so the sum is 4.0 and the count is 2.
        Assert.Equal(4.0, SelScalarSQLite.selDouble(New SQLiteCommand("SELECT SUM(V) FROM T")))
        Assert.Equal(2, SelScalarSQLite.selInt32(New SQLiteCommand("SELECT COUNT(*) FROM T")))
        Assert.True(SelScalarSQLite.selBoolean(New SQLiteCommand("SELECT Ok FROM T WHERE Id = 1")))
        ' Only the row with Id 2 matches, so one affected row is expected.
        Assert.Equal(1, SelNoQuerySQLite.sel(New SQLiteCommand("UPDATE T SET Ok = 1 WHERE Id = 2")))
    End Sub

    <Fact>
    Public Sub Failures_GiveEmptyResultsNotNothing()
        ' A query on a missing table gives an empty table, no matching row gives Nothing, and a
        ' failed update gives 0 rows, all without throwing.
        Dim dt = SelReaderSQLite.SelDataTable(New SQLiteCommand("SELECT * FROM NoSuchTable"))
        Assert.NotNull(dt)
        Assert.Equal(0, dt.Rows.Count)
        Assert.Null(SelScalarSQLite.sel(New SQLiteCommand("SELECT Name FROM T WHERE Id = 9")))
        Assert.Equal(0, SelNoQuerySQLite.sel(New SQLiteCommand("UPDATE NoSuchTable SET X = 1")))
    End Sub

    <Fact>
    Public Sub WrongPassword_ReadsNothing()
        ' With the wrong password, reads are expected to give empty results and 0 rather than an
        ' exception.
        Variables.CONSQLite = "Data Source=" & dbFile & ";Version=3;Password=wrong"
        Assert.Equal(0, SelReaderSQLite.SelDataTable(New SQLiteCommand("SELECT * FROM T")).Rows.Count)
        Assert.Equal(0, SelScalarSQLite.selInt32(New SQLiteCommand("SELECT COUNT(*) FROM T")))
    End Sub

    <Fact>
    Public Sub SqlServer_WithNoServer_GivesDefaults()
        Dim saved = Variables.CONSQL
        ' Port 1 on loopback with a one-second timeout makes the connection fail quickly, and
        ' Finally restores CONSQL for the other tests.
        Variables.CONSQL = "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=x;Password=x;Connect Timeout=1"
        Try
            Assert.False(SelScalarSQL.ConnectionCorrect())
            Assert.Equal(0, SelReaderSQL.SelDataTable(New SqlClient.SqlCommand("SELECT 1")).Rows.Count)
            Assert.Equal(0, SelNoQuerySQL.sel(New SqlClient.SqlCommand("SELECT 1")))
        Finally
            Variables.CONSQL = saved
        End Try
    End Sub
End Class
