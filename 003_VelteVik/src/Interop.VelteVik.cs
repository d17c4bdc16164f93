/*
 * Connects a COM image component's IKDImageEvents connection point to .NET delegates, and lists
 * the numeric result codes that component can report. Subscribing through
 * IKDImageEvents_EventProvider creates one IKDImageEvents_SinkHelper per handler, advises it on
 * the connection point and keeps it in a single list shared by all ten event kinds. The COM source
 * then calls the helper's interface methods, and each one forwards to its stored delegate if that
 * delegate is set. The connection point is looked up on the first subscription and released when
 * the last helper of any kind is removed; the next subscription after that looks it up again.
 * Every add_ and remove_ method locks on the provider instance, so subscriptions and removals run
 * one at a time.
 */
namespace VelteVik {
    using System;
    using System.Runtime;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The members are plain ints: the KERROR names are negative and the KFXERROR names positive.
    /// The numbering has gaps, so codes can't be walked by adding one. A value the component
    /// returns that isn't listed here still casts to ErrorCodes, but Enum.IsDefined reports false
    /// for it.
    /// </summary>
    [GuidAttribute("54F44FF5-440A-4E98-999D-1BD458E0E736")]
    public enum ErrorCodes {
        
        KERROR_FILE_ACCESS_DENIED = -100,
        
        KERROR_FILE_NETWORK_ERROR = -98,
        
        KERROR_FILE_NOT_FOUND = -97,
        
        KERROR_FILE_SHARING_VIOLATION = -96,
        
        KERROR_FILE_TOO_MANY_OPEN_FILES = -95,
        
        KERROR_FILE_INVALID_NAME = -94,
        
        KERROR_FILE_IO_FAIL = -93,
        
        KERROR_FILE_CANNOT_WRITE = -92,
        
        /// <summary>
        /// No member uses -91 or -99, so the file-related block from -100 to -88 is not contiguous.
        /// </summary>
        KERROR_FILE_ALLOC = -90,
        
        KERROR_FILE_CANNOT_OPEN = -89,
        
        KERROR_FILE_EMPTY = -88,
        
        KERROR_DISK_FULL = -51,
        
        KERROR_NO_MEM = -50,
        
        KERROR_INVALID_ARGUMENT = -10,
        
        KERROR_OPERATION_FAILED = -1,
        
        /// <summary>
        /// This member and KFXERROR_IMAGE_EXPIRED both equal 299. A code of 299 can't tell them
        /// apart, comparisons against either name match it, and Enum.ToString on that value may
        /// return either name.
        /// </summary>
        KFXERROR_FAX_EDITOR_EXPIRED = 299,
        
        KFXERROR_IMAGE_EXPIRED = 299,
        
        /// <summary>
        /// The KFXERROR codes start at 400 apart from the shared 299. Between here and 455 several
        /// values, such as 402, 414 or 421, have no member.
        /// </summary>
        KFXERROR_FILE_UNSUPPORTED_COMPRESSION = 400,
        
        KFXERROR_FILE_NOT_TIFF_FILE = 401,
        
        KFXERROR_FILE_INVALID_EXTENSION = 403,
        
        KFXERROR_NO_SELECTION = 410,
        
        KFXERROR_CLIPBOARD_FORMAT = 411,
        
        KFXERROR_NO_UNDO_REDO = 412,
        
        KFXERROR_NO_IMAGE = 413,
        
        KFXERROR_INSERT_PICTURE_EMPTY = 416,
        
        KFXERROR_UNKNOWN_FORMAT = 419,
        
        KFXERROR_BMP_INVALID = 420,
        
        KFXERROR_JPEG_INVALID = 422,
        
        KFXERROR_TIFF_READING = 429,
        
        KFXERROR_TIFF_WRITING = 430,
        
        KFXERROR_TIFF_INVALID = 431,
        
        KFXERROR_PRINTING_IN_PROGRESS = 440,
        
        KFXERROR_SCAN_LOAD_DLL_FAILED = 450,
        
        KFXERROR_SCAN_OPEN_FAILED = 451,
        
        KFXERROR_TIFF_COMPRESSION_INVALID = 455,
    }
    
    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so COM sees this object only
    /// through the interfaces it implements, here IKDImageEvents. FHidden keeps the type out of
    /// type-library browsers.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    public sealed class IKDImageEvents_SinkHelper : IKDImageEvents {
        
