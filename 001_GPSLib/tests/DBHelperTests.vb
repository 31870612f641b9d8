' DBHelper against the SQL Server stand-in (stubs/SqlServer), started here on a free port of
' 127.0.0.1 with a temporary SQLite database. DBHelper reads ConnStr from its caller's appSettings,
' so it runs in an application domain of its own whose configuration file names that port.
Public Class DBHelperTests
    Implements IDisposable

    Private ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "gpslib-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As SqlServerStandIn.TdsServer
    Private ReadOnly Domain As AppDomain
    Private ReadOnly Db As Caller

    ' Runs DBHelper inside the domain that holds the configuration.
    Public Class Caller
        Inherits MarshalByRefObject
        Private ReadOnly Db As New DBHelper

        Public Function ExecuteSQL(ByVal sql As String) As Boolean
            Return Db.ExecuteSQL(sql)
        End Function

        Public Function GetDataSet(ByVal sql As String) As DataSet
            Return Db.GetDataSet(sql)
        End Function
    End Class

    Public Sub New()
        Directory.CreateDirectory(TempDir)
        Server = New SqlServerStandIn.TdsServer(0, Path.Combine(TempDir, "GPS.db"))
        Server.Start()
        Dim config As String = Path.Combine(TempDir, "app.config")
        File.WriteAllText(config, "<configuration><appSettings><add key=""ConnStr"" value=""Data Source=127.0.0.1," &
                          Server.Port & ";Initial Catalog=GPS;User ID=gps;Password=gps"" /></appSettings></configuration>")
        Domain = AppDomain.CreateDomain("DBHelper", Nothing, New AppDomainSetup With {
            .ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = config})
        Db = CType(Domain.CreateInstanceAndUnwrap(GetType(Caller).Assembly.FullName, GetType(Caller).FullName), Caller)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppDomain.Unload(Domain)
        Server.Stop()
        Directory.Delete(TempDir, True)
    End Sub

    <Fact>
    Public Sub StoresRowsAndReadsThemBack()
        Assert.True(Db.ExecuteSQL("CREATE TABLE Device (DeviceID int, IMEI nvarchar(20), Speed float, Remark nvarchar(50))"))
        Assert.True(Db.ExecuteSQL("INSERT INTO Device VALUES (1, '356938035643809', 42.5, 'car'); INSERT INTO Device VALUES (2, '356938035643817', 0, NULL)"))

        Dim rows As DataRowCollection = Db.GetDataSet("SELECT DeviceID, IMEI, Speed, Remark FROM Device ORDER BY DeviceID").Tables(0).Rows
        Assert.Equal(2, rows.Count)
        Assert.Equal(New Object() {1, "356938035643809", 42.5, "car"}, rows(0).ItemArray)
        Assert.Equal(New Object() {2, "356938035643817", 0.0, DBNull.Value}, rows(1).ItemArray)
    End Sub

    <Fact>
    Public Sub FailingStatementThrows()
        Assert.Throws(Of SqlException)(Function() Db.ExecuteSQL("INSERT INTO NoSuchTable VALUES (1)"))
        Assert.Throws(Of SqlException)(Function() Db.GetDataSet("SELECT * FROM NoSuchTable"))
        ' A batch that fails halfway is rolled back and leaves the database free for the next one.
        Assert.True(Db.ExecuteSQL("CREATE TABLE Device (DeviceID int)"))
        Assert.Throws(Of SqlException)(Function() Db.ExecuteSQL("INSERT INTO Device VALUES (1); INSERT INTO NoSuchTable VALUES (1)"))
        Assert.True(Db.ExecuteSQL("INSERT INTO Device VALUES (2)"))
        Assert.Equal(New Object() {2}, Db.GetDataSet("SELECT DeviceID FROM Device").Tables(0).Rows(0).ItemArray)
        Assert.Equal(1, Db.GetDataSet("SELECT DeviceID FROM Device").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub SQLCharDoublesQuotesAndTrims()
        Assert.Equal("O''Brien''s car", New DBHelper().SQLChar("  O'Brien's car  "))
    End Sub
End Class
