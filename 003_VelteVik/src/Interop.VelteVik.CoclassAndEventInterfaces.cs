namespace VelteVik {
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface: it carries the id of its default interface IKDImage and joins it with
    /// the events, so that "new KDImage()" creates KDImageClass.
    /// </summary>
    [ComImport()]
    [Guid("1CA76003-2FC8-481D-ACFE-5C0DDB6A3048")]
    [CoClass(typeof(KDImageClass))]
    public interface KDImage : IKDImage, IKDImageEvents_Event {
    }

    /// <summary>
    /// The events of IKDImageEvents as .NET events; the runtime hooks them up through the provider
    /// named here.
    /// </summary>
    [ComEventInterface(typeof(IKDImageEvents), typeof(IKDImageEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IKDImageEvents_Event {
        event IKDImageEvents_OnZoomChangeEventHandler OnZoomChange;
        event IKDImageEvents_OnSelectionChangeEventHandler OnSelectionChange;
        event IKDImageEvents_OnImageMouseMoveEventHandler OnImageMouseMove;
        event IKDImageEvents_OnImageMouseDownEventHandler OnImageMouseDown;
        event IKDImageEvents_OnImageMouseUpEventHandler OnImageMouseUp;
        event IKDImageEvents_OnEditChangeEventHandler OnEditChange;
        event IKDImageEvents_OnMouseActionAutoChangeEventHandler OnMouseActionAutoChange;
        event IKDImageEvents_OnScannerPageAcquiredEventHandler OnScannerPageAcquired;
        event IKDImageEvents_OnPictureChangeEventHandler OnPictureChange;
        event IKDImageEvents_OnCustomMouseActionEventHandler OnCustomMouseAction;
    }
}
