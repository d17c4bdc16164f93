/*
 * Declares .NET views of three COM interfaces, plus delegates shaped like the event members. No
 * member has a managed body: each is InternalCall, so the runtime sends every call to the COM
 * object behind the interface, which it finds through QueryInterface with the Guid given. Strings
 * cross as BSTRs. Ref parameters are passed in and written back. Int results of members without
 * PreserveSig are the COM retval, and a failing HRESULT is raised as a COMException instead.
 * Pointers, sizes, formats and sample positions all travel as plain ints, so values one call
 * returns can be passed straight to another, for example from MemoryLoadFile or ValidateFile into
 * the Memory and Fmt members.
 */
namespace DorroNo {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// TypeLibType 4160 is 4096 (FDispatchable) plus 64 (FDual). Because there is no InterfaceType
    /// attribute, a ComImport interface is treated as dual. Early-bound calls therefore use vtable
    /// slots in declaration order, while late-bound calls use the DispIds. Adding, removing or
    /// reordering members shifts the slots and sends calls to the wrong COM method, even if every
    /// DispId is still right.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("59F6468D-1968-4CD1-B943-99C8205DDAC8")]
    public interface IKDVoice {
        
        /// <summary>
        /// The returned int is the COM method's retval, not its HRESULT, because PreserveSig is
        /// absent; a failure HRESULT reaches the caller as an exception instead. The file name goes
        /// as a BSTR, and a null string goes as a null BSTR. DeviceID, StartPosition and
        /// EndPosition are copied as 32-bit values, and nothing on the managed side checks their
        /// range.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        int Play([System.Runtime.InteropServices.InAttribute()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PlayFileName, [System.Runtime.InteropServices.InAttribute()] int StartPosition, [System.Runtime.InteropServices.InAttribute()] int EndPosition);
        
        /// <summary>
        /// Uses the same marshalling as Play: one device number and one file name as a BSTR, with
        /// the retval returned as int. It takes no position arguments, so any limit on the
        /// recording comes from the object's own state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        int Rec([System.Runtime.InteropServices.InAttribute()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string RecFileName);
        
        /// <summary>
        /// A void member still has an HRESULT underneath. A failure comes back as an exception, not
        /// as a return value, so code that stops playback during cleanup must expect to catch one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void PlayStop();
        
        /// <summary>
        /// Takes no arguments, so what it acts on is state the object set up in an earlier Rec
        /// call, not anything passed here. A failing HRESULT throws, as with PlayStop.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void RecStop();
        
        /// <summary>
        /// Pairs with PlayContinue. Neither takes an argument, so both act on state held inside the
        /// COM object, and the order of calls on the same instance decides what they affect.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        int PlayPause();
        
        /// <summary>
        /// Returns only the retval; which playback it resumes comes from the object's state, not
        /// from this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int PlayContinue();
        
        /// <summary>
        /// Because Name is ref with both In and Out, the marshaller sends the current string as a
        /// BSTR and then replaces the variable with a new managed string made from whatever BSTR
        /// the callee leaves. C# requires the variable to be assigned before the call, so start it
        /// as null or string.Empty.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        int PlayGetDevName([System.Runtime.InteropServices.InAttribute()] int DevID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Name);
        
        /// <summary>
        /// Takes no arguments, like PlayPause; the object's state decides what it affects.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        int RecPause();
        
        /// <summary>
        /// Has the same shape as PlayContinue and relies on state left by Rec and RecPause on the
        /// same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        int RecContinue();
        
        /// <summary>
        /// Has the same marshalling as PlayGetDevName: an int number in, and a ref BSTR string
        /// replaced on return. The parameter is named DevID rather than DeviceID, but it is the
        /// same 32-bit int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        int RecGetDevName([System.Runtime.InteropServices.InAttribute()] int DevID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Name);
        