        /// <summary>
        /// Each helper normally carries just one of these ten delegate fields, set by the
        /// provider's matching add_ method. The rest stay null, so the COM source can call any
        /// event on any advised helper and only the subscribed one does anything.
        /// </summary>
        public IKDImageEvents_OnZoomChangeEventHandler m_OnZoomChangeDelegate;
        
        public IKDImageEvents_OnSelectionChangeEventHandler m_OnSelectionChangeDelegate;
        
        public IKDImageEvents_OnImageMouseMoveEventHandler m_OnImageMouseMoveDelegate;
        
        public IKDImageEvents_OnImageMouseDownEventHandler m_OnImageMouseDownDelegate;
        
        public IKDImageEvents_OnImageMouseUpEventHandler m_OnImageMouseUpDelegate;
        
        public IKDImageEvents_OnEditChangeEventHandler m_OnEditChangeDelegate;
        
        public IKDImageEvents_OnMouseActionAutoChangeEventHandler m_OnMouseActionAutoChangeDelegate;
        
        public IKDImageEvents_OnScannerPageAcquiredEventHandler m_OnScannerPageAcquiredDelegate;
        
        public IKDImageEvents_OnPictureChangeEventHandler m_OnPictureChangeDelegate;
        
        public IKDImageEvents_OnCustomMouseActionEventHandler m_OnCustomMouseActionDelegate;
        
        /// <summary>
        /// Holds the cookie returned by IConnectionPoint.Advise for this helper. The provider
        /// passes it back to Unadvise when the handler is removed, so it must not be changed while
        /// the helper is advised.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called by the COM source through IKDImageEvents on every advised helper. The null check
        /// drops the call on helpers created for other events; the float reaches the delegate
        /// unchanged.
        /// </summary>
        public void OnZoomChange(float a) {
            if ((m_OnZoomChangeDelegate != null)) {
                m_OnZoomChangeDelegate(a);
            }
        }
        
        /// <summary>
        /// The four ints are forwarded in the order received. Nothing here checks or converts them,
        /// so any ranges come from the COM source.
        /// </summary>
        public void OnSelectionChange(int a, int b, int c, int d) {
            if ((m_OnSelectionChangeDelegate != null)) {
                m_OnSelectionChangeDelegate(a, b, c, d);
            }
        }
        
        /// <summary>
        /// Same forwarding pattern with three ints: a helper whose mouse-move delegate is null
        /// ignores the call.
        /// </summary>
        public void OnImageMouseMove(int a, int b, int c) {
            if ((m_OnImageMouseMoveDelegate != null)) {
                m_OnImageMouseMoveDelegate(a, b, c);
            }
        }
        
        /// <summary>
        /// Mouse-down and mouse-up carry the same four-int shape, but each checks only its own
        /// field. A helper subscribed to one never fires the other.
        /// </summary>
        public void OnImageMouseDown(int a, int b, int c, int d) {
            if ((m_OnImageMouseDownDelegate != null)) {
                m_OnImageMouseDownDelegate(a, b, c, d);
            }
        }
        
        public void OnImageMouseUp(int a, int b, int c, int d) {
            if ((m_OnImageMouseUpDelegate != null)) {
                m_OnImageMouseUpDelegate(a, b, c, d);
            }
        }
        
        /// <summary>
        /// The TxChangeType value is passed through as received; this method does not check whether
        /// it names a defined member.
        /// </summary>
        public void OnEditChange(TxChangeType a) {
            if ((m_OnEditChangeDelegate != null)) {
                m_OnEditChangeDelegate(a);
            }
        }
        
        /// <summary>
        /// This event carries no data. Only the fact that the callback happened reaches the
        /// delegate.
        /// </summary>
        public void OnMouseActionAutoChange() {
            if ((m_OnMouseActionAutoChangeDelegate != null)) {
                m_OnMouseActionAutoChangeDelegate();
            }
        }
        
        /// <summary>
        /// The two ints reach the delegate in the order the COM source sends them.
        /// </summary>
        public void OnScannerPageAcquired(int a, int b) {
            if ((m_OnScannerPageAcquiredDelegate != null)) {
                m_OnScannerPageAcquiredDelegate(a, b);
            }
        }
        
        /// <summary>
        /// The bool is forwarded unchanged; true and false both reach the delegate.
        /// </summary>
        public void OnPictureChange(bool a) {
            if ((m_OnPictureChangeDelegate != null)) {
                m_OnPictureChangeDelegate(a);
            }
        }
        
