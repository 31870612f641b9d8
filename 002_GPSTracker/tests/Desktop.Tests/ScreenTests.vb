Imports System.Net

''' <summary>The screens, each from the program's start as user admin on a fresh database.</summary>
Public Class ScreenTests

    ' As the user does: picks P1 in the main window's point list and double-clicks it.
    Private Shared Function OpenAlarmLog(ByVal Main As frmMain) As DataGridView
        ' Selecting the item and then raising OnDoubleClick goes through lvPoint_DoubleClick,
        ' which opens the log for the selected item's Name.
        Main.lvPoint.Items("P1").Selected = True
        Desk.Raise(Main.lvPoint, "OnDoubleClick", EventArgs.Empty)
        ' Controls.Find is called with searchAllChildren, so the grid is found even when it sits
        ' inside another container.
        Return Main.MdiChildren.OfType(Of frmPointAlarmLog).Single().Controls.Find("GridAlarmLog", True).OfType(Of DataGridView).Single()
    End Function

    <Fact>
    Public Sub MainWindowOpensWithLanguageTextsViewRightsAndPoints()
        Using D As New Desk
            ' AddAlarms inserts P2 before P1, so the expected order "P1 Car,P2 Dog" shows the list
            ' follows Order By PointID and not insertion order.
            D.AddAlarms("")
            ' Without the SystemLog View row only that menu item is disabled; the Edit item still
            ' follows the Add item.
            D.Sql("Delete From UserFunction Where ModuleID='SystemLog' And FunctionID='View'")
            D.Start(Sub(Main)
                Assert.True(Main.IsMdiContainer And Main.Visible And Main.StatusStrip1.Visible)
                Assert.Equal("GPS Tracker|System|System log|Point ID", Main.Text & "|" & Main.menuSystem.Text & "|" & Main.menuSystemLog.Text & "|" & Main.colPointID.Text)
                Assert.Equal({True, False, True, True}, {Main.menuSystemSettings.Enabled, Main.menuSystemLog.Enabled, Main.menuAddUser.Enabled, Main.menuEditUser.Enabled})
                Assert.Equal("P1 Car,P2 Dog", String.Join(",", Main.lvPoint.Items.Cast(Of ListViewItem).Select(Function(I) I.Name & " " & I.SubItems(1).Text)))
            End Sub)
            ' Nothing was saved before this start, so these values show that Startup wrote back
            ' its defaults.
            Assert.Equal("admin|EN", GetSetting(Desk.Title, "System", "DefaultLoginUserID") & "|" & GetSetting(Desk.Title, "System", "DefaultLanguage"))
        End Using
    End Sub

    <Fact>
    Public Sub SystemLogListsTodayWithProgressAndRefreshes()
        Using D As New Desk
            ' The "yesterday" row falls outside the default range. The "today" row leaves
            ' LogDateTime to the database and is still listed as today.
            D.Sql("Insert Into SystemLog (LogDateTime, Description) Values (@p0, 'yesterday')", Now.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss"))
            D.Sql("Insert Into SystemLog (Description) Values ('today')")
            D.Start(Sub(Main)
                Dim Status As New List(Of String)
                AddHandler Main.labStatus.TextChanged, Sub() Status.Add(Main.labStatus.Text)
                Main.menuSystemLog.PerformClick()
                Dim Log As frmSystemLog = Main.MdiChildren.OfType(Of frmSystemLog).Single()
                Assert.Equal("today", Desk.Column(Log.GridSystemLog, 5))
                ' The status label is set to "Loading..." and then cleared. The progress bar's
                ' maximum equals the one loaded row, and the bar is hidden again afterwards.
                Assert.Equal({"Loading...", ""}, Status)
                Assert.Equal(1, Main.pbMain.Maximum)
                Assert.False(Main.pbMain.Visible)
                Assert.True(Log.btDelete.Enabled)
                D.Sql("Insert Into SystemLog (Description) Values ('later')")
                ' Refresh queries the table again, so the row added after opening appears first,
                ' newest first.
                Log.btRefresh.PerformClick()
                Assert.Equal("later,today", Desk.Column(Log.GridSystemLog, 5))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SystemSettingsLoadsAndSaves()
        Using D As New Desk
            ' Presetting ServerIP and EmailServer checks that the form loads saved values instead
            ' of defaults.
            SaveSetting(Desk.Title, "Settings", "ServerIP", "127.0.0.1")
            SaveSetting(Desk.Title, "Settings", "EmailServer", "mail.test")
            ' The host's first IPv4 address must be among the server choices offered.
            Dim Own As String = Dns.GetHostAddresses(Dns.GetHostName()).First(Function(A) A.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
            D.Start(Sub(Main)
                D.WhenOpen(Of frmSystemSettings)(Sub(F)
                    Assert.Contains(Own, F.cobServer.Items.Cast(Of Object).Select(Function(A) A.ToString))
                    ' The port shows the default 9000, and the unset email account shows empty.
                    Assert.Equal("127.0.0.1|9000|mail.test|", F.cobServer.Text & "|" & F.txtPort.Text & "|" & F.txtEmailServer.Text & "|" & F.txtEmailID.Text)
                    F.txtPort.Text = "9100"
                    F.txtEmailID.Text = "me"
                    F.txtEmailPassword.Text = "pw"
                    F.btSave.PerformClick()
                End Sub)
                Main.menuSystemSettings.PerformClick()
            End Sub)
            Assert.Equal({"Saved"}, D.Messages)
            Assert.Equal("127.0.0.1|9100|mail.test|me|pw", String.Join("|", {"ServerIP", "Port", "EmailServer", "EmailAccount", "EmailPassword"}.Select(Function(K) GetSetting(Desk.Title, "Settings", K))))
        End Using
    End Sub

    <Fact>
    Public Sub UserIsAddedThenEditedWithRights()
        Using D As New Desk
            ' One string carries the user's fields and the sorted ModuleID.FunctionID rights, so
            ' one comparison checks the whole saved record.
            Dim UserRow As Func(Of Object) = Function() D.Sql("Select Name || '|' || Password || '|' || Remark || '|' || (Select group_concat(F) From (Select ModuleID || '.' || FunctionID As F From UserFunction Where UserID='u1' Order By F)) From [User] Where UserID='u1'")
            D.Start(Sub(Main)
                D.WhenOpen(Of frmUserDetail)(Sub(F)
                    F.txtUserID.Text = "u1"
                    F.txtName.Text = "User One"
                    F.txtPassword.Text = "pw"
                    F.txtRemark.Text = "new"
                    F.TabControl1.SelectedTab = F.TabPage2
                    ' Selecting the SystemLog node lists that module's functions in ListView1;
                    ' ticking View grants only SystemLog.View.
                    F.TreeView1.SelectedNode = F.TreeView1.Nodes("SystemLog")
                    F.ListView1.Items("View").Checked = True
                    F.btSave.PerformClick()
                End Sub)
                Main.menuAddUser.PerformClick()
                Assert.Equal("User One|pw|new|SystemLog.View", UserRow())

                ' The input box is matched by its exact type Form, which no program screen has. It
                ' is set up before the click because InputBox blocks.
                D.WhenOpen(Of Form)(Sub(Ask)
                    Ask.Controls.OfType(Of TextBox).Single().Text = "u1"
                    Ask.Controls.OfType(Of Button).First(Function(B) B.Text = "OK").PerformClick()
                End Sub)
                D.WhenOpen(Of frmUserDetail)(Sub(F)
                    ' In edit mode the ID box is disabled and the saved name is loaded.
                    Assert.Equal("False u1 User One", F.txtUserID.Enabled & " " & F.txtUserID.Text & " " & F.txtName.Text)
                    F.txtName.Text = "User 1"
                    F.txtPassword.Text = "pw2"
                    F.txtRemark.Text = "edited"
                    F.TabControl1.SelectedTab = F.TabPage2
                    ' Select All ticks every function of every module, which gives the four rights
                    ' expected after saving.
                    F.chkSelectAll.Checked = True
                    F.btSave.PerformClick()
                End Sub)
                Main.menuEditUser.PerformClick()
            End Sub)
            Assert.Equal("User 1|pw2|edited|SystemLog.Delete,SystemLog.View,SystemSettings.View,User.View", UserRow())
            ' Each save reports the user ID in the same form, for the add and for the edit alike.
            Assert.Equal({"Saved-[u1]", "Saved-[u1]"}, D.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub PointListOpensAlarmLogNewestFirst()
        Using D As New Desk
            D.AddAlarms("")
            D.Start(Sub(Main)
                Dim Log As DataGridView = OpenAlarmLog(Main)
                ' Only P1's alarms are listed, newest ID first.
                Assert.Equal("2,1", Desk.Column(Log, 0))
                ' The direction column shows the sector name with the degrees: 200 gives South and
                ' 90 gives East.
                Assert.Equal("South(200),East(90)", Desk.Column(Log, 7))
                ' The case text comes from AlarmCase. For the row whose Description is LBS, "(Base
                ' station location)" is added.
                Assert.Equal("Out of area alarm,Collision alarm(Base station location)", Desk.Column(Log, 9))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AlarmRowShowsDetailAndShowsPointOnMainWindow()
        Using D As New Desk
            D.AddAlarms("")
            ' Both oil columns are filled so that the detail text shows both percentages.
            D.Sql("Update AlarmLog Set Oil=40, Oil2=55")
            D.Start(Sub(Main)
                Dim Log As DataGridView = OpenAlarmLog(Main)
                ' The selection is cleared so that the later check proves btShowPoint itself
                ' reselects P1 through GotoPoint.
                Main.lvPoint.SelectedItems.Clear()
                ' Grid row 1 is the older alarm, ID 1, whose coordinates and direction the later
                ' checks expect.
                Desk.Raise(Log, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
                Dim Alarm As frmAlarm = Application.OpenForms.OfType(Of frmAlarm).Single()
                Assert.True(Alarm.txtAlarmInfo.Visible And Not Alarm.picAlarmImage.Visible)
                Assert.Equal("Car(IMEI:P1)", Alarm.labPointName.Text)
                Assert.Contains("Speed: 0km/H  East(90)", Alarm.txtAlarmInfo.Text)
                Assert.Contains("Oil1: 40%" & vbCrLf & "Oil2: 55%", Alarm.txtAlarmInfo.Text)
                Alarm.btShowPoint.PerformClick()
                ' The status text is built by GotoPoint from the Grid_PointID, Grid_MapX and
                ' Grid_MapY captions, which read Point ID, Longitude and Latitude in EN.
                Assert.Equal("Point ID: P1  Longitude: 113.26  Latitude: 23.12", Main.labStatus.Text)
                Assert.True(Main.lvPoint.Items("P1").Selected)
            End Sub)
        End Using
    End Sub
End Class
