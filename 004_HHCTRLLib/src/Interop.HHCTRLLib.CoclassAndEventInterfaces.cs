namespace HHCTRLLib {
    /// <summary>
    /// Coclass interfaces of the three registrations: each carries the id of the default interface
    /// IHHCtrl and joins it with the Click event, so that "new HHCtrl()" creates HHCtrlClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("ADB880A1-D8FF-11CF-9377-00AA003B7A11")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(HHCtrlClass))]
    public interface HHCtrl : IHHCtrl, _HHCtrlEvents_Event {
    }
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("ADB880A1-D8FF-11CF-9377-00AA003B7A11")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(OldHHCtrl1Class))]
    public interface OldHHCtrl1 : IHHCtrl, _HHCtrlEvents_Event {
    }
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("ADB880A1-D8FF-11CF-9377-00AA003B7A11")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(OldHHCtrl2Class))]
    public interface OldHHCtrl2 : IHHCtrl, _HHCtrlEvents_Event {
    }
    
    /// <summary>
    /// The Click event of _HHCtrlEvents as a .NET event, with the delegate the sink helper forwards
    /// to.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(16)))]
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public interface _HHCtrlEvents_Event {
        event _HHCtrlEvents_ClickEventHandler Click;
    }
}
