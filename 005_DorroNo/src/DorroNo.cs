/*
 * Declares managed COM interop bindings for three components: a wave-editor event interface with
 * one delegate per event, and coclasses for a fax control and a speech-listening control. Every
 * extern member has no managed body, so each call goes through COM interop to the registered
 * component identified by the class GUID. Calls are dispatched by the DispId values listed.
 * Integers and BSTR strings cross the boundary, and ref parameters marked In and Out come back
 * filled in by the component. Events raised by the components reach managed handlers through
 * extern events, which interop connects to the named source interfaces.
 */
namespace DorroNo
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;

    /// <summary>
    /// Pure IDispatch interface, so the component calls these members by DispId rather than by
    /// vtable slot. A sink implementing it must keep the same IDs, or callbacks will not reach the
    /// matching method.
    /// </summary>
    [ComImport, Guid("C185F278-F344-4E18-A72D-9282622CB126"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IKDWaveEditorEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void OnPositionChange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void OnPositionMinChange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void OnPositionMaxChange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void OnSelectionChange();
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnEditChange();
        [DispId(0xc9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnControlEvents([In] int EventID, [In] int ParamInt1, [In] int ParamInt2);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xca)]
        void OnAudioDataAfterRead([In] int DataPointer, [In] int DataSize);
    }

    /// <summary>
    /// There is one delegate for each wave-editor event method, with the same parameters.
    /// ComVisible(false) keeps these handler types out of what COM sees.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnAudioDataAfterReadEventHandler([In] int DataPointer, [In] int DataSize);

    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnControlEventsEventHandler([In] int EventID, [In] int ParamInt1, [In] int ParamInt2);

    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnEditChangeEventHandler();

    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnPositionChangeEventHandler();

    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnPositionMaxChangeEventHandler();

    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnPositionMinChangeEventHandler();

    [ComVisible(false)]
    public delegate void IKDWaveEditorEvents_OnSelectionChangeEventHandler();

    /// <summary>
    /// ComSourceInterfaces names IKDFaxEvents as the outgoing interface, written as a
    /// null-separated list that ends in a double null. FCanCreate and FControl mark a creatable
    /// control, and FLicensed means creation needs the component's license. Because
    /// ClassInterfaceType.None is set, callers reach members only through the implemented
    /// interfaces.
    /// </summary>
    [ComImport, ComSourceInterfaces("DorroNo.IKDFaxEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), Guid("F950C164-D8A8-4855-A456-D9C432ED433D"), ClassInterface(ClassInterfaceType.None)]
    public class KDFaxClass : IKDFax, KDFax, IKDFaxEvents_Event
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern void FaxStop();
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FaxReceive([In] int KDPhoneControl, [MarshalAs(UnmanagedType.BStr), In] string FaxFileName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern int FaxSend([In] int KDPhoneControl, [MarshalAs(UnmanagedType.BStr), In] string FaxFileName, [In] int PageBegin, [In] int PageEnd);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FaxSendWriteText([In] int X, [In] int Y, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// These three accessors all use dispatch ID -512, which makes them one Font property.
        /// get_Font reads it, let_Font assigns by value (property put), and set_Font assigns by
        /// reference (property putref).
        /// </summary>
        [return: ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        public virtual extern IFontDisp get_Font();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        public virtual extern void let_Font([In, ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)] IFontDisp Value);
        [DispId(-512), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_Font([MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp"), In] ref IFontDisp Value);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string GetErrorMsg([In] int MsgID);
        /// <summary>
        /// TagValue is marshaled both ways as a BSTR, so the string passed in is replaced by
        /// whatever the component writes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern int TIFFReadTag([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber, [In] int TagID, [In, MarshalAs(UnmanagedType.BStr), Out] ref string TagValue);
        /// <summary>
        /// Total is also in/out, so the component writes its count into the caller's variable
        /// rather than returning it.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int TIFFCountFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [Out, In] ref int Total);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern int TIFFValidateFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageBegin, [In] int PageEnd);
        [DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int FaxSendFromMemory([In] int KDPhoneControl, [In] int MemoryPointer, [In] int MemorySize, [In] int PageBegin, [In] int PageEnd);
        /// <summary>
        /// Adding or removing a handler on these extern events is routed by interop to the
        /// component's IKDFaxEvents connection point. A subscribed handler is called when the
        /// component raises the matching event.
        /// </summary>
        public virtual extern event IKDFaxEvents_OnFaxStateEventHandler OnFaxState;
        public virtual extern event IKDFaxEvents_OnPageProgressEventHandler OnPageProgress;
        public virtual extern event IKDFaxEvents_OnControlEventsEventHandler OnControlEvents;
        public virtual extern event IKDFaxEvents_OnTiffFaxPageReceivedEventHandler OnTiffFaxPageReceived;
    }

    /// <summary>
    /// Follows the same pattern as KDFaxClass, with IKDListenEvents as the outgoing interface and
    /// the same licensing and control flags.
    /// </summary>
    [ComImport, ComSourceInterfaces("DorroNo.IKDListenEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), ClassInterface(ClassInterfaceType.None), Guid("AE22A6CB-E805-4F05-A5E7-985515678053")]
    public class KDListenClass : IKDListen, KDListen, IKDListenEvents_Event
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        public virtual extern int IsListenConfigDialogSupported([In] TxTypeOfDlg TypeOfDlg, [Out, In] ref bool Supported);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int ListenConfigDialog([In] int OwnerWindow, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] TxTypeOfDlg TypeOfDlg);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int DictationStart([In] int DeviceID);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int VoiceCommandStart([In] int DeviceID, [In] TxVoiceCmdSource VoiceCmdSource);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ListenStop();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern string GetErrorMsg([In] int MsgID);
        /// <summary>
        /// Name comes back through an in/out BSTR, and RecGetDevName works the same way, so both
        /// overwrite the string the caller passes in.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetRecognizerName([In] int RecognizerID, [Out, In, MarshalAs(UnmanagedType.BStr)] ref string Name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)]
        public virtual extern int RecoDigitsStart([In] int DeviceID, [In, MarshalAs(UnmanagedType.BStr)] string Digits);
        [DispId(0xca), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int RecGetDevName([In] int DevID, [Out, In, MarshalAs(UnmanagedType.BStr)] ref string Name);
        /// <summary>
        /// These events are wired the same way as the fax events, through the IKDListenEvents
        /// connection point.
        /// </summary>
        public virtual extern event IKDListenEvents_OnRecognitionEventHandler OnRecognition;
        public virtual extern event IKDListenEvents_OnListenStateEventHandler OnListenState;
        public virtual extern event IKDListenEvents_OnVUMeterEventHandler OnVUMeter;
        public virtual extern event IKDListenEvents_OnControlEventsEventHandler OnControlEvents;
    }
}
