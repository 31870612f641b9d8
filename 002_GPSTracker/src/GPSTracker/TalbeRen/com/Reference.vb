' Defines one XML-serializable record type, GPS, plus the completion objects that carry the
' results of three asynchronous web-service calls back to event handlers. GPS is a plain bag of
' values: each public property reads or writes exactly one private field, with no validation and
' no links between fields, and XmlSerializer maps each read/write property to an element in the
' type's XML namespace. The three CompletedEventArgs classes are built once, with a results array
' plus error, cancel and user-state values. When read, each exposes only the first array element,
' cast to GPS, a GPS array or String. The three delegates fix the handler signatures that receive
' these objects, so Result is meant to be read inside a handler after the call has finished.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace GPSTracker.TalbeRen.com
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.TalbeRen.com/")>  _
    Public Class GPS
        
        ''' <summary>
        ''' Backing field for LogID. Like every String field here it starts as Nothing, and
        ''' XmlSerializer omits a Nothing string from the output, so a reader sees a missing element
        ''' rather than an empty one; an empty string, by contrast, is written as an empty element.
        ''' </summary>
        Private logIDField As String
        
        ''' <summary>
        ''' Kept as text rather than a number, so leading zeros and any length survive a round trip
        ''' unchanged; nothing checks the format.
        ''' </summary>
        Private iMEIField As String
        
        Private nameField As String
        
        Private serialNoField As String
        
        ''' <summary>
        ''' Independent of SerialNo; the two serial strings are stored side by side and never
        ''' compared or kept in step.
        ''' </summary>
        Private cOBANSerialNoField As String
        
        Private typeField As String
        
        Private categoryField As String
        
        Private modelField As String
        
        ''' <summary>
        ''' Held as a String, not a Date, so no parsing or time-zone handling happens here; any
        ''' comparison done on it elsewhere would be an ordinal text comparison unless the caller
        ''' parses it first.
        ''' </summary>
        Private expiryDateField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Boolean fields default to False. XmlSerializer always writes value-type members, and a
        ''' missing element on read leaves the default, so "never set" and "explicitly False" look
        ''' identical on both sides.
        ''' </summary>
        Private isVIPField As Boolean
        
        Private alarmCodeField As String
        
        ''' <summary>
        ''' Text, like ExpiryDate; setting AlarmCode or AlarmTime does not touch IsAlarm or
        ''' AlarmRemark.
        ''' </summary>
        Private alarmTimeField As String
        
        ''' <summary>
        ''' LocationX and LocationY default to 0.0, so a record that was never given a position
        ''' serializes as 0, 0 and cannot be told apart from a real reading at that point.
        ''' </summary>
        Private locationXField As Double
        
        Private locationYField As Double
        
        ''' <summary>
        ''' MapX and MapY are a separate pair from LocationX and LocationY; setting one pair never
        ''' updates the other, so any conversion between them has to be done by the caller.
        ''' </summary>
        Private mapXField As Double
        
        Private mapYField As Double
        
        Private tELField As String
        
        ''' <summary>
        ''' Speed, Direction and Altitude accept any Double, including negatives, NaN or a Direction
        ''' above 360; the value is stored and serialized exactly as given.
        ''' </summary>
        Private speedField As Double
        
        Private directionField As Double
        
        Private altitudeField As Double
        
        ''' <summary>
        ''' Oil and Oil2 are two unrelated Doubles; neither is derived from the other.
        ''' </summary>
        Private oilField As Double
        
        Private oil2Field As Double
        
        Private temperatureField As Double
        
        Private lBSField As Boolean
        
        Private aCCStatusField As String
        
        Private doorStatusField As String
        
        Private alarmRemarkField As String
        
        Private imageSavePathField As String
        
        ''' <summary>
        ''' The only Date field. Unset, it holds Date.MinValue, and XmlSerializer writes it in
        ''' xs:dateTime form, unlike the time fields above, which travel as free text.
        ''' </summary>
        Private imagePackageReceiveStartTimeField As Date
        
        ''' <summary>
        ''' The three Integer image counters are independent. Nothing keeps ReceivedNum at or below
        ''' Count, so progress math must guard Count = 0 first; for example, 3 received of a Count
        ''' of 8 gives 3 / 8 = 0.375.
        ''' </summary>
        Private imagePackageReceiveTimesField As Integer
        
        Private imagePackageCountField As Integer
        
        Private imagePackageReceivedNumField As Integer
        
        Private imageNameField As String
        
        ''' <summary>
        ''' Package data is carried as a String, so any binary content has to be text-encoded by
        ''' whoever sets it before it reaches this record.
        ''' </summary>
        Private imagePackageDataField As String
        
        Private returnURLToGPSField As Boolean
        
        ''' <summary>
        ''' StockadeMapNE and StockadeMapSW are opaque strings; any coordinate format inside them is
        ''' parsed by the caller, not here.
        ''' </summary>
        Private stockadeMapNEField As String
        
        Private stockadeMapSWField As String
        
        Private moveAlarmCircleField As String
        
        Private autoReceiveAlarmEmailField As Boolean
        
        ''' <summary>
        ''' Another text time; CreatedTime and ImagePackageReceiveStartTime are not related by any
        ''' code in this class.
        ''' </summary>
        Private createdTimeField As String
        
        Private controlRightField As Boolean
        
        Private isAlarmField As Boolean
        
        ''' <summary>
        ''' Every OBD reading is a String, so values arrive unconverted and unvalidated. An empty
        ''' string and Nothing stay distinct, and only Nothing is left out of the XML.
        ''' </summary>
        Private oBDAccumulativeMileageField As String
        
        Private oBDInstantFuelField As String
        
        Private oBDAverageFuelField As String
        
        Private oBDDrivingTimeField As String
        
        Private oBDCarSpeedField As String
        
        Private oBDPowerLoadField As String
        
        Private oBDWaterTemperatureField As String
        
        Private oBDThrottlePercentageField As String
        
        Private oBDEngineSpeedField As String
        
        Private oBDBatteryVoltageField As String
        
        ''' <summary>
        ''' Exactly four trouble-code slots exist; there is no collection, so a fifth code would
        ''' need a new property pair.
        ''' </summary>
        Private oBDDiagnosticTroubleCode1Field As String
        
        Private oBDDiagnosticTroubleCode2Field As String
        
        Private oBDDiagnosticTroubleCode3Field As String
        
        Private oBDDiagnosticTroubleCode4Field As String
        
        '''<remarks/>
        Public Property LogID() As String
            Get
                ' Getters return the field directly, so reading before any set yields the type
                ' default: Nothing for String, 0 for numbers, False for Boolean.
                Return Me.logIDField
            End Get
            Set
                ' Both accessors must stay public. XmlSerializer only maps public read/write
                ' properties, so removing this setter would silently drop the element from
                ' serialization and deserialization.
                Me.logIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IMEI() As String
            Get
                Return Me.iMEIField
            End Get
            Set
                ' Stored verbatim; no trimming, so values that differ only by whitespace remain
                ' different.
                Me.iMEIField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialNo() As String
            Get
                Return Me.serialNoField
            End Get
            Set
                Me.serialNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property COBANSerialNo() As String
            Get
                Return Me.cOBANSerialNoField
            End Get
            Set
                Me.cOBANSerialNoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As String
            Get
                ' Inside GPS, an unqualified Type resolves to this property, so any new code in
                ' this class that needs the framework type must write System.Type.
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpiryDate() As String
            Get
                Return Me.expiryDateField
            End Get
            Set
                Me.expiryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsVIP() As Boolean
            Get
                ' Setting IsVIP changes nothing else in the record.
                Return Me.isVIPField
            End Get
            Set
                Me.isVIPField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlarmCode() As String
            Get
                Return Me.alarmCodeField
            End Get
            Set
                Me.alarmCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlarmTime() As String
            Get
                Return Me.alarmTimeField
            End Get
            Set
                Me.alarmTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationX() As Double
            Get
                ' Returns exactly what was stored; no rounding or unit conversion is applied on
                ' read.
                Return Me.locationXField
            End Get
            Set
                Me.locationXField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationY() As Double
            Get
                Return Me.locationYField
            End Get
            Set
                Me.locationYField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MapX() As Double
            Get
                Return Me.mapXField
            End Get
            Set
                Me.mapXField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MapY() As Double
            Get
                Return Me.mapYField
            End Get
            Set
                Me.mapYField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TEL() As String
            Get
                ' Text, so any formatting characters in TEL are kept as sent.
                Return Me.tELField
            End Get
            Set
                Me.tELField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Speed() As Double
            Get
                Return Me.speedField
            End Get
            Set
                Me.speedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Direction() As Double
            Get
                Return Me.directionField
            End Get
            Set
                Me.directionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Altitude() As Double
            Get
                Return Me.altitudeField
            End Get
            Set
                Me.altitudeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Oil() As Double
            Get
                Return Me.oilField
            End Get
            Set
                Me.oilField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Oil2() As Double
            Get
                Return Me.oil2Field
            End Get
            Set
                Me.oil2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Temperature() As Double
            Get
                Return Me.temperatureField
            End Get
            Set
                Me.temperatureField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LBS() As Boolean
            Get
                Return Me.lBSField
            End Get
            Set
                Me.lBSField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ACCStatus() As String
            Get
                Return Me.aCCStatusField
            End Get
            Set
                Me.aCCStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DoorStatus() As String
            Get
                Return Me.doorStatusField
            End Get
            Set
                Me.doorStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AlarmRemark() As String
            Get
                Return Me.alarmRemarkField
            End Get
            Set
                Me.alarmRemarkField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImageSavePath() As String
            Get
                Return Me.imageSavePathField
            End Get
            Set
                Me.imageSavePathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImagePackageReceiveStartTime() As Date
            Get
                ' Returns Date.MinValue until a value is assigned; callers that treat MinValue as
                ' "not started" rely on that default.
                Return Me.imagePackageReceiveStartTimeField
            End Get
            Set
                Me.imagePackageReceiveStartTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImagePackageReceiveTimes() As Integer
            Get
                Return Me.imagePackageReceiveTimesField
            End Get
            Set
                Me.imagePackageReceiveTimesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImagePackageCount() As Integer
            Get
                ' No lower bound: a negative Count is stored as given.
                Return Me.imagePackageCountField
            End Get
            Set
                Me.imagePackageCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImagePackageReceivedNum() As Integer
            Get
                Return Me.imagePackageReceivedNumField
            End Get
            Set
                Me.imagePackageReceivedNumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImageName() As String
            Get
                Return Me.imageNameField
            End Get
            Set
                Me.imageNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ImagePackageData() As String
            Get
                Return Me.imagePackageDataField
            End Get
            Set
                Me.imagePackageDataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReturnURLToGPS() As Boolean
            Get
                ' One of several Boolean flags whose False default cannot be told apart from an
                ' explicit False after a round trip.
                Return Me.returnURLToGPSField
            End Get
            Set
                Me.returnURLToGPSField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StockadeMapNE() As String
            Get
                Return Me.stockadeMapNEField
            End Get
            Set
                Me.stockadeMapNEField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StockadeMapSW() As String
            Get
                Return Me.stockadeMapSWField
            End Get
            Set
                Me.stockadeMapSWField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MoveAlarmCircle() As String
            Get
                Return Me.moveAlarmCircleField
            End Get
            Set
                Me.moveAlarmCircleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AutoReceiveAlarmEmail() As Boolean
            Get
                Return Me.autoReceiveAlarmEmailField
            End Get
            Set
                Me.autoReceiveAlarmEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatedTime() As String
            Get
                Return Me.createdTimeField
            End Get
            Set
                Me.createdTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ControlRight() As Boolean
            Get
                Return Me.controlRightField
            End Get
            Set
                Me.controlRightField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsAlarm() As Boolean
            Get
                ' IsAlarm is stored on its own; it is not computed from AlarmCode, AlarmTime or
                ' AlarmRemark, so those can disagree.
                Return Me.isAlarmField
            End Get
            Set
                Me.isAlarmField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDAccumulativeMileage() As String
            Get
                Return Me.oBDAccumulativeMileageField
            End Get
            Set
                Me.oBDAccumulativeMileageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDInstantFuel() As String
            Get
                Return Me.oBDInstantFuelField
            End Get
            Set
                Me.oBDInstantFuelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDAverageFuel() As String
            Get
                Return Me.oBDAverageFuelField
            End Get
            Set
                Me.oBDAverageFuelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDDrivingTime() As String
            Get
                Return Me.oBDDrivingTimeField
            End Get
            Set
                Me.oBDDrivingTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDCarSpeed() As String
            Get
                Return Me.oBDCarSpeedField
            End Get
            Set
                Me.oBDCarSpeedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDPowerLoad() As String
            Get
                Return Me.oBDPowerLoadField
            End Get
            Set
                Me.oBDPowerLoadField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDWaterTemperature() As String
            Get
                Return Me.oBDWaterTemperatureField
            End Get
            Set
                Me.oBDWaterTemperatureField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDThrottlePercentage() As String
            Get
                Return Me.oBDThrottlePercentageField
            End Get
            Set
                Me.oBDThrottlePercentageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDEngineSpeed() As String
            Get
                Return Me.oBDEngineSpeedField
            End Get
            Set
                Me.oBDEngineSpeedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDBatteryVoltage() As String
            Get
                Return Me.oBDBatteryVoltageField
            End Get
            Set
                Me.oBDBatteryVoltageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDDiagnosticTroubleCode1() As String
            Get
                ' The numbered trouble-code slots are filled independently; slot 2 may be set
                ' while slot 1 is Nothing.
                Return Me.oBDDiagnosticTroubleCode1Field
            End Get
            Set
                Me.oBDDiagnosticTroubleCode1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDDiagnosticTroubleCode2() As String
            Get
                Return Me.oBDDiagnosticTroubleCode2Field
            End Get
            Set
                Me.oBDDiagnosticTroubleCode2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDDiagnosticTroubleCode3() As String
            Get
                Return Me.oBDDiagnosticTroubleCode3Field
            End Get
            Set
                Me.oBDDiagnosticTroubleCode3Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OBDDiagnosticTroubleCode4() As String
            Get
                Return Me.oBDDiagnosticTroubleCode4Field
            End Get
            Set
                ' Last property; the element order XmlSerializer writes follows the declaration
                ' order of the properties, so reordering them changes the XML layout.
                Me.oBDDiagnosticTroubleCode4Field = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOnePointCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the whole results array passed to the constructor; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments. The array reference is
        ''' kept, not copied, so later changes to that array show through Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class records exception, cancelled and userState; RaiseExceptionIfNecessary
            ' checks the first two on every read of Result.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GPS
            Get
                ' Throws before results is touched: a recorded error comes back wrapped in a
                ' TargetInvocationException, and a cancellation raises InvalidOperationException,
                ' so handlers should check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast to GPS. A Nothing element returns Nothing, a different type
                ' raises InvalidCastException, and a Nothing or empty array fails on the index.
                Return CType(Me.results(0),GPS)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBatchPointCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same shape as in GetOnePointCompletedEventArgs; element 0 is expected to be a whole GPS
        ''' array, not a single record.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the caller's array by reference, as in the single-point version.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No check on length or content here; problems only surface when Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GPS()
            Get
                ' Same rule as the single-point Result: an error or a cancellation throws here,
                ' before any cast.
                Me.RaiseExceptionIfNecessary
                ' Returns the same array instance on every read, so a handler that edits or sorts
                ' it changes what later readers of Result see. An empty GPS array is a valid
                ' result and is returned as is.
                Return CType(Me.results(0),GPS())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCOBANSerialNoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to hold the String reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' As with the other two argument classes, the base constructor stores the error and cancel
        ''' state that Result checks later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference; element 0 is not read until Result is accessed.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' An error or a cancellation throws here, exactly as in the other two Result
                ' properties.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String uses Visual Basic's conversion rules rather than a
                ' plain cast, so a non-string element such as the Integer 5 becomes "5" instead of
                ' throwing, and Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetOnePointCompletedEventHandler(ByVal sender As Object, ByVal e As GetOnePointCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetBatchPointCompletedEventHandler(ByVal sender As Object, ByVal e As GetBatchPointCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCOBANSerialNoCompletedEventHandler(ByVal sender As Object, ByVal e As GetCOBANSerialNoCompletedEventArgs)
    
End Namespace
