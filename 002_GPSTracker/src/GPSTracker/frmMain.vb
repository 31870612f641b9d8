Namespace GPSTracker
''' <summary>
''' MDI main window: the menu of screens, the list of points and the status strip.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Captions are localized first, then menus are gated by the current user's rights, then the
    ''' point list is filled. GetLanguageString gives an empty string for an unknown key, so a
    ''' missing resource leaves a blank caption instead of failing.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetLanguageString("AppName")
        menuSystem.Text = GetLanguageString("menuSystem")
        menuSystemSettings.Text = GetLanguageString("SystemSettings")
        menuSystemLog.Text = GetLanguageString("menuSystemLog")
        menuAddUser.Text = GetLanguageString("menuAddUser")
        menuEditUser.Text = GetLanguageString("menuEditUser")
        menuExit.Text = GetLanguageString("menuExit")
        colPointID.Text = GetLanguageString("Grid_PointID")
        colPointName.Text = GetLanguageString("Grid_Name")

        ' Each item is enabled only when the user has a View row for that module; deleting such a
        ' UserFunction row disables the matching item on the next start.
        menuSystemSettings.Enabled = GetUserRight("SystemSettings", "View")
        menuSystemLog.Enabled = GetUserRight("SystemLog", "View")
        menuAddUser.Enabled = GetUserRight("User", "View")
        ' Editing users needs the same User/View right as adding them, so the two items always
        ' switch together.
        menuEditUser.Enabled = menuAddUser.Enabled

        Dim DS As DataSet = GetDataSet("Select * From [Point] Order By PointID")
        For Each R As DataRow In DS.Tables(0).Rows
            ' The item key (Name) is the PointID, which the double-click handler and GotoPoint use
            ' to find the point again; every item gets image index 0.
            lvPoint.Items.Add(R("PointID").ToString, R("PointID").ToString, 0).SubItems.Add(R("Name").ToString)
        Next
    End Sub

    Private Sub menuSystemSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSystemSettings.Click
        Dim frm As New frmSystemSettings
        frm.ShowDialog(Me)
    End Sub

    Private Sub menuSystemLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSystemLog.Click
        Dim frm As New frmSystemLog
        ' When FormOpenOnce returns True, the newly built form is disposed without being shown;
        ' otherwise it is shown as an MDI child.
        If FormOpenOnce(frm) Then
            frm.Dispose()
        Else
            frm.MdiParent = Me
            frm.Show()
        End If
    End Sub

    Private Sub menuAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuAddUser.Click
        Dim frm As New frmUserDetail
        frm.ShowDialog(Me)
    End Sub

    Private Sub menuEditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEditUser.Click
        Dim ID As String = InputBox(GetLanguageString("labUserID"), Me.Text)
        ' Cancelling the input box also gives an empty string, so the handler ends before any form
        ' is built.
        If ID = "" Then Exit Sub
        Dim frm As New frmUserDetail
        frm.ReadData(Me, ID)
    End Sub

    Private Sub menuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExit.Click
        Me.Close()
    End Sub

    Private Sub lvPoint_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPoint.DoubleClick
        If lvPoint.SelectedItems.Count = 0 Then Exit Sub
        Dim frm As New frmPointAlarmLog
        frm.MdiParent = Me
        ' The selected item's Name, which is its PointID, picks the alarm log to open.
        frm.ShowAlarmLog(lvPoint.SelectedItems(0).Name)
    End Sub

    '在点列表中选中该点，并在状态栏显示其位置
    Public Sub GotoPoint(ByVal PointID As String, ByVal X As Double, ByVal Y As Double)
        ' Items(key) returns Nothing for an unknown PointID, so nothing is selected but the status
        ' text below is still written.
        Dim Item As ListViewItem = lvPoint.Items(PointID)
        If Item IsNot Nothing Then
            Item.Selected = True
            Item.EnsureVisible()
        End If
        labStatus.Text = GetLanguageString("Grid_PointID") & ": " & PointID & "  " & GetLanguageString("Grid_MapX") & ": " & X & "  " & GetLanguageString("Grid_MapY") & ": " & Y
    End Sub

    'MDI子窗体关闭后复位状态栏
    Public Sub CloseMDIChildForm()
        labStatus.Text = ""
        pbMain.Value = 0
        pbMain.Visible = False
    End Sub
End Class
End Namespace
