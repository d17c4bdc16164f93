/*
 * Exposes a COM image control to managed code as a class whose methods have no managed bodies. The
 * runtime forwards each extern call to the COM object behind the class GUID, marshaling strings as
 * BSTRs and copying [In, Out] ref arguments back after the call returns. The members cover
 * opening, saving and printing pictures, TIFF pages, tags and extra data, undo and redo,
 * selections, drawing, text, scanning and memory buffers. Most return an int whose meaning the
 * component defines, not this file. The events at the end are wired to the component's
 * IKDImageEvents source interface, so handlers attached here receive notifications the control
 * raises.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VelteVik
{
    /// <summary>
    /// ComImport with this GUID makes new KDImageClass() ask COM to create the object registered
    /// under that class ID, so no managed constructor runs and the GUID must match the registered
    /// component. The type-library flags mark the class as creatable, licensed and a control. The
    /// ComSourceInterfaces string is a null-separated list that ends in a double null, which is why
    /// two \0 follow the single event interface name. ClassInterfaceType.None means no class
    /// interface is exposed, so callers reach the object only through the interfaces listed on the
    /// class.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("30E84E0D-38E0-4431-A77E-C63F48F30A9B")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("VelteVik.IKDImageEvents\0\0")]
    public class KDImageClass : IKDImage, KDImage, IKDImageEvents_Event {
        /// <summary>
        /// InternalCall with the Runtime code type on every extern here means the runtime supplies
        /// the body by forwarding to the COM object. DispId fixes the dispatch ID the member binds
        /// to, so changing it would rebind the call to a different component member. This member
        /// takes a message ID and returns the component's text for it as a BSTR, converted to a
        /// managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetErrorMsg([In] int MsgID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(3)]
        public virtual extern int Rotate([In] double Angle);
        /// <summary>
        /// bool parameters and results in these COM signatures use the default COM marshaling as
        /// VARIANT_BOOL, so the component sees -1 for true and 0 for false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern int PictureResize([In] int Width, [In] int Height, [In] bool Stretch);
        /// <summary>
        /// Enum arguments such as PrintMode and PictureType cross the call as their underlying
        /// integer values, so reordering or renumbering the enum members changes what the component
        /// receives.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(6)]
        public virtual extern int Print([In] TxPrintMode PrintMode, [In] [MarshalAs(UnmanagedType.BStr)] string Title);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern int FileSave([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] TxPictureType PictureType);
        /// <summary>
        /// Include, exclude and replace take the same file name and page number pair and differ
        /// only by DispId 8, 9 and 10. A swapped ID would run the wrong page operation without any
        /// signature error.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(8)]
        public virtual extern int TIFFIncludePage([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(9)]
        public virtual extern int TIFFExcludePage([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(10)]
        public virtual extern int TIFFReplacePage([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(11)]
        public virtual extern int EditCopy();
        /// <summary>
        /// EditUndo and EditRedo pair with CanUndo and CanRedo further down, which let a caller
        /// check whether the step is possible before calling. The undo and redo texts come back as
        /// BSTR strings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(12)]
        public virtual extern int EditUndo();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(13)]
        public virtual extern int EditRedo();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string EditUndoText();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(15)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string EditRedoText();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(16)]
        public virtual extern int EditPasteAt([In] int X, [In] int Y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(17)]
        public virtual extern int InsertPictureAt([In] int X, [In] int Y, [In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] TxPictureType PictureType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(18)]
        public virtual extern bool CanCopy();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(19)]
        public virtual extern bool CanPaste();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(20)]
        public virtual extern bool CanUndo();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(21)]
        public virtual extern bool CanRedo();
        /// <summary>
        /// Width, height, color count and X and Y resolution are all passed by value. The
        /// resolution arguments are separate ints, so X and Y can differ.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(22)]
        public virtual extern int FileNew([In] int Width, [In] int Height, [In] TxColorCount ColorCount, [In] int ResX, [In] int ResY);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(23)]
        public virtual extern bool IsEmpty();
        /// <summary>
        /// Total is an [In, Out] ref. The caller's value goes in, whatever the component stores is
        /// copied back, and it should be read after the call. The int return value is a separate
        /// result from the count.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(24)]
        public virtual extern int ImageCountFromFile([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] TxPictureType PictureType, [In] [Out] ref int Total);
        /// <summary>
        /// PageNumber picks which image of a multi-image file to load. The numbering base is not
        /// fixed by this declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(25)]
        public virtual extern int FileOpen([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] TxPictureType PictureType, [In] int PageNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(26)]
        public virtual extern void ZoomToFit([In] TxFitMode FitMode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(27)]
        public virtual extern void Clear();
        /// <summary>
        /// TextWriteLine and TextWriteMemo share the same rectangle-plus-text signature, and only
        /// the DispIds 61 and 62 tell them apart.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(61)]
        public virtual extern int TextWriteLine([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] [MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(62)]
        public virtual extern int TextWriteMemo([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] [MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// Width and height are measured for the given BSTR text. They are separate calls, so one
        /// string is marshaled twice when both are needed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(63)]
        public virtual extern int TextCalcWidth([In] [MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(64)]
        public virtual extern int TextCalcHeight([In] [MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(65)]
        public virtual extern bool SelectionIsActive();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(66)]
        public virtual extern void SelectionRemove();
        /// <summary>
        /// Move and resize take X and Y or width and height as ints. They act on the selection the
        /// component currently holds, which SelectionRubberbandCreate below sets up.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(67)]
        public virtual extern int SelectionRubberbandMove([In] int X, [In] int Y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(68)]
        public virtual extern int SelectionRubberbandResize([In] int Width, [In] int Height);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(73)]
        public virtual extern int DrawRectangle([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(74)]
        public virtual extern int DrawLine([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(75)]
        public virtual extern int DrawPixel([In] int X, [In] int Y);
        /// <summary>
        /// Red, Green and Blue are three separate [In, Out] ref ints that the component fills back,
        /// rather than one packed color value. Initial values are passed in and then overwritten by
        /// whatever the component writes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(76)]
        public virtual extern int DrawGetPixelColor([In] int X, [In] int Y, [In] [Out] ref int Red, [In] [Out] ref int Green, [In] [Out] ref int Blue);
        /// <summary>
        /// Three accessors share DispId 77. get_ reads the font as a stdole.IFontDisp interface
        /// pointer, let_ is the by-value property put and set_ is the by-reference put, matching
        /// COM's propget, propput and propputref kinds. SpecialName marks them as accessor methods
        /// rather than ordinary members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName]
        [DispId(77)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IFontDisp")]
        public virtual extern stdole.IFontDisp get_TextFont();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName]
        [DispId(77)]
        public virtual extern void let_TextFont([In] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName]
        [DispId(77)]
        public virtual extern void set_TextFont([In] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value);
        /// <summary>
        /// DispIds do not follow declaration order: this member has ID 1 although it is declared
        /// after 77. Binding goes by ID, so the position of a declaration in the class does not
        /// decide which component member runs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1)]
        public virtual extern int EditChangeUndoRedoText([In] int TextID, [In] [MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(28)]
        public virtual extern int TextCalcFontHeight();
        /// <summary>
        /// BeenCanceled is an [In, Out] ref bool, marshaled as VARIANT_BOOL in both directions. Its
        /// value after the call is what the component wrote, so a caller must read it after the
        /// call returns, not before.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(47)]
        public virtual extern int ScannerAcquire([In] [Out] ref bool BeenCanceled);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(48)]
        public virtual extern int ScannerSelect([In] [Out] ref bool BeenCanceled);
        /// <summary>
        /// MaxWidth and MaxHeight are both returned through ref ints, alongside the separate int
        /// return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(49)]
        public virtual extern int ScannerGetDimensions([In] [Out] ref int MaxWidth, [In] [Out] ref int MaxHeight);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(54)]
        public virtual extern int DrawEllipse([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(85)]
        public virtual extern int EditUndoRedoSaveNow([In] [MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// TagValue is a ref BSTR. The caller's string is marshaled in and the component's string
        /// replaces it in the same variable when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(98)]
        public virtual extern int TIFFReadTag([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber, [In] int TagID, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string TagValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(90)]
        public virtual extern int PictureCrop([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(91)]
        public virtual extern int SelectionFixedSelectionCreate([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(99)]
        public virtual extern int SelectionRubberbandCreate([In] int X1, [In] int Y1, [In] int X2, [In] int Y2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(100)]
        public virtual extern int SelectionRubberbandDelete();
        /// <summary>
        /// NumberOfPages is passed by value while BeenCanceled comes back by reference, the same as
        /// in the single-page acquire.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(102)]
        public virtual extern int ScannerAcquireMultiPages([In] [Out] ref bool BeenCanceled, [In] int NumberOfPages);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(103)]
        public virtual extern void ScannerStop();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(201)]
        public virtual extern int MemorySave([In] TxPictureType PictureType);
        /// <summary>
        /// MemoryPointer and MemorySize are plain 32-bit ints, not IntPtr or arrays, so no buffer
        /// is marshaled. Only the two numbers cross the call, and the component reads memory at
        /// that address itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(202)]
        public virtual extern int MemoryOpen([In] int MemoryPointer, [In] int MemorySize, [In] int PageNumber);
        /// <summary>
        /// MemoryRelease takes no arguments, so whatever it releases is state the component keeps
        /// from earlier memory calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(203)]
        public virtual extern void MemoryRelease();
        /// <summary>
        /// RTFControlHandle is passed as a plain int. The result goes to ResultFileName in the
        /// given picture type at the requested pixel size.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(208)]
        public virtual extern int ImportFromRTFControlToFile([In] [MarshalAs(UnmanagedType.BStr)] string ResultFileName, [In] TxPictureType PictureType, [In] int PicWidth, [In] int PicHeight, [In] int RTFControlHandle);
        /// <summary>
        /// Unlike the file variant above, this overload places the imported content at X and Y
        /// inside the current picture instead of writing a file.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(209)]
        public virtual extern int ImportFromRTFControl([In] int X, [In] int Y, [In] int PicWidth, [In] int PicHeight, [In] int RTFControlHandle);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(210)]
        public virtual extern int PictureChangeRes([In] int ResX, [In] int ResY);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(211)]
        public virtual extern int PictureSharpness([In] int Level);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(212)]
        public virtual extern int PictureBrightness([In] int Level);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(213)]
        public virtual extern bool PrintSetup();
        /// <summary>
        /// The rectangle X1, Y1 to X2, Y2 and the target KDImageControl are all plain ints, so the
        /// target is identified by a number rather than an object reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(214)]
        public virtual extern int ExportToKDImage([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int KDImageControl);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(222)]
        public virtual extern int FileSaveSelection([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] TxPictureType PictureType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(223)]
        public virtual extern int MemorySaveSelection([In] TxPictureType PictureType);
        /// <summary>
        /// Like MemoryOpen, the source buffer is given as an int address and int size, and the
        /// picture is placed at X and Y.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(224)]
        public virtual extern int MemoryInsertPictureAt([In] int X, [In] int Y, [In] int MemoryPointer, [In] int MemorySize);
        /// <summary>
        /// CapValue is an [In, Out] ref int that carries the requested capability's value back.
        /// Which capability is chosen by the TxPrintCaps enum value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(225)]
        public virtual extern int PrintGetCapability([In] TxPrintCaps PrintCap, [In] [Out] ref int CapValue);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(230)]
        public virtual extern int ConvertColorCount([In] TxColorCount NewColor);
        /// <summary>
        /// ZoomLevel is a float, unlike the int coordinates beside it, so fractional zoom factors
        /// can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(231)]
        public virtual extern void ZoomToPoint([In] float ZoomLevel, [In] int X, [In] int Y);
        /// <summary>
        /// LastPage is sent as a VARIANT_BOOL with each page call, so a caller printing several
        /// pages signals on the final call that the job is complete.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(232)]
        public virtual extern int PrintDocPage([In] TxPrintMode PrintMode, [In] [MarshalAs(UnmanagedType.BStr)] string Title, [In] bool LastPage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(233)]
        public virtual extern void PrintAbort();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(234)]
        public virtual extern int MemoryAppend();
        /// <summary>
        /// Same count pattern as ImageCountFromFile, but the source is an int address and size
        /// instead of a file name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(235)]
        public virtual extern int ImageCountFromMemory([In] int MemoryPointer, [In] int MemorySize, [In] [Out] ref int Total);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(236)]
        public virtual extern int Flip([In] bool Horiz, [In] bool Vert);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(239)]
        public virtual extern int DrawFill([In] int X, [In] int Y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(241)]
        public virtual extern int TIFFExtraDataAdd([In] [MarshalAs(UnmanagedType.BStr)] string DataDesc, [In] int DataPointer, [In] int DataSize);
        /// <summary>
        /// DataDesc, DataPointer and DataSize all come back by reference. DataPointer is an int
        /// address, the same form TIFFExtraDataDeallocPointer below accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(242)]
        public virtual extern int TIFFExtraDataReadFromFile([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber, [In] int DataIndex, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string DataDesc, [In] [Out] ref int DataPointer, [In] [Out] ref int DataSize);
        /// <summary>
        /// This reads entry DataIndex from the loaded picture rather than from a file, returning
        /// the same three values as the file variant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(243)]
        public virtual extern int TIFFExtraDataRead([In] int DataIndex, [In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string DataDesc, [In] [Out] ref int DataPointer, [In] [Out] ref int DataSize);
        /// <summary>
        /// Takes the address as an int, matching the DataPointer values that the extra-data read
        /// methods return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(244)]
        public virtual extern void TIFFExtraDataDeallocPointer([In] int DataPointer);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(245)]
        public virtual extern int TIFFExtraDataRemove([In] int DataIndex);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(246)]
        public virtual extern void TIFFExtraDataRemoveAll();
        /// <summary>
        /// Total returns through a ref int, and the file-based variant below adds a file name and
        /// page number.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(247)]
        public virtual extern int TIFFExtraDataCount([In] [Out] ref int Total);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(248)]
        public virtual extern int TIFFExtraDataCountFromFile([In] [MarshalAs(UnmanagedType.BStr)] string FileName, [In] int PageNumber, [In] [Out] ref int Total);
        /// <summary>
        /// Both a printer index and a printer name are passed in a single call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(249)]
        public virtual extern int PrintSetPrinterIndex([In] int PrinterIndex, [In] [MarshalAs(UnmanagedType.BStr)] string PrinterName);
        /// <summary>
        /// The index goes in and the printer name comes back as a BSTR converted to a managed
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(250)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string PrintGetPrinterName([In] int PrinterIndex);
        /// <summary>
        /// Each extern event maps its add and remove to the runtime's connection-point support for
        /// IKDImageEvents. Adding a handler lets the runtime connect a sink to the component, and
        /// the delegate runs when the control raises that event.
        /// </summary>
        public virtual extern event IKDImageEvents_OnZoomChangeEventHandler OnZoomChange;
        public virtual extern event IKDImageEvents_OnSelectionChangeEventHandler OnSelectionChange;
        public virtual extern event IKDImageEvents_OnImageMouseMoveEventHandler OnImageMouseMove;
        public virtual extern event IKDImageEvents_OnImageMouseDownEventHandler OnImageMouseDown;
        public virtual extern event IKDImageEvents_OnImageMouseUpEventHandler OnImageMouseUp;
        public virtual extern event IKDImageEvents_OnEditChangeEventHandler OnEditChange;
        public virtual extern event IKDImageEvents_OnMouseActionAutoChangeEventHandler OnMouseActionAutoChange;
        public virtual extern event IKDImageEvents_OnScannerPageAcquiredEventHandler OnScannerPageAcquired;
        public virtual extern event IKDImageEvents_OnPictureChangeEventHandler OnPictureChange;
        /// <summary>
        /// The handler's delegate type fixes the parameters the component's event supplies. A
        /// handler whose signature differs from IKDImageEvents_OnCustomMouseActionEventHandler
        /// cannot be attached.
        /// </summary>
        public virtual extern event IKDImageEvents_OnCustomMouseActionEventHandler OnCustomMouseAction;
    }
}
