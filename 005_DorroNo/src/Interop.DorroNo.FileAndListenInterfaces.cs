/*
 * Declares the COM interop surface for one component. IKDFileEvents and IKDListenEvents are
 * dispatch-only callback interfaces that the component calls into. IKDListen is a dual interface
 * that managed callers invoke. Each delegate copies one callback's parameter list so managed
 * handlers can match it. The Guid and DispId values bind these declarations to the component's
 * type library, so they must not change if calls are to reach the right members.
 */
namespace DorroNo
{
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Calls arrive through IDispatch::Invoke by DispId, not by vtable slot, so method order here
    /// does not matter but each DispId must match the component's. PreserveSig keeps the void
    /// returns as declared.
    /// </summary>
    [Guid("1EEAE770-DBC1-41D5-9B86-5F6B33A969A1")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IKDFileEvents {
        
        /// <summary>
        /// The parameters marked In/Out are marshaled back after the handler returns, so any value
        /// a handler assigns to FileName, FileDateTime or SkipThisFile reaches the component;
        /// FileSize is input only. DateTime crosses as an OLE Automation date and bool as
        /// VARIANT_BOOL.
        /// </summary>
        [PreserveSig]
        [DispId(1)]
        void OnTransferValidateReceivedFile(
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileName, 
            [In, Out] ref System.DateTime FileDateTime, 
            [In] int FileSize, 
            [In, Out] ref bool SkipThisFile);
        
        [PreserveSig]
        [DispId(2)]
        void OnTransferStateEvent(
            [In] TxTransferState TransferState, 
            [In, MarshalAs(UnmanagedType.BStr)] string FullFileName, 
            [In] int Param1);
        
        [PreserveSig]
        [DispId(3)]
        void OnTransferProgress(
            [In] TxTransferOperation TransferOperation, 
            [In, MarshalAs(UnmanagedType.BStr)] string FullFileName, 
            [In] int FileIndex, 
            [In] int FileBytes, 
            [In] int FilePerc, 
            [In] int TotalBytes, 
            [In] int TotalPerc);
        
        [PreserveSig]
        [DispId(4)]
        void OnFileCompProgress(
            [In] TxFileCompOperation FileCompOperation, 
            [In] int Percent);
        
        /// <summary>
        /// DispId 201 is also used by IKDListenEvents.OnControlEvents, which is allowed because
        /// DispIds are scoped per interface. Of the ten parameters only ParamData1, ParamStr1 and
        /// ParamBool1 carry values back.
        /// </summary>
        [PreserveSig]
        [DispId(201)]
        void OnControlEvents(
            [In] int EventID, 
            [In] int ParamInt1, 
            [In] int ParamInt2, 
            [In] int ParamInt3, 
            [In] int ParamInt4, 
            [In] int ParamInt5, 
            [In] int ParamInt6, 
            [In, Out] ref System.DateTime ParamData1, 
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string ParamStr1, 
            [In, Out] ref bool ParamBool1);
    }
    
    /// <summary>
    /// Every parameter here is input only, so unlike the file callbacks these cannot return data to
    /// the component.
    /// </summary>
    [Guid("F5C18E74-95EF-4328-BD50-B7779DC31A0D")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IKDListenEvents {
        
        [PreserveSig]
        [DispId(1)]
        void OnRecognition(
            [In, MarshalAs(UnmanagedType.BStr)] string Result);
        
        [PreserveSig]
        [DispId(2)]
        void OnListenState(
            [In] TxListenState ListenState, 
            [In] int Param1);
        
        [PreserveSig]
        [DispId(3)]
        void OnVUMeter([In] int Level);
        
        [PreserveSig]
        [DispId(201)]
        void OnControlEvents(
            [In] int EventID, 
            [In] int ParamInt1, 
            [In] int ParamInt2, 
            [In, MarshalAs(UnmanagedType.BStr)] string ParamStr1);
    }
    
    /// <summary>
    /// With no InterfaceType attribute the runtime treats this interface as dual, which matches
    /// FDual. No method has PreserveSig, so each int return is the COM method's retval and a
    /// failing HRESULT is thrown as a COMException instead of being returned.
    /// </summary>
    [Guid("BF8672F2-B2E2-4596-BC83-7D77BDA3D8A1")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IKDListen {
        
        [DispId(1)]
        int IsListenConfigDialogSupported(
            [In] TxTypeOfDlg TypeOfDlg, 
            [In, Out] ref bool Supported);
        
        [DispId(2)]
        int ListenConfigDialog(
            [In] int OwnerWindow, 
            [In, MarshalAs(UnmanagedType.BStr)] string Title, 
            [In] TxTypeOfDlg TypeOfDlg);
        
        [DispId(3)]
        int DictationStart([In] int DeviceID);
        
        [DispId(4)]
        int VoiceCommandStart(
            [In] int DeviceID, 
            [In] TxVoiceCmdSource VoiceCmdSource);
        
        [DispId(5)]
        void ListenStop();
        
        /// <summary>
        /// The BSTR result is converted to a managed string by the marshaler.
        /// </summary>
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorMsg([In] int MsgID);
        
        /// <summary>
        /// Name is passed by reference so the component can write its result into the caller's
        /// variable alongside the int return.
        /// </summary>
        [DispId(16)]
        int GetRecognizerName(
            [In] int RecognizerID, 
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Name);
        
        [DispId(17)]
        int RecoDigitsStart(
            [In] int DeviceID, 
            [In, MarshalAs(UnmanagedType.BStr)] string Digits);
        
        /// <summary>
        /// Uses the same In/Out string pattern as GetRecognizerName, so the caller reads the result
        /// from Name after the call.
        /// </summary>
        [DispId(202)]
        int RecGetDevName(
            [In] int DevID, 
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Name);
    }

    /// <summary>
    /// Each delegate repeats one event method's parameters and marshaling attributes exactly, so a
    /// handler with the matching signature can be attached. ComVisible(false) keeps the delegates
    /// out of any exported type library, and they carry no DispIds because COM never calls them
    /// directly.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDFileEvents_OnControlEventsEventHandler(
        [In] int EventID, 
        [In] int ParamInt1, 
        [In] int ParamInt2, 
        [In] int ParamInt3, 
        [In] int ParamInt4, 
        [In] int ParamInt5, 
        [In] int ParamInt6, 
        [In, Out] ref System.DateTime ParamData1, 
        [In, Out, MarshalAs(UnmanagedType.BStr)] ref string ParamStr1, 
        [In, Out] ref bool ParamBool1);
    
    [ComVisible(false)]
    public delegate void IKDFileEvents_OnFileCompProgressEventHandler(
        [In] TxFileCompOperation FileCompOperation, 
        [In] int Percent);
    
    [ComVisible(false)]
    public delegate void IKDFileEvents_OnTransferProgressEventHandler(
        [In] TxTransferOperation TransferOperation, 
        [In, MarshalAs(UnmanagedType.BStr)] string FullFileName, 
        [In] int FileIndex, 
        [In] int FileBytes, 
        [In] int FilePerc, 
        [In] int TotalBytes, 
        [In] int TotalPerc);
    
    [ComVisible(false)]
    public delegate void IKDFileEvents_OnTransferStateEventEventHandler(
        [In] TxTransferState TransferState, 
        [In, MarshalAs(UnmanagedType.BStr)] string FullFileName, 
        [In] int Param1);

    /// <summary>
    /// The ref parameters let a handler's assignments reach the caller's variables, which then flow
    /// back through OnTransferValidateReceivedFile.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDFileEvents_OnTransferValidateReceivedFileEventHandler(
        [In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileName, 
        [In, Out] ref System.DateTime FileDateTime, 
        [In] int FileSize, 
        [In, Out] ref bool SkipThisFile);
    
    [ComVisible(false)]
    public delegate void IKDListenEvents_OnControlEventsEventHandler(
        [In] int EventID, 
        [In] int ParamInt1, 
        [In] int ParamInt2, 
        [In, MarshalAs(UnmanagedType.BStr)] string ParamStr1);
    
    [ComVisible(false)]
    public delegate void IKDListenEvents_OnListenStateEventHandler(
        [In] TxListenState ListenState, 
        [In] int Param1);
    
    [ComVisible(false)]
    public delegate void IKDListenEvents_OnRecognitionEventHandler(
        [In, MarshalAs(UnmanagedType.BStr)] string Result);
    
    [ComVisible(false)]
    public delegate void IKDListenEvents_OnVUMeterEventHandler(
        [In] int Level);
}