        /// <summary>
        /// All five ref ints must be initialised before the call and come back holding whatever the
        /// callee wrote. FormatType, SamplesPerSec, BitsPerSample and Channels match
        /// FmtGetConstant's four inputs in name and order, so the results can be passed to it
        /// directly. SamplesPerSec is also the first input of FmtSampleToMilliSec and
        /// FmtSampleToStrTime.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        int ValidateFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int WaveDataSize, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int FormatType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int SamplesPerSec, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int BitsPerSample, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Channels);
        
        /// <summary>
        /// The BSTR return is turned into a new managed string, and a null BSTR comes back as null.
        /// MsgID is a plain int, the same type as the codes returned by the other members.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetErrorMsg([System.Runtime.InteropServices.InAttribute()] int MsgID);
        
        /// <summary>
        /// Every file name must fit into the one PlayFileNames string, since only a single BSTR
        /// crosses. TotalSamples is ref: it must be assigned before the call and holds the callee's
        /// value afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(33)]
        int PlayMultipleFiles([System.Runtime.InteropServices.InAttribute()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PlayFileNames, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int TotalSamples);
        
        /// <summary>
        /// The DispIds jump from 33 to 202 here. This does not matter for late binding, which looks
        /// up each number exactly, and the vtable slot still follows declaration order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        int ListenStart([System.Runtime.InteropServices.InAttribute()] int DeviceID);
        
        /// <summary>
        /// Takes no arguments, so which session it ends is the object's state from ListenStart.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        void ListenStop();
        
        /// <summary>
        /// MemoryPointer is an int holding a raw address. The marshaller copies only that number,
        /// not the bytes it points to, so nothing on the managed side pins or keeps that memory
        /// alive. The caller must keep the block valid for as long as the component may use it.
        /// StartPosition and EndPosition have the same meaning and types as in Play.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        int MemoryPlay([System.Runtime.InteropServices.InAttribute()] int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] int MemorySize, [System.Runtime.InteropServices.InAttribute()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] int StartPosition, [System.Runtime.InteropServices.InAttribute()] int EndPosition);
        
        /// <summary>
        /// Takes a pointer and size pair, just like MemoryPlay. The memory is not copied by the
        /// marshaller, so the block must outlive its place in the list.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        void MemoryListAdd([System.Runtime.InteropServices.InAttribute()] int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] int MemorySize);
        
        /// <summary>
        /// Takes no arguments; it resets list state held inside the object. After it, entries added
        /// by earlier MemoryListAdd calls no longer count.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        void MemoryListClear();
        
        /// <summary>
        /// Has the same pointer and size signature as MemoryListAdd, but adds to a separate list
        /// that MemoryBackListClear resets.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        void MemoryBackListAdd([System.Runtime.InteropServices.InAttribute()] int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] int MemorySize);
        
        /// <summary>
        /// Resets only the list fed by MemoryBackListAdd. It leaves the MemoryListAdd list
        /// untouched, which MemoryListClear handles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        void MemoryBackListClear();
        
        /// <summary>
        /// Takes no buffer argument, so the audio it works on must be state the object built up
        /// from earlier calls such as MemoryListAdd. TotalSamples is ref and receives the callee's
        /// value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        int MemoryListPlay([System.Runtime.InteropServices.InAttribute()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int TotalSamples);
        
        /// <summary>
        /// Returns the same five ref values as ValidateFile, but for a pointer and size pair
        /// instead of a file name. The results can go on to FmtGetConstant the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        int MemoryGetInfo([System.Runtime.InteropServices.InAttribute()] int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] int MemorySize, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int WaveDataSize, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int FormatType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int SamplesPerSec, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int BitsPerSample, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Channels);
        
        /// <summary>
        /// MemoryPointer and MemorySize are ref outputs with the same names and types as the inputs
        /// to MemoryPlay, MemoryGetInfo, MemoryFmtGetFormat, MemoryListAdd and MemoryRelease, so
        /// the pair can be passed on unchanged. Both must be assigned before the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(212)]
        int MemoryLoadFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int MemorySize);
        
