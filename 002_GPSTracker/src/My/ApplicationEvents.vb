Namespace My
    Partial Friend Class MyApplication
        '启动时读取默认用户和语言，载入语言表
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Each value falls back to admin and EN when nothing is saved; the SaveSystemSettings
            ' call below leaves both saved after a first start.
            GPSTracker.UserID = GetSetting(Info.Title, "System", "DefaultLoginUserID", "admin")
            GPSTracker.UserLanguage = GetSetting(Info.Title, "System", "DefaultLanguage", "EN")
            ' SQLChar doubles any quote in UserLanguage so that the row filter stays valid.
            GPSTracker.dtLanguage = New DataView(GPSTracker.GetDataSet("Select * From LanguageResource").Tables(0), "LanguageID='" & GPSTracker.SQLChar(GPSTracker.UserLanguage) & "'", "", DataViewRowState.CurrentRows).ToTable()
            GPSTracker.SaveSystemSettings()
        End Sub
    End Class
End Namespace
