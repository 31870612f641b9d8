Imports System.Windows.Forms
Namespace GPSTracker
Public Class frmPointAlarmLog
    ''' <summary>
    ''' Set by ShowAlarmLog so that a double-clicked row can open its detail for the same point.
    ''' </summary>
    Dim PointID As String

    Private Sub btQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets localized text for the caption and ten column headers. The column order must match the
    ''' value order that ShowAlarmLog passes to Rows.Add.
    ''' </summary>
    Private Sub frmPointAlarmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetLanguageString("AlarmLog")
        Me.GridAlarmLog.Columns(0).HeaderText = GetLanguageString("Grid_ID")
        Me.GridAlarmLog.Columns(1).HeaderText = GetLanguageString("Grid_PointID")
        Me.GridAlarmLog.Columns(2).HeaderText = GetLanguageString("Grid_DateTime")
        Me.GridAlarmLog.Columns(3).HeaderText = GetLanguageString("Grid_Name")
        Me.GridAlarmLog.Columns(4).HeaderText = GetLanguageString("Grid_MapX")
        Me.GridAlarmLog.Columns(5).HeaderText = GetLanguageString("Grid_MapY")
        Me.GridAlarmLog.Columns(6).HeaderText = GetLanguageString("Grid_Speed")
        Me.GridAlarmLog.Columns(7).HeaderText = GetLanguageString("Grid_Direction")
        Me.GridAlarmLog.Columns(8).HeaderText = GetLanguageString("Grid_Altitude")
        Me.GridAlarmLog.Columns(9).HeaderText = GetLanguageString("Grid_AlarmCase")
    End Sub

    Public Sub ShowAlarmLog(ByVal uPointID As String)
        Dim LogSQL As String
        Dim MyData As New DataSet
        Dim i As Integer

        PointID = uPointID

        ' Both values go through SQLChar before they are embedded. Rows are limited to the current
        ' UserLanguage, with the newest LogID first.
        LogSQL = "Select * From V_AlarmLog Where PointID='" & SQLChar(PointID) & "' and [LanguageID]='" & SQLChar(UserLanguage) & "' Order by LogID Desc"
        With Me.GridAlarmLog
            Dim AlarmCause As String
            Dim LocationDesc As String
            Dim LogRow As DataRow
            ' Clearing first means a repeated call replaces the rows instead of appending to them.
            .Rows.Clear()

            MyData = New DataSet
            MyData = GetDataSet(LogSQL)
            For i = 0 To MyData.Tables(0).Rows.Count - 1
                LogRow = MyData.Tables(0).Rows(i)
                LocationDesc = LogRow("Description")
                AlarmCause = LogRow("AlarmCaseName")
                ' Replaces the LBS marker with its localized label in parentheses, then trims. For
                ' example, "X LBS" becomes "X (label)".
                If LocationDesc.Contains("LBS") Then
                    LocationDesc = LocationDesc.Replace("LBS", "(" & GetLanguageString("LBS") & ")").Trim
                End If
                ' The cause name and the location text are joined with no separator.
                AlarmCause &= LocationDesc

                ' Direction is shown as its description followed by the raw value in parentheses.
                ' Column 0 holds LogID, which the double-click handler reads back.
                .Rows.Add(LogRow("LogID").ToString, LogRow("PointID").ToString, LogRow("LogDateTime").ToString, LogRow("PointName").ToString, LogRow("MapX"), LogRow("MapY"), LogRow("Speed"), GetDirectionDescription(CDbl(LogRow("Direction"))) & "(" & LogRow("Direction") & ")", LogRow("Altitude"), AlarmCause)
            Next
        End With
        ' The form shows and focuses itself after filling, so a caller needs only this one call.
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub GridAlarmLog_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridAlarmLog.CellDoubleClick
        ' A click on the header row gives a negative row index, and that click is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim frm As New frmAlarm
        ' Opens an alarm window for the stored point and the clicked row's LogID.
        frm.Alarm(PointID, GridAlarmLog.Rows(e.RowIndex).Cells(0).Value.ToString)
    End Sub
End Class
End Namespace
