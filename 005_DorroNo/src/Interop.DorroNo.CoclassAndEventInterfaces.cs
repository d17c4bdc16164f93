namespace DorroNo
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interfaces: each carries the id of its class's default interface and joins it with
    /// the class's events, so that "new KDFax()" creates KDFaxClass.
    /// </summary>
    [ComImport, Guid("96B00A04-68EF-4C1F-9AD8-59788FC5243A"), CoClass(typeof(KDFaxClass))]
    public interface KDFax : IKDFax, IKDFaxEvents_Event
    {
    }

    [ComImport, Guid("BF8672F2-B2E2-4596-BC83-7D77BDA3D8A1"), CoClass(typeof(KDListenClass))]
    public interface KDListen : IKDListen, IKDListenEvents_Event
    {
    }

    [ComImport, Guid("59F6468D-1968-4CD1-B943-99C8205DDAC8"), CoClass(typeof(KDVoiceClass))]
    public interface KDVoice : IKDVoice, IKDVoiceEvents_Event
    {
    }

    [ComImport, Guid("1E008ADD-8DA2-4443-94E1-471D3E1D9BBB"), CoClass(typeof(KDWaveEditorClass))]
    public interface KDWaveEditor : IKDWaveEditor, IKDWaveEditorEvents_Event
    {
    }

    /// <summary>
    /// No file gives the interface id of IKDSpeak, so it and KDSpeak are declared without
    /// ComImport; the members and DispIds are those of KDSpeakClass.
    /// </summary>
    public interface KDSpeak : IKDSpeak, IKDSpeakEvents_Event
    {
    }

    public interface IKDSpeak
    {
        [DispId(1)]
        int Speak([In] int DeviceID, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        [DispId(2)]
        void SpeakStop();
        [DispId(3)]
        int SpeakPause();
        [DispId(4)]
        int SpeakContinue();
        [DispId(5)]
        TxSpeakingState SpeakState();
        [DispId(6)]
        int GetVoiceName([In] int VoiceID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Name);
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorMsg([In] int MsgID);
        [DispId(17)]
        bool SpeakWaitUntilDone([In] int TimeOut, [In, Out] ref bool Aborted);
        [DispId(18)]
        int IsSpeakConfigDialogSupported([In] TxTypeOfDlg TypeOfDlg, [In, Out] ref bool Supported);
        [DispId(19)]
        int SpeakConfigDialog([In] int OwnerWindow, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] TxTypeOfDlg TypeOfDlg);
        [DispId(202)]
        int PlayGetDevName([In] int DevID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Name);
    }

    /// <summary>
    /// Source interfaces that the sink helpers implement; the ids are those the providers' Init
    /// asks the connection point container for.
    /// </summary>
    [ComImport, Guid("0267DCEB-14D3-4E63-AA68-41AF7CD5930A"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IKDSpeakEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnSpeakState([In] TxSpeakState SpeakState, [In, MarshalAs(UnmanagedType.BStr)] string Text);
    }

    /// <summary>
    /// The DispIds follow TxKDSerialPortEvents; OnControlEvents takes 201 as on the fax, listen and
    /// wave editor interfaces.
    /// </summary>
    [ComImport, Guid("3F473812-BEDA-4130-8B56-BFFF67341489"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IKDSerialPortEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnTimer();
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnReceiveData([In, MarshalAs(UnmanagedType.Struct)] object Data, [In] int DataSize, [In, Out] ref int Param1);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnPortState([In] TxPortState PortState, [In] int Param1);
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnReceiveDataMem([In] int DataPointer, [In] int DataSize);
        [DispId(0xc9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnControlEvents([In] int EventID, [In] int ParamInt1, [In, Out] ref int ParamInt2, [In, MarshalAs(UnmanagedType.Struct)] object ParamVar1);
    }

    /// <summary>
    /// Delegates that the sink helpers and providers use; each mirrors its event's parameters.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDSpeakEvents_OnSpeakStateEventHandler([In] TxSpeakState SpeakState, [In, MarshalAs(UnmanagedType.BStr)] string Text);

    [ComVisible(false)]
    public delegate void IKDFaxEvents_OnFaxStateEventHandler([In] TxFaxState FaxState, [In] int Param1, [MarshalAs(UnmanagedType.BStr), In] string StrParam2);

    [ComVisible(false)]
    public delegate void IKDSerialPortEvents_OnTimerEventHandler();
    [ComVisible(false)]
    public delegate void IKDSerialPortEvents_OnReceiveDataEventHandler([In, MarshalAs(UnmanagedType.Struct)] object Data, [In] int DataSize, [In, Out] ref int Param1);
    [ComVisible(false)]
    public delegate void IKDSerialPortEvents_OnPortStateEventHandler([In] TxPortState PortState, [In] int Param1);
    [ComVisible(false)]
    public delegate void IKDSerialPortEvents_OnReceiveDataMemEventHandler([In] int DataPointer, [In] int DataSize);
    [ComVisible(false)]
    public delegate void IKDSerialPortEvents_OnControlEventsEventHandler([In] int EventID, [In] int ParamInt1, [In, Out] ref int ParamInt2, [In, MarshalAs(UnmanagedType.Struct)] object ParamVar1);

    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnLineStateEventHandler([In] TxLineState LineState, [In] int Param1);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnDigitDetectedEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Digit, [In] int CallHandle);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnFaxToneDetectedEventHandler([In] int CallHandle);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnHookStateEventHandler([In] bool OnHook);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnExtDevAuxChangedEventHandler();
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnExtDevHandSetChangedEventHandler();
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnToneDetectedEventHandler([In] int RefNum, [In] int CallHandle);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnExtPhoneChangedEventHandler([In] TxExtPhoneState ExtPhoneState);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnRedirectionIDEventHandler([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnRedirectingIDEventHandler([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnTAPIEventEventHandler([In] int TAPIEvent, [In] int Device, [In] int Param1, [In] int Param2, [In] int Param3);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnControlEventsEventHandler([In] int EventID, [In] int ParamInt1, [In] int ParamInt2, [In] int ParamInt3, [In] int ParamInt4, [In, MarshalAs(UnmanagedType.BStr)] string ParamStr1, [In, MarshalAs(UnmanagedType.BStr)] string ParamStr2, [In] bool ParamBool1);
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnCustomCallDataEventHandler([In, MarshalAs(UnmanagedType.BStr)] string StrData, [In] int MemPointer, [In] int MemSize, [In] int CallHandle);


    /// <summary>
    /// The events of each source interface as .NET events; the runtime hooks them up through the
    /// provider named beside them.
    /// </summary>
    [ComEventInterface(typeof(IKDSpeakEvents), typeof(IKDSpeakEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDSpeakEvents_Event
    {
        event IKDSpeakEvents_OnSpeakStateEventHandler OnSpeakState;
    }

    [ComEventInterface(typeof(IKDListenEvents), typeof(IKDListenEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDListenEvents_Event
    {
        event IKDListenEvents_OnRecognitionEventHandler OnRecognition;
        event IKDListenEvents_OnListenStateEventHandler OnListenState;
        event IKDListenEvents_OnVUMeterEventHandler OnVUMeter;
        event IKDListenEvents_OnControlEventsEventHandler OnControlEvents;
    }

    [ComEventInterface(typeof(IKDFaxEvents), typeof(IKDFaxEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDFaxEvents_Event
    {
        event IKDFaxEvents_OnFaxStateEventHandler OnFaxState;
        event IKDFaxEvents_OnPageProgressEventHandler OnPageProgress;
        event IKDFaxEvents_OnControlEventsEventHandler OnControlEvents;
        event IKDFaxEvents_OnTiffFaxPageReceivedEventHandler OnTiffFaxPageReceived;
    }

    [ComEventInterface(typeof(IKDPhoneEvents), typeof(IKDPhoneEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDPhoneEvents_Event
    {
        event IKDPhoneEvents_OnLineStateEventHandler OnLineState;
        event IKDPhoneEvents_OnBeforeDisconnectEventHandler OnBeforeDisconnect;
        event IKDPhoneEvents_OnDigitDetectedEventHandler OnDigitDetected;
        event IKDPhoneEvents_OnFaxToneDetectedEventHandler OnFaxToneDetected;
        event IKDPhoneEvents_OnCallerIDEventHandler OnCallerID;
        event IKDPhoneEvents_OnHookStateEventHandler OnHookState;
        event IKDPhoneEvents_OnExtDevAuxChangedEventHandler OnExtDevAuxChanged;
        event IKDPhoneEvents_OnExtDevHandSetChangedEventHandler OnExtDevHandSetChanged;
        event IKDPhoneEvents_OnConsultCallStateEventHandler OnConsultCallState;
        event IKDPhoneEvents_OnCalledIDEventHandler OnCalledID;
        event IKDPhoneEvents_OnCallStateEventHandler OnCallState;
        event IKDPhoneEvents_OnCallInfoEventHandler OnCallInfo;
        event IKDPhoneEvents_OnToneDetectedEventHandler OnToneDetected;
        event IKDPhoneEvents_OnExtPhoneChangedEventHandler OnExtPhoneChanged;
        event IKDPhoneEvents_OnRedirectionIDEventHandler OnRedirectionID;
        event IKDPhoneEvents_OnRedirectingIDEventHandler OnRedirectingID;
        event IKDPhoneEvents_OnConnectedIDEventHandler OnConnectedID;
        event IKDPhoneEvents_OnTAPIEventEventHandler OnTAPIEvent;
        event IKDPhoneEvents_OnControlEventsEventHandler OnControlEvents;
        event IKDPhoneEvents_OnCustomCallDataEventHandler OnCustomCallData;
    }

    [ComEventInterface(typeof(IKDVoiceEvents), typeof(IKDVoiceEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDVoiceEvents_Event
    {
        event IKDVoiceEvents_OnSoundStateEventHandler OnSoundState;
        event IKDVoiceEvents_OnTimerPlayEventHandler OnTimerPlay;
        event IKDVoiceEvents_OnTimerRecEventHandler OnTimerRec;
        event IKDVoiceEvents_OnSilenceDetectedEventHandler OnSilenceDetected;
        event IKDVoiceEvents_OnVUMeterEventHandler OnVUMeter;
        event IKDVoiceEvents_OnControlEventsEventHandler OnControlEvents;
        event IKDVoiceEvents_OnBeforeFileOpenEventHandler OnBeforeFileOpen;
        event IKDVoiceEvents_OnDTMFDetectedEventHandler OnDTMFDetected;
        event IKDVoiceEvents_OnCustomToneDetectedEventHandler OnCustomToneDetected;
        event IKDVoiceEvents_OnVoiceDetectedEventHandler OnVoiceDetected;
        event IKDVoiceEvents_OnAudioDataAfterReadEventHandler OnAudioDataAfterRead;
        event IKDVoiceEvents_OnAudioDataBeforeWriteEventHandler OnAudioDataBeforeWrite;
    }

    [ComEventInterface(typeof(IKDWaveEditorEvents), typeof(IKDWaveEditorEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDWaveEditorEvents_Event
    {
        event IKDWaveEditorEvents_OnPositionChangeEventHandler OnPositionChange;
        event IKDWaveEditorEvents_OnPositionMinChangeEventHandler OnPositionMinChange;
        event IKDWaveEditorEvents_OnPositionMaxChangeEventHandler OnPositionMaxChange;
        event IKDWaveEditorEvents_OnSelectionChangeEventHandler OnSelectionChange;
        event IKDWaveEditorEvents_OnEditChangeEventHandler OnEditChange;
        event IKDWaveEditorEvents_OnControlEventsEventHandler OnControlEvents;
        event IKDWaveEditorEvents_OnAudioDataAfterReadEventHandler OnAudioDataAfterRead;
    }

    [ComEventInterface(typeof(IKDSerialPortEvents), typeof(IKDSerialPortEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDSerialPortEvents_Event
    {
        event IKDSerialPortEvents_OnTimerEventHandler OnTimer;
        event IKDSerialPortEvents_OnReceiveDataEventHandler OnReceiveData;
        event IKDSerialPortEvents_OnPortStateEventHandler OnPortState;
        event IKDSerialPortEvents_OnReceiveDataMemEventHandler OnReceiveDataMem;
        event IKDSerialPortEvents_OnControlEventsEventHandler OnControlEvents;
    }

    [ComEventInterface(typeof(IKDFileEvents), typeof(IKDFileEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IKDFileEvents_Event
    {
        event IKDFileEvents_OnTransferValidateReceivedFileEventHandler OnTransferValidateReceivedFile;
        event IKDFileEvents_OnTransferStateEventEventHandler OnTransferStateEvent;
        event IKDFileEvents_OnTransferProgressEventHandler OnTransferProgress;
        event IKDFileEvents_OnFileCompProgressEventHandler OnFileCompProgress;
        event IKDFileEvents_OnControlEventsEventHandler OnControlEvents;
    }

    /// <summary>
    /// The providers below subscribe through their add_ and remove_ methods; these parts carry
    /// those methods as the events of the provider's interface.
    /// </summary>
    internal sealed partial class IKDSpeakEvents_EventProvider
    {
        event IKDSpeakEvents_OnSpeakStateEventHandler IKDSpeakEvents_Event.OnSpeakState { add { add_OnSpeakState(value); } remove { remove_OnSpeakState(value); } }
    }

    internal sealed partial class IKDListenEvents_EventProvider
    {
        event IKDListenEvents_OnRecognitionEventHandler IKDListenEvents_Event.OnRecognition { add { add_OnRecognition(value); } remove { remove_OnRecognition(value); } }
        event IKDListenEvents_OnListenStateEventHandler IKDListenEvents_Event.OnListenState { add { add_OnListenState(value); } remove { remove_OnListenState(value); } }
        event IKDListenEvents_OnVUMeterEventHandler IKDListenEvents_Event.OnVUMeter { add { add_OnVUMeter(value); } remove { remove_OnVUMeter(value); } }
        event IKDListenEvents_OnControlEventsEventHandler IKDListenEvents_Event.OnControlEvents { add { add_OnControlEvents(value); } remove { remove_OnControlEvents(value); } }
    }

    internal sealed partial class IKDFaxEvents_EventProvider
    {
        event IKDFaxEvents_OnFaxStateEventHandler IKDFaxEvents_Event.OnFaxState { add { add_OnFaxState(value); } remove { remove_OnFaxState(value); } }
        event IKDFaxEvents_OnPageProgressEventHandler IKDFaxEvents_Event.OnPageProgress { add { add_OnPageProgress(value); } remove { remove_OnPageProgress(value); } }
        event IKDFaxEvents_OnControlEventsEventHandler IKDFaxEvents_Event.OnControlEvents { add { add_OnControlEvents(value); } remove { remove_OnControlEvents(value); } }
        event IKDFaxEvents_OnTiffFaxPageReceivedEventHandler IKDFaxEvents_Event.OnTiffFaxPageReceived { add { add_OnTiffFaxPageReceived(value); } remove { remove_OnTiffFaxPageReceived(value); } }
    }

    internal sealed partial class IKDPhoneEvents_EventProvider
    {
        event IKDPhoneEvents_OnLineStateEventHandler IKDPhoneEvents_Event.OnLineState { add { add_OnLineState(value); } remove { remove_OnLineState(value); } }
        event IKDPhoneEvents_OnBeforeDisconnectEventHandler IKDPhoneEvents_Event.OnBeforeDisconnect { add { add_OnBeforeDisconnect(value); } remove { remove_OnBeforeDisconnect(value); } }
        event IKDPhoneEvents_OnDigitDetectedEventHandler IKDPhoneEvents_Event.OnDigitDetected { add { add_OnDigitDetected(value); } remove { remove_OnDigitDetected(value); } }
        event IKDPhoneEvents_OnFaxToneDetectedEventHandler IKDPhoneEvents_Event.OnFaxToneDetected { add { add_OnFaxToneDetected(value); } remove { remove_OnFaxToneDetected(value); } }
        event IKDPhoneEvents_OnCallerIDEventHandler IKDPhoneEvents_Event.OnCallerID { add { add_OnCallerID(value); } remove { remove_OnCallerID(value); } }
        event IKDPhoneEvents_OnHookStateEventHandler IKDPhoneEvents_Event.OnHookState { add { add_OnHookState(value); } remove { remove_OnHookState(value); } }
        event IKDPhoneEvents_OnExtDevAuxChangedEventHandler IKDPhoneEvents_Event.OnExtDevAuxChanged { add { add_OnExtDevAuxChanged(value); } remove { remove_OnExtDevAuxChanged(value); } }
        event IKDPhoneEvents_OnExtDevHandSetChangedEventHandler IKDPhoneEvents_Event.OnExtDevHandSetChanged { add { add_OnExtDevHandSetChanged(value); } remove { remove_OnExtDevHandSetChanged(value); } }
        event IKDPhoneEvents_OnConsultCallStateEventHandler IKDPhoneEvents_Event.OnConsultCallState { add { add_OnConsultCallState(value); } remove { remove_OnConsultCallState(value); } }
        event IKDPhoneEvents_OnCalledIDEventHandler IKDPhoneEvents_Event.OnCalledID { add { add_OnCalledID(value); } remove { remove_OnCalledID(value); } }
        event IKDPhoneEvents_OnCallStateEventHandler IKDPhoneEvents_Event.OnCallState { add { add_OnCallState(value); } remove { remove_OnCallState(value); } }
        event IKDPhoneEvents_OnCallInfoEventHandler IKDPhoneEvents_Event.OnCallInfo { add { add_OnCallInfo(value); } remove { remove_OnCallInfo(value); } }
        event IKDPhoneEvents_OnToneDetectedEventHandler IKDPhoneEvents_Event.OnToneDetected { add { add_OnToneDetected(value); } remove { remove_OnToneDetected(value); } }
        event IKDPhoneEvents_OnExtPhoneChangedEventHandler IKDPhoneEvents_Event.OnExtPhoneChanged { add { add_OnExtPhoneChanged(value); } remove { remove_OnExtPhoneChanged(value); } }
        event IKDPhoneEvents_OnRedirectionIDEventHandler IKDPhoneEvents_Event.OnRedirectionID { add { add_OnRedirectionID(value); } remove { remove_OnRedirectionID(value); } }
        event IKDPhoneEvents_OnRedirectingIDEventHandler IKDPhoneEvents_Event.OnRedirectingID { add { add_OnRedirectingID(value); } remove { remove_OnRedirectingID(value); } }
        event IKDPhoneEvents_OnConnectedIDEventHandler IKDPhoneEvents_Event.OnConnectedID { add { add_OnConnectedID(value); } remove { remove_OnConnectedID(value); } }
        event IKDPhoneEvents_OnTAPIEventEventHandler IKDPhoneEvents_Event.OnTAPIEvent { add { add_OnTAPIEvent(value); } remove { remove_OnTAPIEvent(value); } }
        event IKDPhoneEvents_OnControlEventsEventHandler IKDPhoneEvents_Event.OnControlEvents { add { add_OnControlEvents(value); } remove { remove_OnControlEvents(value); } }
        event IKDPhoneEvents_OnCustomCallDataEventHandler IKDPhoneEvents_Event.OnCustomCallData { add { add_OnCustomCallData(value); } remove { remove_OnCustomCallData(value); } }
    }

    internal sealed partial class IKDSerialPortEvents_EventProvider
    {
        event IKDSerialPortEvents_OnTimerEventHandler IKDSerialPortEvents_Event.OnTimer { add { add_OnTimer(value); } remove { remove_OnTimer(value); } }
        event IKDSerialPortEvents_OnReceiveDataEventHandler IKDSerialPortEvents_Event.OnReceiveData { add { add_OnReceiveData(value); } remove { remove_OnReceiveData(value); } }
        event IKDSerialPortEvents_OnPortStateEventHandler IKDSerialPortEvents_Event.OnPortState { add { add_OnPortState(value); } remove { remove_OnPortState(value); } }
        event IKDSerialPortEvents_OnReceiveDataMemEventHandler IKDSerialPortEvents_Event.OnReceiveDataMem { add { add_OnReceiveDataMem(value); } remove { remove_OnReceiveDataMem(value); } }
        event IKDSerialPortEvents_OnControlEventsEventHandler IKDSerialPortEvents_Event.OnControlEvents { add { add_OnControlEvents(value); } remove { remove_OnControlEvents(value); } }
    }

    internal sealed partial class IKDFileEvents_EventProvider
    {
        event IKDFileEvents_OnTransferValidateReceivedFileEventHandler IKDFileEvents_Event.OnTransferValidateReceivedFile { add { add_OnTransferValidateReceivedFile(value); } remove { remove_OnTransferValidateReceivedFile(value); } }
        event IKDFileEvents_OnTransferStateEventEventHandler IKDFileEvents_Event.OnTransferStateEvent { add { add_OnTransferStateEvent(value); } remove { remove_OnTransferStateEvent(value); } }
        event IKDFileEvents_OnTransferProgressEventHandler IKDFileEvents_Event.OnTransferProgress { add { add_OnTransferProgress(value); } remove { remove_OnTransferProgress(value); } }
        event IKDFileEvents_OnFileCompProgressEventHandler IKDFileEvents_Event.OnFileCompProgress { add { add_OnFileCompProgress(value); } remove { remove_OnFileCompProgress(value); } }
        event IKDFileEvents_OnControlEventsEventHandler IKDFileEvents_Event.OnControlEvents { add { add_OnControlEvents(value); } remove { remove_OnControlEvents(value); } }
    }
}