        /// <summary>
        /// Takes only the pointer, not the size. Any copies of that int kept elsewhere, such as
        /// entries already in a memory list, still hold the same number after this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        void MemoryRelease([System.Runtime.InteropServices.InAttribute()] int MemoryPointer);
        
        /// <summary>
        /// Volume is passed through as an int with no managed range check. Any limits are applied
        /// by the component, if at all.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        int PlaySetVolume([System.Runtime.InteropServices.InAttribute()] int DeviceID, [System.Runtime.InteropServices.InAttribute()] int Volume);
        
        /// <summary>
        /// Format is a ref BSTR. Its initial value is sent in and replaced by the callee's string.
        /// DestFormatType is the same int kind as FileConvert's DestFormat.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        int FileConvertSuggestFormat([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int DestFormatType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Format);
        
        /// <summary>
        /// All seven arguments are In only, so nothing comes back except the retval. Both password
        /// strings cross as BSTRs, and null ones as null BSTRs. DestFormat and DestQuality are
        /// plain ints with no managed validation.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        int FileConvert([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceFileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourcePassword, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestFileName, [System.Runtime.InteropServices.InAttribute()] int DestFormat, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestFormatCustom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DestPassword, [System.Runtime.InteropServices.InAttribute()] int DestQuality);
        
        /// <summary>
        /// Fills Format through a ref BSTR, the same way as FileConvertSuggestFormat. This one
        /// starts from an existing file instead of a target format type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        int FmtGetFileFormat([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Format);
        
        /// <summary>
        /// The bool is marshalled as a VARIANT_BOOL by default, because this is a COM interface
        /// method. RefNum and ToneName come back later in OnCustomToneDetected and TonesGet, so the
        /// pair identifies the entry.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        int TonesAdd([System.Runtime.InteropServices.InAttribute()] int RefNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToneName, [System.Runtime.InteropServices.InAttribute()] int Frequency1, [System.Runtime.InteropServices.InAttribute()] int Frequency2, [System.Runtime.InteropServices.InAttribute()] int PeriodOn, [System.Runtime.InteropServices.InAttribute()] int PeriodOff, [System.Runtime.InteropServices.InAttribute()] bool UseInVoiceDetection);
        
        /// <summary>
        /// Does for a pointer and size pair what FmtGetFileFormat does for a file. Format is
        /// replaced with a new managed string on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        int MemoryFmtGetFormat([System.Runtime.InteropServices.InAttribute()] int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] int MemorySize, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Format);
        
        /// <summary>
        /// The two ref bools cross as VARIANT_BOOLs and are written back after the call. Both must
        /// be assigned before the call, and the values seen afterwards are whatever the callee set.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        int MemoryKDPCMCheckPassword([System.Runtime.InteropServices.InAttribute()] int MemoryPointer, [System.Runtime.InteropServices.InAttribute()] int MemorySize, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Password, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool IsEncrypted, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool PasswordIsCorrect);
        
        /// <summary>
        /// Has the same outputs and marshalling as MemoryKDPCMCheckPassword, but takes a file name
        /// instead of a pointer and size pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        int KDPCMCheckPassword([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Password, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool IsEncrypted, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool PasswordIsCorrect);
        
        /// <summary>
        /// Takes a rate and a sample position, such as the positions that OnTimerPlay and
        /// OnTimerRec deliver. Fmt is an int chosen by the caller, shared with
        /// FmtMilliSecToStrTime, and the result is a BSTR turned into a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string FmtSampleToStrTime([System.Runtime.InteropServices.InAttribute()] int SamplesPerSec, [System.Runtime.InteropServices.InAttribute()] int SamplePosition, [System.Runtime.InteropServices.InAttribute()] int Fmt);
        
        /// <summary>
        /// Takes the same first two inputs as FmtSampleToStrTime but returns an int retval instead
        /// of a string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        int FmtSampleToMilliSec([System.Runtime.InteropServices.InAttribute()] int SamplesPerSec, [System.Runtime.InteropServices.InAttribute()] int SamplePosition);
        
