' Serializable holder pairing a user ID with a list of IMEI strings.
Imports System.Data.SqlClient

<Serializable()> _
Public Class MobileUser
    ''' <summary>
    ''' Starts empty, so callers can Add without assigning first; the setter replaces the list
    ''' outright.
    ''' </summary>
    Private _IMEI As New List(Of String)
    Public Property IMEI() As List(Of String)
        Get
            Return _IMEI
        End Get
        Set(value As List(Of String))
            _IMEI = value
        End Set
    End Property

    Private _UserID As String
    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(value As String)
            _UserID = value
        End Set
    End Property


End Class
