' Runs caller-built SQL text against the database named by the ConnStr app setting, using a new
' connection per call: GetDataSet fills a DataSet from a query, ExecuteSQL runs a statement in its
' own transaction, and SQLChar doubles single quotes and trims a value before it goes into SQL
' text.
Imports System.Configuration
Imports System.Data.SqlClient

<Serializable()> _
Public Class DBHelper

    Public Function GetDataSet(ByVal sqlstr As String) As DataSet
        Dim ds As New DataSet
        Dim conn As New SqlConnection(ConfigurationManager.AppSettings("ConnStr"))
        Dim sqlAdapter As New SqlDataAdapter
        sqlAdapter.SelectCommand = New SqlCommand(sqlstr, conn)
        ' Fill opens the still-closed connection itself and closes it again afterwards.
        sqlAdapter.SelectCommand.CommandTimeout = 180
        sqlAdapter.Fill(ds)
        sqlAdapter.Dispose()
        sqlAdapter = Nothing
        conn.Close()
        conn.Dispose()
        conn = Nothing
        Return ds
    End Function

    Public Function ExecuteSQL(ByVal sqlstr As String) As Boolean
        Dim conn As New SqlConnection(ConfigurationManager.AppSettings("ConnStr"))
        conn.Open()
        Dim cmd As New SqlCommand
        Dim spTran As SqlTransaction = conn.BeginTransaction()
        Try
            cmd.Connection = conn
            cmd.CommandText = sqlstr
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 180
            cmd.Transaction = spTran
            ' On an exception, Commit is skipped and the error propagates after cleanup, so True
            ' is returned only on success.
            cmd.ExecuteNonQuery()
            spTran.Commit()
        Finally
            ' Disposing a transaction that was not committed rolls it back.
            cmd.Dispose()
            cmd = Nothing
            spTran.Dispose()
            spTran = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        End Try

        Return True
    End Function


    Public Function SQLChar(ByVal strExpr As String) As String
        On Error Resume Next
        ' Example: "  O'Neil " becomes "O''Neil".
        Dim outstr As String = Replace(strExpr, "'", "''")
        outstr = LTrim(outstr)
        outstr = RTrim(outstr)
        Return outstr
    End Function

End Class
