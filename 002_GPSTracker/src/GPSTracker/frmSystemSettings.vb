' Lets the user choose the server IP and port and enter email server details, and stores them with
' the Visual Basic SaveSetting/GetSetting functions in the "Settings" section under the
' application title. On load, the form sets its captions from the language strings. It then fills
' the server list with local IPv4-style addresses plus the GetHostIP result, and finally
' overwrites the fields with any stored values. Saving requires a non-empty port, updates the
' shared NetIPAddress, writes every value and closes the form.
Namespace GPSTracker
Public Class frmSystemSettings

#Region " 窗体和报表 "

    Private Sub btQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btQuit.Click
        Me.Close()
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        ' An empty port stops the save before anything is written, and focus returns to the port
        ' box.
        If txtPort.Text = "" Then
            MsgBox(GetLanguageString("Msg_EnterPort"), MsgBoxStyle.Exclamation)
            txtPort.Focus()
            Exit Sub
        End If
        Try

            ' NetIPAddress is set before any write, so it keeps the new value even if a later
            ' SaveSetting throws and the failure message is shown.
            NetIPAddress = cobServer.Text
            SaveSetting(My.Application.Info.Title, "Settings", "ServerIP", cobServer.Text)
            SaveSetting(My.Application.Info.Title, "Settings", "Port", txtPort.Text)

            SaveSetting(My.Application.Info.Title, "Settings", "EmailServer", txtEmailServer.Text)
            SaveSetting(My.Application.Info.Title, "Settings", "EmailAccount", txtEmailID.Text)
            SaveSetting(My.Application.Info.Title, "Settings", "EmailPassword", txtEmailPassword.Text)
            MsgBox(GetLanguageString("Msg_SaveOK"), MsgBoxStyle.Information)
            Me.Close()

        Catch ex As Exception
            MsgBox(GetLanguageString("Msg_SaveFail"), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Language()
        Me.Text = GetLanguageString("SystemSettings")
        ' The title reuses Me.Text, so the form caption must be set first.
        labTitle.Text = GetLanguageString("CurrentLocation") & Me.Text
        btSave.Text = GetLanguageString("btSave")
        btQuit.Text = GetLanguageString("btQuit")

        GroupBox1.Text = GetLanguageString("GPSSettings")
        GroupBox2.Text = GetLanguageString("EmailSettings")

        labServer.Text = GetLanguageString("labServer")
        labPort.Text = GetLanguageString("labPort")

        labEmailServer.Text = GetLanguageString("labEmailServer")
        labEmailID.Text = GetLanguageString("labEmailID")
        labEmailPassword.Text = GetLanguageString("labPassword")
    End Sub

    Private Sub frmSystemSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in the address lookup moves on to the next statement, so the stored settings
        ' still load.
        On Error Resume Next
        Language()
        Dim Item As Integer
        Dim net As System.Net.IPAddress
        Dim myArray As System.Net.IPAddress() = System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName)
        For Each net In myArray
            If (net.ToString.Length <= 15) And (IsNumeric(net.ToString.Replace(".", ""))) Then
                Me.cobServer.Items.Add(net)
            End If
        Next
        Dim strIP As String = GetHostIP()
        Dim findIP As Boolean = False
        For Item = 0 To cobServer.Items.Count - 1
            If cobServer.Items(Item).ToString = strIP Then
                findIP = True
                Exit For
            End If
        Next
        ' GetHostIP's address is added only when it is not already listed, so the list has no
        ' duplicate entry.
        If Not findIP Then cobServer.Items.Add(strIP)

        ' Selecting the first entry gives cobServer.Text the default that GetSetting falls back to
        ' on the next line.
        If cobServer.Items.Count > 0 Then cobServer.SelectedIndex = 0

        cobServer.Text = GetSetting(My.Application.Info.Title, "Settings", "ServerIP", cobServer.Text)
        ' A missing or empty stored port falls back to "9000".
        txtPort.Text = IIf(GetSetting(My.Application.Info.Title, "Settings", "Port", "") = "", "9000", GetSetting(My.Application.Info.Title, "Settings", "Port", ""))
        txtEmailServer.Text = GetSetting(My.Application.Info.Title, "Settings", "EmailServer", "")
        txtEmailID.Text = GetSetting(My.Application.Info.Title, "Settings", "EmailAccount", "")
        txtEmailPassword.Text = GetSetting(My.Application.Info.Title, "Settings", "EmailPassword", "")
    End Sub

#End Region


    Private Sub txtPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPort.KeyPress
        ' Only digits and backspace reach the box; any other key is marked handled and dropped.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
End Class
End Namespace
