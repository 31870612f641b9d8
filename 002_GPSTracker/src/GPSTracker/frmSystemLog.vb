' Shows recent system log entries in a grid and lets the user tick rows and delete them. ReadData
' queries entries newer than the number of days typed in tbtxtKey. It fills the grid with a
' leading checkbox column and reports progress through frmMain's status label and progress bar.
' btDelete_Click deletes each ticked LogID and then calls ReadData again. On load, captions are
' localized, data is read, and delete is enabled only when the user's rights allow it.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace GPSTracker
Public Class frmSystemLog 

    ''' <summary>
    ''' Ticks the checkbox in column 0 of every row; btClearSelect_Click below does the reverse.
    ''' </summary>
    Private Sub btSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectAll.Click
        Dim J As Integer
        For J = 0 To GridSystemLog.Rows.Count - 1
            GridSystemLog.Rows(J).Cells(0).Value = True
        Next J
    End Sub

    Private Sub btClearSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClearSelect.Click
        Dim J As Integer
        For J = 0 To GridSystemLog.Rows.Count - 1
            GridSystemLog.Rows(J).Cells(0).Value = False
        Next J
    End Sub

    Private Sub btQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btQuit.Click
        Close()
    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        ReadData()
    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Try
            Dim I, J As Integer
            I = 0
            J = 0
            For I = 0 To GridSystemLog.Rows.Count - 1
                ' J only decides whether to ask for confirmation, so with no ticked rows the click
                ' does nothing.
                If GridSystemLog.Rows(I).Cells(0).Value = True Then J = J + 1
            Next I
            If J > 0 Then
                If MsgBox(GetLanguageString("Msg_Delete"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    For I = 0 To GridSystemLog.Rows.Count - 1
                        ' Each ticked row sends its own delete statement, keyed by the LogID that
                        ' ReadData placed in column 1.
                        If GridSystemLog.Rows(I).Cells(0).Value = True Then ExecuteSQL("Delete * From SystemLog Where LogID=" & GridSystemLog.Rows(I).Cells(1).Value)
                    Next I
                    ' Reloading makes the grid match the table, so deleted rows disappear.
                    ReadData()
                    MsgBox(GetLanguageString("Msg_DeleteOK"), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub frmSystemLog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Tells the main form that this MDI child has closed.
        frmMain.CloseMDIChildForm()
    End Sub

    Private Sub frmSystemLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Language()
        ReadData()
        ' Runs after ReadData, so the list is shown even when the user may not delete.
        btDelete.Enabled = GetUserRight("SystemLog", "Delete")
    End Sub

    Sub ReadData()
        Try
            Dim mySQL As String
            ' Val(tbtxtKey.Text) counts days back from now. For "7", the cutoff is the date seven
            ' days ago with its time dropped, wrapped in # date delimiters. An empty box gives 0,
            ' which means today's date.
            mySQL = "Select * From SystemLog Where LogDateTime>=#" & Format(DateAdd(DateInterval.Day, -Val(tbtxtKey.Text), Now()), "yyyy-MM-dd") & "# ORDER BY LogID Desc"
            With GridSystemLog
                ' Clearing first keeps repeated searches from appending to earlier results.
                .Rows.Clear()


                Dim myDataSet As New DataSet()
                myDataSet = GetDataSet(mySQL)

                frmMain.labStatus.Text = GetLanguageString("Loading")
                ' Lets the status label repaint before the fill loop starts.
                Application.DoEvents()


                frmMain.pbMain.Visible = True
                frmMain.pbMain.Minimum = 0
                ' Maximum is the row count while Value only reaches count minus one. An empty
                ' result leaves both at 0.
                frmMain.pbMain.Maximum = myDataSet.Tables(0).Rows.Count
                Dim I As Integer
                For I = 0 To myDataSet.Tables(0).Rows.Count - 1
                    ' Column order must match Language: the unticked checkbox, then LogID,
                    ' LogDateTime, UserID, FormID and Description in columns 1 to 5.
                    .Rows.Add(False, myDataSet.Tables(0).Rows(I).Item("LogID"), myDataSet.Tables(0).Rows(I).Item("LogDateTime"), myDataSet.Tables(0).Rows(I).Item("UserID"), myDataSet.Tables(0).Rows(I).Item("FormID"), myDataSet.Tables(0).Rows(I).Item("Description"))
                    frmMain.pbMain.Value = I
                Next I
                frmMain.pbMain.Visible = False
                frmMain.labStatus.Text = ""

            End With
        Catch ex As Exception
            ' Resets the shared status label and progress bar so a failed load does not leave them
            ' showing.
            frmMain.labStatus.Text = ""
            frmMain.pbMain.Value = 0
            frmMain.pbMain.Visible = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Language()
        Text = GetLanguageString("menuSystemLog")
        labTitle.Text = GetLanguageString("CurrentLocation") & Text
        labSearchDay.Text = GetLanguageString("labSearchDay")
        btDelete.Text = GetLanguageString("btDelete")
        btRefresh.Text = GetLanguageString("btRefush")
        btSearch.Text = GetLanguageString("btSearch")
        btSelectAll.Text = GetLanguageString("btSelectAll")
        btClearSelect.Text = GetLanguageString("btClearSelect")
        btQuit.Text = GetLanguageString("btQuit")

        ' Column 0 is the checkbox column and gets no localized header.
        GridSystemLog.Columns(1).HeaderText = GetLanguageString("Grid_ID")
        GridSystemLog.Columns(2).HeaderText = GetLanguageString("Grid_DateTime")
        GridSystemLog.Columns(3).HeaderText = GetLanguageString("Grid_UserID")
        GridSystemLog.Columns(4).HeaderText = GetLanguageString("Grid_FormID")
        GridSystemLog.Columns(5).HeaderText = GetLanguageString("Grid_Description")
    End Sub

    Private Sub btRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefresh.Click
        ReadData()
    End Sub

    Private Sub tbtxtKey_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbtxtKey.KeyPress
        ' Only digits and backspace get through, so ReadData's Val reads a whole number of days.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub GridAlarmCase_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridSystemLog.CellContentClick
        If e.ColumnIndex = 0 Then
            ' Flips the checkbox value directly, so btDelete_Click sees the new state as soon as
            ' the cell is clicked.
            GridSystemLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not (GridSystemLog.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        End If
    End Sub


End Class
End Namespace