        /// <summary>
        /// Forwards four ints like the mouse-button events, but through its own delegate field.
        /// </summary>
        public void OnCustomMouseAction(int a, int b, int c, int d) {
            if ((m_OnCustomMouseActionDelegate != null)) {
                m_OnCustomMouseActionDelegate(a, b, c, d);
            }
        }
        
        /// <summary>
        /// The constructor is internal, so helpers are created only inside this assembly, by the
        /// provider's add_ methods. Zero and null match the fields' defaults, so a new helper
        /// ignores every callback until the provider sets a cookie and one delegate.
        /// </summary>
        internal IKDImageEvents_SinkHelper() {
            m_dwCookie = 0;
            m_OnZoomChangeDelegate = null;
            m_OnSelectionChangeDelegate = null;
            m_OnImageMouseMoveDelegate = null;
            m_OnImageMouseDownDelegate = null;
            m_OnImageMouseUpDelegate = null;
            m_OnEditChangeDelegate = null;
            m_OnMouseActionAutoChangeDelegate = null;
            m_OnScannerPageAcquiredDelegate = null;
            m_OnPictureChangeDelegate = null;
            m_OnCustomMouseActionDelegate = null;
        }
    }
    
    /// <summary>
    /// Implements the event interface by giving each subscription its own sink object on the COM
    /// connection point. The container, the connection point and the helper list are shared by all
    /// ten event kinds, and every change to them happens under a lock on this instance.
    /// </summary>
    internal sealed class IKDImageEvents_EventProvider : IKDImageEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Set once in the constructor and used only by Init to find the connection point. It is
        /// never cleared, so the provider can look the point up again after a full release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Null until the first subscription, and null again once the last helper of any kind is
        /// removed. remove_ methods test it before doing anything, so removing before any add is a
        /// no-op.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means no connection point is held. The add_ methods use that as the signal to call
        /// Init, and remove_ methods set it back to null when the list is about to become empty.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs only while m_ConnectionPoint is null, which is true at first and after the last
        /// helper is removed. In both cases the helper list is also null, so replacing it with a
        /// new list loses no sinks.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // The Guid built from these 16 bytes selects which connection point the container
            // returns. The Guid constructor throws if the array isn't exactly 16 bytes long.
            System.Guid tmpGUID = new System.Guid(new byte[] {
                        140,
                        232,
                        55,
                        133,
                        216,
                        221,
                        179,
                        77,
                        154,
                        108,
                        250,
                        255,
                        150,
                        163,
                        202,
                        128});
            // A failing HRESULT from FindConnectionPoint becomes an exception before the fields
            // below are set. The caller's finally still releases the lock, m_ConnectionPoint stays
            // null, and the next add_ call tries Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tempConnectionPoint);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tempConnectionPoint));
            // The list is created only after the connection point is found. A failed lookup
            // therefore leaves both fields null together, which is the state the remove_ methods
            // test for.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public void add_OnZoomChange(IKDImageEvents_OnZoomChangeEventHandler handler) {
            // Locking on this serializes all twenty add_ and remove_ methods of this provider.
            // Code elsewhere that locks on the same object also waits here.
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                // Each subscription gets its own helper and its own Advise call, even if the same
                // delegate was added before. Adding one handler twice means the COM source calls
                // it twice per event.
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the delegate is stored or the helper is listed. If Advise
                // throws, the list is unchanged and the helper is dropped.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The delegate is set only after Advise returns. A callback arriving in between
                // finds the field null and is skipped rather than failing.
                helper.m_OnZoomChangeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes at most one subscription per call: the first helper in list order whose zoom
        /// delegate equals the handler. A handler added twice needs two calls to remove both.
        /// </summary>
        public void remove_OnZoomChange(IKDImageEvents_OnZoomChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // Null before the first add and after the last removal; then there is nothing to
                // unadvise, and an unknown handler is ignored without error.
                if ((m_aEventSinkHelpers != null)) {
                    // The count covers helpers of every event kind, not just zoom handlers. That
                    // is why the connection point below is released only when the whole list held
                    // a single helper.
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Delegate equality compares target and method, so a different delegate
                        // instance built from the same method and object still matches. Helpers
                        // for other events have a null zoom field and are skipped.
                        if (((helper.m_OnZoomChangeDelegate != null) 
                                    && helper.m_OnZoomChangeDelegate.Equals(handler))) {
                            // The loop breaks right after this removal, so the shifted indices and
                            // the stale count are never used again.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with a zoom handler and a picture handler subscribed, count
                            // is 2. Removing the zoom handler breaks here, and removing the
                            // picture handler later sees count 1 and releases the connection
                            // point.
                            if ((count > 1)) {
                                break;
                            }
                            // ReleaseComObject lowers the runtime wrapper's reference count on the
                            // connection point. Nulling the field next makes the next add_ call
                            // run Init and fetch a fresh one.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Resetting the list to null together with the connection point
                            // restores the state from before the first subscription.
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same lazy Init, per-subscription Advise and locking as add_OnZoomChange, but stores the
        /// handler in the selection delegate field.
        /// </summary>
        public void add_OnSelectionChange(IKDImageEvents_OnSelectionChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnSelectionChangeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Looks only at selection delegates. A zoom handler that happens to be the same method on
        /// the same object is not removed here, because the check reads only this event's field.
        /// </summary>
        public void remove_OnSelectionChange(IKDImageEvents_OnSelectionChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnSelectionChangeDelegate != null) 
                                    && helper.m_OnSelectionChangeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is 1 only when this selection helper was the sole sink of any
                            // kind. Otherwise other subscriptions still need the connection point.
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// A mouse-move subscription shares the connection point and list with the other events.
        /// The first add_ of any kind performs the Init.
        /// </summary>
        public void add_OnImageMouseMove(IKDImageEvents_OnImageMouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnImageMouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removal order is list order, so among equal handlers the earliest added is unadvised
        /// first.
        /// </summary>
        public void remove_OnImageMouseMove(IKDImageEvents_OnImageMouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnImageMouseMoveDelegate != null) 
                                    && helper.m_OnImageMouseMoveDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Other helpers still in the list keep the connection point alive.
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The handler is stored in the mouse-down field only after a successful Advise.
        /// </summary>
        public void add_OnImageMouseDown(IKDImageEvents_OnImageMouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnImageMouseDownDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches only against mouse-down delegates, using the same single-removal rule as the
        /// other remove_ methods.
        /// </summary>
        public void remove_OnImageMouseDown(IKDImageEvents_OnImageMouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnImageMouseDownDelegate != null) 
                                    && helper.m_OnImageMouseDownDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Independent of the mouse-down subscription: each needs its own add_ call and gets its
        /// own cookie.
        /// </summary>
        public void add_OnImageMouseUp(IKDImageEvents_OnImageMouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnImageMouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvise uses the cookie saved when this helper was added, so the COM source stops
        /// calling exactly this sink.
        /// </summary>
        public void remove_OnImageMouseUp(IKDImageEvents_OnImageMouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnImageMouseUpDelegate != null) 
                                    && helper.m_OnImageMouseUpDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The edit-change delegate is the only field set on this helper, so it reacts to
        /// OnEditChange callbacks alone.
        /// </summary>
        public void add_OnEditChange(IKDImageEvents_OnEditChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnEditChangeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If Unadvise throws after RemoveAt, the helper is already gone from the list and the
        /// finally releases the lock.
        /// </summary>
        public void remove_OnEditChange(IKDImageEvents_OnEditChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnEditChangeDelegate != null) 
                                    && helper.m_OnEditChangeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// This subscription receives an argument-less callback but is otherwise handled like every
        /// other add_ method.
        /// </summary>
        public void add_OnMouseActionAutoChange(IKDImageEvents_OnMouseActionAutoChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnMouseActionAutoChangeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removal of the last helper of any kind releases the connection point here as in the
        /// other remove_ methods.
        /// </summary>
        public void remove_OnMouseActionAutoChange(IKDImageEvents_OnMouseActionAutoChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnMouseActionAutoChangeDelegate != null) 
                                    && helper.m_OnMouseActionAutoChangeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Scanner-page subscriptions use the same shared connection point as the mouse and zoom
        /// events.
        /// </summary>
        public void add_OnScannerPageAcquired(IKDImageEvents_OnScannerPageAcquiredEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnScannerPageAcquiredDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only scanner-page delegates are compared. A null handler matches nothing, because the
        /// check first requires the stored field to be non-null.
        /// </summary>
        public void remove_OnScannerPageAcquired(IKDImageEvents_OnScannerPageAcquiredEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnScannerPageAcquiredDelegate != null) 
                                    && helper.m_OnScannerPageAcquiredDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The picture-change handler receives the bool forwarded by its helper's OnPictureChange.
        /// </summary>
        public void add_OnPictureChange(IKDImageEvents_OnPictureChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnPictureChangeDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// With count 1 the released connection point and the nulled list let the provider start
        /// over on the next subscription.
        /// </summary>
        public void remove_OnPictureChange(IKDImageEvents_OnPictureChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnPictureChangeDelegate != null) 
                                    && helper.m_OnPictureChangeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The last of the ten add_ methods; the same steps apply with the custom mouse-action
        /// field.
        /// </summary>
        public void add_OnCustomMouseAction(IKDImageEvents_OnCustomMouseActionEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // If this is the first sink being added, initialize
                // and advise.
                if ((m_ConnectionPoint == null)) {
                    Init();
                }
                IKDImageEvents_SinkHelper helper = new IKDImageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_OnCustomMouseActionDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches custom mouse-action delegates and releases the shared connection point only when
        /// this was the sole helper.
        /// </summary>
        public void remove_OnCustomMouseAction(IKDImageEvents_OnCustomMouseActionEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        IKDImageEvents_SinkHelper helper = ((IKDImageEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((helper.m_OnCustomMouseActionDelegate != null) 
                                    && helper.m_OnCustomMouseActionDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The cast is the only work done here. An object without IConnectionPointContainer throws
        /// InvalidCastException at once, while the connection point itself is not looked up until
        /// the first add_ call.
        /// </summary>
        public IKDImageEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Only suppresses finalization. It does not unadvise sinks or release the connection
        /// point; those are released only through the remove_ path when the last helper goes.
        /// </summary>
        public void Dispose() {
            System.GC.SuppressFinalize(this);
        }
        
        // The events of IKDImageEvents_Event, each carried by its add_ and remove_ method above.
        event IKDImageEvents_OnZoomChangeEventHandler IKDImageEvents_Event.OnZoomChange { add { add_OnZoomChange(value); } remove { remove_OnZoomChange(value); } }
        /// <summary>
        /// These are explicit implementations, so callers reach them only through an
        /// IKDImageEvents_Event reference. Subscribing with += runs the same locking and Advise
        /// path as calling the add_ method directly.
        /// </summary>
        event IKDImageEvents_OnSelectionChangeEventHandler IKDImageEvents_Event.OnSelectionChange { add { add_OnSelectionChange(value); } remove { remove_OnSelectionChange(value); } }
        event IKDImageEvents_OnImageMouseMoveEventHandler IKDImageEvents_Event.OnImageMouseMove { add { add_OnImageMouseMove(value); } remove { remove_OnImageMouseMove(value); } }
        event IKDImageEvents_OnImageMouseDownEventHandler IKDImageEvents_Event.OnImageMouseDown { add { add_OnImageMouseDown(value); } remove { remove_OnImageMouseDown(value); } }
        event IKDImageEvents_OnImageMouseUpEventHandler IKDImageEvents_Event.OnImageMouseUp { add { add_OnImageMouseUp(value); } remove { remove_OnImageMouseUp(value); } }
        event IKDImageEvents_OnEditChangeEventHandler IKDImageEvents_Event.OnEditChange { add { add_OnEditChange(value); } remove { remove_OnEditChange(value); } }
        event IKDImageEvents_OnMouseActionAutoChangeEventHandler IKDImageEvents_Event.OnMouseActionAutoChange { add { add_OnMouseActionAutoChange(value); } remove { remove_OnMouseActionAutoChange(value); } }
        event IKDImageEvents_OnScannerPageAcquiredEventHandler IKDImageEvents_Event.OnScannerPageAcquired { add { add_OnScannerPageAcquired(value); } remove { remove_OnScannerPageAcquired(value); } }
        event IKDImageEvents_OnPictureChangeEventHandler IKDImageEvents_Event.OnPictureChange { add { add_OnPictureChange(value); } remove { remove_OnPictureChange(value); } }
        event IKDImageEvents_OnCustomMouseActionEventHandler IKDImageEvents_Event.OnCustomMouseAction { add { add_OnCustomMouseAction(value); } remove { remove_OnCustomMouseAction(value); } }
    }
}
