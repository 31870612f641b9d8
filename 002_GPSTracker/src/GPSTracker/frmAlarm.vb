' Shows one alarm log entry for a tracked device and lets the user jump to its position on the
' main map. A caller runs Alarm with a point ID and a log ID. Alarm stores the log ID, loads the
' matching row, builds a text summary and shows either that text or a JPG picture.
' btShowPoint_Click later reuses the stored LogID to fetch map coordinates and passes them to
' frmMain.GotoPoint, so Alarm must run first. If no row is found, the form closes with a message
' instead of showing.
Namespace GPSTracker
Public Class frmAlarm
    Private LogID As String
    Private PointID As String
    Private PointGroup As String
    Private LocationX As String
    Private LocationY As String
    Private AlarmGrid As DataGridView

    Private Sub btQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmAlarm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetLanguageString("AlarmLog")
        btOK.Text = GetLanguageString("btQuit")
        btShowPoint.Text = GetLanguageString("btShowPoint")
        TabPage1.Text = GetLanguageString("AlarmInfo")
    End Sub
    Public Sub Alarm(ByVal uPointID As String, ByVal uLogID As String)
        LogID = uLogID
        PointID = uPointID
        Dim DS As New DataSet
        ' Both values pass through mdlDB.SQLChar before being placed inside quoted literals. The
        ' language filter selects the row whose names are in the user's language, and only the
        ' first returned row is used.
        DS = mdlDB.GetDataSet("SELECT * FROM V_AlarmLog Where LogID='" & mdlDB.SQLChar(LogID) & "' and [LanguageID]='" & mdlDB.SQLChar(mdlMain.UserLanguage) & "'")
        If DS.Tables(0).Rows.Count > 0 Then
            Dim R As DataRow = DS.Tables(0).Rows(0)
            labPointName.Text = R("PointName").ToString & "(IMEI:" & R("PointID").ToString & ")"
            labDateTime.Text = R("LogDateTime").ToString
            Dim Cnt As String = ""

            Cnt = Cnt & R("AlarmCaseName").ToString & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_MapX") & ": " & R("LocationX").ToString & "   " & GetLanguageString("Grid_MapY") & ": " & R("LocationY").ToString & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_Tel") & ": " & R("TEL").ToString & vbCrLf
            ' Val reads Direction leniently, so a blank or non-numeric value becomes 0 before
            ' GetDirectionDescription sees it, while the raw text is still shown in brackets.
            Cnt = Cnt & GetLanguageString("Grid_Speed") & ": " & R("Speed").ToString & "km/H  " & GetDirectionDescription(Val(R("Direction").ToString)) & "(" & R("Direction").ToString & ")" & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_Altitude") & ": " & R("Altitude").ToString & "m" & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_Oil") & "1: " & R("Oil").ToString & "%" & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_Oil") & "2: " & R("Oil2").ToString & "%" & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_Temperature") & ": " & R("Temperature").ToString & vbCrLf
            Cnt = Cnt & GetLanguageString("LBS") & ": " & R("LBS").ToString & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_ACCStatus") & ": " & R("ACCStatus").ToString & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_DoorStatus") & ": " & R("DoorStatus").ToString & vbCrLf
            Cnt = Cnt & GetLanguageString("Grid_Description") & ": " & vbCrLf & R("AlarmCaseName").ToString & vbCrLf

            txtAlarmInfo.Text = Cnt

            ' ToUpper makes the check case-insensitive, so "photo.jpg" matches. The picture
            ' replaces the text only when the file exists on disk; otherwise the text stays
            ' visible.
            If R("ImageURL").ToString.ToUpper.Contains(".JPG") Then
                Dim ImageFile As String = R("ImageURL").ToString
                If System.IO.File.Exists(ImageFile) Then
                    txtAlarmInfo.Visible = False
                    picAlarmImage.Visible = True
                    picAlarmImage.ImageLocation = ImageFile
                Else
                    txtAlarmInfo.Visible = True
                    picAlarmImage.Visible = False
                End If
            Else
                txtAlarmInfo.Visible = True
                picAlarmImage.Visible = False
            End If

            ' The form is shown only on the success path, and btShowPoint becomes visible only
            ' after a row was loaded.
            Me.Show()
            Me.Focus()
            btShowPoint.Visible = True
        Else
            MsgBox(uPointID & " - " & GetLanguageString("Msg_NoRecord"), MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub btShowPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btShowPoint.Click
        Dim PID As String = ""
        Dim DS As New DataSet
        DS = mdlDB.GetDataSet("SELECT * FROM AlarmLog Where LogID='" & mdlDB.SQLChar(LogID) & "'")
        Dim px As Double, py As Double
        If DS.Tables(0).Rows.Count > 0 Then
            ' If no row matches, px and py stay 0 and PID stays empty, and these values are still
            ' passed to GotoPoint. Val also turns a non-numeric coordinate into 0.
            px = Val(DS.Tables(0).Rows(0).Item("MapX"))
            py = Val(DS.Tables(0).Rows(0).Item("MapY"))
            PID = DS.Tables(0).Rows(0).Item("PointID").ToString
        End If
        DS = Nothing
        frmMain.GotoPoint(PID, px, py)
        Me.Close()
        ' Dispose follows Close, so this form instance cannot be reused after the jump.
        Me.Dispose()
    End Sub
End Class
End Namespace
