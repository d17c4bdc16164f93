/*
 * Bridges the COM connection-point protocol to seven .NET events for the IKDWaveEditorEvents
 * source interface. The constructor only stores the container. The first handler added to any
 * event runs Init, which looks up the connection point by the interface's IID and creates the
 * shared list of sink helpers. Every add creates a fresh IKDWaveEditorEvents_SinkHelper, advises
 * it on that one connection point, and records its cookie and the handler in it, so each
 * subscription is its own COM connection. Every remove searches the shared list for the first
 * helper holding an equal handler for that event and unadvises it; if that was the last helper of
 * any event, it releases the connection point so a later add starts over with Init. All adds and
 * removes lock on the instance.
 */
namespace DorroNo {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///The class exposing IKDWaveEditorEvents source interface functionality.
    ///</summary>
    internal sealed partial class IKDWaveEditorEvents_EventProvider : IKDWaveEditorEvents_Event, IDisposable {
        
        /// <summary>
        /// Source object cast in the constructor and queried by Init for the connection point;
        /// nothing in this class releases it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Sink helpers for all seven events together, in subscription order. It is null until the
        /// first add and null again after the last remove, so its Count spans every event, not just
        /// the one being removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point that every helper is advised on; null also serves as the
        /// not-yet-initialized state that makes an add call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called only from an add accessor, under the lock, when m_ConnectionPoint is null. It
        /// replaces m_aEventSinkHelpers with an empty list, which matches the remove accessors
        /// because they null both fields together.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pcp = null;
            // These 16 bytes are the IID of the outgoing interface the container is asked for; the
            // Guid(byte[]) constructor requires exactly 16 bytes.
            System.Guid tmp = new Guid(new byte[] {
                        120,
                        242,
                        133,
                        193,
                        68,
                        243,
                        24,
                        78,
                        167,
                        45,
                        146,
                        130,
                        98,
                        44,
                        177,
                        38});
            // With the ComTypes declaration, a failing HRESULT, such as the container not exposing
            // this interface, is thrown as an exception before m_ConnectionPoint is set, so the
            // next add tries Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pcp);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pcp));
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        ///Event OnPositionChange supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnPositionChangeEventHandler OnPositionChange {
            // Runs Init lazily, then advises a new helper. If Advise throws, the helper is never
            // added to the list. Adding the same handler twice creates two helpers with two
            // separate cookies.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    // The cookie returned here is the only handle Unadvise accepts, so it is
                    // stored on the helper before the helper goes into the list.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // The handler is attached only after Advise returns, so for a moment the
                    // helper is already connected while this field is still null.
                    sinkHelper.m_OnPositionChangeDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            // Does nothing when the list is null, meaning nothing was added or everything was
            // removed, and does nothing when no helper matches.
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        // Count is read once, which holds up because the loop breaks right after
                        // its single RemoveAt.
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // Delegate.Equals matches on the same target and method, so a
                            // separately created lambda with identical code does not match.
                            // Helpers made by other events' adds have null here and are skipped.
                            if (((sinkHelper.m_OnPositionChangeDelegate != null) 
                                        && sinkHelper.m_OnPositionChangeDelegate.Equals(value))) {
                                // Only the first match is removed, so a handler added twice needs
                                // two removes. The entry leaves the list before Unadvise runs, so
                                // if Unadvise throws, the helper is already gone from the list.
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // eventSinkCount is the size before RemoveAt, counted across all
                                // events, so 1 means the list is now empty. Example: handlers on
                                // OnPositionChange and OnEditChange give a count of 2. Removing
                                // either one keeps the connection; removing the other then sees 1
                                // and releases it.
                                if ((eventSinkCount == 1)) {
                                    // Releasing the connection point and nulling both fields
                                    // returns the object to its just-constructed state, so the
                                    // next add on any event calls Init again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        ///Event OnPositionMinChange supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnPositionMinChangeEventHandler OnPositionMinChange {
            // Same sequence as the OnPositionChange add, but it stores the handler in
            // m_OnPositionMinChangeDelegate; helpers for every event share the one list and
            // connection point.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnPositionMinChangeDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // Only helpers created by an OnPositionMinChange add have this field
                            // set, so a handler also subscribed to another event stays connected
                            // there.
                            if (((sinkHelper.m_OnPositionMinChangeDelegate != null) 
                                        && sinkHelper.m_OnPositionMinChangeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // This branch is reached only when the matched helper was the sole
                                // entry left, whatever events earlier helpers belonged to.
                                if ((eventSinkCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        ///Event OnPositionMaxChange supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnPositionMaxChangeEventHandler OnPositionMaxChange {
            // The lazy Init check repeats in every add, so whichever event is subscribed first
            // opens the connection.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnPositionMaxChangeDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // The search runs in subscription order, so among duplicates the
                            // oldest OnPositionMaxChange helper is unadvised first.
                            if (((sinkHelper.m_OnPositionMaxChangeDelegate != null) 
                                        && sinkHelper.m_OnPositionMaxChangeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Tearing down here also covers helpers of other events only in
                                // the sense that none remain; a nonzero count before removal never
                                // releases the connection.
                                if ((eventSinkCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        ///Event OnSelectionChange supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnSelectionChangeEventHandler OnSelectionChange {
            // Each OnSelectionChange subscription costs one Advise call and one list entry,
            // independent of handlers already added for other events.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnSelectionChangeDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // A handler that was never added, or was added to a different event,
                            // finds no match and leaves everything unchanged.
                            if (((sinkHelper.m_OnSelectionChangeDelegate != null) 
                                        && sinkHelper.m_OnSelectionChangeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Same last-helper test as the other events, based on the shared
                                // list's size before this removal.
                                if ((eventSinkCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        ///Event OnEditChange supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnEditChangeEventHandler OnEditChange {
            // Locking on the instance serializes this add with adds and removes of all other
            // events, since they share the list and connection point.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnEditChangeDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // Matching uses only m_OnEditChangeDelegate, so the cookie that is
                            // unadvised belongs to the helper created by the matching OnEditChange
                            // add.
                            if (((sinkHelper.m_OnEditChangeDelegate != null) 
                                        && sinkHelper.m_OnEditChangeDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // After this release, m_aEventSinkHelpers is null, so a remove
                                // that follows before any add returns at the null check.
                                if ((eventSinkCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        ///Event OnControlEvents supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnControlEventsEventHandler OnControlEvents {
            // The OnControlEvents add follows the same steps as the other adds: Init if needed,
            // Advise, record the cookie and handler, then append.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnControlEventsDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // A null handler passed to remove never matches, because helpers with
                            // a null field are skipped before Equals is called.
                            if (((sinkHelper.m_OnControlEventsDelegate != null) 
                                        && sinkHelper.m_OnControlEventsDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((eventSinkCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        ///Event OnAudioDataAfterRead supported by the <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public event DorroNo.IKDWaveEditorEvents_OnAudioDataAfterReadEventHandler OnAudioDataAfterRead {
            // The OnAudioDataAfterRead add stores the handler in m_OnAudioDataAfterReadDelegate
            // after its own connection is advised.
            add {
                lock(this) {
                    if ((m_ConnectionPoint == null)) {
                        Init();
                    }
                    IKDWaveEditorEvents_SinkHelper sinkHelper = new IKDWaveEditorEvents_SinkHelper();
                    int cookie;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnAudioDataAfterReadDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove {
                lock(this) {
                    if ((m_aEventSinkHelpers != null)) {
                        int eventSinkCount = m_aEventSinkHelpers.Count;
                        int index = 0;
                        for (; (index < eventSinkCount); index = (index + 1)) {
                            IKDWaveEditorEvents_SinkHelper sinkHelper = ((IKDWaveEditorEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                            // The first helper whose OnAudioDataAfterRead handler equals value is
                            // the one unadvised, and the loop stops there.
                            if (((sinkHelper.m_OnAudioDataAfterReadDelegate != null) 
                                        && sinkHelper.m_OnAudioDataAfterReadDelegate.Equals(value))) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // When the last helper of any event is removed here, the
                                // connection point is released and both shared fields are reset to
                                // null.
                                if ((eventSinkCount == 1)) {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }
        
        /// <summary>
        ///Creates an instance of the <see cref="DorroNo.IKDWaveEditorEvents_EventProvider"/> class.
        ///</summary>
        /// <param name="container">Container object.</param>
        public IKDWaveEditorEvents_EventProvider(object container) {
            // The cast makes any object that does not implement IConnectionPointContainer fail
            // here with InvalidCastException rather than on the first add; for a COM object the
            // cast performs a QueryInterface.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        ///Releases all the managed and unmanaged resources used by this instance of the 
        ///        <see cref='DorroNo.IKDWaveEditorEvents_EventProvider'/> class.
        ///</summary>
        public void Dispose() {
            // Object.Finalize is protected, so it is reached through reflection with NonPublic and
            // Instance flags. MethodInfo.Invoke on a virtual method dispatches to the override for
            // this instance's runtime type.
            typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            // Stops the garbage collector from running the finalizer a second time after Dispose
            // has already run it.
            System.GC.SuppressFinalize(this);
        }
    }
}
