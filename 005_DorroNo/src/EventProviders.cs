/*
 * Connects .NET event handlers to a COM object's outgoing event interfaces through the standard
 * connection-point protocol, with one provider class per event interface. The first handler added
 * makes a provider look up its connection point on the wrapped container by interface GUID. Each
 * added handler gets its own new sink helper, which is advised on that connection point and then
 * kept in a list with its cookie and delegate. Removing a handler finds the first matching helper,
 * unadvises it and drops it from the list. When the last helper of any event goes, the connection
 * point is released and the provider returns to its unconnected state.
 */
namespace DorroNo
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class IKDSpeakEvents_EventProvider : IKDSpeakEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and used only by Init, so the container is not queried until
        /// the first handler is added.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One helper per added handler. It is null before the first add and again after the last
        /// remove, which is why remove checks it for null.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means no connection is held. Each add checks it to decide whether Init must run
        /// first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the event interface and creates an empty helper list,
        /// so the provider is ready for Advise calls.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            // The sixteen bytes form the interface ID of the outgoing event interface this
            // provider subscribes to. Changing them makes the container look for a different
            // source interface.
            Guid gEvent = new Guid(new byte[] { 0xeb, 0xdc, 0x67, 2, 0xd3, 20, 0x63, 0x4e, 170, 0x68, 0x41, 0xaf, 0x7c, 0xd5, 0x93, 10 });
            // The ComTypes declaration returns void, so a failed lookup surfaces as an exception.
            // In that case m_ConnectionPoint stays null and the next add runs Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref gEvent, out pCP);
            m_ConnectionPoint = (IConnectionPoint)pCP;
            // A fresh list is made on each Init, so after a full release the bookkeeping restarts
            // empty.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Adding a handler lazily connects, advises a new sink helper and records it. Each call
        /// creates a separate connection, so adding the same handler twice makes two helpers and
        /// two callbacks per event.
        /// </summary>
        public void add_OnSpeakState(IKDSpeakEvents_OnSpeakStateEventHandler eventHandler)
        {
            // Locking the provider instance serializes add and remove, so the null checks, Init
            // and list changes can't interleave between threads.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDSpeakEvents_SinkHelper eventSinkHelper = new IKDSpeakEvents_SinkHelper();
                int dwCookie = 0;
                // The COM object returns a cookie that identifies this one connection. Unadvise
                // later needs that cookie, so it is stored on the helper.
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnSpeakStateDelegate = eventHandler;
                // The helper is listed only after Advise succeeds, so an Advise that throws leaves
                // no entry to unadvise later.
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Unsubscribes the first helper whose delegate equals the given handler. A handler that
        /// was never added, or a call before any add, changes nothing.
        /// </summary>
        public void remove_OnSpeakState(IKDSpeakEvents_OnSpeakStateEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read before RemoveAt. This stays correct only because the loop
                    // breaks right after the removal.
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDSpeakEvents_SinkHelper eventSinkHelper = (IKDSpeakEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate equality compares target and method, so a separately created
                        // delegate for the same method on the same object still matches.
                        if (eventSinkHelper.m_OnSpeakStateDelegate != null && eventSinkHelper.m_OnSpeakStateDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // A count of one means the list held only this helper. For example,
                            // after two adds the first remove sees 2 and keeps the connection, and
                            // the second sees 1 and releases it. Nulling both fields makes the
                            // next add run Init again.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The cast throws if the object does not implement IConnectionPointContainer. No COM call
        /// is made here.
        /// </summary>
        public IKDSpeakEvents_EventProvider(System.Object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }
        public void Dispose()
        {
            // Finalize is protected, so it is called through reflection on this instance, which
            // runs any cleanup the finalizer does right away.
            typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            // The finalizer has just run, so the collector is told not to run it a second time.
            GC.SuppressFinalize(this);
        }
    }
    internal sealed partial class IKDListenEvents_EventProvider : IKDListenEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// This one list is shared by all four events of this interface. Each helper has only the
        /// delegate field for the event it was added for.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Follows the same lookup as the speak provider, but for this provider's own event
        /// interface ID.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            Guid gEvent = new Guid(new byte[] { 0x74, 0x8e, 0xc1, 0xf5, 0xef, 0x95, 40, 0x43, 0xbd, 80, 0xb7, 0x77, 0x9d, 0xc3, 0x1a, 13 });
            m_ConnectionPointContainer.FindConnectionPoint(ref gEvent, out pCP);
            m_ConnectionPoint = (IConnectionPoint)pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each event's add method follows the same steps, setting only its own delegate field on
        /// the helper.
        /// </summary>
        public void add_OnRecognition(IKDListenEvents_OnRecognitionEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDListenEvents_SinkHelper eventSinkHelper = new IKDListenEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnRecognitionDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        public void remove_OnRecognition(IKDListenEvents_OnRecognitionEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDListenEvents_SinkHelper eventSinkHelper = (IKDListenEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Helpers added for the other three events have this field null, and the
                        // null check skips them.
                        if (eventSinkHelper.m_OnRecognitionDelegate != null && eventSinkHelper.m_OnRecognitionDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // The count covers helpers of every event in the shared list. For
                            // example, with one OnRecognition and one OnVUMeter handler, removing
                            // the first sees 2 and keeps the connection point for the other.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Shares the connection point and helper list with the other events, so it runs Init only
        /// if no handler of any event is connected.
        /// </summary>
        public void add_OnListenState(IKDListenEvents_OnListenStateEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDListenEvents_SinkHelper eventSinkHelper = new IKDListenEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnListenStateDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Matches only helpers whose listen-state delegate is set. The connection is released only
        /// if this helper was the last one of any event.
        /// </summary>
        public void remove_OnListenState(IKDListenEvents_OnListenStateEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDListenEvents_SinkHelper eventSinkHelper = (IKDListenEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (eventSinkHelper.m_OnListenStateDelegate != null && eventSinkHelper.m_OnListenStateDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a VU meter handler through its own helper and cookie on the shared connection
        /// point.
        /// </summary>
        public void add_OnVUMeter(IKDListenEvents_OnVUMeterEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDListenEvents_SinkHelper eventSinkHelper = new IKDListenEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnVUMeterDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Removes one matching VU meter helper. Helpers for the other events in the list are left
        /// alone.
        /// </summary>
        public void remove_OnVUMeter(IKDListenEvents_OnVUMeterEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDListenEvents_SinkHelper eventSinkHelper = (IKDListenEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (eventSinkHelper.m_OnVUMeterDelegate != null && eventSinkHelper.m_OnVUMeterDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Sets only the control-events field. The fax provider's control-events handler uses a
        /// different delegate type and a separate connection point.
        /// </summary>
        public void add_OnControlEvents(IKDListenEvents_OnControlEventsEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDListenEvents_SinkHelper eventSinkHelper = new IKDListenEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnControlEventsDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Same removal rule as the other events. The connection point is released only when this
        /// was the only helper left in the list.
        /// </summary>
        public void remove_OnControlEvents(IKDListenEvents_OnControlEventsEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDListenEvents_SinkHelper eventSinkHelper = (IKDListenEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (eventSinkHelper.m_OnControlEventsDelegate != null && eventSinkHelper.m_OnControlEventsDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores the container only. The connection point lookup waits until the first add of any
        /// of the four events.
        /// </summary>
        public IKDListenEvents_EventProvider(System.Object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }
        public void Dispose()
        {
            // Runs the finalizer through reflection, as the other providers do.
            typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
    internal sealed partial class IKDFaxEvents_EventProvider : IKDFaxEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by the four fax events, so its count decides when the connection point is
        /// released.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the fax event interface's connection point. A failed lookup leaves the provider
        /// unconnected so a later add can retry.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            // The interface ID of this provider's outgoing event interface, passed to
            // FindConnectionPoint.
            Guid gEvent = new Guid(new byte[] { 0x1b, 0x43, 0xde, 0x24, 0x92, 0xd6, 0xa4, 0x40, 0x84, 1, 0x18, 0xbc, 0xa6, 0xe9, 0x44, 0x92 });
            m_ConnectionPointContainer.FindConnectionPoint(ref gEvent, out pCP);
            m_ConnectionPoint = (IConnectionPoint)pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Connects lazily on the first add of any fax event, then advises a new helper for this
        /// handler.
        /// </summary>
        public void add_OnFaxState(IKDFaxEvents_OnFaxStateEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDFaxEvents_SinkHelper eventSinkHelper = new IKDFaxEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnFaxStateDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Removes one matching fax-state helper. A handler added twice needs two removes.
        /// </summary>
        public void remove_OnFaxState(IKDFaxEvents_OnFaxStateEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDFaxEvents_SinkHelper eventSinkHelper = (IKDFaxEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // The null check skips helpers added for page progress, control events or
                        // TIFF pages, which share this list.
                        if (eventSinkHelper.m_OnFaxStateDelegate != null && eventSinkHelper.m_OnFaxStateDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // The count includes helpers of all four fax events, so the release
                            // happens only when the list held this helper alone.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Each page-progress handler gets its own helper and cookie, even when the same delegate
        /// is added again.
        /// </summary>
        public void add_OnPageProgress(IKDFaxEvents_OnPageProgressEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDFaxEvents_SinkHelper eventSinkHelper = new IKDFaxEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnPageProgressDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Unadvises with the cookie saved at add time, so the COM object drops exactly that
        /// connection.
        /// </summary>
        public void remove_OnPageProgress(IKDFaxEvents_OnPageProgressEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDFaxEvents_SinkHelper eventSinkHelper = (IKDFaxEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (eventSinkHelper.m_OnPageProgressDelegate != null && eventSinkHelper.m_OnPageProgressDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handles the fax interface's control events, separately from the listen provider's event
        /// of the same name.
        /// </summary>
        public void add_OnControlEvents(IKDFaxEvents_OnControlEventsEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDFaxEvents_SinkHelper eventSinkHelper = new IKDFaxEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnControlEventsDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Only helpers with a control-events delegate can match. The others are skipped by the
        /// null check.
        /// </summary>
        public void remove_OnControlEvents(IKDFaxEvents_OnControlEventsEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDFaxEvents_SinkHelper eventSinkHelper = (IKDFaxEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (eventSinkHelper.m_OnControlEventsDelegate != null && eventSinkHelper.m_OnControlEventsDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Registers a TIFF page-received handler on the shared fax connection point.
        /// </summary>
        public void add_OnTiffFaxPageReceived(IKDFaxEvents_OnTiffFaxPageReceivedEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                IKDFaxEvents_SinkHelper eventSinkHelper = new IKDFaxEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(eventSinkHelper, out dwCookie);
                eventSinkHelper.m_dwCookie = dwCookie;
                eventSinkHelper.m_OnTiffFaxPageReceivedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(eventSinkHelper);
            }
        }

        /// <summary>
        /// Last of the fax removals. Like the others, it nulls the list after the final helper so
        /// Init runs on the next add.
        /// </summary>
        public void remove_OnTiffFaxPageReceived(IKDFaxEvents_OnTiffFaxPageReceivedEventHandler eventHandler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IKDFaxEvents_SinkHelper eventSinkHelper = (IKDFaxEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (eventSinkHelper.m_OnTiffFaxPageReceivedDelegate != null && eventSinkHelper.m_OnTiffFaxPageReceivedDelegate.Equals(eventHandler))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores the container for Init. The cast fails right away on an object that is not a
        /// connection-point container.
        /// </summary>
        public IKDFaxEvents_EventProvider(System.Object pContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }
        /// <summary>
        /// Runs the finalizer now and stops the collector from running it again.
        /// </summary>
        public void Dispose()
        {
            typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
