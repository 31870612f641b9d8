' Defines the callback signatures and result wrappers that carry the outcome of asynchronous web
' service calls back to a subscriber. Each operation pairs a delegate, which takes the sender and
' an event-args object, with a class derived from AsyncCompletedEventArgs that holds the raw
' response as an object array. The code that completes a call builds the args through the Friend
' constructor, passing the results, any error, the cancel flag and the caller's state token. A
' handler then reads Result, which first rethrows a stored failure or cancellation and then casts
' the first array element to the operation's return type. RegisterPoint's handler takes the plain
' base args and so exposes no Result.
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
    ''' A handler matching this signature receives the sender and the completion args once the
    ''' matching call finishes, whether it succeeded, failed or was cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub ConvertPointCompletedEventHandler(ByVal sender As Object, ByVal e As ConvertPointCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckRegisterVersionCompletedEventHandler(ByVal sender As Object, ByVal e As CheckRegisterVersionCompletedEventArgs)
    
    ''' <summary>
    ''' Wraps the outcome of a CheckRegisterVersion call, and the other args classes below follow
    ''' the same pattern. Handlers should check Error and Cancelled before reading Result, because
    ''' Result throws in either case.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckRegisterVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the deserialized response values, and only index 0 is read. Storing the array
        ''' assigns a reference, so later changes made by the caller through that array are visible
        ''' here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in this assembly. The base constructor stores
        ''' exception, cancelled and userState, which back the Error, Cancelled and UserState
        ''' properties.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' If Error is set, RaiseExceptionIfNecessary throws a TargetInvocationException
                ' that wraps it. If the call was cancelled, it throws an
                ' InvalidOperationException. Either way the results array is never touched.
                Me.RaiseExceptionIfNecessary
                ' Reading results(0) throws if results is Nothing or empty. If the element is
                ' Nothing, the conversion yields False rather than an exception.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckPointCompletedEventHandler(ByVal sender As Object, ByVal e As CheckPointCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the CheckPoint outcome, and its Result works exactly like CheckRegisterVersion's,
    ''' including the guard that runs before the cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckPointCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' An element that is not a Boolean is converted at run time, so a string such as
                ' "True" passes but unparseable text throws InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetPointSerialNoCompletedEventHandler(ByVal sender As Object, ByVal e As GetPointSerialNoCompletedEventArgs)
    
    ''' <summary>
    ''' The only args type here whose Result is a String rather than a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPointSerialNoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' When the first element is Nothing, Result returns Nothing rather than an empty
                ' string, so callers must handle both.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckPCIMEICompletedEventHandler(ByVal sender As Object, ByVal e As CheckPCIMEICompletedEventArgs)
    
    ''' <summary>
    ''' Carries the CheckPCIMEI outcome as a Boolean taken from the first response element, after
    ''' the usual error and cancellation guard.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckPCIMEICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckPCSerialNoCompletedEventHandler(ByVal sender As Object, ByVal e As CheckPCSerialNoCompletedEventArgs)
    
    ''' <summary>
    ''' Carries the CheckPCSerialNo outcome and follows the same read rules as the other Boolean
    ''' wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckPCSerialNoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Uses the base AsyncCompletedEventArgs, so a handler can inspect only Error, Cancelled and
    ''' UserState, and no value comes back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterPointCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegisterPCIMEICompletedEventHandler(ByVal sender As Object, ByVal e As RegisterPCIMEICompletedEventArgs)
    
    ''' <summary>
    ''' Carries the RegisterPCIMEI outcome as a Boolean. Reading Result after a failed call throws
    ''' instead of returning False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterPCIMEICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CleanPCIMEICompletedEventHandler(ByVal sender As Object, ByVal e As CleanPCIMEICompletedEventArgs)
    
    ''' <summary>
    ''' Carries the CleanPCIMEI outcome, built and read the same way as the other Boolean wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CleanPCIMEICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' As with every Boolean wrapper here, a Nothing first element turns into False. A
                ' handler therefore cannot tell an empty response from a negative one through
                ' Result alone.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
End Namespace
