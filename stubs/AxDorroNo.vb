' Stand-in for the event-argument classes of AxDorroNo, the Windows Forms host of the DorroNo
' telephony/voice ActiveX controls: plain classes over the DorroNo library's types, one field for
' each parameter of the library's event delegate, only for the events the code handles.
Namespace Global.AxDorroNo

    Public Class IKDPhoneEvents_OnCallStateEvent
        Public callState As DorroNo.TxCallState
        Public param1, param2, callHandle As Integer
        Public Sub New(ByVal callState As DorroNo.TxCallState, ByVal param1 As Integer, ByVal param2 As Integer, ByVal callHandle As Integer)
            Me.callState = callState : Me.param1 = param1 : Me.param2 = param2 : Me.callHandle = callHandle
        End Sub
    End Class

    Public Class IKDPhoneEvents_OnBeforeDisconnectEvent
        Public callHandle As Integer
        Public Sub New(ByVal callHandle As Integer)
            Me.callHandle = callHandle
        End Sub
    End Class

    Public Class IKDVoiceEvents_OnSoundStateEvent
        Public state As DorroNo.TxSoundState
        Public samplePosition, errorNumber As Integer
        Public Sub New(ByVal state As DorroNo.TxSoundState, ByVal samplePosition As Integer, ByVal errorNumber As Integer)
            Me.state = state : Me.samplePosition = samplePosition : Me.errorNumber = errorNumber
        End Sub
    End Class

    Public Class IKDVoiceEvents_OnVUMeterEvent
        Public level As Integer
        Public Sub New(ByVal level As Integer)
            Me.level = level
        End Sub
    End Class

End Namespace
