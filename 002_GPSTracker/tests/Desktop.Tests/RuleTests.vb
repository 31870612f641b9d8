Imports System.Drawing

''' <summary>The rules the screens rest on, inside the started program.</summary>
Public Class RuleTests

    <Fact>
    Public Sub GetUserRight_FollowsUserFunctionRows_AndGatesSystemLogDelete()
        Using D As New Desk
            ' Only the Delete row is removed and View stays, so the log screen still opens but its
            ' delete button must be disabled.
            D.Sql("Delete From UserFunction Where ModuleID='SystemLog' And FunctionID='Delete'")
            D.Start(Sub(Main)
                Assert.True(GetUserRight("SystemLog", "View"))
                Assert.False(GetUserRight("SystemLog", "Delete"))
                Main.menuSystemLog.PerformClick()
                Assert.False(Main.MdiChildren.OfType(Of frmSystemLog).Single().btDelete.Enabled)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GetLanguageString_ReadsUserLanguage_ElseEmpty()
        Using D As New Desk
            D.Start(Sub(Main)
                Assert.Equal("Save", GetLanguageString("btSave"))
                ' The quote in this unknown key checks that the lookup does not break on quotes;
                ' an unknown key just gives "".
                Assert.Equal("", GetLanguageString("No'such"))
                Assert.Equal("Save", GetLanguageString("EN", "btSave"))
                ' After UserLanguage is cleared, even a known key gives "". The one-argument form
                ' follows UserLanguage, while the two-argument form names its language itself.
                mdlMain.UserLanguage = ""
                Assert.Equal("", GetLanguageString("btSave"))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GetDirectionDescription_HasEightSectorsAndNoneForZero()
        Using D As New Desk
            D.Start(Sub(Main)
                ' Sectors are 45 degrees wide with lower edges at 22.5 + 45k included. For
                ' example, 22.4 is still North and 22.5 is Northeast, 337.4 is Northwest and 337.5
                ' is North again, and exactly 0 gives "".
                Dim Degrees() As Double = {0, 22.4, 22.5, 67.5, 112.5, 157.5, 202.5, 247.5, 292.5, 337.4, 337.5}
                Assert.Equal({"", "North", "Northeast", "East", "Southeast", "South", "Southwest", "West", "Northwest", "Northwest", "North"},
                             Degrees.Select(Function(X) GetDirectionDescription(X)))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertGPSPoint_TurnsDegreesAndMinutesIntoDegrees()
        ' The input means 53 degrees and 30.24581 minutes: 30.24581 / 60 = 0.5040968..., so the
        ' exact double comparison expects 53.504097, rounded to six places.
        Assert.Equal(53.504097, ConvertGPSPoint(5330.24581))
    End Sub

    <Fact>
    Public Sub SystemLog_FiltersByDays_AndDeletesTickedRowsOnlyOnYes()
        Using D As New Desk
            For Each Row In {"10 days", "3 days", "today a", "today b"}
                ' Val reads each label's leading number, so rows are aged 10 and 3 days back,
                ' while the "today" labels give 0 and are stamped now.
                D.Sql("Insert Into SystemLog (LogDateTime, Description) Values (@p0, @p1)", Now.AddDays(-Val(Row)).ToString("yyyy-MM-dd HH:mm:ss"), Row)
            Next
            ' Replies are dequeued in order, so the first delete confirmation gets No and the
            ' second gets Yes.
            D.Replies.Enqueue(DialogResult.No)
            D.Replies.Enqueue(DialogResult.Yes)
            D.Start(Sub(Main)
                Main.menuSystemLog.PerformClick()
                Dim Log As frmSystemLog = Main.MdiChildren.OfType(Of frmSystemLog).Single()
                Dim Grid As DataGridView = Log.GridSystemLog
                ' Column 5 is the description. By default only today's rows are listed, newest
                ' first.
                Assert.Equal("today b,today a", Desk.Column(Grid, 5))
                Dim Letter As New KeyPressEventArgs("x"c), Digit As New KeyPressEventArgs("5"c)
                Desk.Raise(Log.tbtxtKey.TextBox, "OnKeyPress", Letter)
                Desk.Raise(Log.tbtxtKey.TextBox, "OnKeyPress", Digit)
                ' The key box accepts only digits: the letter's press is marked handled (blocked)
                ' and the digit's is not.
                Assert.Equal("True False", Letter.Handled & " " & Digit.Handled)
                Log.tbtxtKey.Text = "5"
                Log.btSearch.PerformClick()
                ' A five-day range takes in "3 days" but not "10 days".
                Assert.Equal("today b,today a,3 days", Desk.Column(Grid, 5))

                Log.btSelectAll.PerformClick()
                Assert.Equal("True,True,True", Desk.Column(Grid, 0))
                Log.btClearSelect.PerformClick()
                Assert.Equal("False,False,False", Desk.Column(Grid, 0))
                Grid.Rows(1).Cells(0).Value = True
                ' Row 1 ("today a") is ticked. The first delete is answered No and changes
                ' nothing; the second is answered Yes, removes it and shows a confirmation.
                Log.btDelete.PerformClick()
                Assert.Equal("today b,today a,3 days", Desk.Column(Grid, 5))
                Log.btDelete.PerformClick()
                Assert.Equal("today b,3 days", Desk.Column(Grid, 5))
            End Sub)
            ' Three rows remain: the unlisted "10 days" row plus the two that were not ticked.
            Assert.Equal(3L, D.Sql("Select Count(*) From SystemLog"))
            Assert.Equal({"Delete the selected records?", "Delete the selected records?", "The records have been deleted."}, D.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SaveButtons_RefuseEmptyPortUserIDAndName()
        Using D As New Desk
            D.Start(Sub(Main)
                ' WhenOpen is set up before the click because ShowDialog blocks; its timer step
                ' runs inside the modal loop.
                D.WhenOpen(Of frmSystemSettings)(Sub(F)
                    F.txtPort.Text = ""
                    F.btSave.PerformClick()
                    Assert.True(F.Visible)
                    F.Close()
                End Sub)
                Main.menuSystemSettings.PerformClick()
                D.WhenOpen(Of frmUserDetail)(Sub(F)
                    ' The first save fails on the empty ID. After the ID is filled in, the next
                    ' save fails on the empty name, and the form stays open both times.
                    F.btSave.PerformClick()
                    F.txtUserID.Text = "u2"
                    F.btSave.PerformClick()
                    Assert.True(F.Visible)
                    F.Close()
                End Sub)
                Main.menuAddUser.PerformClick()
            End Sub)
            Assert.Equal({"Please enter the port.", "Please enter the user ID.", "Please enter the user name."}, D.Messages)
            ' The default 9000 is still saved because the refused save wrote nothing.
            Assert.Equal("9000", GetSetting(Desk.Title, "Settings", "Port"))
            ' Only the user the database starts with remains, so the refused add inserted no row.
            Assert.Equal(1L, D.Sql("Select Count(*) From [User]"))
        End Using
    End Sub

    <Fact>
    Public Sub AlarmDetail_ShowsPhotoOfExistingJpg_AndNoRecordMessage()
        Using D As New Desk
            Dim Photo As String = Path.Combine(D.Dir, "alarm.jpg")
            Using Image As New Bitmap(8, 8)
                Image.Save(Photo, Imaging.ImageFormat.Jpeg)
            End Using
            D.AddAlarms(Photo)
            D.Start(Sub(Main)
                Dim WithPhoto As New frmAlarm
                ' Alarm "2" is the second row AddAlarms inserts, the only one with an ImageURL, so
                ' the picture replaces the text box.
                WithPhoto.Alarm("P1", "2")
                Assert.True(WithPhoto.picAlarmImage.Visible And Not WithPhoto.txtAlarmInfo.Visible)
                Assert.Equal(Photo, WithPhoto.picAlarmImage.ImageLocation)
                Dim Missing As New frmAlarm
                ' No alarm 99 exists, so the form reports the point with "No such record." and is
                ' never shown.
                Missing.Alarm("P1", "99")
                Assert.False(Missing.Visible)
            End Sub)
            Assert.Equal({"P1 - No such record."}, D.Messages)
        End Using
    End Sub
End Class
