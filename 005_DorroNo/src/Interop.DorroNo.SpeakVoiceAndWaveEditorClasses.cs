/*
 * Declares managed COM import classes for three COM objects, along with integer enums shared with
 * the component. The first object takes text to speak, the second handles wave files, devices,
 * in-memory blocks, formats and tones, and the third edits a loaded wave. None of the methods has
 * a managed body. Creating a class with new asks COM for the object whose CLSID is the class Guid,
 * and each extern call is forwarded by the runtime to that object. Strings cross as BSTRs, and ref
 * parameters are copied back after each call. Events are connected to the object's source
 * interface when a handler is added, so callbacks come from the component, not from managed code.
 */
namespace DorroNo {
    
    
    /// <summary>
    /// ComImport with the Guid makes new KDSpeakClass() create the COM object with that CLSID.
    /// ClassInterfaceType.None means callers reach it only through the interfaces it lists.
    /// FLicensed marks a class whose creation can involve a license from the component. The
    /// ComSourceInterfaces string names the event source interface; names are separated by null
    /// characters and the list ends with a double null, the format this attribute's string
    /// constructor expects. The runtime uses that name to hook up OnSpeakState.
    /// </summary>
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("DorroNo.IKDSpeakEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.GuidAttribute("F495696F-AA73-493E-8D45-D33A21AFAAAF")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class KDSpeakClass : DorroNo.IKDSpeak, DorroNo.KDSpeak, DorroNo.IKDSpeakEvents_Event {
        
        /// <summary>
        /// DispId 1 is the dispatch id used when the object is called late-bound through IDispatch,
        /// so it must match the component's type library. Text is marshaled in as a BSTR and
        /// DeviceID as a plain 32-bit int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int Speak ([System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// SpeakStop returns nothing, so any outcome has to be read afterwards through SpeakState
        /// or the OnSpeakState event.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SpeakStop ();
        
        /// <summary>
        /// SpeakPause and SpeakContinue return int values, unlike the void SpeakStop, so they give
        /// the caller something to check after each call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int SpeakPause ();
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int SpeakContinue ();
        
        /// <summary>
        /// SpeakState returns a TxSpeakingState, which crosses COM as its underlying integer. The
        /// numbering on the managed side must therefore match the component's numbering exactly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern DorroNo.TxSpeakingState SpeakState ();
        
        /// <summary>
        /// Name is an In/Out BSTR. The string the caller passes goes in, and whatever string the
        /// component leaves there replaces the caller's variable on return. VoiceID is passed by
        /// value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetVoiceName ([System.Runtime.InteropServices.In()] int VoiceID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Name);
        
        /// <summary>
        /// The returned BSTR is copied into a managed string, and the marshaler frees the native
        /// BSTR. KDVoiceClass gives GetErrorMsg DispId 13 and KDWaveEditorClass gives it 46, so the
        /// same name maps to a different id in each class.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetErrorMsg ([System.Runtime.InteropServices.In()] int MsgID);
        
        /// <summary>
        /// SpeakWaitUntilDone gives two separate flags from one call: the bool result, and Aborted
        /// set through a ref parameter. TimeOut is passed by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SpeakWaitUntilDone ([System.Runtime.InteropServices.In()] int TimeOut, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool Aborted);
        
        /// <summary>
        /// The answer comes back in the ref Supported flag, while the int result is a separate
        /// value. The same TxTypeOfDlg value is also the last argument of SpeakConfigDialog, so a
        /// caller can test a dialog kind and then open it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int IsSpeakConfigDialogSupported ([System.Runtime.InteropServices.In()] DorroNo.TxTypeOfDlg TypeOfDlg, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool Supported);
        
        /// <summary>
        /// OwnerWindow crosses as a 32-bit int and Title as a BSTR. Nothing comes back through
        /// refs, so the int result is the only outcome.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int SpeakConfigDialog ([System.Runtime.InteropServices.In()] int OwnerWindow, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Title, [System.Runtime.InteropServices.In()] DorroNo.TxTypeOfDlg TypeOfDlg);
        
        /// <summary>
        /// PlayGetDevName has DispId 202 here, while the method with the same name and signature on
        /// KDVoiceClass has DispId 8. Dispatch ids belong to each class's interface, so they cannot
        /// be swapped when invoking by id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int PlayGetDevName ([System.Runtime.InteropServices.In()] int DevID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Name);
        /// <summary>
        /// Adding a handler makes the runtime connect a managed sink to the component's
        /// IKDSpeakEvents source, found through the ComSourceInterfaces attribute on the class.
        /// </summary>
        public virtual extern event IKDSpeakEvents_OnSpeakStateEventHandler OnSpeakState;
    }