        /// <summary>
        /// Its MilliSecValue input has the same type as FmtSampleToMilliSec's result, so the two
        /// can be chained; Fmt is the same selector as in FmtSampleToStrTime.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string FmtMilliSecToStrTime([System.Runtime.InteropServices.InAttribute()] int MilliSecValue, [System.Runtime.InteropServices.InAttribute()] int Fmt);
        
        /// <summary>
        /// SelectedFormat and UserCanceled are both ref and are written back, while InitFormat is
        /// In only. Read UserCanceled, a VARIANT_BOOL, before trusting SelectedFormat.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        int FmtOpenDialog([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Title, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string SelectedFormat, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string InitFormat, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool UserCanceled);
        
        /// <summary>
        /// Takes the four values that ValidateFile and MemoryGetInfo return, in the same order, and
        /// produces a single int retval.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(233)]
        int FmtGetConstant([System.Runtime.InteropServices.InAttribute()] int FormatType, [System.Runtime.InteropServices.InAttribute()] int SamplesPerSec, [System.Runtime.InteropServices.InAttribute()] int BitsPerSample, [System.Runtime.InteropServices.InAttribute()] int Channels);
        
        /// <summary>
        /// Takes no arguments and resets the tone entries that TonesAdd builds up in the object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        void TonesClear();
        
        /// <summary>
        /// Each output is ref and mirrors one input of TonesAdd, chosen by the position ToneIndex.
        /// All seven outputs must be assigned before the call, and UseInVoiceDetection comes back
        /// as a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        int TonesGet([System.Runtime.InteropServices.InAttribute()] int ToneIndex, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int RefNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string ToneName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Frequency1, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int Frequency2, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int PeriodOn, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int PeriodOff, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool UseInVoiceDetection);
    }
    
    /// <summary>
    /// InterfaceType 2 is InterfaceIsIDispatch, and TypeLibType 4096 is FDispatchable alone. Its
    /// members are therefore reached through IDispatch by DispId, with no early-bound vtable. Here
    /// the DispIds must match the component's numbering, while declaration order does not matter.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("5E7E56E5-D818-4D90-8084-8A65E230877E")]
    public interface IKDVoiceEvents {
        /// <summary>
        /// PreserveSig makes the runtime use the signature exactly as written, with no HRESULT
        /// translation. TxSoundState is passed as its underlying integer value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnSoundState([System.Runtime.InteropServices.InAttribute()] TxSoundState State, [System.Runtime.InteropServices.InAttribute()] int SamplePosition, [System.Runtime.InteropServices.InAttribute()] int ErrorNumber);
        
        /// <summary>
        /// SamplePosition is a plain int, the same kind that FmtSampleToMilliSec and
        /// FmtSampleToStrTime take.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnTimerPlay([System.Runtime.InteropServices.InAttribute()] int SamplePosition);
        
        /// <summary>
        /// Has the same single int argument as OnTimerPlay but under DispId 3, so a handler can
        /// tell the two apart only by which member is called.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnTimerRec([System.Runtime.InteropServices.InAttribute()] int SamplePosition);
        
        /// <summary>
        /// Carries no arguments; a handler learns only that this member was invoked.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void OnSilenceDetected();
        
        /// <summary>
        /// Unlike the neighbouring members it has no PreserveSig. Level arrives as a plain int with
        /// no range set here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        void OnVUMeter([System.Runtime.InteropServices.InAttribute()] int Level);
        
        /// <summary>
        /// Carries three generic ints and one BSTR, which becomes a managed string or null. What
        /// each one means depends on EventID, and none of that mapping appears here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute((System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        void OnControlEvents([System.Runtime.InteropServices.InAttribute()] int EventID, [System.Runtime.InteropServices.InAttribute()] int ParamInt1, [System.Runtime.InteropServices.InAttribute()] int ParamInt2, [System.Runtime.InteropServices.InAttribute()] int ParamInt3, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamStr1);
        
