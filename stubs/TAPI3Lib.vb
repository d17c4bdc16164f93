' Stand-in for Microsoft TAPI 3 (TAPI3Lib), a telephony device interface that Windows provides.
' Only the members that the program calls. One modem address whose provider is unimdm.tsp.
' A call comes in through TAPI.IncomingCall(name, number), or, when the environment variable
' TAPI3_STANDIN_INBOX names a folder, by a file *.call written there whose first line is the
' caller's name and second line the number; a file *.state holding a cause (CEC_DISCONNECT_FAILED)
' brings a call state change. As on a modem, the caller ID is sent after the call notification.
' Requests is the record of what the program asked of the device (register, answer, disconnect,
' dial); with an inbox folder it is also written to requests.log there. TAPI3_STANDIN_MODEMS=0
' shows no modem (as on a machine whose only modem is on a COM port).
Namespace Global.TAPI3Lib

    Public Enum TAPI_EVENT
        TE_ADDRESS = 2
        TE_CALLNOTIFICATION = 4
        TE_CALLSTATE = 8
        TE_CALLINFOCHANGE = 64
    End Enum

    Public Enum ADDRESS_EVENT
        AE_RINGING
    End Enum

    Public Enum CALL_STATE_EVENT_CAUSE
        CEC_NONE
        CEC_DISCONNECT_NORMAL
        CEC_DISCONNECT_BUSY
        CEC_DISCONNECT_NOANSWER
        CEC_DISCONNECT_REJECTED
        CEC_DISCONNECT_BADADDRESS
        CEC_DISCONNECT_CANCELLED
        CEC_DISCONNECT_FAILED
    End Enum

    Public Enum CALLINFOCHANGE_CAUSE
        CIC_OTHER
        CIC_CALLERID
    End Enum

    Public Enum CALLINFO_STRING
        CIS_CALLERIDNAME
        CIS_CALLERIDNUMBER
    End Enum

    Public Enum DISCONNECT_CODE
        DC_NORMAL
    End Enum

    Public Interface ITCollection
        ReadOnly Property Count As Integer
        ReadOnly Property Item(ByVal Index As Integer) As Object
    End Interface

    Public Interface ITAddress
        ReadOnly Property AddressName As String
        ReadOnly Property ServiceProviderName As String
        Function CreateCall(ByVal pDestAddress As String, ByVal lAddressType As Integer, ByVal lMediaTypes As Integer) As ITBasicCallControl
    End Interface

    Public Interface ITCallInfo
        ReadOnly Property CallInfoString(ByVal CallInfoStringType As CALLINFO_STRING) As String
    End Interface

    Public Interface ITBasicCallControl
        Sub Connect(ByVal fSync As Boolean)
        Sub Answer()
        Sub Disconnect(ByVal code As DISCONNECT_CODE)
    End Interface

    Public Interface ITLegacyCallMediaControl
    End Interface

    Public Interface ITCallNotificationEvent
        ReadOnly Property [Call] As ITCallInfo
    End Interface

    Public Interface ITCallStateEvent
        ReadOnly Property [Call] As ITCallInfo
        ReadOnly Property Cause As CALL_STATE_EVENT_CAUSE
    End Interface

    Public Interface ITCallInfoChangeEvent
        ReadOnly Property [Call] As ITCallInfo
        ReadOnly Property Cause As CALLINFOCHANGE_CAUSE
    End Interface

    Public Interface ITAddressEvent
        ReadOnly Property [Event] As ADDRESS_EVENT
    End Interface

    Public Interface ITTAPI
        Sub Initialize()
        Sub Shutdown()
        Property EventFilter As Integer
        ReadOnly Property Addresses As ITCollection
        Function RegisterCallNotifications(ByVal pAddress As ITAddress, ByVal fMonitor As Boolean, ByVal fOwner As Boolean, ByVal lMediaTypes As Integer, ByVal lCallbackInstance As Integer) As Integer
        Sub UnregisterNotifications(ByVal lRegister As Integer)
    End Interface

    Public Interface ITTAPIDispatchEventNotification_Event
        Event [Event](ByVal TapiEvent As TAPI_EVENT, ByVal pEvent As Object)
    End Interface

    Public Class TAPI
        Implements ITTAPI, ITTAPIDispatchEventNotification_Event, ITCollection

        Public Shared ReadOnly Requests As New List(Of String)
        Private Shared ReadOnly Running As New List(Of TAPI)
        Private ReadOnly mAddress As New ModemAddress(Me)
        Private mFilter As Integer
        Private mNextToken As Integer
        Private ReadOnly mRegistrations As New Dictionary(Of Integer, ITAddress)
        Private Shared mInbox As IO.FileSystemWatcher

        Public Event [Event](ByVal TapiEvent As TAPI_EVENT, ByVal pEvent As Object) Implements ITTAPIDispatchEventNotification_Event.Event

        Public Sub Initialize() Implements ITTAPI.Initialize
            SyncLock Running
                Running.Add(Me)
            End SyncLock
            Dim inbox As String = Environment.GetEnvironmentVariable("TAPI3_STANDIN_INBOX")
            If inbox <> "" AndAlso mInbox Is Nothing Then
                mInbox = New IO.FileSystemWatcher(inbox)
                AddHandler mInbox.Created, AddressOf CallFileArrived
                mInbox.EnableRaisingEvents = True
            End If
        End Sub

        Public Sub Shutdown() Implements ITTAPI.Shutdown
            SyncLock Running
                Running.Remove(Me)
            End SyncLock
            mRegistrations.Clear()
        End Sub

        Public Property EventFilter As Integer Implements ITTAPI.EventFilter
            Get
                Return mFilter
            End Get
            Set(ByVal value As Integer)
                mFilter = value
            End Set
        End Property

        Public ReadOnly Property Addresses As ITCollection Implements ITTAPI.Addresses
            Get
                Return Me
            End Get
        End Property

        Private ReadOnly Property Count As Integer Implements ITCollection.Count
            Get
                If Environment.GetEnvironmentVariable("TAPI3_STANDIN_MODEMS") = "0" Then Return 0
                Return 1
            End Get
        End Property

        Private ReadOnly Property Item(ByVal Index As Integer) As Object Implements ITCollection.Item
            Get
                If Index <> 1 OrElse Count = 0 Then Throw New ArgumentOutOfRangeException("Index")
                Return mAddress
            End Get
        End Property

        Public Function RegisterCallNotifications(ByVal pAddress As ITAddress, ByVal fMonitor As Boolean, ByVal fOwner As Boolean, ByVal lMediaTypes As Integer, ByVal lCallbackInstance As Integer) As Integer Implements ITTAPI.RegisterCallNotifications
            If pAddress Is Nothing Then Throw New ArgumentNullException("pAddress")
            mNextToken += 1
            mRegistrations.Add(mNextToken, pAddress)
            Record("Register " & pAddress.AddressName)
            Return mNextToken
        End Function

        Public Sub UnregisterNotifications(ByVal lRegister As Integer) Implements ITTAPI.UnregisterNotifications
            mRegistrations.Remove(lRegister)
        End Sub

        ''' <summary>
        ''' Brings a call into every running TAPI object that is registered for it: the call
        ''' notification, then the caller ID change.
        ''' </summary>
        Public Shared Sub IncomingCall(ByVal CallerName As String, ByVal CallerNumber As String)
            Dim targets As TAPI()
            SyncLock Running
                targets = Running.ToArray()
            End SyncLock
            For Each device As TAPI In targets
                If device.mRegistrations.Count > 0 Then
                    Dim incoming As New TapiCall(Nothing, Nothing)
                    device.Raise(TAPI_EVENT.TE_CALLNOTIFICATION, New TapiEvent(incoming, CALL_STATE_EVENT_CAUSE.CEC_NONE, CALLINFOCHANGE_CAUSE.CIC_OTHER))
                    incoming.CallerIdSent(CallerName, CallerNumber)
                    device.Raise(TAPI_EVENT.TE_CALLINFOCHANGE, New TapiEvent(incoming, CALL_STATE_EVENT_CAUSE.CEC_NONE, CALLINFOCHANGE_CAUSE.CIC_CALLERID))
                End If
            Next
        End Sub

        ''' <summary>
        ''' A call state change with the given cause, as the device reports when a call ends.
        ''' </summary>
        Public Shared Sub CallStateChange(ByVal Cause As CALL_STATE_EVENT_CAUSE)
            Dim targets As TAPI()
            SyncLock Running
                targets = Running.ToArray()
            End SyncLock
            For Each device As TAPI In targets
                device.Raise(TAPI_EVENT.TE_CALLSTATE, New TapiEvent(Nothing, Cause, CALLINFOCHANGE_CAUSE.CIC_OTHER))
            Next
        End Sub

        Private Sub Raise(ByVal TapiEvent As TAPI_EVENT, ByVal pEvent As Object)
            If (mFilter And TapiEvent) <> 0 Then RaiseEvent [Event](TapiEvent, pEvent)
        End Sub

        Private Sub CallFileArrived(ByVal sender As Object, ByVal e As IO.FileSystemEventArgs)
            If Not e.Name.EndsWith(".call") AndAlso Not e.Name.EndsWith(".state") Then Exit Sub
            Threading.Thread.Sleep(200)
            Dim lines As String() = IO.File.ReadAllLines(e.FullPath)
            IO.File.Delete(e.FullPath)
            If e.Name.EndsWith(".state") Then
                CallStateChange(CType([Enum].Parse(GetType(CALL_STATE_EVENT_CAUSE), lines(0).Trim()), CALL_STATE_EVENT_CAUSE))
            Else
                IncomingCall(If(lines.Length > 0, lines(0), ""), If(lines.Length > 1, lines(1), ""))
            End If
        End Sub

        Friend Shared Sub Record(ByVal Request As String)
            SyncLock Requests
                Requests.Add(Request)
                If mInbox IsNot Nothing Then IO.File.AppendAllText(IO.Path.Combine(mInbox.Path, "requests.log"), Request & vbLf)
            End SyncLock
        End Sub

    End Class

    Friend Class ModemAddress
        Implements ITAddress

        Private ReadOnly mDevice As TAPI

        Public Sub New(ByVal Device As TAPI)
            mDevice = Device
        End Sub

        Public ReadOnly Property AddressName As String Implements ITAddress.AddressName
            Get
                Return "Stand-in Modem"
            End Get
        End Property

        Public ReadOnly Property ServiceProviderName As String Implements ITAddress.ServiceProviderName
            Get
                Return "unimdm.tsp"
            End Get
        End Property

        Public Function CreateCall(ByVal pDestAddress As String, ByVal lAddressType As Integer, ByVal lMediaTypes As Integer) As ITBasicCallControl Implements ITAddress.CreateCall
            Return New TapiCall("", pDestAddress)
        End Function
    End Class

    Friend Class TapiCall
        Implements ITCallInfo, ITBasicCallControl

        Private mName As String
        Private mNumber As String

        Public Sub New(ByVal CallerName As String, ByVal CallerNumber As String)
            mName = CallerName
            mNumber = CallerNumber
        End Sub

        Public Sub CallerIdSent(ByVal CallerName As String, ByVal CallerNumber As String)
            mName = CallerName
            mNumber = CallerNumber
        End Sub

        Public ReadOnly Property CallInfoString(ByVal CallInfoStringType As CALLINFO_STRING) As String Implements ITCallInfo.CallInfoString
            Get
                If mNumber Is Nothing Then Throw New InvalidOperationException("The caller ID has not been sent yet.")
                Return If(CallInfoStringType = CALLINFO_STRING.CIS_CALLERIDNAME, mName, mNumber)
            End Get
        End Property

        Public Sub Connect(ByVal fSync As Boolean) Implements ITBasicCallControl.Connect
            TAPI.Record("Dial " & mNumber)
        End Sub

        Public Sub Answer() Implements ITBasicCallControl.Answer
            TAPI.Record("Answer " & mNumber)
        End Sub

        Public Sub Disconnect(ByVal code As DISCONNECT_CODE) Implements ITBasicCallControl.Disconnect
            TAPI.Record("Disconnect " & mNumber)
        End Sub
    End Class

    Friend Class TapiEvent
        Implements ITCallNotificationEvent, ITCallStateEvent, ITCallInfoChangeEvent

        Private ReadOnly mCall As ITCallInfo
        Private ReadOnly mStateCause As CALL_STATE_EVENT_CAUSE
        Private ReadOnly mInfoCause As CALLINFOCHANGE_CAUSE

        Public Sub New(ByVal TheCall As ITCallInfo, ByVal StateCause As CALL_STATE_EVENT_CAUSE, ByVal InfoCause As CALLINFOCHANGE_CAUSE)
            mCall = TheCall
            mStateCause = StateCause
            mInfoCause = InfoCause
        End Sub

        Public ReadOnly Property [Call] As ITCallInfo Implements ITCallNotificationEvent.Call, ITCallStateEvent.Call, ITCallInfoChangeEvent.Call
            Get
                Return mCall
            End Get
        End Property

        Public ReadOnly Property StateCause As CALL_STATE_EVENT_CAUSE Implements ITCallStateEvent.Cause
            Get
                Return mStateCause
            End Get
        End Property

        Public ReadOnly Property InfoCause As CALLINFOCHANGE_CAUSE Implements ITCallInfoChangeEvent.Cause
            Get
                Return mInfoCause
            End Get
        End Property
    End Class

End Namespace
