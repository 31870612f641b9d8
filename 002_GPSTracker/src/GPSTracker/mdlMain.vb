' Shared helpers for a GPS tracking desktop client, kept in one module whose public fields hold
' the logged-in user's state. Database helpers build SQL text, run it through getDataSet or
' ExecuteSQL, and return an empty string or False on failure instead of throwing. Location helpers
' turn raw GPS readings into decimal degrees, compass words and street addresses from Google web
' services, and turn cell-tower IDs into coordinates. UserID and UserLanguage must be set at login
' before WriteLog, GetUserRight or the one-argument GetLanguageString give useful results, and
' dtLanguage must be loaded before translations appear.
Imports System.Management
Namespace GPSTracker
Module mdlMain
    ''' <summary>
    ''' The logged-in user's ID. WriteLog, GetUserRight and SaveSystemSettings all read it, so it
    ''' must be filled before they run.
    ''' </summary>
    Public UserID As String
    Public UserName As String
    Public IsLogout As Boolean = False
    Public UserLanguage As String
    Public NetIPAddress As String

    ''' <summary>
    ''' In-memory translation table searched by the one-argument GetLanguageString. It needs
    ''' ResourceID and ResourceString columns, and while it is Nothing every lookup returns an empty
    ''' string.
    ''' </summary>
    Public dtLanguage As DataTable
    Public WebServicePassword As String = "YOUR_WEBSERVICE_PASSWORD" 'The Web Service password

    '动态生成窗体，添加到MDI容器时判断窗体是否已经打开，只打开一次
    Public Function FormOpenOnce(ByVal MyForm As Form) As Boolean
        If MyForm Is Nothing Then Return False
        For Each frm As Form In frmMain.MdiChildren
            If frm.Name = MyForm.Name Then
                frm.Activate()
                Return True
            End If
        Next
        Return False
    End Function

    '取得多语言的字符串
    Public Function GetLanguageString(ByVal ResourceID As String) As String
        ' An empty UserLanguage also yields "", even though the filter below does not use it, so
        ' translations appear only after a language is set.
        If UserLanguage = "" Or ResourceID = "" Then Return ""
        Try
            If dtLanguage Is Nothing Then Return ""
            Dim drFind() As DataRow
            ' Single quotes are doubled so an ID such as it's stays a valid DataTable filter
            ' literal. Only the first matching row is used.
            drFind = dtLanguage.Select("ResourceID='" & ResourceID.Replace("'", "''") & "'")
            If drFind.Length > 0 Then
                Return drFind(0)("ResourceString").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '取得多语言的字符串
    Public Function GetLanguageString(ByVal LanguageID As String, ByVal ResourceID As String) As Object
        ' Unlike the overload above, this reads straight from the LanguageResource table on every
        ' call. It works before dtLanguage is loaded but costs a database round trip.
        Dim dt As New DataTable
        Try
            Dim strSQL As String = "Select * From LanguageResource Where LanguageID='" & SQLChar(LanguageID) & "' AND ResourceID=N'" & SQLChar(ResourceID) & "' "
            dt = getDataSet(strSQL).Tables(0)
            ' An empty result gives "", and any query failure is caught and also returned as "".
            If dt.Rows.Count > 0 Then Return dt.Rows(0)("ResourceString").ToString Else Return ""
        Catch ex As Exception
            Return ""
        Finally
            dt.Dispose()
            dt = Nothing
        End Try
    End Function

    '写系统日志
    Public Sub WriteLog(ByVal FormID As String, ByVal LogText As String)
        ' Errors from the insert are swallowed by On Error Resume Next, so logging never
        ' interrupts the caller. A call with an empty FormID writes nothing.
        On Error Resume Next
        If FormID = "" Then Exit Sub
        ExecuteSQL("Insert Into SystemLog (UserID,FormID,Description) Values ('" & SQLChar(UserID) & "','" & SQLChar(FormID) & "','" & SQLChar(LogText) & "')")
    End Sub
    'Play some sound
    Public Sub PlaySound(ByVal SoundFilePath As String)
        On Error Resume Next
        ' Background mode returns at once while the sound plays, and a missing or unreadable file
        ' is ignored.
        My.Computer.Audio.Play(SoundFilePath, AudioPlayMode.Background)
    End Sub
    '获取MAC
    Public Function MACAddress() As String
        Try
            Dim objManagementClass As System.Management.ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
            Dim objManagementObject As ManagementObject
            Dim StrMACAddress As String = ""
            Try
                ' An error while enumerating adapters is swallowed here, so the MAC found so far,
                ' or "", is still returned. Only failures outside this loop reach the message box
                ' below.
                For Each objManagementObject In objManagementClass.Get()
                    If CBool(objManagementObject("IPEnabled")) Then
                        StrMACAddress = objManagementObject("MACAddress").ToString
                        If StrMACAddress <> "" Then Exit For
                    End If
                Next
            Catch ex As Exception
            End Try
            Return StrMACAddress
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Hashes the ASCII bytes of strSource and joins the 16 digest bytes as lowercase hex.
    ''' Characters outside ASCII become '?' before hashing, so strings that differ only in such
    ''' characters hash the same. Returns "" if hashing fails.
    ''' </summary>
    Public Function MD5(ByVal strSource As String) As String
        Dim strResult As String = ""
        Try
            Dim bytSource() As Byte = (New System.Text.ASCIIEncoding).GetBytes(strSource)
            Dim bytResult() As Byte = CType(System.Security.Cryptography.CryptoConfig.CreateFromName("MD5"), System.Security.Cryptography.HashAlgorithm).ComputeHash(bytSource)
            Dim intBuffer As Integer = 0
            For intBuffer = 0 To 15
                strResult &= Hex(bytResult(intBuffer)).ToLower '小写的md5,用toupper转换为大写
            Next
            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub SaveSystemSettings()
        ' The Port default of 9000 is written only when no value exists yet, so a port already
        ' stored is kept.
        If GetSetting(My.Application.Info.Title, "Settings", "Port") = "" Then SaveSetting(My.Application.Info.Title, "Settings", "Port", "9000")
        ' Trailing blanks are trimmed before the user ID and language are saved under the System
        ' section.
        SaveSetting(My.Application.Info.Title, "System", "DefaultLoginUserID", RTrim(UserID))
        SaveSetting(My.Application.Info.Title, "System", "DefaultLanguage", RTrim(UserLanguage))
    End Sub

    ''' <summary>
    ''' Returns True when UserFunction has a row for the current UserID with this module and
    ''' function. When the query returns no rows, Rows(0) throws and the Catch returns False, so the
    ''' Count test only ever sees a non-empty table. Any database error likewise denies the right.
    ''' </summary>
    Public Function GetUserRight(ByVal ModuleID As String, ByVal FunctionID As String) As Boolean
        Try
            Dim drUserFunction As DataRow
            Dim strSQL As String = "Select * From UserFunction WHERE UserID='" & SQLChar(UserID) & "' and ModuleID='" & SQLChar(ModuleID) & "' AND FunctionID='" & SQLChar(FunctionID) & "'"
            drUserFunction = getDataSet(strSQL).Tables(0).Rows(0)
            If drUserFunction.Table.Rows.Count > 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    '返回群组的名称
    Public Function ReadGroupName(ByVal GroupID As String) As String
        Try
            If GroupID = "" Then Return ""
            Dim dsGroup As New DataSet
            dsGroup = getDataSet("Select * From [Group] Where GroupID='" & SQLChar(GroupID) & "'")
            If dsGroup.Tables(0).Rows.Count > 0 Then
                If dsGroup.Tables(0).Rows(0)("ParentGroupID").ToString <> "0000" Then
                    Return ReadGroupName(dsGroup.Tables(0).Rows(0)("ParentGroupID").ToString) & "/" & RTrim(dsGroup.Tables(0).Rows(0)("Name").ToString)
                Else
                    Return RTrim(dsGroup.Tables(0).Rows(0)("Name").ToString)
                End If
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '获取设备的类型
    Public Function GetGPSType(ByVal PointID As String) As String
        Try
            If PointID = "" Then Return ""
            Dim dsDevice As New DataSet
            dsDevice = getDataSet("Select * From [Point] Where PointID='" & SQLChar(PointID) & "'")
            If dsDevice.Tables(0).Rows.Count > 0 Then
                Dim strType As String = dsDevice.Tables(0).Rows(0)("PointType").ToString
                If strType = "0" Then Return "GPSPerson"
                If strType = "1" Then Return "GPSCar"
                If strType = "2" Then Return "GPSPet"
                Return "GPSPerson"
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function

    '5330.24581 -> 53.504097'转换GPS的经纬度到实际经纬度
    Public Function ConvertGPSPoint(ByVal PointNum As Double) As Double
        Try
            ' The whole part holds degrees times 100 plus whole minutes. Integer division by 100
            ' takes the degrees, and the remainder is minutes divided by 60. Example 5330.24581:
            ' CLng gives 5330, 5330 \ 100 = 53, 5330.24581 - 5300 = 30.24581, and /60 gives
            ' 0.504097, so the result is 53.504097 after rounding to six decimals.
            Return CType((CLng(PointNum) \ 100 + (PointNum - (CLng(PointNum) \ 100) * 100) / 60).ToString("N6"), Double)
        Catch ex As Exception
            ' Any conversion failure, such as a value beyond the Long range, returns 0.
            Return 0
        End Try
    End Function
    '从Google地图获取GPS位置信息
    Public Function GetGoogleMapAddress(ByVal X As Double, ByVal Y As Double) As String
        Dim strAddress As Object
        strAddress = GetGoogleMapPointAddress(X, Y, "CN")
        If strAddress.ToString.StartsWith("中国", StringComparison.Ordinal) Then
            Return strAddress
        Else
            Return GetGoogleMapPointAddress(X, Y, "EN")
        End If
    End Function

    '从Google地图调取GPS坐标
    Public Function GetGoogleMapPointAddress(ByVal X As Double, ByVal Y As Double, ByVal Language As String) As Object
        ' Calls the geocoding service's CSV output with X first and Y second in the query. A
        ' timeout, HTTP error or malformed reply returns "".
        Try
            Dim strGoogleUrl As String = ""
            If Language = "CN" Then
                ' Commas are replaced with dots so a culture that writes 39,123456 still sends
                ' 39.123456. Otherwise the decimal comma would split the comma-separated q
                ' parameter.
                strGoogleUrl = "http://ditu.google.cn/maps/geo?output=csv&key=abcdef&sensor=true&q=" & X.ToString("###0.000000").Replace(",", ".") & "," & Y.ToString("###0.000000").Replace(",", ".")
            Else
                strGoogleUrl = "http://maps.google.com/maps/geo?output=csv&key=abcdef&sensor=true&q=" & X.ToString("###0.000000").Replace(",", ".") & "," & Y.ToString("###0.000000").Replace(",", ".")
            End If
            Dim myHttpWebRequest As System.Net.HttpWebRequest
            Dim myHttpWebResponse As System.Net.HttpWebResponse
            Dim myStreamReader As System.IO.StreamReader
            Dim myData As String
            myHttpWebRequest = CType(System.Net.WebRequest.Create(strGoogleUrl), System.Net.HttpWebRequest)
            ' Waits at most 5000 milliseconds so a slow map service does not hang the caller.
            myHttpWebRequest.Timeout = 5000
            myHttpWebResponse = CType(myHttpWebRequest.GetResponse(), System.Net.HttpWebResponse)
            myStreamReader = New System.IO.StreamReader(myHttpWebResponse.GetResponseStream(), System.Text.Encoding.UTF8)
            myData = myStreamReader.ReadToEnd()
            Dim myArray() As String = myData.Split(","c)
            myStreamReader.Close()
            myHttpWebResponse.Close()
            myStreamReader = Nothing
            myHttpWebResponse = Nothing
            myHttpWebRequest = Nothing
            If Language = "CN" Then
                ' The third CSV field, with quotes stripped, is taken as the address, and a "0"
                ' there means no address. A reply with fewer than three fields throws and ends up
                ' as "".
                If myArray(2).Replace("""", "") <> "0" Then Return myArray(2).Replace("""", "")
                Return ""
            Else
                If myArray.Length > 2 Then
                    Dim strResultW As String = ""
                    ' Every non-empty field from the third on is appended after a space. For
                    ' example, a reply of 200,8,"Main St","Springfield" gives " Main St
                    ' Springfield", with the leading space kept.
                    For I As Integer = 2 To myArray.Length - 1
                        If Not String.IsNullOrEmpty(myArray(I).Replace("""", "")) Then strResultW &= " " & myArray(I).Replace("""", "")
                    Next
                    Return strResultW
                Else
                    Return ""
                End If
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '从Google离线数据搜索GPS坐标
    Public Function LocationBasedService(ByVal cellid As UInteger, ByVal lac As UInteger, ByRef Lat As Double, ByRef Lng As Double) As Boolean
        ' Setup the Http Request
        Dim http As System.Net.HttpWebRequest = CType(System.Net.HttpWebRequest.Create("http://www.google.com/glm/mmap"), System.Net.HttpWebRequest)
        ' Posts a fixed 72-byte binary request carrying the cell ID and location area code. On a
        ' zero status in the reply it fills Lat and Lng in decimal degrees and returns True; a
        ' non-zero status sets both to 0 and returns False. Network and read errors are not caught
        ' here and reach the caller.
        http.Method = "POST"

        ' Bytes 48 to 55 are overwritten below with the cell ID and LAC, and the rest of the body
        ' is sent exactly as set here.
        Dim post() As Byte = New Byte(71) {}
        post(0) = &H0
        post(1) = &H15
        post(2) = &H0
        post(3) = &H0
        post(4) = &H0
        post(5) = &H0
        post(6) = &H0
        post(7) = &H0
        post(8) = &H0
        post(9) = &H0
        post(10) = &H0
        post(11) = &H2
        post(12) = &H65
        post(13) = &H6E
        post(14) = &H0
        post(15) = &H7
        post(16) = &H41
        post(17) = &H6E
        post(18) = &H64
        post(19) = &H72
        post(20) = &H6F
        post(21) = &H69
        post(22) = &H64
        post(23) = &H0
        post(24) = &H3
        post(25) = &H31
        post(26) = &H2E
        post(27) = &H30
        post(28) = &H0
        post(29) = &H3
        post(30) = &H57
        post(31) = &H65
        post(32) = &H62
        post(33) = &H1B
        post(34) = &H0
        post(35) = &H0
        post(36) = &H0
        post(37) = &H0
        post(38) = &H0
        post(39) = &H0
        post(40) = &H0
        post(41) = &H0
        post(42) = &H0
        post(43) = &H0
        post(44) = &H0
        post(45) = &H3
        post(46) = &H0
        post(47) = &H0
        post(48) = &HFF
        post(49) = &HFF
        post(50) = &HFF
        post(51) = &HFF
        post(52) = &HFF
        post(53) = &HFF
        post(54) = &HFF
        post(55) = &HFF
        post(56) = &H0
        post(57) = &H0
        post(58) = &H0
        post(59) = &H0
        post(60) = &H0
        post(61) = &H0
        post(62) = &H0
        post(63) = &H0
        post(64) = &H0
        post(65) = &H0
        post(66) = &H0
        post(67) = &H0
        post(68) = &H0
        post(69) = &H0
        post(70) = &H0
        post(71) = &H0

        Dim tmp() As Byte
        ' BitConverter uses the machine's byte order, which is little-endian on x86 and x64, so
        ' copying indexes 3 down to 0 writes the value most significant byte first. For example,
        ' cellid &H01020304 lands as 01 02 03 04 in bytes 48 to 51.
        tmp = BitConverter.GetBytes(cellid)
        post(48) = tmp(3)
        post(49) = tmp(2)
        post(50) = tmp(1)
        post(51) = tmp(0)

        ' The LAC goes into bytes 52 to 55 in the same most-significant-first order.
        tmp = BitConverter.GetBytes(lac)
        post(52) = tmp(3)
        post(53) = tmp(2)
        post(54) = tmp(1)
        post(55) = tmp(0)

        ' write to request stream a little simpler with write
        http.ContentLength = post.Length
        ' ContentLength is set above, before the request stream is opened, because HttpWebRequest
        ' rejects it afterwards. The stream is closed before GetResponse.
        Dim poststream As System.IO.Stream = http.GetRequestStream()
        poststream.Write(post, 0, post.Length)
        poststream.Close()

        Dim response As System.Net.HttpWebResponse = CType(http.GetResponse(), System.Net.HttpWebResponse)
        Console.WriteLine("[I] Request response: {0}", response.StatusDescription)

        Dim stream As System.IO.Stream = response.GetResponseStream()

        Dim reader As New System.IO.BinaryReader(stream)
        Try
            ' The first three reply bytes are skipped. The Int32 after them is the status, and
            ' only zero counts as success, which reads the same in either byte order.
            reader.ReadByte()
            reader.ReadByte()
            reader.ReadByte()
            If 0 = reader.ReadInt32() Then
                Dim tmp2(3) As Byte
                ' Each coordinate arrives most significant byte first, so it is reversed into tmp2
                ' before BitConverter.ToInt32. A raw 53504097 becomes 53.504097 degrees after
                ' dividing by 1,000,000.
                tmp2(3) = reader.ReadByte()
                tmp2(2) = reader.ReadByte()
                tmp2(1) = reader.ReadByte()
                tmp2(0) = reader.ReadByte()
                Lat = BitConverter.ToInt32(tmp2, 0) / 1000000.0
                tmp2(3) = reader.ReadByte()
                tmp2(2) = reader.ReadByte()
                tmp2(1) = reader.ReadByte()
                tmp2(0) = reader.ReadByte()
                Lng = BitConverter.ToInt32(tmp2, 0) / 1000000.0
                reader.Close()
                stream.Close()
                response.Close()
                Return True
            Else
                reader.Close()
                stream.Close()
                response.Close()
                ' On failure both ByRef outputs are reset to 0, so callers never keep values from
                ' an earlier call.
                Lat = 0
                Lng = 0
                Return False
            End If
        Finally
            ' A reply shorter than expected throws from a read; the reader and response close all the same.
            reader.Close()
            response.Close()
        End Try
    End Function
    '获取行进方向的文字描述
    Public Function GetDirectionDescription(ByVal Direction As Double) As String
        Try
            Dim strDes As String = ""
            ' Exactly 0 returns "" rather than north. Negative headings pass the < 22.5 test and
            ' read as north, as do values of 360 and above.
            If Direction = 0 Then Return ""
            If Direction >= 337.5 Or Direction < 22.5 Then strDes = GetLanguageString("Direction-North")
            If Direction < 67.5 And Direction >= 22.5 Then strDes = GetLanguageString("Direction-Northeast")
            If Direction < 112.5 And Direction >= 67.5 Then strDes = GetLanguageString("Direction-East")
            If Direction < 157.5 And Direction >= 112.5 Then strDes = GetLanguageString("Direction-Southeast")
            If Direction < 202.5 And Direction >= 157.5 Then strDes = GetLanguageString("Direction-South")
            If Direction < 247.5 And Direction >= 202.5 Then strDes = GetLanguageString("Direction-Southwest")
            If Direction < 292.5 And Direction >= 247.5 Then strDes = GetLanguageString("Direction-West")
            If Direction < 337.5 And Direction >= 292.5 Then strDes = GetLanguageString("Direction-Northwest")
            Return strDes
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '发送Email
    Public Function SendEmail(ByVal myMail As System.Net.Mail.MailMessage) As Boolean
        ' Sends through the SMTP server, account and password stored in the Settings section. It
        ' returns False without trying when any of the three is empty or myMail is Nothing, and
        ' returns False after logging when sending throws.
        Try
            If String.IsNullOrEmpty(GetSetting(My.Application.Info.Title, "Settings", "EmailServer")) Or _
               String.IsNullOrEmpty(GetSetting(My.Application.Info.Title, "Settings", "EmailAccount")) Or _
               String.IsNullOrEmpty(GetSetting(My.Application.Info.Title, "Settings", "EmailPassword")) Then Return False
            If Not myMail Is Nothing Then
                Dim smtpMail As New System.Net.Mail.SmtpClient(GetSetting(My.Application.Info.Title, "Settings", "EmailServer"))
                With smtpMail
                    .DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                    ' The explicit account assigned on the next line overrides this because it
                    ' comes afterwards. Swapping the two lines would send the Windows logon
                    ' credentials instead.
                    .UseDefaultCredentials = True
                    .Credentials = New System.Net.NetworkCredential(GetSetting(My.Application.Info.Title, "Settings", "EmailAccount"), GetSetting(My.Application.Info.Title, "Settings", "EmailPassword"))
                    .Send(myMail)
                End With
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            WriteLog("SendEmail Error:", ex.Message.ToString)
            Return False
        Finally
            ' Attachments are disposed whether the send succeeded or failed, so the caller must
            ' not reuse myMail's attachments after this call.
            Try
                If myMail Is Nothing Then Exit Try
                If myMail.Attachments Is Nothing Then Exit Try
                For I As Integer = 0 To myMail.Attachments.Count - 1
                    myMail.Attachments(I).Dispose()
                Next
            Catch ex As Exception
                WriteLog("SendEmail Error:", ex.Message.ToString)
            End Try
        End Try
    End Function
    '获取本机的IP
    Public Function GetHostIP() As String
        ' Tries the local DNS address first and then two public web pages. Each fallback runs only
        ' when the previous result is empty or contains "<html".
        Dim strIP As String = ReplaceIPStr(GetIP2)
        If String.IsNullOrEmpty(strIP) Or strIP.Contains("<html") Then strIP = GetIP1()
        If String.IsNullOrEmpty(strIP) Or strIP.Contains("<html") Then strIP = GetIP()
        Return strIP
    End Function
    '获取本机的IP(只能获取公网IP)
    Private Function GetIP() As String
        Try
            Dim strUrl As String = "http://city.ip138.com/ip2city.asp"
            Dim uri As Uri = New Uri(strUrl)
            Dim wr As System.Net.WebRequest = System.Net.WebRequest.Create(uri)
            Dim s As System.IO.Stream = wr.GetResponse.GetResponseStream
            ' Encoding.Default is the machine's ANSI code page, which is used to decode the page
            ' text.
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(s, System.Text.Encoding.Default)
            Dim all As String = sr.ReadToEnd() '读取网站的数据
            sr.Close()
            Dim startIndex As Integer = all.IndexOf("[") + 1 '开始的地方
            Dim endIndex As Integer = all.IndexOf("]") '结束的地方
            Dim lsIPStr As String = all.Substring(startIndex, endIndex - startIndex) '截取到ＩＰ的在数据
            Dim strResult As String = lsIPStr.Replace("]", "").Replace(" ", "")
            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '获取本机的IP(只能获取公网IP)
    Private Function GetIP1() As String
        ' Uses the same bracket parsing as GetIP against another page. GetHostIP tries this one
        ' before GetIP.
        Try
            Dim strUrl As String = "http://iframe.ip138.com/ic.asp"
            Dim uri As Uri = New Uri(strUrl)
            Dim wr As System.Net.WebRequest = System.Net.WebRequest.Create(uri)
            Dim s As System.IO.Stream = wr.GetResponse.GetResponseStream
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(s, System.Text.Encoding.Default)
            Dim all As String = sr.ReadToEnd() '读取网站的数据
            sr.Close()
            Dim startIndex As Integer = all.IndexOf("[") + 1 '开始的地方
            Dim endIndex As Integer = all.IndexOf("]") '结束的地方
            Dim lsIPStr As String = all.Substring(startIndex, endIndex - startIndex) '截取到ＩＰ的在数据
            Dim strResult As String = lsIPStr.Replace("]", "").Replace(" ", "")
            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '获取本地IP(可能能获取私网IP)
    Private Function GetIP2() As String
        Try
            Dim strResult As String = ""
            For I As Integer = 0 To System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList.Length - 1
                If System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList(I).ToString.Length <= 15 And
                    IsNumeric(System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList(I).ToString.Replace(".", "")) And
                    Not System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList(I).ToString.Contains("192.168") Then
                    strResult = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList(I).ToString
                    Exit For
                End If
            Next
            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function
    '用微软的方法转换IP
    Private Function ReplaceIPStr(ByVal IP As String) As String
        IP = IP.Replace("<", "")
        IP = IP.Replace(">", "")
        IP = IP.Replace("/", "")
        IP = IP.Replace("\", "")
        IP = IP.Replace(" ", "")
        Return IP
    End Function

End Module
End Namespace
