/*
 * Declares how managed code sees a COM fax component. An IDispatch event interface is called back
 * with fax state, page progress, control events and received TIFF pages. A dual command interface
 * sends, receives, stops and inspects TIFF files. Two enums hold status codes and format
 * constants, and three delegates mirror event signatures. The runtime binds IKDFax and
 * IKDFaxEvents through the GUIDs and DispIds in the attributes, so those must match the registered
 * component, and no member here has a managed body.
 */
namespace DorroNo
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// InterfaceIsIDispatch means every call arrives through IDispatch.Invoke and is routed by
    /// DispId, not by declaration order. Changing a DispId stops that event from reaching its
    /// handler.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("24DE431B-D692-40A4-8401-18BCA6E94492"), 
     InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IKDFaxEvents
    {
        /// <summary>
        /// PreserveSig stops the call's HRESULT from being turned into an exception, and with a
        /// void return the HRESULT is dropped.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnFaxState([In] TxFaxState FaxState, [In] int Param1, [MarshalAs(UnmanagedType.BStr), In] string StrParam2);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnPageProgress([In] TxFaxOperation FaxOperation, [In] int PageNum, [In] int NumOfBytes, [In] int SentPercent);
        /// <summary>
        /// DispIds jump from 2 to 0xc9 (201). These are the numbers the component dispatches, so
        /// they can't be renumbered to close the gap.
        /// </summary>
        [DispId(0xc9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnControlEvents([In] int EventID, [In] int ParamInt1, [In] int ParamInt2, [In] int ParamInt3, [In] int ParamInt4, [In, MarshalAs(UnmanagedType.BStr)] string ParamStr1);
        /// <summary>
        /// This method has no PreserveSig, unlike the three above, so a failing HRESULT on this
        /// call surfaces as an exception. The page arrives as a pointer and a size passed as plain
        /// ints, so the marshaller copies no page data into a managed array.
        /// </summary>
        [DispId(0xca), MethodImpl(MethodImplOptions.InternalCall)]
        void OnTiffFaxPageReceived([In] int PageNum, [In] int MemoryPointer, [In] int MemorySize);
    }

    /// <summary>
    /// Values are grouped by name prefix into numeric bands with gaps. The KERROR_ codes are
    /// negative, from -100 to -1, and the rest are positive: for example KPERROR_ runs from 0x62
    /// (98) to 170 and KFXERROR_ from 0x12a (298) to 0x1c7 (455). Casting any int to this type
    /// succeeds, so a value not listed here becomes an unnamed member. Check it with Enum.IsDefined
    /// before relying on ToString.
    /// </summary>
    [Guid("8E5D347E-FC59-4F07-A242-669DD04C0BC5")]
    public enum ErrorCodes
    {
        KERROR_FILE_ACCESS_DENIED = -100,
        KERROR_FILE_NETWORK_ERROR = -98,
        KERROR_FILE_NOT_FOUND = -97,
        KERROR_FILE_SHARING_VIOLATION = -96,
        KERROR_FILE_TOO_MANY_OPEN_FILES = -95,
        KERROR_FILE_INVALID_NAME = -94,
        KERROR_FILE_IO_FAIL = -93,
        KERROR_FILE_CANNOT_WRITE = -92,
        KERROR_FILE_ALLOC = -90,
        KERROR_FILE_CANNOT_OPEN = -89,
        KERROR_FILE_EMPTY = -88,
        KERROR_DISK_FULL = -51,
        KERROR_NO_MEM = -50,
        KERROR_INVALID_ARGUMENT = -10,
        KERROR_OPERATION_IN_PROGRESS = -2,
        KERROR_OPERATION_FAILED = -1,
        /// <summary>
        /// This member and the KSERROR_ members after it use 6 to 0x35 (53). Four more members at
        /// the end of the enum continue this band, so declaration order does not follow numeric
        /// order.
        /// </summary>
        KSRROR_WAVE_EDITOR_EXPIRED = 6,
        KSERROR_NOT_ENABLED = 8,
        KSERROR_ABRUPTLY_CLOSED = 9,
        KSERROR_ALLOCATED = 10,
        KSERROR_BAD_DEVICE_ID = 11,
        KSERROR_NO_DRIVER = 12,
        KSERROR_BAD_FORMAT = 14,
        KSERROR_SYNC = 15,
        KSERROR_NO_SOUND_DEVICE = 16,
        KSERROR_MULTI_REC_DEVICES = 0x24,
        KSERROR_FILE_NOT_WAVE = 0x25,
        KSERROR_TIMER_UNABLE = 50,
        KSERROR_FORMAT_DIFFERENT = 0x33,
        KSERROR_WAVE_EDITOR_EMPTY = 0x34,
        KSERROR_NO_SELECTION = 0x35,
        KPERROR_EXPIRED = 0x62,
        KPERROR_CANNOT_INITIALIZE = 0x63,
        KPERROR_LINE_CANNOT_OPEN = 100,
        KPERROR_NO_LINE = 0x65,
        KPERROR_BAD_LINE_ID = 0x66,
        KPERROR_BAD_VERSION = 0x67,
        KPERROR_CANNOT_SETUP = 0x69,
        KPERROR_LINE_ALLOCATED = 0x6a,
        KPERROR_LINE_UNAVAIL = 0x6b,
        KPERROR_CALL_ERROR = 0x6c,
        KPERROR_ANSWER_ERROR = 0x6d,
        KPERROR_ANSWER_NO_CALL = 110,
        KPERROR_CALL_DROP_ERROR = 0x6f,
        KPERROR_CLOSE_ERROR = 0x70,
        KPERROR_LINE_TIMES_OUT = 0x71,
        KPERROR_BAD_ADDRESS_ID = 0x72,
        KPERROR_INVALID_CALL_HANDLE = 0x73,
        KPERROR_CALL_NOT_OWNER = 0x74,
        KPERROR_LINE_NAME_UNAVAIL = 150,
        KPERROR_EXTDEVAUX_UNSUPPORTED = 0x97,
        KPERROR_EXTDEVHANDSET_UNSUPPORTED = 0x98,
        KPERROR_CALLERID_UNAVAIL = 0x99,
        KPERROR_CALLERID_UNSUPORTED = 0x9a,
        KPERROR_INVALID_DIAL_NUM = 0x9b,
        KPERROR_MIC_SPEAKER_STATE = 0x9c,
        KPERROR_LINE_NOT_ACTIVE = 0x9d,
        KPERROR_CALL_IN_PROGRESS = 0x9e,
        KPERROR_OFFERING_CALL_IN_PROGRESS = 0x9f,
        KPERROR_REQUEST_IN_PROGRESS = 160,
        KPERROR_NO_CONNECTION = 0xa1,
        KPERROR_INVALID_MEDIA_MODE = 0xa2,
        KPERROR_KEY_NOT_FOUND = 0xa3,
        KPERROR_CONSULT_CALL_DOES_NOT_EXIST = 170,
        KFXERROR_FAX_EXPIRED = 0x12a,
        KFXERROR_FAX_TIMES_OUT = 0x12d,
        KFXERROR_FAX_IN_PROGRESS = 0x12e,
        KFXERROR_INVALID_INIT_STR = 0x12f,
        KFXERROR_UNSUPPORTED_FAX_DEVICE = 0x130,
        KFXERROR_NEGOTIATION_FAILED = 0x131,
        KFXERROR_TRAINING_ATTEMPTS_FAILED = 0x132,
        KFXERROR_RECEIVED_INVALID_WIDTH = 0x136,
        KFXERROR_REMOTE_ABORTED = 0x137,
        KFXERROR_PROTOCOL_FAILED = 0x138,
        KFXERROR_PAGE_RECEIVED_ERROR = 0x13a,
        KFXERROR_NO_ACKNOWLEDGEMENT = 0x13b,
        KFXERROR_FILE_UNSUPPORTED_COMPRESSION = 400,
        KFXERROR_FILE_NOT_TIFF_FILE = 0x191,
        KFXERROR_FILE_NOT_BMP_FILE = 0x192,
        KFXERROR_FILE_INVALID_EXTENSION = 0x193,
        KFXERROR_NO_SELECTION = 410,
        KFXERROR_CLIPBOARD_FORMAT = 0x19b,
        KFXERROR_NO_UNDO_REDO = 0x19c,
        KFXERROR_NO_IMAGE = 0x19d,
        KFXERROR_INSERT_PICTURE_EMPTY = 0x1a0,
        KFXERROR_BMP_INVALID = 420,
        KFXERROR_JPEG_INVALID = 0x1a6,
        KFXERROR_TIFF_READING = 0x1ad,
        KFXERROR_TIFF_WRITING = 430,
        KFXERROR_TIFF_INVALID = 0x1af,
        KFXERROR_TIFF_INVALID_WIDTH = 0x1b0,
        KFXERROR_TIFF_INVALID_RES = 0x1b1,
        KFXERROR_TIFF_INVALID_BPS = 0x1b2,
        KFXERROR_PRINTING_IN_PROGRESS = 0x1b8,
        KFXERROR_SCAN_LOAD_DLL_FAILED = 450,
        KFXERROR_SCAN_OPEN_FAILED = 0x1c3,
        KFXERROR_TIFF_COMPRESSION_INVALID = 0x1c7,
        /// <summary>
        /// KSPERROR_ appears in two bands: 0x1f3 (499) to 0x202 (514) here, and 0x2ba (698) to
        /// 0x2c5 (709) further down. The prefix alone therefore does not identify the band.
        /// </summary>
        KSPERROR_EXPIRED = 0x1f3,
        KSPERROR_CONNECTION_CLOSED = 500,
        KSPERROR_SETUP_FAILED = 0x1f5,
        KSPERROR_FLUSH_FAILED = 0x1f6,
        KSPERROR_INVALID_PORT_NUMBER = 0x1f7,
        KSPERROR_ABRUPTLY_CLOSED = 0x1f8,
        KSPERROR_COMM_LINE_ERROR = 0x1f9,
        KSPERROR_SEND_FAILED = 0x1fa,
        KSPERROR_RECEIVE_FAILED = 0x1fb,
        KSPERROR_PORT_NOT_OPENED = 0x1fc,
        KSPERROR_PORT_ALREADY_OPENED = 0x1fd,
        KSPERROR_CANNOT_CHANGE_BUFFER_SIZE = 510,
        KSPERROR_WAIT_NO_RESP = 0x200,
        KSPERROR_WAIT_IN_PROGRESS = 0x201,
        KSPERROR_WAIT_ABORTED = 0x202,
        /// <summary>
        /// KFIERROR_ spans 0x257 (599) to 0x28e (654), and the FILECOMP members form a sub-band
        /// starting at 650.
        /// </summary>
        KFIERROR_EXPIRED = 0x257,
        KFIERROR_REMOTE_NOT_RESPONDING = 600,
        KFIERROR_MAX_RETRIES_EXCEEDED = 0x259,
        KFIERROR_INVALID_LINKED_TO_SETTINGS = 0x25c,
        KFIERROR_OPERATION_IN_PROGRESS = 0x25d,
        KFIERROR_NO_SENDING_FILE = 0x25e,
        KFIERROR_REMOTE_ABORTED = 0x25f,
        KFIERROR_FILECOMP_UNKNOW_FORMAT = 650,
        KFIERROR_FILECOMP_CORRUPTED = 0x28b,
        KFIERROR_FILECOMP_BAD_PASSWORD = 0x28c,
        KFIERROR_FILECOMP_IN_PROGRESS = 0x28d,
        KFIERROR_FILECOMP_ABORT = 0x28e,
        KSPERROR_LISTEN_EXPIRED = 0x2ba,
        KSPERROR_SPEAK_EXPIRED = 0x2bb,
        KSPERROR_SAPI_NOT_INSTALLED = 700,
        KSPERROR_ALLOCATED = 0x2bd,
        KSPERROR_NOT_ENABLED = 0x2be,
        KSPERROR_BAD_DEVICE_ID = 0x2bf,
        KSPERROR_BAD_VOICE_ID = 0x2c0,
        KSPERROR_BAD_RECOGNIZER_ID = 0x2c1,
        KSPERROR_DIALOG_NOT_SUPPORTED = 0x2c2,
        KSPERROR_VOICE_COMMAND_BAD_SYNTAX = 0x2c3,
        KSPERROR_SAPI_ENGINE_BUSY = 0x2c4,
        KSPERROR_FILE_NOT_XML_FILE = 0x2c5,
        /// <summary>
        /// These four values (54, 60, 65, 66) fall numerically between KSERROR_NO_SELECTION (0x35)
        /// and KPERROR_EXPIRED (0x62), even though they are declared last.
        /// </summary>
        KSERROR_BACKGROUND_FILE_ERROR = 0x36,
        KSERROR_BAD_PASSWORD = 60,
        KSERROR_CONVERSION_NOT_POSSIBLE = 0x41,
        KSERROR_INVALID_FORMAT = 0x42
    }

    /// <summary>
    /// Each family takes its own hundred: PCM from 100, KDPCM from 0xca (202), MICROSOFT_ADPCM from
    /// 0x12e (302), CCITT_ALAW from 0x192 (402), CCITT_ULAW from 0x1f6 (502), IMA_ADPCM from 0x25a
    /// (602) and MPEG_LAYER3 from 0x2be (702). FMT_CUSTOM alone is -1.
    /// </summary>
    [Guid("AF7E21A4-432E-4363-AEFA-420C0D890E04")]
    public enum FMT_CONSTANTS
    {
        FMT_CUSTOM = -1,
        /// <summary>
        /// The PCM and KDPCM blocks use four consecutive values per rate, ordered _8_M, _8_S,
        /// _16_M, _16_S, so value = base + 4 × rate index + position. For example,
        /// FMT_PCM_11025_16_M is 100 + 4 × 1 + 2 = 106 (0x6a), and its KDPCM twin is 102 higher at
        /// 0xd0 (208).
        /// </summary>
        FMT_PCM_8000_8_M = 100,
        FMT_PCM_8000_8_S = 0x65,
        FMT_PCM_8000_16_M = 0x66,
        FMT_PCM_8000_16_S = 0x67,
        FMT_PCM_11025_8_M = 0x68,
        FMT_PCM_11025_8_S = 0x69,
        FMT_PCM_11025_16_M = 0x6a,
        FMT_PCM_11025_16_S = 0x6b,
        FMT_PCM_22050_8_M = 0x6c,
        FMT_PCM_22050_8_S = 0x6d,
        FMT_PCM_22050_16_M = 110,
        FMT_PCM_22050_16_S = 0x6f,
        FMT_PCM_44100_8_M = 0x70,
        FMT_PCM_44100_8_S = 0x71,
        FMT_PCM_44100_16_M = 0x72,
        FMT_PCM_44100_16_S = 0x73,
        FMT_KDPCM_8000_8_M = 0xca,
        FMT_KDPCM_8000_8_S = 0xcb,
        FMT_KDPCM_8000_16_M = 0xcc,
        FMT_KDPCM_8000_16_S = 0xcd,
        FMT_KDPCM_11025_8_M = 0xce,
        FMT_KDPCM_11025_8_S = 0xcf,
        FMT_KDPCM_11025_16_M = 0xd0,
        FMT_KDPCM_11025_16_S = 0xd1,
        FMT_KDPCM_22050_8_M = 210,
        FMT_KDPCM_22050_8_S = 0xd3,
        FMT_KDPCM_22050_16_M = 0xd4,
        FMT_KDPCM_22050_16_S = 0xd5,
        FMT_KDPCM_44100_8_M = 0xd6,
        FMT_KDPCM_44100_8_S = 0xd7,
        FMT_KDPCM_44100_16_M = 0xd8,
        FMT_KDPCM_44100_16_S = 0xd9,
        /// <summary>
        /// From here the families have one numeric field per rate and take two values per rate, _M
        /// then _S. For example, FMT_MICROSOFT_ADPCM_22050_4_M is 302 + 2 × 2 = 306 (0x132).
        /// </summary>
        FMT_MICROSOFT_ADPCM_8000_4_M = 0x12e,
        FMT_MICROSOFT_ADPCM_8000_4_S = 0x12f,
        FMT_MICROSOFT_ADPCM_11025_4_M = 0x130,
        FMT_MICROSOFT_ADPCM_11025_4_S = 0x131,
        FMT_MICROSOFT_ADPCM_22050_4_M = 0x132,
        FMT_MICROSOFT_ADPCM_22050_4_S = 0x133,
        FMT_MICROSOFT_ADPCM_44100_4_M = 0x134,
        FMT_MICROSOFT_ADPCM_44100_4_S = 0x135,
        FMT_CCITT_ALAW_8000_8_M = 0x192,
        FMT_CCITT_ALAW_8000_8_S = 0x193,
        FMT_CCITT_ALAW_11025_8_M = 0x194,
        FMT_CCITT_ALAW_11025_8_S = 0x195,
        FMT_CCITT_ALAW_22050_8_M = 0x196,
        FMT_CCITT_ALAW_22050_8_S = 0x197,
        FMT_CCITT_ALAW_44100_8_M = 0x198,
        FMT_CCITT_ALAW_44100_8_S = 0x199,
        FMT_CCITT_ULAW_8000_8_M = 0x1f6,
        FMT_CCITT_ULAW_8000_8_S = 0x1f7,
        FMT_CCITT_ULAW_11025_8_M = 0x1f8,
        FMT_CCITT_ULAW_11025_8_S = 0x1f9,
        FMT_CCITT_ULAW_22050_8_M = 0x1fa,
        FMT_CCITT_ULAW_22050_8_S = 0x1fb,
        FMT_CCITT_ULAW_44100_8_M = 0x1fc,
        FMT_CCITT_ULAW_44100_8_S = 0x1fd,
        FMT_IMA_ADPCM_8000_4_M = 0x25a,
        FMT_IMA_ADPCM_8000_4_S = 0x25b,
        FMT_IMA_ADPCM_11025_4_M = 0x25c,
        FMT_IMA_ADPCM_11025_4_S = 0x25d,
        FMT_IMA_ADPCM_22050_4_M = 0x25e,
        FMT_IMA_ADPCM_22050_4_S = 0x25f,
        FMT_IMA_ADPCM_44100_4_M = 0x260,
        FMT_IMA_ADPCM_44100_4_S = 0x261,
        /// <summary>
        /// The MPEG_LAYER3 members break the per-rate pattern. They are numbered 0x2be (702) to
        /// 0x2c3 (707) in declaration order, with mixed rates and _M/_S suffixes.
        /// </summary>
        FMT_MPEG_LAYER3_16_KBPS_8000_M = 0x2be,
        FMT_MPEG_LAYER3_8_KBPS_11025_M = 0x2bf,
        FMT_MPEG_LAYER3_32_KBPS_11025_S = 0x2c0,
        FMT_MPEG_LAYER3_32_KBPS_24000_M = 0x2c1,
        FMT_MPEG_LAYER3_48_KBPS_24000_S = 0x2c2,
        FMT_MPEG_LAYER3_56_KBPS_24000_S = 0x2c3
    }

    /// <summary>
    /// These values use a numbering separate from FMT_CONSTANTS, so casting between the two enums
    /// gives an unrelated member or no member at all. FMT_TYPE_KDPCM is the only negative value.
    /// </summary>
    [Guid("5A67284B-CB1E-4190-B66B-4B5D8B95DBA2")]
    public enum FMT_TYPE_CONSTANTS
    {
        FMT_TYPE_KDPCM = -1,
        FMT_TYPE_PCM = 1,
        FMT_TYPE_MICROSOFT_ADPCM = 2,
        FMT_TYPE_CCITT_ALAW = 6,
        FMT_TYPE_CCITT_ULAW = 7,
        FMT_TYPE_IMA_ADPCM = 0x11
    }

    /// <summary>
    /// With no InterfaceType attribute the interface is treated as dual, and managed calls go
    /// through the vtable. Members must therefore stay in the component's order, and the DispIds
    /// matter only to late-bound callers.
    /// </summary>
    [ComImport, Guid("96B00A04-68EF-4C1F-9AD8-59788FC5243A"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IKDFax
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void FaxStop();
        /// <summary>
        /// Without PreserveSig, the int result is the method's out-retval value, separate from the
        /// HRESULT. A failing HRESULT is thrown as an exception instead of being returned; the same
        /// applies to every member of this interface.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int FaxReceive([In] int KDPhoneControl, [In, MarshalAs(UnmanagedType.BStr)] string FaxFileName);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        int FaxSend([In] int KDPhoneControl, [In, MarshalAs(UnmanagedType.BStr)] string FaxFileName, [In] int PageBegin, [In] int PageEnd);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        int FaxSendWriteText([In] int X, [In] int Y, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// get_Font, let_Font and set_Font share DispId -512, the standard font property id. They
        /// act as its get, put-by-value and put-by-reference accessors, and SpecialName marks them
        /// as accessors.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IFontDisp")]
        stdole.IFontDisp get_Font();
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(-512)]
        void let_Font([In, ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)] stdole.IFontDisp Value);
        [DispId(-512), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_Font([In, ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)] ref stdole.IFontDisp Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetErrorMsg([In] int MsgID);
        /// <summary>
        /// TagValue is an in/out BSTR passed by ref. The caller's string goes in, and the
        /// marshaller replaces it with whatever the component writes back.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        int TIFFReadTag([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber, [In] int TagID, [MarshalAs(UnmanagedType.BStr), Out, In] ref string TagValue);
        /// <summary>
        /// The page count comes back through Total, and the int result is a separate value.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        int TIFFCountFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In, Out] ref int Total);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        int TIFFValidateFile([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageBegin, [In] int PageEnd);
        /// <summary>
        /// The pages to send come from a memory block given as a pointer and a size passed as ints.
        /// The page range parameters are the same as in FaxSend.
        /// </summary>
        [DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall)]
        int FaxSendFromMemory([In] int KDPhoneControl, [In] int MemoryPointer, [In] int MemorySize, [In] int PageBegin, [In] int PageEnd);
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of type library export. Each parameter list
    /// copies the matching IKDFaxEvents method, so a handler of this type receives that event's
    /// arguments unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void IKDFaxEvents_OnControlEventsEventHandler([In] int EventID, [In] int ParamInt1, [In] int ParamInt2, [In] int ParamInt3, [In] int ParamInt4, [In, MarshalAs(UnmanagedType.BStr)] string ParamStr1);
    [ComVisible(false)]
    public delegate void IKDFaxEvents_OnPageProgressEventHandler([In] TxFaxOperation FaxOperation, [In] int PageNum, [In] int NumOfBytes, [In] int SentPercent);
    [ComVisible(false)]
    public delegate void IKDFaxEvents_OnTiffFaxPageReceivedEventHandler([In] int PageNum, [In] int MemoryPointer, [In] int MemorySize);
}