        /// <summary>
        /// FileName arrives as a BSTR turned into a managed string, together with an int index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        void OnBeforeFileOpen([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int FileIndex);
        
        /// <summary>
        /// Digit arrives as a string, not a char or int. PlayRec is a plain int with the same name
        /// as in OnCustomToneDetected.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        void OnDTMFDetected([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Digit, [System.Runtime.InteropServices.InAttribute()] int PlayRec);
        
        /// <summary>
        /// RefNum and ToneName match the values given to TonesAdd, so a handler can find the entry
        /// that fired. Duration and PlayRec are plain ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        void OnCustomToneDetected([System.Runtime.InteropServices.InAttribute()] int RefNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToneName, [System.Runtime.InteropServices.InAttribute()] int Duration, [System.Runtime.InteropServices.InAttribute()] int PlayRec);
        
        /// <summary>
        /// TxTypeOfVoice is passed as its underlying integer, so a number outside the enum's named
        /// values can still arrive.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        void OnVoiceDetected([System.Runtime.InteropServices.InAttribute()] TxTypeOfVoice TypeOfVoice);
        
        /// <summary>
        /// DataPointer is an address stored as an int, and only the number crosses. To read the
        /// bytes, a handler must treat it as memory, for example with Marshal.Copy(new
        /// IntPtr(DataPointer), buffer, 0, DataSize).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        void OnAudioDataAfterRead([System.Runtime.InteropServices.InAttribute()] int DataPointer, [System.Runtime.InteropServices.InAttribute()] int DataSize);
        
        /// <summary>
        /// Has the same shape as OnAudioDataAfterRead: a raw int address and a size, with no
        /// managed buffer, so reading or changing the data means working through that address.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        void OnAudioDataBeforeWrite([System.Runtime.InteropServices.InAttribute()] int DataPointer, [System.Runtime.InteropServices.InAttribute()] int DataSize);
    }
    
    /// <summary>
    /// ComVisible(false) keeps this delegate out of COM exposure. Its parameter list copies
    /// OnAudioDataAfterRead, so a method of this type can take that event's arguments unchanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnAudioDataAfterReadEventHandler([System.Runtime.InteropServices.InAttribute()] int DataPointer, [System.Runtime.InteropServices.InAttribute()] int DataSize);
    
    /// <summary>
    /// Has the same parameter list as OnAudioDataBeforeWrite; the In attributes and int types must
    /// stay in step with that member.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnAudioDataBeforeWriteEventHandler([System.Runtime.InteropServices.InAttribute()] int DataPointer, [System.Runtime.InteropServices.InAttribute()] int DataSize);
    
    /// <summary>
    /// Repeats the BSTR marshalling of OnBeforeFileOpen's FileName, so the string arrives already
    /// converted.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnBeforeFileOpenEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int FileIndex);
    
    /// <summary>
    /// Mirrors OnControlEvents parameter for parameter, including the trailing BSTR string.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnControlEventsEventHandler([System.Runtime.InteropServices.InAttribute()] int EventID, [System.Runtime.InteropServices.InAttribute()] int ParamInt1, [System.Runtime.InteropServices.InAttribute()] int ParamInt2, [System.Runtime.InteropServices.InAttribute()] int ParamInt3, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamStr1);
    
    /// <summary>
    /// Matches OnCustomToneDetected in order and types, so RefNum and ToneName reach a handler
    /// exactly as TonesAdd registered them.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnCustomToneDetectedEventHandler([System.Runtime.InteropServices.InAttribute()] int RefNum, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToneName, [System.Runtime.InteropServices.InAttribute()] int Duration, [System.Runtime.InteropServices.InAttribute()] int PlayRec);
    
    /// <summary>
    /// Copies OnDTMFDetected, with Digit as a marshalled string.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnDTMFDetectedEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Digit, [System.Runtime.InteropServices.InAttribute()] int PlayRec);
    
    /// <summary>
    /// Has no parameters, matching OnSilenceDetected.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnSilenceDetectedEventHandler();
    
