/*
 * Lets .NET handlers subscribe to COM connection-point events raised by two source objects, one
 * for serial-port events and one for file-transfer events, through two classes that work the same
 * way. Each add method finds the connection point on first use, advises a new sink helper on it,
 * and keeps that helper with its cookie and delegate in a list. Each remove method finds the first
 * helper holding an equal delegate, unadvises it, and when it was the last one releases the
 * connection point and clears both fields so the next add starts over. Every add and remove locks
 * the provider instance.
 */
namespace DorroNo
{
	using System.Runtime.InteropServices;

	internal sealed partial class IKDSerialPortEvents_EventProvider : IKDSerialPortEvents_Event, System.IDisposable
	{
		/// <summary>
		/// Source object's connection-point container, set once by the constructor; Init asks it
		/// for the connection point each time the subscriber list goes from empty to non-empty.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// One sink helper per successful add call, each carrying a single delegate and its cookie;
		/// null before the first add and again after the last remove, which is why the remove
		/// methods test it for null.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Connection point the sinks are advised on; null means Init must run before the next
		/// Advise.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point and starts a fresh helper list. It is called only from add
		/// methods, under the lock, and only while m_ConnectionPoint is null, so a list that still
		/// holds subscribers is never replaced.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// Interface ID of the outgoing event interface requested from the container.
			System.Guid guid = new System.Guid(new byte[] {18, 56, 71, 63, 218, 190, 48, 65, 139, 86, 191, 255, 103, 52, 20, 137});
			// A failing HRESULT surfaces here as an exception before m_ConnectionPoint is
			// assigned, so it stays null and a later add retries the lookup.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call advises a separate sink with its own cookie, so adding the same handler twice
		/// makes two subscriptions that need two removes.
		/// </summary>
		public void add_OnTimer(IKDSerialPortEvents_OnTimerEventHandler handler)
		{
			// Locking on the instance serializes every add and remove, keeping the lazy Init, the
			// connection point and the list consistent across threads.
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDSerialPortEvents_SinkHelper sinkHelper = new IKDSerialPortEvents_SinkHelper();
				int cookie = 0;
				// Advise runs before the helper is stored: if it throws, nothing is added to the
				// list and the finally block still releases the lock.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				// The cookie is the only key Unadvise accepts, so it has to stay with the helper
				// until the matching remove.
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnTimerDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one subscription, the first helper in add order whose timer delegate
		/// equals the handler. Delegate equality compares target and method, so a new delegate
		/// built from the same method and target still matches. With no list or no match nothing
		/// changes.
		/// </summary>
		public void remove_OnTimer(IKDSerialPortEvents_OnTimerEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					// count is read before RemoveAt, so count == 1 below means the helper being
					// removed was the only one left.
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDSerialPortEvents_SinkHelper sinkHelper = (IKDSerialPortEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnTimerDelegate != null && sinkHelper.m_OnTimerDelegate.Equals(handler))
						{
							// The break right after this removal keeps the loop from indexing the
							// shortened list with the stale count.
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// Example: with one OnTimer and one OnReceiveData sink, count is 2 and
							// the connection point stays; removing the other one later sees count
							// 1 and tears down.
							if (count == 1)
							{
								// Releasing and nulling both fields returns the provider to its
								// starting state, so the next add goes through Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same subscription steps as add_OnTimer, with the handler stored in the receive-data slot
		/// of its own helper.
		/// </summary>
		public void add_OnReceiveData(IKDSerialPortEvents_OnReceiveDataEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDSerialPortEvents_SinkHelper sinkHelper = new IKDSerialPortEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnReceiveDataDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only helpers whose receive-data delegate is set, so a timer subscription with
		/// the same target is never removed here.
		/// </summary>
		public void remove_OnReceiveData(IKDSerialPortEvents_OnReceiveDataEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDSerialPortEvents_SinkHelper sinkHelper = (IKDSerialPortEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnReceiveDataDelegate != null && sinkHelper.m_OnReceiveDataDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Port-state subscription; it shares the connection point and helper list with the other
		/// serial-port events.
		/// </summary>
		public void add_OnPortState(IKDSerialPortEvents_OnPortStateEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDSerialPortEvents_SinkHelper sinkHelper = new IKDSerialPortEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnPortStateDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unsubscribes the first matching port-state handler; the connection point is released
		/// only when no helper of any event type remains.
		/// </summary>
		public void remove_OnPortState(IKDSerialPortEvents_OnPortStateEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDSerialPortEvents_SinkHelper sinkHelper = (IKDSerialPortEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnPortStateDelegate != null && sinkHelper.m_OnPortStateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Memory-variant receive subscription, advised as its own sink independent of
		/// add_OnReceiveData.
		/// </summary>
		public void add_OnReceiveDataMem(IKDSerialPortEvents_OnReceiveDataMemEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDSerialPortEvents_SinkHelper sinkHelper = new IKDSerialPortEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnReceiveDataMemDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one matching memory-variant receive handler using the cookie saved by
		/// add_OnReceiveDataMem.
		/// </summary>
		public void remove_OnReceiveDataMem(IKDSerialPortEvents_OnReceiveDataMemEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDSerialPortEvents_SinkHelper sinkHelper = (IKDSerialPortEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnReceiveDataMemDelegate != null && sinkHelper.m_OnReceiveDataMemDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Control-event subscription for the serial-port source; the handler type differs from the
		/// file provider's method of the same name.
		/// </summary>
		public void add_OnControlEvents(IKDSerialPortEvents_OnControlEventsEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDSerialPortEvents_SinkHelper sinkHelper = new IKDSerialPortEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnControlEventsDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Last-subscriber teardown here also ends every other serial-port subscription's shared
		/// state, since count covers helpers of all event types.
		/// </summary>
		public void remove_OnControlEvents(IKDSerialPortEvents_OnControlEventsEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDSerialPortEvents_SinkHelper sinkHelper = (IKDSerialPortEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnControlEventsDelegate != null && sinkHelper.m_OnControlEventsDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Casts the source object to IConnectionPointContainer; an object without that interface
		/// fails here with InvalidCastException. No COM call happens until the first add.
		/// </summary>
		public IKDSerialPortEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Invoking Finalize through reflection dispatches to the instance's most derived override,
		/// so finalization runs now; SuppressFinalize then stops the garbage collector from running
		/// it a second time.
		/// </summary>
		public void Dispose()
		{
			typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
			System.GC.SuppressFinalize(this);
		}
	}

	internal sealed partial class IKDFileEvents_EventProvider : IKDFileEvents_Event, System.IDisposable
	{
		/// <summary>
		/// Container of the file-event source, supplied by the constructor and used only by Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Helpers for all file events share this one list; null whenever there are no subscribers.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null until the first add and after the last remove; its null state drives the lazy Init
		/// call.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Same lazy setup as the serial-port provider, but requesting the file-event interface
		/// from the container.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			// Interface ID of the file-event outgoing interface.
			System.Guid guid = new System.Guid(new byte[] {112, 231, 234, 30, 193, 219, 213, 65, 155, 134, 95, 107, 51, 169, 105, 161});
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			m_ConnectionPoint = connectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Subscribes a handler for received-file validation by advising a new sink and recording
		/// its cookie.
		/// </summary>
		public void add_OnTransferValidateReceivedFile(IKDFileEvents_OnTransferValidateReceivedFileEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDFileEvents_SinkHelper sinkHelper = new IKDFileEvents_SinkHelper();
				int cookie = 0;
				// If Advise throws, the helper is discarded and the list is left as it was.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnTransferValidateReceivedFileDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Finds the first helper whose validation delegate equals the handler, unadvises it and
		/// removes it from the list.
		/// </summary>
		public void remove_OnTransferValidateReceivedFile(IKDFileEvents_OnTransferValidateReceivedFileEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					// Captured before removal; a value of 1 marks the removed helper as the last
					// subscriber of any file event.
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDFileEvents_SinkHelper sinkHelper = (IKDFileEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnTransferValidateReceivedFileDelegate != null && sinkHelper.m_OnTransferValidateReceivedFileDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count == 1)
							{
								// Clears the shared state so a later add calls Init and advises on
								// a newly looked-up connection point.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Subscribes to transfer-state events; each call creates its own sink even for a handler
		/// already added.
		/// </summary>
		public void add_OnTransferStateEvent(IKDFileEvents_OnTransferStateEventEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDFileEvents_SinkHelper sinkHelper = new IKDFileEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnTransferStateEventDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only helpers with a transfer-state delegate can match, so handlers for other file events
		/// stay advised.
		/// </summary>
		public void remove_OnTransferStateEvent(IKDFileEvents_OnTransferStateEventEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDFileEvents_SinkHelper sinkHelper = (IKDFileEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnTransferStateEventDelegate != null && sinkHelper.m_OnTransferStateEventDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Progress subscription, advised on the connection point shared with the other file
		/// events.
		/// </summary>
		public void add_OnTransferProgress(IKDFileEvents_OnTransferProgressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDFileEvents_SinkHelper sinkHelper = new IKDFileEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnTransferProgressDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes a single matching progress handler; a duplicate added earlier stays until a
		/// further remove.
		/// </summary>
		public void remove_OnTransferProgress(IKDFileEvents_OnTransferProgressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDFileEvents_SinkHelper sinkHelper = (IKDFileEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnTransferProgressDelegate != null && sinkHelper.m_OnTransferProgressDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// File-comparison progress subscription, stored in its own helper slot.
		/// </summary>
		public void add_OnFileCompProgress(IKDFileEvents_OnFileCompProgressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDFileEvents_SinkHelper sinkHelper = new IKDFileEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnFileCompProgressDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unadvises one matching comparison-progress handler, tearing down shared state if it was
		/// the last helper.
		/// </summary>
		public void remove_OnFileCompProgress(IKDFileEvents_OnFileCompProgressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDFileEvents_SinkHelper sinkHelper = (IKDFileEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnFileCompProgressDelegate != null && sinkHelper.m_OnFileCompProgressDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Control-event subscription for the file source, separate from the serial-port provider's
		/// list and connection point.
		/// </summary>
		public void add_OnControlEvents(IKDFileEvents_OnControlEventsEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
					Init();
				IKDFileEvents_SinkHelper sinkHelper = new IKDFileEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_OnControlEventsDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first matching file control-event handler; with no list or no match it does
		/// nothing.
		/// </summary>
		public void remove_OnControlEvents(IKDFileEvents_OnControlEventsEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IKDFileEvents_SinkHelper sinkHelper = (IKDFileEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (sinkHelper.m_OnControlEventsDelegate != null && sinkHelper.m_OnControlEventsDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast fails with InvalidCastException unless the source object implements
		/// IConnectionPointContainer; no COM call is made until the first add.
		/// </summary>
		public IKDFileEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Runs the instance's finalization now through a reflected, virtually dispatched Finalize
		/// call, then suppresses the garbage collector's own run.
		/// </summary>
		public void Dispose()
		{
			typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
			System.GC.SuppressFinalize(this);
		}
	}
}
