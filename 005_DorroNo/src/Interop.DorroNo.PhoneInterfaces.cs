/*
 * Declares the managed view of a COM telephony control. IKDPhone is the command interface, and its
 * methods run inside the COM object. IKDPhoneEvents is the dispatch interface through which that
 * object reports line, call, tone and device changes by DispId. The delegate types mirror the
 * parameter lists of several of those events. Commands identify calls by int CallIndex, CallHandle
 * or ConnectionRefNum values, and the events deliver CallHandle ints of the same type.
 */
namespace DorroNo
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with FDual means early-bound calls go through the vtable in declaration order, not
    /// DispId order. Moving, adding or removing a member shifts every later slot and calls the
    /// wrong native method. This holds even though DispIds appear out of sequence, for example
    /// GetLineCaps at DispId 1 declared after GetCommHandle at 13. The Guid must match the object's
    /// interface ID, or the cast to IKDPhone throws InvalidCastException.
    /// </summary>
    [ComImport, Guid("26F8DD9C-351A-40B0-8ABF-C0647EA86054"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IKDPhone
    {
        /// <summary>
        /// No IKDPhone method has PreserveSig, so a failing HRESULT from the object surfaces as a
        /// COMException. The int each method returns is the object's own result value, not the
        /// HRESULT.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int DialNumber([In, MarshalAs(UnmanagedType.BStr)] string Number, [In] int ConnectionRefNum);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        int Transfer([In, MarshalAs(UnmanagedType.BStr)] string Number);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        int PickUp([In] int ConnectionRefNum);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        int Answer([In] int ConnectionRefNum);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        int Hangup();
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        int Passthrough([In] bool Enabled);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorMsg([In] int MsgID);
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        int GenerateDTMFDigits([In, MarshalAs(UnmanagedType.BStr)] string Digits);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        int GetLineName([In] int LineID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string LineName);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        int LineConfigDialog([In] int OwnerWindow, [In] int LineID);
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        int GetCommHandle([In, Out] ref int CommHandle);
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        int GetLineCaps([In] int LineID, [In, Out] ref int LineCaps);
        [DispId(25), MethodImpl(MethodImplOptions.InternalCall)]
        int AuxDevGetState([In, Out] ref TxMicSpeakerState Value);
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        int AuxDevSetState([In] TxMicSpeakerState Value);
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        int HandsetGetState([In, Out] ref TxMicSpeakerState Value);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)]
        int HandsetSetState([In] TxMicSpeakerState Value);
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        int LineActive([In] int LineID, [In] bool Active);
        [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)]
        int LineConfigDialogSave([In] int OwnerWindow, [In] TxRegistryKeys Root, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int LineID);
        [DispId(40), MethodImpl(MethodImplOptions.InternalCall)]
        int LineConfigLoad([In] TxRegistryKeys Root, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int LineID);
        [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall)]
        int LineReactivate([In] bool Silence);
        [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall)]
        int ConsultCallDialNumber([In] TxConsultCallMode ConsultCallMode, [In, MarshalAs(UnmanagedType.BStr)] string Number);
        [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall)]
        int ConsultCallCancel();
        [DispId(0x2f), MethodImpl(MethodImplOptions.InternalCall)]
        int ConsultCallComplete();
        [DispId(0xcd), MethodImpl(MethodImplOptions.InternalCall)]
        int Hold();
        [DispId(0xce), MethodImpl(MethodImplOptions.InternalCall)]
        int Unhold();
        [DispId(0xcf), MethodImpl(MethodImplOptions.InternalCall)]
        int TransferAToB([In] int CallA, [In] int CallB);
        [DispId(0xd0), MethodImpl(MethodImplOptions.InternalCall)]
        int CreateConferenceCall([In] int CallA, [In] int CallB, [In] int ConnectionRefNum);
        [DispId(0xd1), MethodImpl(MethodImplOptions.InternalCall)]
        int MonitorTones([In] int RefNum, [In] int Duration, [In] int Frequency1, [In] int Frequency2, [In] int Frequency3);
        /// <summary>
        /// DispId 210 is written in decimal and equals 0xd2. That places it between MonitorTones at
        /// 0xd1 and GetCallState at 0xd3, with no clash.
        /// </summary>
        [DispId(210), MethodImpl(MethodImplOptions.InternalCall)]
        int MonitorTonesCancel();
        [DispId(0xd3), MethodImpl(MethodImplOptions.InternalCall)]
        int GetCallState([In] int CallIndex, [In, Out] ref TxCallState CallState);
        [DispId(0xd4), MethodImpl(MethodImplOptions.InternalCall)]
        int GetCallHandle([In] int CallIndex, [In, Out] ref int CallHandle);
        [DispId(0xd5), MethodImpl(MethodImplOptions.InternalCall)]
        int GetAddressName([In] int LineID, [In] int AddressID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string AddressName);
        [DispId(0xd6), MethodImpl(MethodImplOptions.InternalCall)]
        int GetNumberOfAddresses([In] int LineID, [In, Out] ref int NumberOfAddress);
        [DispId(0xdb), MethodImpl(MethodImplOptions.InternalCall)]
        int GetAddressID([In] int CallHandle, [In, Out] ref int AddressID);
        [DispId(220), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsCallConnected([In] int CallHandle);
        [DispId(0xcc), MethodImpl(MethodImplOptions.InternalCall)]
        int GetWaveRecIDFrom([In] TxIdentifierType IdentifierType, [In] int IdentifierNumber, [In, Out] ref int WaveRecID);
        [DispId(0xdd), MethodImpl(MethodImplOptions.InternalCall)]
        int GetWavePlayIDFrom([In] TxIdentifierType IdentifierType, [In] int IdentifierNumber, [In, Out] ref int WavePlayID);
        [DispId(0xda), MethodImpl(MethodImplOptions.InternalCall)]
        int ExtPhoneSetRing([In] int RingMode, [In] int Volume);
        [DispId(0xde), MethodImpl(MethodImplOptions.InternalCall)]
        int ExtPhoneSetLamp([In] int ButtonLampID, [In] int LampMode);
        [DispId(0xdf), MethodImpl(MethodImplOptions.InternalCall)]
        int ExtPhoneSetDisplay([In] int Row, [In] int Column, [In, MarshalAs(UnmanagedType.BStr)] string DisplayText);
        [DispId(0xe0), MethodImpl(MethodImplOptions.InternalCall)]
        int ExtPhoneGetRing([In, Out] ref int RingMode, [In, Out] ref int Volume);
        [DispId(0xe1), MethodImpl(MethodImplOptions.InternalCall)]
        int ExtPhoneGetLamp([In] int ButtonLampID, [In, Out] ref int LampMode);
        [DispId(0xe2), MethodImpl(MethodImplOptions.InternalCall)]
        int ExtPhoneGetDisplay([In, Out, MarshalAs(UnmanagedType.BStr)] ref string DisplayText);
        [DispId(0xe7), MethodImpl(MethodImplOptions.InternalCall)]
        int TranslateDialNumber([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Number, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DisplayableNumber);
        [DispId(0xe8), MethodImpl(MethodImplOptions.InternalCall)]
        int TranslateDialog([In] int OwnerWindow, [In, MarshalAs(UnmanagedType.BStr)] string Number);
        [DispId(0xe9), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TranslateConvertToIDF([In, MarshalAs(UnmanagedType.BStr)] string Number);
        [DispId(0xea), MethodImpl(MethodImplOptions.InternalCall)]
        int DialogicListenStart([In] int VoiceSlot, [In] int NetworkSlot);
        [DispId(0xeb), MethodImpl(MethodImplOptions.InternalCall)]
        int DialogicListenStop();
        [DispId(0xef), MethodImpl(MethodImplOptions.InternalCall)]
        int CustomCallDataUpdate();
        [DispId(240), MethodImpl(MethodImplOptions.InternalCall)]
        int Redirect([In, MarshalAs(UnmanagedType.BStr)] string Number);
    }

    /// <summary>
    /// This is a pure IDispatch interface, so the object raises these events through
    /// IDispatch::Invoke and a managed sink is matched only by DispId. Declaration order is free
    /// here, unlike IKDPhone, but changing a DispId stops the matching handler from being invoked.
    /// Values such as 0xcc and 0xcd reuse numbers from IKDPhone without conflict because the two
    /// interfaces are separate.
    /// </summary>
    [ComImport, Guid("9EBE9A78-790F-473E-9D1A-8A9AA494F0F5"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IKDPhoneEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnLineState([In] TxLineState LineState, [In] int Param1);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnBeforeDisconnect([In] int CallHandle);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnDigitDetected([In, MarshalAs(UnmanagedType.BStr)] string Digit, [In] int CallHandle);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnFaxToneDetected([In] int CallHandle);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnCallerID([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnHookState([In] bool OnHook);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnExtDevAuxChanged();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnExtDevHandSetChanged();
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void OnConsultCallState([In] TxConsultCallState CallState, [In] int Param1, [In] int ConsultCallHandle, [In] int PrimaryCallHandle);
        /// <summary>
        /// OnCalledID, OnRedirectionID, OnRedirectingID and OnConnectedID share OnCallerID's
        /// signature: an Error int, number and name strings, and the CallHandle. One handler shape
        /// therefore fits all five.
        /// </summary>
        [DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall)]
        void OnCalledID([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
        [DispId(0xca), MethodImpl(MethodImplOptions.InternalCall)]
        void OnCallState([In] TxCallState CallState, [In] int Param1, [In] int Param2, [In] int CallHandle);
        [DispId(0xcb), MethodImpl(MethodImplOptions.InternalCall)]
        void OnCallInfo([In] TxTypeOfInfo TypeOfInfo, [In, MarshalAs(UnmanagedType.BStr)] string StrInfo, [In] int NumInfo, [In] int CallHandle);
        [DispId(0xcc), MethodImpl(MethodImplOptions.InternalCall)]
        void OnToneDetected([In] int RefNum, [In] int CallHandle);
        [DispId(0xcd), MethodImpl(MethodImplOptions.InternalCall)]
        void OnExtPhoneChanged([In] TxExtPhoneState ExtPhoneState);
        [DispId(0xce), MethodImpl(MethodImplOptions.InternalCall)]
        void OnRedirectionID([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
        [DispId(0xcf), MethodImpl(MethodImplOptions.InternalCall)]
        void OnRedirectingID([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
        [DispId(0xd0), MethodImpl(MethodImplOptions.InternalCall)]
        void OnConnectedID([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);
        [DispId(0xd1), MethodImpl(MethodImplOptions.InternalCall)]
        void OnTAPIEvent([In] int TAPIEvent, [In] int Device, [In] int Param1, [In] int Param2, [In] int Param3);
        /// <summary>
        /// DispId 210 equals 0xd2, placing this between OnTAPIEvent at 0xd1 and OnCustomCallData at
        /// 0xd3. It carries four ints, two strings and a bool alongside EventID.
        /// </summary>
        [DispId(210), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void OnControlEvents([In] int EventID, [In] int ParamInt1, [In] int ParamInt2, [In] int ParamInt3, [In] int ParamInt4, [In, MarshalAs(UnmanagedType.BStr)] string ParamStr1, [In, MarshalAs(UnmanagedType.BStr)] string ParamStr2, [In] bool ParamBool1);
        /// <summary>
        /// The data arrives both as a string and as int MemPointer and MemSize values, with the
        /// CallHandle last as in most other events.
        /// </summary>
        [DispId(0xd3), MethodImpl(MethodImplOptions.InternalCall)]
        void OnCustomCallData([In, MarshalAs(UnmanagedType.BStr)] string StrData, [In] int MemPointer, [In] int MemSize, [In] int CallHandle);
    }

    /// <summary>
    /// ComVisible(false) keeps this delegate out of any exported type library. Its single int
    /// parameter mirrors IKDPhoneEvents.OnBeforeDisconnect, so a method of this type accepts
    /// exactly the CallHandle that event supplies.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnBeforeDisconnectEventHandler([In] int CallHandle);

    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnCallInfoEventHandler([In] TxTypeOfInfo TypeOfInfo, [In, MarshalAs(UnmanagedType.BStr)] string StrInfo, [In] int NumInfo, [In] int CallHandle);

    /// <summary>
    /// Parameter order and types match IKDPhoneEvents.OnCallState exactly: TxCallState, two ints,
    /// then CallHandle. A mismatch here would not line up with the event's arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnCallStateEventHandler([In] TxCallState CallState, [In] int Param1, [In] int Param2, [In] int CallHandle);

    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnCalledIDEventHandler([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);

    /// <summary>
    /// This delegate, together with the OnCalledID and OnConnectedID delegates, repeats the shared
    /// Error, Number, Name, CallHandle signature. The string parameters keep the BStr marshaling of
    /// the event methods.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnCallerIDEventHandler([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);

    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnConnectedIDEventHandler([In] int Error, [In, MarshalAs(UnmanagedType.BStr)] string Number, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] int CallHandle);

    /// <summary>
    /// Mirrors IKDPhoneEvents.OnConsultCallState. It delivers both the consult call handle and the
    /// primary call handle, so a handler can relate the consult call to the call it was started
    /// from.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDPhoneEvents_OnConsultCallStateEventHandler([In] TxConsultCallState CallState, [In] int Param1, [In] int ConsultCallHandle, [In] int PrimaryCallHandle);
}