    /// <summary>
    /// Carries TxSoundState as the enum type, not as a raw int, in the same order as OnSoundState.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnSoundStateEventHandler([System.Runtime.InteropServices.InAttribute()] TxSoundState State, [System.Runtime.InteropServices.InAttribute()] int SamplePosition, [System.Runtime.InteropServices.InAttribute()] int ErrorNumber);
    
    /// <summary>
    /// Has a single int, like OnTimerPlay; it has the same shape as the delegate for OnTimerRec but
    /// is a separate type.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnTimerPlayEventHandler([System.Runtime.InteropServices.InAttribute()] int SamplePosition);
    
    /// <summary>
    /// Mirrors OnTimerRec. Although its signature equals the play-timer delegate's, the two types
    /// cannot be swapped for each other.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnTimerRecEventHandler([System.Runtime.InteropServices.InAttribute()] int SamplePosition);
    
    /// <summary>
    /// Mirrors OnVUMeter's single int level.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnVUMeterEventHandler([System.Runtime.InteropServices.InAttribute()] int Level);
    
    /// <summary>
    /// Passes TxTypeOfVoice through as in OnVoiceDetected.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IKDVoiceEvents_OnVoiceDetectedEventHandler([System.Runtime.InteropServices.InAttribute()] TxTypeOfVoice TypeOfVoice);
    
    /// <summary>
    /// The same flags as IKDVoice apply: 4160 marks it dual and dispatchable, so the vtable follows
    /// declaration order and late binding uses the DispIds. Both must keep matching the component.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("1E008ADD-8DA2-4443-94E1-471D3E1D9BBB")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    public interface IKDWaveEditor {
        
        /// <summary>
        /// Zoom is marshalled as a 4-byte float; the file name goes as a BSTR, and the int result
        /// is the retval.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        int WaveLoad([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] float Zoom);
        
        /// <summary>
        /// InsertPos is a plain int; any range check on it happens in the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        int InsertFromFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int InsertPos);
        
        /// <summary>
        /// Takes only a file name and no range, so what it writes is decided by the object's state,
        /// such as the range set by SetSelection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        int CopyToFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// PastePos is the only input; the data pasted comes from state left by an earlier EditCopy
        /// or EditCut on the object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int EditPasteAt([System.Runtime.InteropServices.InAttribute()] int PastePos);
        
        /// <summary>
        /// Takes no range argument and relies on the selection held in the object.
        /// SelectionIsActive can be checked first.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        int EditCopy();
        
        /// <summary>
        /// Like EditCopy, it acts on the object's current selection, not on arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int EditCut();
        
        /// <summary>
        /// Takes no arguments; what it affects is decided by state set through SetSelection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        int EditDelete();
        
        /// <summary>
        /// The bool retval is marshalled as a VARIANT_BOOL and comes back as a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        bool SelectionIsActive();
        
        /// <summary>
        /// Both bounds are plain ints with no managed ordering or range check. They set the state
        /// that EditCopy, EditCut, EditDelete and CopyToFile work from.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        int SetSelection([System.Runtime.InteropServices.InAttribute()] int SelStart, [System.Runtime.InteropServices.InAttribute()] int SelEnd);
        
        /// <summary>
        /// Takes no arguments and returns no value, so a failure can only show up as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void Clear();
        
        /// <summary>
        /// DispId 46 sits between 11 and 12 in the declaration. Its vtable slot comes from this
        /// position, directly after Clear, while late binding uses 46. Moving it would change the
        /// slot without changing the DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetErrorMsg([System.Runtime.InteropServices.InAttribute()] int MsgID);
        
        /// <summary>
        /// InsertedFileVol is an int, and Repeatedly is a bool marshalled as a VARIANT_BOOL.
        /// Neither has a managed range check.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        int MixWithFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.InAttribute()] int InsertedFileVol, [System.Runtime.InteropServices.InAttribute()] bool Repeatedly);
    }
}
