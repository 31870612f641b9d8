' Sends SOAP requests to a remote tracking service and maps its replies back onto .NET types. The
' operations cover coordinate conversion, point checks and registration, serial-number lookup,
' register-version checks, and IMEI checks, registration and clearing. In each blocking method,
' the arguments are packed into an object array in parameter order, passed to Invoke, and the
' returned array is cast by position. In each Async overload, a completion callback is stored in a
' field on first use and handed to InvokeAsync. That callback raises a Completed event carrying
' typed event args, but only while a handler is attached. The constructor, the Url property and
' the UseDefaultCredentials property share one flag that decides when moving away from a local
' endpoint switches default credentials off.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace GPSTracker.TalbeRen.com
    
    ''' <summary>
    ''' SOAP client for the TalbeRen tracking service. Each operation has a blocking call and an
    ''' Async pair whose result arrives through the matching Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TrackerSoap", [Namespace]:="http://www.TalbeRen.com/")>  _
    Public Class Tracker
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion callback for ConvertPointAsync. It stays Nothing until the first
        ''' asynchronous call creates it, and later calls reuse it. Each of the eight fields below
        ''' plays the same role for one other operation.
        ''' </summary>
        Private ConvertPointOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckPointOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterPointOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPointSerialNoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckRegisterVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckPCIMEIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckPCSerialNoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterPCIMEIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CleanPCIMEIOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is False only while the constructor itself turned default credentials on for a local
        ''' URL. It becomes True once a caller assigns UseDefaultCredentials, or when construction
        ''' began with a non-local URL. The Url setter reads it to decide whether it may switch
        ''' credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings and then sets the credential flag. The flag
        ''' must be settled before callers start changing Url or UseDefaultCredentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowing Url property runs its credential check. At this
            ' point the flag still has its default value of False.
            Me.Url = Global.My.MySettings.Default.GPSTracker_TalbeRen_com_Tracker
            ' A URL on localhost with a port of 1024 or higher counts as local, so the Windows
            ' identity of the caller is sent by default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowing setter just called marked the flag True, so it must be reset here,
                ' after that call. Otherwise a later switch to a remote URL would keep sending
                ' default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Starting with a non-local endpoint means later Url changes never alter the
                ' credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base property so that changing the endpoint can also undo credentials that
        ''' were only switched on automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are turned off only when all three hold: the current URL is local,
                ' nobody has assigned UseDefaultCredentials, and the new URL is not local. For
                ' example, moving from localhost port 8080 to a different host turns them off.
                ' Moving from localhost 8080 to localhost 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False, which keeps the
                    ' automatic setting distinct from a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored after the check because the check has to look at the old
                ' one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even one that repeats the current value, counts as
        ''' an explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set, the flag stops the Url setter from ever overriding the caller's
                ' setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnConvertPointOperationCompleted. Handlers read the converted coordinates
        ''' from the event args, because the asynchronous call cannot write to the caller's
        ''' variables.
        ''' </summary>
        Public Event ConvertPointCompleted As ConvertPointCompletedEventHandler
        
        Public Event CheckPointCompleted As CheckPointCompletedEventHandler
        
        Public Event RegisterPointCompleted As RegisterPointCompletedEventHandler
        
        Public Event GetPointSerialNoCompleted As GetPointSerialNoCompletedEventHandler
        
        Public Event CheckRegisterVersionCompleted As CheckRegisterVersionCompletedEventHandler
        
        Public Event CheckPCIMEICompleted As CheckPCIMEICompletedEventHandler
        
        Public Event CheckPCSerialNoCompleted As CheckPCSerialNoCompletedEventHandler
        
        Public Event RegisterPCIMEICompleted As RegisterPCIMEICompletedEventHandler
        
        Public Event CleanPCIMEICompleted As CleanPCIMEICompletedEventHandler
        
        ''' <summary>
        ''' SOAP action and namespaces in this attribute must match what the service expects.
        ''' Wrapped document style puts the parameters inside one element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/ConvertPoint", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ConvertPoint(ByVal CompanyID As String, ByVal Password As String, ByRef X As Double, ByRef Y As Double)
            ' X and Y go out with their current values. The reply array holds the two returned
            ' values in the same order.
            Dim results() As Object = Me.Invoke("ConvertPoint", New Object() {CompanyID, Password, X, Y})
            ' The caller's variables are overwritten only after Invoke returns. If the call
            ' throws, X and Y keep their input values.
            X = CType(results(0),Double)
            Y = CType(results(1),Double)
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as the user state, so this call cannot be singled out later by
        ''' CancelAsync with a specific state object.
        ''' </summary>
        Public Overloads Sub ConvertPointAsync(ByVal CompanyID As String, ByVal Password As String, ByVal X As Double, ByVal Y As Double)
            Me.ConvertPointAsync(CompanyID, Password, X, Y, Nothing)
        End Sub
        
        ''' <summary>
        ''' Unlike the blocking version, X and Y are passed by value here. The results come back
        ''' only through ConvertPointCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub ConvertPointAsync(ByVal CompanyID As String, ByVal Password As String, ByVal X As Double, ByVal Y As Double, ByVal userState As Object)
            ' The delegate is built once and kept in its field, so every call hands the same
            ' callback instance to InvokeAsync.
            If (Me.ConvertPointOperationCompleted Is Nothing) Then
                Me.ConvertPointOperationCompleted = AddressOf Me.OnConvertPointOperationCompleted
            End If
            ' Returns at once. The base class posts the callback when the reply, an error or a
            ' cancellation arrives, and userState is passed through to the event args.
            Me.InvokeAsync("ConvertPoint", New Object() {CompanyID, Password, X, Y}, Me.ConvertPointOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs as the SendOrPostCallback given to InvokeAsync. Its argument is the
        ''' InvokeCompletedEventArgs built by the base class.
        ''' </summary>
        Private Sub OnConvertPointOperationCompleted(ByVal arg As Object)
            ' ConvertPointCompletedEvent is the hidden backing field of the event. When no handler
            ' is attached, the reply is dropped without being unpacked.
            If (Not (Me.ConvertPointCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are forwarded even when Error is set or the call was cancelled. The X
                ' and Y properties throw in that case instead of reading the array.
                RaiseEvent ConvertPointCompleted(Me, New ConvertPointCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the first reply value as a Boolean. CType converts with VB rules, so a Nothing
        ''' element becomes False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/CheckPoint", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckPoint(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckPoint", New Object() {CompanyID, Password, PointID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckPointAsync(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String)
            Me.CheckPointAsync(CompanyID, Password, PointID, Nothing)
        End Sub
        
        Public Overloads Sub CheckPointAsync(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String, ByVal userState As Object)
            If (Me.CheckPointOperationCompleted Is Nothing) Then
                Me.CheckPointOperationCompleted = AddressOf Me.OnCheckPointOperationCompleted
            End If
            Me.InvokeAsync("CheckPoint", New Object() {CompanyID, Password, PointID}, Me.CheckPointOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckPointOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckPointCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckPointCompleted(Me, New CheckPointCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the registration and ignores the reply array, since this operation returns no
        ''' value. RegDate and RegIP are sent as the strings given, with no formatting applied here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/RegisterPoint", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RegisterPoint(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String, ByVal SerialNo As String, ByVal RegDate As String, ByVal RegIP As String)
            Me.Invoke("RegisterPoint", New Object() {CompanyID, Password, PointID, SerialNo, RegDate, RegIP})
        End Sub
        
        Public Overloads Sub RegisterPointAsync(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String, ByVal SerialNo As String, ByVal RegDate As String, ByVal RegIP As String)
            Me.RegisterPointAsync(CompanyID, Password, PointID, SerialNo, RegDate, RegIP, Nothing)
        End Sub
        
        Public Overloads Sub RegisterPointAsync(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String, ByVal SerialNo As String, ByVal RegDate As String, ByVal RegIP As String, ByVal userState As Object)
            If (Me.RegisterPointOperationCompleted Is Nothing) Then
                Me.RegisterPointOperationCompleted = AddressOf Me.OnRegisterPointOperationCompleted
            End If
            ' Arguments are ordered exactly as in the blocking RegisterPoint. The service binds
            ' them by position within the wrapped element.
            Me.InvokeAsync("RegisterPoint", New Object() {CompanyID, Password, PointID, SerialNo, RegDate, RegIP}, Me.RegisterPointOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Has no typed result to expose, so it raises the event with plain AsyncCompletedEventArgs
        ''' that carry only error, cancellation and user state.
        ''' </summary>
        Private Sub OnRegisterPointOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterPointCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterPointCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the first reply value as a string. A Nothing element comes back as Nothing, not
        ''' as an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/GetPointSerialNo", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPointSerialNo(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String) As String
            Dim results() As Object = Me.Invoke("GetPointSerialNo", New Object() {CompanyID, Password, PointID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetPointSerialNoAsync(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String)
            Me.GetPointSerialNoAsync(CompanyID, Password, PointID, Nothing)
        End Sub
        
        Public Overloads Sub GetPointSerialNoAsync(ByVal CompanyID As String, ByVal Password As String, ByVal PointID As String, ByVal userState As Object)
            If (Me.GetPointSerialNoOperationCompleted Is Nothing) Then
                Me.GetPointSerialNoOperationCompleted = AddressOf Me.OnGetPointSerialNoOperationCompleted
            End If
            Me.InvokeAsync("GetPointSerialNo", New Object() {CompanyID, Password, PointID}, Me.GetPointSerialNoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPointSerialNoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPointSerialNoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPointSerialNoCompleted(Me, New GetPointSerialNoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends CompanyID, Password and RegisterVersion, then returns the first reply value as a
        ''' Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/CheckRegisterVersion", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckRegisterVersion(ByVal CompanyID As String, ByVal Password As String, ByVal RegisterVersion As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckRegisterVersion", New Object() {CompanyID, Password, RegisterVersion})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckRegisterVersionAsync(ByVal CompanyID As String, ByVal Password As String, ByVal RegisterVersion As String)
            Me.CheckRegisterVersionAsync(CompanyID, Password, RegisterVersion, Nothing)
        End Sub
        
        Public Overloads Sub CheckRegisterVersionAsync(ByVal CompanyID As String, ByVal Password As String, ByVal RegisterVersion As String, ByVal userState As Object)
            If (Me.CheckRegisterVersionOperationCompleted Is Nothing) Then
                Me.CheckRegisterVersionOperationCompleted = AddressOf Me.OnCheckRegisterVersionOperationCompleted
            End If
            Me.InvokeAsync("CheckRegisterVersion", New Object() {CompanyID, Password, RegisterVersion}, Me.CheckRegisterVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the other handlers: it unpacks the completion args only when
        ''' a handler is attached.
        ''' </summary>
        Private Sub OnCheckRegisterVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckRegisterVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckRegisterVersionCompleted(Me, New CheckRegisterVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the point operations, this one and the three IMEI and serial operations after it
        ''' send no CompanyID. The password leads the argument list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/CheckPCIMEI", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckPCIMEI(ByVal Password As String, ByVal IMEI As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckPCIMEI", New Object() {Password, IMEI})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckPCIMEIAsync(ByVal Password As String, ByVal IMEI As String)
            Me.CheckPCIMEIAsync(Password, IMEI, Nothing)
        End Sub
        
        Public Overloads Sub CheckPCIMEIAsync(ByVal Password As String, ByVal IMEI As String, ByVal userState As Object)
            If (Me.CheckPCIMEIOperationCompleted Is Nothing) Then
                Me.CheckPCIMEIOperationCompleted = AddressOf Me.OnCheckPCIMEIOperationCompleted
            End If
            ' The argument array has two elements, matching the two parameters of the blocking
            ' CheckPCIMEI in the same order.
            Me.InvokeAsync("CheckPCIMEI", New Object() {Password, IMEI}, Me.CheckPCIMEIOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckPCIMEIOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckPCIMEICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckPCIMEICompleted(Me, New CheckPCIMEICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends Password, IMEI and SerialNo, then returns the first reply value as a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/CheckPCSerialNo", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckPCSerialNo(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckPCSerialNo", New Object() {Password, IMEI, SerialNo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckPCSerialNoAsync(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String)
            Me.CheckPCSerialNoAsync(Password, IMEI, SerialNo, Nothing)
        End Sub
        
        Public Overloads Sub CheckPCSerialNoAsync(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String, ByVal userState As Object)
            If (Me.CheckPCSerialNoOperationCompleted Is Nothing) Then
                Me.CheckPCSerialNoOperationCompleted = AddressOf Me.OnCheckPCSerialNoOperationCompleted
            End If
            Me.InvokeAsync("CheckPCSerialNo", New Object() {Password, IMEI, SerialNo}, Me.CheckPCSerialNoOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckPCSerialNoOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckPCSerialNoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckPCSerialNoCompleted(Me, New CheckPCSerialNoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike RegisterPoint, this registration returns a Boolean taken from the first reply
        ''' value. RegDate and RegIP are again sent as the strings given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/RegisterPCIMEI", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterPCIMEI(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String, ByVal RegDate As String, ByVal RegIP As String) As Boolean
            Dim results() As Object = Me.Invoke("RegisterPCIMEI", New Object() {Password, IMEI, SerialNo, RegDate, RegIP})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RegisterPCIMEIAsync(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String, ByVal RegDate As String, ByVal RegIP As String)
            Me.RegisterPCIMEIAsync(Password, IMEI, SerialNo, RegDate, RegIP, Nothing)
        End Sub
        
        Public Overloads Sub RegisterPCIMEIAsync(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String, ByVal RegDate As String, ByVal RegIP As String, ByVal userState As Object)
            If (Me.RegisterPCIMEIOperationCompleted Is Nothing) Then
                Me.RegisterPCIMEIOperationCompleted = AddressOf Me.OnRegisterPCIMEIOperationCompleted
            End If
            Me.InvokeAsync("RegisterPCIMEI", New Object() {Password, IMEI, SerialNo, RegDate, RegIP}, Me.RegisterPCIMEIOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterPCIMEIOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterPCIMEICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the whole results array to the event args, which read the Boolean result
                ' from it.
                RaiseEvent RegisterPCIMEICompleted(Me, New RegisterPCIMEICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same three arguments as CheckPCSerialNo, in the same order, and returns the
        ''' first reply value as a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.TalbeRen.com/CleanPCIMEI", RequestNamespace:="http://www.TalbeRen.com/", ResponseNamespace:="http://www.TalbeRen.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CleanPCIMEI(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String) As Boolean
            Dim results() As Object = Me.Invoke("CleanPCIMEI", New Object() {Password, IMEI, SerialNo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CleanPCIMEIAsync(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String)
            Me.CleanPCIMEIAsync(Password, IMEI, SerialNo, Nothing)
        End Sub
        
        Public Overloads Sub CleanPCIMEIAsync(ByVal Password As String, ByVal IMEI As String, ByVal SerialNo As String, ByVal userState As Object)
            If (Me.CleanPCIMEIOperationCompleted Is Nothing) Then
                Me.CleanPCIMEIOperationCompleted = AddressOf Me.OnCleanPCIMEIOperationCompleted
            End If
            Me.InvokeAsync("CleanPCIMEI", New Object() {Password, IMEI, SerialNo}, Me.CleanPCIMEIOperationCompleted, userState)
        End Sub
        
        Private Sub OnCleanPCIMEIOperationCompleted(ByVal arg As Object)
            If (Not (Me.CleanPCIMEICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CleanPCIMEICompleted(Me, New CleanPCIMEICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with
        ''' this userState. That call's Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns early for a missing URL so the Uri constructor below is not reached with it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw. That exception surfaces
            ' from the Url setter or the constructor that called this method.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The comparison is ordinal and case-insensitive, so LOCALHOST matches. A numeric
            ' loopback address does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Typed completion data for ConvertPointAsync. It exposes the two converted coordinates from
    ''' the reply array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ConvertPointCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply array from InvokeCompletedEventArgs: element 0 is X and element 1 is Y,
        ''' the same order the blocking ConvertPoint reads.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly, where OnConvertPointOperationCompleted
        ''' builds it. The base constructor stores the error, the cancellation flag and the user
        ''' state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
                MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property X() As Double
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping Error if it failed. It runs before the array
                ' is touched, so a failed call never reaches the indexing below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Double)
            End Get
        End Property
        
        Public ReadOnly Property Y() As Double
            Get
                ' Repeats the same check before reading the second element, so either property can
                ' be read first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),Double)
            End Get
        End Property
    End Class
    
End Namespace
