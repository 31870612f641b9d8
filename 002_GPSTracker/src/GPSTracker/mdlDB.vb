' Gives one-call access to the Jet database Data\Alarm.db under the application folder. GetDataSet
' and ExecuteSQL each open their own connection from ConnStr, run raw SQL text and close it,
' reporting failure as Nothing or False instead of throwing. SQLChar prepares values to be pasted
' into that SQL text.
Option Explicit On
Imports System.Data.OleDb
Namespace GPSTracker
Module mdlDB
    Public ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath.ToString & "\Data\Alarm.db;User ID='admin';Password=;Jet OLEDB:Database Password='YOUR_DB_PASSWORD'"
    Public Function GetDataSet(ByVal sqlstr As String) As DataSet '查询数据库并返回DataSet
        Dim CN As New OleDbConnection
        Dim dst As New DataSet
        Dim da As New OleDbDataAdapter
        Try
            CN.ConnectionString = ConnStr
            CN.Open()
            da = New OleDbDataAdapter(sqlstr, CN)
            da.Fill(dst)
            CN.Close()
        Catch
            CN.Close()
            ' Any error, including a failed open, returns Nothing, so callers must check the
            ' result before using it.
            GetDataSet = Nothing
            Exit Function
        End Try
        CN = Nothing
        GetDataSet = dst
    End Function
    Public Function ExecuteSQL(ByVal sqlstr As String) As Boolean
        Dim CN As New OleDbConnection
        Dim cmm As New OleDbCommand
        Try
            CN.ConnectionString = ConnStr
            CN.Open()
            cmm.Connection = CN
            cmm.CommandText = sqlstr
            cmm.CommandType = CommandType.Text
            cmm.ExecuteNonQuery()
            CN.Close()
        Catch
            CN.Close()
            ' The cause of the failure is dropped; callers only learn that the statement did not
            ' run.
            ExecuteSQL = False
            Exit Function
        End Try
        CN = Nothing
        ExecuteSQL = True
    End Function
    Public Function SQLChar(ByVal strExpr As Object) As String
        On Error Resume Next
        ' Doubling each quote lets the value sit inside a quoted SQL literal; for example "O'Neil
        ' " becomes "O''Neil" once spaces are trimmed.
        SQLChar = Replace(strExpr, "'", "''")
        SQLChar = LTrim(SQLChar)
        SQLChar = RTrim(SQLChar)
    End Function
End Module
End Namespace