    /// <summary>
    /// KDVoiceClass uses the same import pattern as KDSpeakClass, with its own CLSID and the
    /// IKDVoiceEvents source. Calls such as MemoryListAdd, MemoryListClear and TonesClear return
    /// nothing and take no block to act on afterwards. Their effect can therefore only live in the
    /// COM object's own state between calls, which means one instance has to be reused across a
    /// sequence of such calls.
    /// </summary>
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("DorroNo.IKDVoiceEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.GuidAttribute("A00FA075-D705-4C4D-A671-0329FFE5A8EC")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class KDVoiceClass : DorroNo.IKDVoice, DorroNo.KDVoice, DorroNo.IKDVoiceEvents_Event {
        
        /// <summary>
        /// Play takes the file name plus StartPosition and EndPosition as ints. MemoryPlay takes
        /// the same start and end pair for an in-memory block.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int Play ([System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string PlayFileName, [System.Runtime.InteropServices.In()] int StartPosition, [System.Runtime.InteropServices.In()] int EndPosition);
        
        /// <summary>
        /// Rec takes only a device id and a target file name. RecStop, RecPause and RecContinue
        /// take no arguments, so they act on the recording the object itself tracks.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int Rec ([System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RecFileName);
        
        /// <summary>
        /// PlayStop and RecStop are void and take no arguments, so they act on playback or
        /// recording held by the object, not on a named file or device.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PlayStop ();
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RecStop ();
        
        /// <summary>
        /// PlayPause and PlayContinue return int values, unlike the void stop methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int PlayPause ();
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int PlayContinue ();
        
        /// <summary>
        /// PlayGetDevName and RecGetDevName share one shape. DevID goes in by value, and Name is an
        /// In/Out BSTR replaced with the component's string on return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int PlayGetDevName ([System.Runtime.InteropServices.In()] int DevID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Name);
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int RecPause ();
        
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int RecContinue ();
        
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int RecGetDevName ([System.Runtime.InteropServices.In()] int DevID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Name);
        
        /// <summary>
        /// ValidateFile returns five facts about a file through ref ints. Because C# requires ref
        /// arguments to be definitely assigned, the caller must pass initialized variables, and
        /// afterwards they hold whatever the component wrote. MemoryGetInfo returns the same five
        /// for a memory block. Four of them (FormatType, SamplesPerSec, BitsPerSample and Channels)
        /// are exactly the inputs FmtGetConstant takes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int ValidateFile ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int WaveDataSize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int FormatType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int SamplesPerSec, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int BitsPerSample, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int Channels);
        
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetErrorMsg ([System.Runtime.InteropServices.In()] int MsgID);
        
        /// <summary>
        /// Every file name arrives in one BSTR, so any splitting into separate names happens inside
        /// the component. TotalSamples comes back through a ref int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int PlayMultipleFiles ([System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string PlayFileNames, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int TotalSamples);
        
        /// <summary>
        /// ListenStart takes only a device id and ListenStop takes nothing, so the stop call acts
        /// on whatever listening state the object holds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int ListenStart ([System.Runtime.InteropServices.In()] int DeviceID);
        
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ListenStop ();
        
        /// <summary>
        /// MemoryPlay identifies the audio by MemoryPointer and MemorySize, both 32-bit ints.
        /// MemoryLoadFile hands back exactly this kind of pair through its refs. The address is
        /// carried in an int on this boundary.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MemoryPlay ([System.Runtime.InteropServices.In()] int MemoryPointer, [System.Runtime.InteropServices.In()] int MemorySize, [System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.In()] int StartPosition, [System.Runtime.InteropServices.In()] int EndPosition);
        
        /// <summary>
        /// MemoryListAdd and MemoryBackListAdd take the same pointer and size pair but return
        /// nothing. MemoryListClear and MemoryBackListClear take no arguments and each acts on its
        /// own list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MemoryListAdd ([System.Runtime.InteropServices.In()] int MemoryPointer, [System.Runtime.InteropServices.In()] int MemorySize);
        
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MemoryListClear ();
        
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MemoryBackListAdd ([System.Runtime.InteropServices.In()] int MemoryPointer, [System.Runtime.InteropServices.In()] int MemorySize);
        
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MemoryBackListClear ();
        
        /// <summary>
        /// MemoryListPlay carries no memory block of its own, only a device id, so what it plays
        /// comes from state held in the object. The total sample count comes back through a ref
        /// int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MemoryListPlay ([System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int TotalSamples);
        
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MemoryGetInfo ([System.Runtime.InteropServices.In()] int MemoryPointer, [System.Runtime.InteropServices.In()] int MemorySize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int WaveDataSize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int FormatType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int SamplesPerSec, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int BitsPerSample, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int Channels);
        
        /// <summary>
        /// MemoryLoadFile returns both MemoryPointer and MemorySize through refs. MemoryRelease
        /// later takes the pointer alone, without the size, so the exact pointer value returned
        /// here is what must be handed back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(212)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MemoryLoadFile ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int MemoryPointer, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int MemorySize);
        
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void MemoryRelease ([System.Runtime.InteropServices.In()] int MemoryPointer);
        
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int PlaySetVolume ([System.Runtime.InteropServices.In()] int DeviceID, [System.Runtime.InteropServices.In()] int Volume);
        
        /// <summary>
        /// Format is an In/Out BSTR filled from a file name and a numeric DestFormatType.
        /// DestFormatCustom in FileConvert, Format in FmtGetFileFormat and SelectedFormat in
        /// FmtOpenDialog are BSTRs of the same kind.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FileConvertSuggestFormat ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] int DestFormatType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Format);
        
        /// <summary>
        /// FileConvert passes the source and destination names, two passwords and a custom format
        /// as separate BSTRs, with DestFormat and DestQuality as ints. Nothing returns through
        /// refs, so the int result is the only outcome.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FileConvert ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceFileName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourcePassword, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestFileName, [System.Runtime.InteropServices.In()] int DestFormat, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestFormatCustom, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestPassword, [System.Runtime.InteropServices.In()] int DestQuality);
        
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FmtGetFileFormat ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Format);
        
