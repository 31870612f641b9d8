' Stand-in for the Jet OLE DB provider's OleDbConnection, OleDbCommand and OleDbDataAdapter, used
' because Jet can't run under Mono. Declared in namespace GPSTracker so that mdlDB binds to them
' before its Imports System.Data.OleDb; each call hands on to SQLite through Mono.Data.Sqlite.
Namespace GPSTracker
Public Class OleDbConnection
    Public Property ConnectionString As String = ""
    Friend Db As SqliteConnection

    ' Jet SQL the program writes: string literals are kept as they are; #date# becomes 'date',
    ' N'text' becomes 'text', Delete * From becomes Delete From, isnull(x) becomes (x IS NULL).
    Private Shared ReadOnly JetSql As New Regex("'(?:[^']|'')*'|#(?<date>[^#']*)#|\bN(?=')|\bDelete\s+\*\s+From\b|" &
        "\bisnull\s*\((?<arg>(?>[^()']+|'(?:[^']|'')*'|\((?<d>)|\)(?<-d>))*(?(d)(?!)))\)", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Opens the file named by Data Source (backslashes as folder separators; the other Jet keys
    ''' are ignored). A missing file is created by the script of the same name ending in .sql
    ''' beside it.
    ''' </summary>
    Public Sub Open()
        Dim Keys As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
        Dim DbFile As String = Keys("Data Source").ToString.Replace("\"c, Path.DirectorySeparatorChar)
        Dim Script As String = Nothing
        If Not File.Exists(DbFile) Then Script = File.ReadAllText(Path.ChangeExtension(DbFile, ".sql"))
        Db = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = DbFile}.ToString)
        Db.Open()
        If Script Is Nothing Then Return
        Try
            Using Tx As SqliteTransaction = Db.BeginTransaction(), Cmd As New SqliteCommand(Script, Db, Tx)
                Cmd.ExecuteNonQuery()
                Tx.Commit()
            End Using
        Catch
            ' No half-made file is left behind, so the next Open runs the script again.
            Close()
            File.Delete(DbFile)
            Throw
        End Try
    End Sub

    Public Sub Close()
        If Db IsNot Nothing Then Db.Close()
        Db = Nothing
    End Sub

    Friend Shared Function ToSqlite(ByVal Sql As String) As String
        Return JetSql.Replace(Sql, AddressOf Translate)
    End Function

    Private Shared Function Translate(ByVal M As Match) As String
        If M.Value.StartsWith("'") Then Return M.Value
        If M.Groups("date").Success Then Return "'" & M.Groups("date").Value & "'"
        If M.Groups("arg").Success Then Return "(" & ToSqlite(M.Groups("arg").Value) & " IS NULL)"
        If M.Value.Length > 1 Then Return "Delete From"
        Return ""
    End Function
End Class

Public Class OleDbCommand
    Public Property Connection As OleDbConnection
    Public Property CommandText As String = ""
    Public Property CommandType As CommandType = CommandType.Text

    Public Function ExecuteNonQuery() As Integer
        Using Cmd As New SqliteCommand(OleDbConnection.ToSqlite(CommandText), Connection.Db)
            Return Cmd.ExecuteNonQuery()
        End Using
    End Function
End Class

Public Class OleDbDataAdapter
    Private ReadOnly SelectText As String
    Private ReadOnly SelectConnection As OleDbConnection

    Public Sub New()
    End Sub

    Public Sub New(ByVal SelectCommandText As String, ByVal SelectConnection As OleDbConnection)
        SelectText = SelectCommandText
        Me.SelectConnection = SelectConnection
    End Sub

    Public Function Fill(ByVal DataSet As DataSet) As Integer
        Using Cmd As New SqliteCommand(OleDbConnection.ToSqlite(SelectText), SelectConnection.Db), Adapter As New SqliteDataAdapter(Cmd)
            Return Adapter.Fill(DataSet)
        End Using
    End Function
End Class
End Namespace
