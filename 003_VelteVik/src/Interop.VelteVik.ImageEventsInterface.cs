#pragma warning disable CS1591

namespace VelteVik
{
    using System.Runtime.InteropServices;
    using global::System;
    
    
    /// <summary>
    /// ComImport with this GUID binds the interface to an existing COM definition instead of a new
    /// one. InterfaceIsIDispatch makes calls arrive through IDispatch::Invoke keyed by DispId, so
    /// declaration order here does not matter. DispIds run 1, 5, 6, 7, 8, 2, 3, 4, 201, 202 in
    /// declaration order. Changing a DispId, but not moving a method, stops that event from
    /// reaching its handler.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8537E88C-DDD8-4DB3-9A6C-FAFF96A3CA80")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IKDImageEvents
    {
        
        /// <summary>
        /// The zoom level arrives as a single-precision float, passed in by value; the marked In
        /// parameters are never written back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void OnZoomChange([System.Runtime.InteropServices.InAttribute()] float Zoom);
        
        /// <summary>
        /// DispId 5, although declared second; the selection arrives as two coordinate pairs, X1,Y1
        /// and X2,Y2, as plain ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void OnSelectionChange([System.Runtime.InteropServices.InAttribute()] int X1, [System.Runtime.InteropServices.InAttribute()] int Y1, [System.Runtime.InteropServices.InAttribute()] int X2, [System.Runtime.InteropServices.InAttribute()] int Y2);
        
        /// <summary>
        /// Shift, X and Y arrive as plain ints with no enum or range constraining them here, so any
        /// flag decoding falls to the handler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void OnImageMouseMove([System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
        
        /// <summary>
        /// Same shape as OnImageMouseUp, with DispIds 7 and 8, so a handler written for one matches
        /// the other's signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void OnImageMouseDown([System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void OnImageMouseUp([System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
        
        /// <summary>
        /// The change kind is typed as the TxChangeType enum, so the incoming integer value is
        /// exposed as that enum even if it matches no named member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void OnEditChange([System.Runtime.InteropServices.InAttribute()] TxChangeType ChangeType);
        
        /// <summary>
        /// The first six members carry PreserveSig together with InternalCall; this one and the
        /// three after it carry InternalCall only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void OnMouseActionAutoChange();
        
        /// <summary>
        /// Two ints are passed, PageNumber and PagesRemain; nothing here relates them or limits
        /// their range.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void OnScannerPageAcquired([System.Runtime.InteropServices.InAttribute()] int PageNumber, [System.Runtime.InteropServices.InAttribute()] int PagesRemain);
        
        /// <summary>
        /// DispIds 201 and 202 sit apart from the 1 to 8 block; over IDispatch the bool parameter
        /// travels as a COM VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        void OnPictureChange([System.Runtime.InteropServices.InAttribute()] bool IsPictureChanged);
        
        /// <summary>
        /// Same four-int coordinate shape as OnSelectionChange, so the two can share a handler
        /// body.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        void OnCustomMouseAction([System.Runtime.InteropServices.InAttribute()] int X1, [System.Runtime.InteropServices.InAttribute()] int Y1, [System.Runtime.InteropServices.InAttribute()] int X2, [System.Runtime.InteropServices.InAttribute()] int Y2);
    }
    
    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM exposure. Each one's name is the
    /// interface name plus the method name, and its parameters match that method exactly.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnCustomMouseActionEventHandler([System.Runtime.InteropServices.InAttribute()] int X1, [System.Runtime.InteropServices.InAttribute()] int Y1, [System.Runtime.InteropServices.InAttribute()] int X2, [System.Runtime.InteropServices.InAttribute()] int Y2);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnEditChangeEventHandler([System.Runtime.InteropServices.InAttribute()] TxChangeType ChangeType);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnImageMouseDownEventHandler([System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnImageMouseMoveEventHandler([System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnImageMouseUpEventHandler([System.Runtime.InteropServices.InAttribute()] int Button, [System.Runtime.InteropServices.InAttribute()] int Shift, [System.Runtime.InteropServices.InAttribute()] int X, [System.Runtime.InteropServices.InAttribute()] int Y);
    
    /// <summary>
    /// The only parameterless delegate, matching OnMouseActionAutoChange.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnMouseActionAutoChangeEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnPictureChangeEventHandler([System.Runtime.InteropServices.InAttribute()] bool IsPictureChanged);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnScannerPageAcquiredEventHandler([System.Runtime.InteropServices.InAttribute()] int PageNumber, [System.Runtime.InteropServices.InAttribute()] int PagesRemain);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnSelectionChangeEventHandler([System.Runtime.InteropServices.InAttribute()] int X1, [System.Runtime.InteropServices.InAttribute()] int Y1, [System.Runtime.InteropServices.InAttribute()] int X2, [System.Runtime.InteropServices.InAttribute()] int Y2);
    
    /// <summary>
    /// Mirrors OnZoomChange, carrying the zoom level as a float.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IKDImageEvents_OnZoomChangeEventHandler([System.Runtime.InteropServices.InAttribute()] float Zoom);
}
