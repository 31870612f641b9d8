' Holds one alarm report from a tracker, identified by its IMEI, along with an image that arrives
' as hex text. Its properties are plain stores that callers fill in; only IsReceiveTimeOut and
' Save compute anything from them. IsReceiveTimeOut measures 30 seconds from ReceiveStartTime.
' Save decodes Data into an image file under AlarmImages and returns that file's name. Dispose
' puts every field back to an empty or zero value.
Option Explicit On
Imports System.IO

Namespace GPSTracker
Public Class GPSImage
    ''' <summary>
    ''' Save writes nothing while this is empty, and the value becomes part of the saved file name.
    ''' </summary>
    Private _IMEI As String = ""
    Private _AlarmCase As String = "" ' 流量报警-0x01 故障报警-0x02 撞击报警-0x03 召集报警-0x04 味度报警-0x05 境外报警-0x06 移动报警-0x08
    Private _AlarmTime As String 'yyyy-mm-dd hh24:mi:ss
    Private _LocationX As Double '经度
    Private _LocationY As Double '纬度
    Private _TEL As String
    Private _Speed As Double
    Private _Direction As Double '正西北为零度，正南为180度，0~360度，顺神针方向
    Private _Altitude As Double '高度
    Private _Oil As Double '带油量
    Private _Temperature As Double '环境味度
    Private _LBS As Boolean
    ''' <summary>
    ''' This stays DateTime.MinValue until it is set, and IsReceiveTimeOut counts its 30 seconds
    ''' from here, so an unset value reads as timed out.
    ''' </summary>
    Private _ReceiveStartTime As DateTime
    Private _ReceiveTimes As Integer = 0 '接收次数
    Private _PackageCount As Integer = 0
    Private _ReceivedPackageNum As Integer = 0
    ''' <summary>
    ''' Hex text with two characters per byte, which Save decodes into the image bytes; for example
    ''' "FFD8" gives bytes 255 and 216.
    ''' </summary>
    Private _Data As String = ""
    Private _ReturnURLToGPS As Boolean = False
    Property IMEI() As String
        Get
            Return _IMEI
        End Get
        Set(ByVal value As String)
            _IMEI = value
        End Set
    End Property
    Property AlarmCase() As String
        Get
            Return _AlarmCase
        End Get
        Set(ByVal value As String)
            _AlarmCase = value
        End Set
    End Property

    Property AlarmTime() As String
        Get
            Return _AlarmTime
        End Get
        Set(ByVal value As String)
            _AlarmTime = value
        End Set
    End Property
    Property LocationX() As Double
        Get
            Return _LocationX
        End Get
        Set(ByVal value As Double)
            _LocationX = value
        End Set
    End Property
    Property LocationY() As Double
        Get
            Return _LocationY
        End Get
        Set(ByVal value As Double)
            _LocationY = value
        End Set
    End Property
    Property TEL() As String
        Get
            Return _TEL
        End Get
        Set(ByVal value As String)
            _TEL = value
        End Set
    End Property
    Property Speed() As Double
        Get
            Return _Speed
        End Get
        Set(ByVal value As Double)
            _Speed = value
        End Set
    End Property
    Property Direction() As Double
        Get
            Return _Direction
        End Get
        Set(ByVal value As Double)
            _Direction = value
        End Set
    End Property
    Property Altitude() As Double
        Get
            Return _Altitude
        End Get
        Set(ByVal value As Double)
            _Altitude = value
        End Set
    End Property
    Property Oil() As Double
        Get
            Return _Oil
        End Get
        Set(ByVal value As Double)
            _Oil = value
        End Set
    End Property
    Property Temperature() As Double
        Get
            Return _Temperature
        End Get
        Set(ByVal value As Double)
            _Temperature = value
        End Set
    End Property
    Property LBS() As Boolean
        Get
            Return _LBS
        End Get
        Set(ByVal value As Boolean)
            _LBS = value
        End Set
    End Property
    Property ReceiveStartTime() As DateTime
        Get
            Return _ReceiveStartTime
        End Get
        Set(ByVal value As DateTime)
            _ReceiveStartTime = value
        End Set
    End Property
    ReadOnly Property IsReceiveTimeOut() As Boolean
        Get
            Try
                If String.IsNullOrEmpty(_ReceiveStartTime.ToString) = True Then
                    Return False
                Else
                    ' The two times are compared as formatted strings, which sort like the times
                    ' themselves because the pattern runs from year to second at fixed width. With
                    ' a start of 10:00:00 the limit is 10:00:30: at 10:00:30 the strings are equal
                    ' and the result is False, and at 10:00:31 it is True.
                    If _ReceiveStartTime.AddSeconds(30).ToString("yyyy-MM-dd HH:mm:ss") < DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            Catch ex As Exception
                ' Any failure during the check is reported as not timed out.
                Return False
            End Try
        End Get
    End Property

    Property ReceiveTimes() As Integer
        Get
            Return _ReceiveTimes
        End Get
        Set(ByVal value As Integer)
            _ReceiveTimes = value
        End Set
    End Property

    Property PackageCount() As Integer
        Get
            Return _PackageCount
        End Get
        Set(ByVal value As Integer)
            _PackageCount = value
        End Set
    End Property
    Property ReceivedPackageNum() As Integer
        Get
            Return _ReceivedPackageNum
        End Get
        Set(ByVal value As Integer)
            _ReceivedPackageNum = value
        End Set
    End Property
    Property Data() As String
        Get
            Return _Data
        End Get
        Set(ByVal value As String)
            _Data = value
        End Set
    End Property
    Property ReturnURLToGPS() As Boolean
        Get
            Return _ReturnURLToGPS
        End Get
        Set(ByVal value As Boolean)
            _ReturnURLToGPS = value
        End Set
    End Property
    Function Save() As String
        Try
            If String.IsNullOrEmpty(_IMEI) Then
                Save = ""
                Exit Function
            End If
            ' The upper bound is half the hex length minus one, so a 10-character string gives 5
            ' bytes.
            Dim OutData(_Data.ToString.Length / 2 - 1) As Byte
            For i As Integer = 0 To OutData.Length - 1 Step +1
                ' Each pair of characters is read as base 16; a pair that is not hex throws and
                ' ends in the Catch below.
                OutData(i) = Convert.ToByte(_Data.ToString.Substring(i * 2, 2), 16)
            Next
            ' The name is built from the current time down to milliseconds plus the IMEI; only
            ' this name, not the full path, is returned.
            Dim strImageName As String = DateTime.Now.ToString("yyyyMMddHHmmssfff") & "_" & _IMEI & ".jpg"
            Using imageStream As New System.IO.MemoryStream(OutData) '使用数据创建一个内存流
                ' Image.FromStream throws on bytes that are not a readable image, which also falls
                ' through to the Catch.
                Using img As Image = Image.FromStream(imageStream) '使用内存流构造一个图片
                    ' The AlarmImages folder next to the application is created on first use.
                    If Not System.IO.Directory.Exists(My.Application.Info.DirectoryPath & "\AlarmImages") Then
                        System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\AlarmImages")
                    End If
                    img.Save(My.Application.Info.DirectoryPath & "\AlarmImages\" & strImageName) '把图片以jpg格式保存到目录下
                End Using
            End Using
            Save = strImageName
        Catch ex As Exception
            ' An error is logged and returns an empty name, the same result as a missing IMEI, so
            ' callers can only test for "".
            WriteLog("GPSImage", "Save Alarm Image Error:" & ex.Message.ToString)
            Save = ""
        End Try
    End Function
    ''' <summary>
    ''' This only resets fields; setting _LBS and _ReceiveStartTime to Nothing leaves them False and
    ''' DateTime.MinValue.
    ''' </summary>
    Sub Dispose()
        _IMEI = Nothing
        _AlarmCase = Nothing
        _AlarmTime = Nothing
        _LocationX = 0
        _LocationY = 0
        _Speed = 0
        _Direction = 0
        _Altitude = 0
        _Oil = 0
        _Temperature = 0
        _TEL = Nothing
        _LBS = Nothing
        _ReceiveStartTime = Nothing
        _ReceiveTimes = 0
        _PackageCount = 0
        _ReceivedPackageNum = 0
        _Data = Nothing
        _ReturnURLToGPS = False
    End Sub
End Class
End Namespace
