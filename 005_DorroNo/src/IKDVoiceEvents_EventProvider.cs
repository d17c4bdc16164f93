/*
 * Subscribes .NET handlers to events raised by a COM object through the standard connection point
 * mechanism. The constructor only stores the container. The first handler added to any event calls
 * Init, which finds the connection point for one fixed interface ID and starts an empty list of
 * sink helpers. Each add creates its own helper, registers it with Advise, and records the
 * returned cookie. Each remove finds the helper whose stored delegate equals the handler, calls
 * Unadvise with that cookie, and releases the connection point when that helper was the only one
 * in the list. Every add and remove locks on the provider instance, so all events share one lock,
 * one connection point and one helper list.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
namespace DorroNo
{
	/// <summary>
	/// Every event in the class uses one shared IKDVoiceEvents_SinkHelper type. Each helper has one
	/// delegate field per event, and only the field for the event it was added through is set.
	/// </summary>
	internal sealed class IKDVoiceEvents_EventProvider : DorroNo.IKDVoiceEvents_Event, System.IDisposable
	{
#region Local variables
		/// <summary>
		/// The container object passed to the constructor. Init asks it for the connection point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one helper for each live subscription, whatever event it belongs to. It is null
		/// until the first add and null again after the last helper is removed. The remove
		/// accessors check for null before using it.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means not yet connected, or released after the last remove. Each add accessor tests
		/// this field to decide whether to call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
#endregion
#region Local functions
		/// <summary>
		/// Only called from an add accessor while the lock is held and m_ConnectionPoint is null.
		/// It replaces the helper list with a new empty one.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			// The 16 bytes follow the layout of the Guid(byte[]) constructor. They identify the
			// outgoing interface whose connection point is requested.
			System.Guid guid = new System.Guid(new byte[]{0xe5,0x56,0x7e,0x5e,0x18,0xd8,0x90,0x4d,0x80,0x84,0x8a,0x65,0xe2,0x30,0x87,0x7e});
			// If the container has no connection point for this ID, the call fails and the
			// exception leaves the add accessor. In that case nothing is stored and the lock is
			// still released.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pCP;
			// The list is created only here. This is safe because Init runs only when no
			// connection exists, and then the list is either new or was set to null when the last
			// helper was removed.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}
#endregion
		/// <summary>
		/// The cast throws InvalidCastException if the object is not a connection point container.
		/// Nothing is advised until a handler is added.
		/// </summary>
		public IKDVoiceEvents_EventProvider(System.Object RCWConnectionPointContainer)
		{
			// Keeping only the container means no connection point is held while no handler is
			// attached.
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCWConnectionPointContainer;
		}
		
#region _IKDVoiceEvents Members
		/// <summary>
		/// Every event below follows this same add/remove pattern. Only the delegate field set on
		/// the helper and compared on removal differs.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnSoundStateEventHandler OnSoundState
		{
			add
			{
				// The lock is on this instance, so adds and removes on different events are
				// serialized against each other too, because they share the list and the
				// connection point.
				System.Threading.Monitor.Enter(this);
				try
				{
					// This lazily connects on the first add, and reconnects after a remove has
					// released the connection point.
					if (m_ConnectionPoint == null)
						Init();
					// Each added handler gets its own helper and its own Advise cookie. Two adds
					// of the same delegate create two independent subscriptions.
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					// If Advise throws, the helper is neither given a delegate nor added to the
					// list, so no entry is left behind.
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					// The delegate is stored after Advise returns, so only the helper's own code
					// decides what happens to callbacks that arrive before this line.
					helper.m_OnSoundStateDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			// A handler that was never added, or was added to a different event, matches nothing
			// and the call does nothing.
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						// Count is read before removal. So count == 1 below means the matched
						// helper was the only one in the list.
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							// Delegate Equals compares target and method. Only the first matching
							// helper is found, so a handler added twice needs two removes.
							if (helper.m_OnSoundStateDelegate != null && helper.m_OnSoundStateDelegate.Equals(value))
							{
								// The helper leaves the list before Unadvise. If Unadvise throws,
								// the list entry is already gone and the lock is still released by
								// finally.
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								// Example: OnSoundState and OnVUMeter handlers are attached, so
								// count is 2, and the connection point is kept for the remaining
								// one. When only one helper of any event remains, count is 1 and
								// the connection point is released.
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									// With the list set to null, later removes skip the search,
									// and the next add calls Init to rebuild both fields.
									m_aEventSinkHelpers = null;
								}
								// Leaving after the first match keeps the loop from reading past
								// the shortened list, since RemoveAt shifts later entries down.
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
		}
		/// <summary>
		/// This event uses m_OnTimerPlayDelegate on its helper. Helpers created for other events
		/// leave that field null, so they are skipped on remove.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnTimerPlayEventHandler OnTimerPlay
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					// The connection point may be shared with subscriptions on other events. It is
					// only created here if no event currently holds it.
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnTimerPlayDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnTimerPlayDelegate != null && helper.m_OnTimerPlayDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								// The release here also covers helpers of other events, because
								// the count is taken over the whole shared list.
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnTimerRecDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnTimerRecEventHandler OnTimerRec
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnTimerRecDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							// The null check skips helpers from other events before Equals is
							// called.
							if (helper.m_OnTimerRecDelegate != null && helper.m_OnTimerRecDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnSilenceDetectedDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnSilenceDetectedEventHandler OnSilenceDetected
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnSilenceDetectedDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnSilenceDetectedDelegate != null && helper.m_OnSilenceDetectedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								// The cookie returned by Advise in the add accessor is how the
								// connection point identifies which sink to drop.
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnVUMeterDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnVUMeterEventHandler OnVUMeter
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					// The helper itself is the object passed as the sink, so it receives callbacks
					// and forwards them through the delegate stored in it.
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnVUMeterDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnVUMeterDelegate != null && helper.m_OnVUMeterDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnControlEventsDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnControlEventsEventHandler OnControlEvents
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnControlEventsDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnControlEventsDelegate != null && helper.m_OnControlEventsDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnBeforeFileOpenDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnBeforeFileOpenEventHandler OnBeforeFileOpen
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnBeforeFileOpenDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnBeforeFileOpenDelegate != null && helper.m_OnBeforeFileOpenDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnDTMFDetectedDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnDTMFDetectedEventHandler OnDTMFDetected
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnDTMFDetectedDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnDTMFDetectedDelegate != null && helper.m_OnDTMFDetectedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnCustomToneDetectedDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnCustomToneDetectedEventHandler OnCustomToneDetected
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnCustomToneDetectedDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnCustomToneDetectedDelegate != null && helper.m_OnCustomToneDetectedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnVoiceDetectedDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnVoiceDetectedEventHandler OnVoiceDetected
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnVoiceDetectedDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnVoiceDetectedDelegate != null && helper.m_OnVoiceDetectedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnAudioDataAfterReadDelegate.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnAudioDataAfterReadEventHandler OnAudioDataAfterRead
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnAudioDataAfterReadDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnAudioDataAfterReadDelegate != null && helper.m_OnAudioDataAfterReadDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
		/// <summary>
		/// The same shared pattern applies, keyed on m_OnAudioDataBeforeWriteDelegate. It is the
		/// last event that shares the list and the connection point.
		/// </summary>
		public event DorroNo.IKDVoiceEvents_OnAudioDataBeforeWriteEventHandler OnAudioDataBeforeWrite
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
						Init();
					DorroNo.IKDVoiceEvents_SinkHelper helper = new DorroNo.IKDVoiceEvents_SinkHelper();
					int cookie = 0;
					m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_OnAudioDataBeforeWriteDelegate = value;
					m_aEventSinkHelpers.Add(helper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int count = m_aEventSinkHelpers.Count;
						for (int index = 0; index < count; index++)
						{
							DorroNo.IKDVoiceEvents_SinkHelper helper = (DorroNo.IKDVoiceEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (helper.m_OnAudioDataBeforeWriteDelegate != null && helper.m_OnAudioDataBeforeWriteDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count == 1)
								{ // When removing the last event handler, release the connection point
									System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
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
		}
#endregion
		/// <summary>
		/// Dispose does not touch the helper list or the connection point fields directly. Any
		/// handlers still attached stay advised unless the invoked Finalize logic handles them.
		/// </summary>
		public void Dispose()
		{
			// This looks up the non-public instance Finalize method declared on System.Object by
			// reflection and invokes it on this instance with no arguments.
			typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
			// This runs after the explicit finalize call, so the garbage collector does not queue
			// this instance for finalization again.
			System.GC.SuppressFinalize(this);
		}
	}
}
