Imports System.Net.Sockets

Namespace GPSTracker
Public Class clsMySocket
    Inherits TcpClient
    ''' <summary>
    ''' Stays empty until a caller assigns the terminal tag through ID.
    ''' </summary>
    Private MyID As String = ""

    Dim MyClient As TcpClient

    ''' <summary>
    ''' Wraps an already-connected TcpClient. Callers reach the live connection through MySocket,
    ''' not through this instance's own inherited connection.
    ''' </summary>
    Public Sub New(ByVal sTCPClient As TcpClient)
        MyClient = sTCPClient
        MyBase.Client.Close() ' the base class's own socket is never connected
    End Sub

    Public Function MySocket() As TcpClient
        Return MyClient
    End Function

    '标识客户端终端唯一性的标签
    Public Property ID()
        Get
            Return MyID
        End Get
        Set(ByVal value)
            MyID = value
        End Set
    End Property

End Class
End Namespace
