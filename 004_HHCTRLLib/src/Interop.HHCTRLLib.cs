/*
 * Declares managed bindings for a COM control: three creatable classes that expose the same
 * methods of IHHCtrl, a dispatch-only event interface with a single Click(string) callback, and
 * the delegate type that carries that callback. Every imported method is extern with no body, so
 * the runtime forwards each call to the COM object; BStr marshaling turns managed strings into COM
 * strings. Going the other way, _HHCtrlEvents_SinkHelper takes Click calls that arrive on
 * _HHCtrlEvents and hands them to whatever delegate is stored in it.
 */
namespace HHCTRLLib {
    /// <summary>
    /// Flags the sink as hidden. ClassInterfaceType.None means no class interface is generated for
    /// it, so COM reaches it only through the interfaces it implements, here _HHCtrlEvents.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _HHCtrlEvents_SinkHelper : _HHCtrlEvents {
        /// <summary>
        /// The handler that Click forwards to. A null value means no one is listening, and Click
        /// then does nothing.
        /// </summary>
        public _HHCtrlEvents_ClickEventHandler m_ClickDelegate;
        /// <summary>
        /// Starts at 0 and is public so outside code can store a value in it; nothing in this file
        /// reads it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Passes the string on unchanged to the stored delegate. With no delegate, the incoming
        /// event is dropped without error.
        /// </summary>
        public void Click(string a) {
            if ((this.m_ClickDelegate != null)) {
                this.m_ClickDelegate(a);
            }
        }
        
        /// <summary>
        /// Being internal, only code in this assembly can create a sink. Zero and null are also the
        /// field defaults, so these assignments set no other state.
        /// </summary>
        internal _HHCtrlEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ClickDelegate = null;
        }
    }
    
    /// <summary>
    /// ComImport makes the runtime create the COM class named by this GUID when the class is
    /// instantiated. ComSourceInterfaces names _HHCtrlEvents as the outgoing interface, written as
    /// a list ending in two nulls. The TypeLibType value 2 is TypeLibTypeFlags.FCanCreate.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("52A2AAAE-085D-4187-97EA-8C30DB990436")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("HHCTRLLib._HHCtrlEvents\0\0")]
    public class HHCtrlClass : IHHCtrl, HHCtrl, _HHCtrlEvents_Event {
        // The name Click belongs to the event here, so the Click method is reached through IHHCtrl.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        extern void IHHCtrl.Click();
        
        /// <summary>
        /// The add and remove accessors have no body here; the runtime supplies them to attach
        /// handlers of the delegate type at the end of the file.
        /// </summary>
        public virtual extern event _HHCtrlEvents_ClickEventHandler Click;
        
        /// <summary>
        /// Each DispId here must equal the one on the same-named IHHCtrl member, so HHClick stays 9
        /// and Print stays 6. A late-bound call picks its method by that number, not by its name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void HHClick();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Print();
        
        /// <summary>
        /// The URL is sent as a BStr; this class passes it through without checking it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void syncURL([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUrl);
        
        /// <summary>
        /// ComAliasName keeps the type library's alias names, while the managed signature uses uint
        /// for the first argument and int for the second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void TCard([System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.UINT_PTR")] uint wParam, [System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.LONG_PTR")] int lParam);
        
        /// <summary>
        /// The two strings go out as BStr. The margins are signed ints and the two colours are
        /// unsigned ints, passed through unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void TextPopup([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFont, int horzMargins, int vertMargins, uint clrForeground, uint clrBackground);
    }
    
    /// <summary>
    /// 4160 is 4096 plus 64, that is FDispatchable plus FDual. With no InterfaceType attribute the
    /// interface is dual, so its vtable slots follow this declaration order; reordering members
    /// would send early-bound calls to the wrong method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("ADB880A1-D8FF-11CF-9377-00AA003B7A11")]
    public interface IHHCtrl {
        /// <summary>
        /// DispId 5 is the number that HHCtrlClass, OldHHCtrl1Class and OldHHCtrl2Class all use for
        /// their explicit IHHCtrl.Click.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Click();
        
        /// <summary>
        /// DispId 9 comes after the others in value but sits second in the vtable, because slot
        /// order follows declaration, not DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void HHClick();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void Print();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void syncURL([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUrl);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void TCard([System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.UINT_PTR")] uint wParam, [System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.LONG_PTR")] int lParam);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void TextPopup([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFont, int horzMargins, int vertMargins, uint clrForeground, uint clrBackground);
    }
    
    /// <summary>
    /// Has the same members and DispIds as HHCtrlClass. Only its GUID and second interface differ,
    /// so a different COM class is created behind the same calls.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("ADB880A6-D8FF-11CF-9377-00AA003B7A11")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("HHCTRLLib._HHCtrlEvents\0\0")]
    public class OldHHCtrl1Class : IHHCtrl, OldHHCtrl1, _HHCtrlEvents_Event {
        /// <summary>
        /// Implemented explicitly for the same reason as in HHCtrlClass, because the event in this
        /// class is also named Click.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        extern void IHHCtrl.Click();
        
        /// <summary>
        /// Handlers attached here receive the _HHCtrlEvents Click string, as they do on
        /// HHCtrlClass.
        /// </summary>
        public virtual extern event _HHCtrlEvents_ClickEventHandler Click;
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void HHClick();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Print();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void syncURL([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUrl);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void TCard([System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.UINT_PTR")] uint wParam, [System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.LONG_PTR")] int lParam);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void TextPopup([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFont, int horzMargins, int vertMargins, uint clrForeground, uint clrBackground);
    }
    
    /// <summary>
    /// A third creatable class with the same members, bound to its own GUID and to the OldHHCtrl2
    /// interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("41B23C28-488E-4E5C-ACE2-BB0BBABE99E8")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("HHCTRLLib._HHCtrlEvents\0\0")]
    public class OldHHCtrl2Class : IHHCtrl, OldHHCtrl2, _HHCtrlEvents_Event {
        /// <summary>
        /// Click is again reachable only through IHHCtrl, because the event takes the name Click.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        extern void IHHCtrl.Click();
        
        public virtual extern event _HHCtrlEvents_ClickEventHandler Click;
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void HHClick();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Print();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern void syncURL([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUrl);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void TCard([System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.UINT_PTR")] uint wParam, [System.Runtime.InteropServices.ComAliasNameAttribute("HHCTRLLib.LONG_PTR")] int lParam);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void TextPopup([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFont, int horzMargins, int vertMargins, uint clrForeground, uint clrBackground);
    }
    
    /// <summary>
    /// InterfaceIsIDispatch means callbacks on this interface arrive through IDispatch::Invoke by
    /// DispId, not through vtable slots. 4096 is FDispatchable alone.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.GuidAttribute("ADB880A3-D8FF-11CF-9377-00AA003B7A11")]
    [System.Reflection.DefaultMember("Click")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    public interface _HHCtrlEvents {
        
        /// <summary>
        /// PreserveSig stops the runtime from turning a failing HRESULT into an exception. DispId
        /// 0, together with the DefaultMember attribute, makes Click the interface's default
        /// member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        void Click([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamString);
    }
    
    /// <summary>
    /// ComVisible(false) keeps this delegate out of anything exported to COM. Its single BStr
    /// string parameter matches _HHCtrlEvents.Click, so the sink can forward the argument as it is.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _HHCtrlEvents_ClickEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamString);
}