        /// <summary>
        /// TonesAdd sends seven values per tone. TonesGet returns the same seven fields through
        /// In/Out refs, selected by ToneIndex. TonesClear takes no arguments, so the tone entries
        /// are held inside the object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int TonesAdd ([System.Runtime.InteropServices.In()] int RefNum, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToneName, [System.Runtime.InteropServices.In()] int Frequency1, [System.Runtime.InteropServices.In()] int Frequency2, [System.Runtime.InteropServices.In()] int PeriodOn, [System.Runtime.InteropServices.In()] int PeriodOff, [System.Runtime.InteropServices.In()] bool UseInVoiceDetection);
        
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MemoryFmtGetFormat ([System.Runtime.InteropServices.In()] int MemoryPointer, [System.Runtime.InteropServices.In()] int MemorySize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string Format);
        
        /// <summary>
        /// MemoryKDPCMCheckPassword and KDPCMCheckPassword differ only in taking a memory block or
        /// a file name. Both set IsEncrypted and PasswordIsCorrect through ref bools, separately
        /// from the int result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MemoryKDPCMCheckPassword ([System.Runtime.InteropServices.In()] int MemoryPointer, [System.Runtime.InteropServices.In()] int MemorySize, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Password, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool IsEncrypted, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool PasswordIsCorrect);
        
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int KDPCMCheckPassword ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Password, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool IsEncrypted, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool PasswordIsCorrect);
        
        /// <summary>
        /// FmtSampleToStrTime and FmtMilliSecToStrTime both return a BSTR and take an int Fmt
        /// selector, while FmtSampleToMilliSec returns an int. A sample position can therefore be
        /// formatted directly, or converted to milliseconds first and then formatted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string FmtSampleToStrTime ([System.Runtime.InteropServices.In()] int SamplesPerSec, [System.Runtime.InteropServices.In()] int SamplePosition, [System.Runtime.InteropServices.In()] int Fmt);
        
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FmtSampleToMilliSec ([System.Runtime.InteropServices.In()] int SamplesPerSec, [System.Runtime.InteropServices.In()] int SamplePosition);
        
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string FmtMilliSecToStrTime ([System.Runtime.InteropServices.In()] int MilliSecValue, [System.Runtime.InteropServices.In()] int Fmt);
        
        /// <summary>
        /// A cancel is reported in UserCanceled, separately from the int result. SelectedFormat
        /// comes back as a BSTR, while InitFormat only goes in.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FmtOpenDialog ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Title, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string SelectedFormat, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InitFormat, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool UserCanceled);
        
        /// <summary>
        /// FmtGetConstant takes four format fields by value and returns a single int. The same four
        /// fields can be read from ValidateFile or MemoryGetInfo.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(233)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FmtGetConstant ([System.Runtime.InteropServices.In()] int FormatType, [System.Runtime.InteropServices.In()] int SamplesPerSec, [System.Runtime.InteropServices.In()] int BitsPerSample, [System.Runtime.InteropServices.In()] int Channels);
        
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void TonesClear ();
        
        /// <summary>
        /// All seven ref arguments of TonesGet must be initialized before the call, because C#
        /// requires definite assignment for ref even when only the output matters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int TonesGet ([System.Runtime.InteropServices.In()] int ToneIndex, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int RefNum, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]ref string ToneName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int Frequency1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int Frequency2, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int PeriodOn, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref int PeriodOff, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()]ref bool UseInVoiceDetection);
        /// <summary>
        /// Each event here is backed by the IKDVoiceEvents source interface. Adding a handler to
        /// any of them makes the runtime connect a managed sink to the object's connection point
        /// for that interface.
        /// </summary>
        public virtual extern event IKDVoiceEvents_OnSoundStateEventHandler OnSoundState;
        public virtual extern event IKDVoiceEvents_OnTimerPlayEventHandler OnTimerPlay;
        public virtual extern event IKDVoiceEvents_OnTimerRecEventHandler OnTimerRec;
        public virtual extern event IKDVoiceEvents_OnSilenceDetectedEventHandler OnSilenceDetected;
        public virtual extern event IKDVoiceEvents_OnVUMeterEventHandler OnVUMeter;
        public virtual extern event IKDVoiceEvents_OnControlEventsEventHandler OnControlEvents;
        public virtual extern event IKDVoiceEvents_OnBeforeFileOpenEventHandler OnBeforeFileOpen;
        public virtual extern event IKDVoiceEvents_OnDTMFDetectedEventHandler OnDTMFDetected;
        public virtual extern event IKDVoiceEvents_OnCustomToneDetectedEventHandler OnCustomToneDetected;
        public virtual extern event IKDVoiceEvents_OnVoiceDetectedEventHandler OnVoiceDetected;
        public virtual extern event IKDVoiceEvents_OnAudioDataAfterReadEventHandler OnAudioDataAfterRead;
        public virtual extern event IKDVoiceEvents_OnAudioDataBeforeWriteEventHandler OnAudioDataBeforeWrite;
    }

    /// <summary>
    /// KDWaveEditorClass follows the same import pattern, with its own CLSID and the
    /// IKDWaveEditorEvents source, and it also carries FControl like the other two classes.
    /// EditCopy, EditCut, EditDelete and Clear take no arguments, so their targets are state inside
    /// the object, such as what WaveLoad and SetSelection passed in.
    /// </summary>
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("DorroNo.IKDWaveEditorEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.GuidAttribute("726BECAB-18CC-4401-9ED6-A7361637E5D7")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class KDWaveEditorClass : DorroNo.IKDWaveEditor, DorroNo.KDWaveEditor, DorroNo.IKDWaveEditorEvents_Event {
        
        /// <summary>
        /// WaveLoad is the only method in these classes taking a float. Zoom crosses as a 4-byte
        /// float next to the BSTR file name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int WaveLoad ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] float Zoom);
        
        /// <summary>
        /// InsertFromFile and EditPasteAt each take an int position. CopyToFile takes only a name,
        /// so what it writes is decided by the object's current state.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int InsertFromFile ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] int InsertPos);
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int CopyToFile ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int EditPasteAt ([System.Runtime.InteropServices.In()] int PastePos);
        
        /// <summary>
        /// EditCopy, EditCut and EditDelete return ints. SelectionIsActive returns a bool that can
        /// be checked before calling them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int EditCopy ();
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int EditCut ();
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int EditDelete ();
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SelectionIsActive ();
        
        /// <summary>
        /// SelStart and SelEnd pass as ints by value. No ordering between them is checked on the
        /// managed side, since the method has no managed body.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int SetSelection ([System.Runtime.InteropServices.In()] int SelStart, [System.Runtime.InteropServices.In()] int SelEnd);
        
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear ();
        
        /// <summary>
        /// GetErrorMsg has DispId 46 while the next method has 12. Ids are matched by value, so
        /// gaps and out-of-order ids are expected.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetErrorMsg ([System.Runtime.InteropServices.In()] int MsgID);
        
        /// <summary>
        /// MixWithFile passes the file name as a BSTR, InsertedFileVol as an int and Repeatedly as
        /// a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int MixWithFile ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] int InsertedFileVol, [System.Runtime.InteropServices.In()] bool Repeatedly);
        /// <summary>
        /// These events come from the IKDWaveEditorEvents source named on the class. Adding a
        /// handler connects a sink to it through the runtime.
        /// </summary>
        public virtual extern event IKDWaveEditorEvents_OnPositionChangeEventHandler OnPositionChange;
        public virtual extern event IKDWaveEditorEvents_OnPositionMinChangeEventHandler OnPositionMinChange;
        public virtual extern event IKDWaveEditorEvents_OnPositionMaxChangeEventHandler OnPositionMaxChange;
        public virtual extern event IKDWaveEditorEvents_OnSelectionChangeEventHandler OnSelectionChange;
        public virtual extern event IKDWaveEditorEvents_OnEditChangeEventHandler OnEditChange;
        public virtual extern event IKDWaveEditorEvents_OnControlEventsEventHandler OnControlEvents;
        public virtual extern event IKDWaveEditorEvents_OnAudioDataAfterReadEventHandler OnAudioDataAfterRead;
    }

    /// <summary>
    /// The values are positions 0 to 14, not rates. For example, br9600 is 6, so (TxBaudRate)9600
    /// yields an undefined value rather than br9600, and a numeric rate has to be mapped by name or
    /// by a table.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E055BED8-CD45-4DE9-B01D-6306D47F37D8")]
    public enum TxBaudRate {
        
        /// <summary>
        /// br110 is 0, so default(TxBaudRate) is br110.
        /// </summary>
        br110 = 0,
        
        br300 = 1,
        
        br600 = 2,
        
        br1200 = 3,
        
        br2400 = 4,
        
        br4800 = 5,
        
        br9600 = 6,
        
        br14400 = 7,
        
        br19200 = 8,
        
        br38400 = 9,
        
        br56000 = 10,
        
        br57600 = 11,
        
        br115200 = 12,
        
        br128000 = 13,
        
        br256000 = 14,
    }

    /// <summary>
    /// Nineteen states are numbered 0 to 18 with no gaps. A raw integer above 18 coming from the
    /// component still casts without error but matches no name.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("FFF5E3E3-8852-4F69-BA65-56D8AFF035A2")]
    public enum TxCallState {
        
        /// <summary>
        /// csDisconnected is 0, so an unassigned TxCallState field reads as csDisconnected.
        /// </summary>
        csDisconnected = 0,
        
        csConnected = 1,
        
        csProceeding = 2,
        
        csDialing = 3,
        
        csRemotePartyDisconnected = 4,
        
        csBusy = 5,
        
        csOffering = 6,
        
        csRing = 7,
        
        csError = 8,
        
        csOfferedCallDropped = 9,
        
        csWaitingDisconnection = 10,
        
        csNoDialTone = 11,
        
        csDialTone = 12,
        
        csRingBack = 13,
        
        csOnHold = 14,
        
        csUnhold = 15,
        
        csInConference = 16,
        
        csRemovedFromConference = 17,
        
        csWaitingForFaxCommand = 18,
    }

    /// <summary>
    /// Two modes, 0 and 1. ccmConference is the default value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F1DED540-CF41-4FE9-885B-9E8E6895FFA4")]
    public enum TxConsultCallMode {
        
        ccmConference = 0,
        
        ccmTransfer = 1,
    }

    /// <summary>
    /// These twelve states share names with TxCallState but not numbers. ccsConnected is 3 while
    /// csConnected is 1, and ccsDisconnected is 8 while csDisconnected is 0, so casting one enum to
    /// the other gives the wrong state and values have to be mapped by name.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("EA80972E-54FE-4944-B58D-F073809A6934")]
    public enum TxConsultCallState {
        
        /// <summary>
        /// ccsStarted is 0, so it is what default(TxConsultCallState) holds.
        /// </summary>
        ccsStarted = 0,
        
        ccsProceeding = 1,
        
        ccsDialing = 2,
        
        ccsConnected = 3,
        
        ccsRemotePartyDisconnected = 4,
        
        ccsBusy = 5,
        
        ccsError = 6,
        
        ccsWaitingDisconnection = 7,
        
        ccsDisconnected = 8,
        
        ccsNoDialTone = 9,
        
        ccsDialTone = 10,
        
        ccsRingBack = 11,
    }

    /// <summary>
    /// ccdDisabled is 0, so an unassigned field of this type means disabled.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("CBB1DCDE-24D4-4336-B141-28A6C0C4BA4D")]
    public enum TxCustomCallDataType {
        
        ccdDisabled = 0,
        
        ccdString = 1,
        
        ccdMemory = 2,
    }

    /// <summary>
    /// Each value is the bit count minus five. For example, 8 bits is db8Bits = 3 and 5 bits is
    /// db5Bits = 0, so a bit count cast directly to TxDataBits gives the wrong or an undefined
    /// value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("569F8E37-06DC-4ABE-B605-F3C3484D31FC")]
    public enum TxDataBits {
        
        db5Bits = 0,
        
        db6Bits = 1,
        
        db7Bits = 2,
        
        db8Bits = 3,
    }

    /// <summary>
    /// raString is 0 and therefore the default choice.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("BC07E88A-0A36-464D-A5EA-CE379FB4C77B")]
    public enum TxDataReceiveAs {
        
        raString = 0,
        
        raBinaryData = 1,
    }

    /// <summary>
    /// edPlayAndRec is 3, which equals edPlayback | edRecording (1 | 2), although the enum has no
    /// Flags attribute. For example, HasFlag(edPlayback) is true for both 1 and 3.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("612CDF5B-3CA1-4BC3-BC5D-7DA2B3897719")]
    public enum TxEnableDetection {
        
        /// <summary>
        /// edDisabled is 0, so default(TxEnableDetection) turns detection off.
        /// </summary>
        edDisabled = 0,
        
        edPlayback = 1,
        
        edRecording = 2,
        
        edPlayAndRec = 3,
    }
}
