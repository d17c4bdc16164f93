/*
 * Manages COM event subscriptions for a phone event source, exposing each event as a pair of add
 * and remove methods. The constructor only stores the connection-point container. The first add
 * call runs Init, which looks up the connection point and creates the helper list. Each add then
 * advises a new sink helper that carries one handler and its cookie. Each remove finds the first
 * helper holding an equal handler for its event, unadvises it, and tears the connection down when
 * that helper was the last entry of any kind, so the next add starts over. All add and remove
 * calls lock on the provider instance itself.
 */
using System;
using System.Runtime.InteropServices;
namespace DorroNo
{

		// Event provider class
		internal sealed partial class IKDPhoneEvents_EventProvider : IKDPhoneEvents_Event, IDisposable
		{
			/// <summary>
			/// Set once by the constructor and never cleared. Init asks it for the connection point
			/// again every time the subscription state has been torn down and rebuilt.
			/// </summary>
			private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
			/// <summary>
			/// Untyped list of IKDPhoneEvents_SinkHelper entries, one per successful add call,
			/// whatever the event. It is null until the first add runs Init and goes back to null
			/// when its last entry is removed. Remove methods test it for null, so "never
			/// subscribed" and "fully torn down" both mean nothing to do.
			/// </summary>
			private System.Collections.ArrayList m_aEventSinkHelpers;
			/// <summary>
			/// Null means not connected, and add methods use that as their trigger to call Init.
			/// Helpers for every event share this one connection point, so it is released only when
			/// the whole list drops to empty, not when one event loses its last handler.
			/// </summary>
			private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

			// Constructor
            public IKDPhoneEvents_EventProvider(Object pContainer)
			{
				// The explicit cast queries a COM object for the container interface and throws
				// InvalidCastException if the object lacks it. A null argument passes the cast,
				// and the failure then appears as a NullReferenceException inside Init on the
				// first add call. Nothing is advised here, so constructing a provider costs no COM
				// round trip.
				m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) pContainer;
			}


			// Initializes connecton to the server (delayed)
			private void Init()
			{
				// Looks up the connection point for the event interface whose GUID is built from
				// the 16-byte array below, then starts an empty helper list. Only add methods call
				// this, under the lock and only while m_ConnectionPoint is null. If
				// FindConnectionPoint throws, neither field is assigned, and the next add retries
				// the lookup.
				System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP;
				System.Guid tmp = new System.Guid(new byte[] { 
					0x78, 0x9a, 0xbe, 0x9e, 0x0f, 0x79, 0x3e, 0x47, 0x9d, 0x1a, 0x8a, 0x9a, 0xa4, 0x94, 0xf0, 0xf5 });
				m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pCP);
				m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint) pCP;
				// Created only after the lookup returns, so on success both fields become non-null
				// together. This matches remove methods, which clear both together.
				m_aEventSinkHelpers = new System.Collections.ArrayList();
			}



			// Event Wire-Up Code
			public void add_OnLineState(IKDPhoneEvents_OnLineStateEventHandler h)
			{
				// Locks on the provider instance itself, so add and remove calls for all events
				// are serialized against each other. The finally block releases the lock even when
				// Init or Advise throws.
				System.Threading.Monitor.Enter(this);
				try
				{
					// Lazy connection: the first subscription on a new or torn-down provider
					// performs the lookup, and later ones reuse the stored connection point.
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					// Each subscription gets its own helper and its own Advise call instead of
					// sharing one sink. Three added handlers therefore mean three advised helpers
					// with three cookies. Adding the same handler twice creates two independent
					// entries.
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					// Advise gives this helper to the connection point as a sink and returns a
					// cookie identifying that link. If Advise throws, the helper never reaches the
					// list, and the connection point found by Init is kept even though the list
					// may be empty.
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					// The cookie is kept on the helper because Unadvise in the matching remove
					// method needs exactly this value to detach this sink and no other.
					SinkHelper.m_dwCookie = dwCookie;
					// Only this event's delegate slot is filled, and the helper's other slots stay
					// unset. This is how remove methods tell apart entries belonging to different
					// events in the shared list.
					SinkHelper.m_OnLineStateDelegate = h;
					// Appended at the end. Remove methods search from the front, so when equal
					// handlers were added more than once, the earliest entry is removed first.
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Removes one OnLineState subscription: the first helper whose stored delegate equals
			/// h, using delegate equality (same target and method). It does nothing if the list is
			/// null or no entry matches. A null h never matches, because helpers with an unset slot
			/// are skipped before Equals is called.
			/// </summary>
			public void remove_OnLineState(IKDPhoneEvents_OnLineStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						// The count is captured once, before the loop. The loop leaves by break
						// right after removing an entry, so the shrinking list is never indexed
						// past its end.
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							// Helpers created for other events have null in this slot and are
							// passed over without calling Equals.
							if (SinkHelper.m_OnLineStateDelegate != null && (SinkHelper.m_OnLineStateDelegate.Equals(h)))
							{
								// The entry leaves the list before Unadvise runs, so if Unadvise
								// throws, the entry is already gone and the teardown check below
								// is skipped.
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								// cnt holds the count from before the removal, so cnt <= 1 means
								// the list has just become empty. Example: with three helpers for
								// any events, cnt is 3 and the connection stays. When the last
								// remaining helper is removed, cnt is 1 and teardown follows.
								if (cnt <= 1)
								{
									// Releases the runtime callable wrapper's reference to the
									// connection point. Both fields are then nulled, so the next
									// add for any event runs Init again.
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Only one entry is removed per call. A handler added twice needs
								// two remove calls before it stops being advised.
								break;
							}
						}
					}
				}
				finally
				{
					// The lock is released whether the search found a match, found none, or threw.
					System.Threading.Monitor.Exit(this);
				}
			}
			/// <summary>
			/// Same flow as add_OnLineState, with h stored in the before-disconnect slot. The entry
			/// joins the same list and uses the same connection point as the other events' helpers.
			/// </summary>
			public void add_OnBeforeDisconnect(IKDPhoneEvents_OnBeforeDisconnectEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnBeforeDisconnectDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Trace: the list holds [OnLineState helper A, OnBeforeDisconnect helper B] and B is
			/// removed. cnt is 2, index 0 is skipped because its before-disconnect slot is null,
			/// and index 1 matches and is removed. Since 2 &gt; 1, the connection point stays for
			/// A.
			/// </summary>
			public void remove_OnBeforeDisconnect(IKDPhoneEvents_OnBeforeDisconnectEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnBeforeDisconnectDelegate != null && (SinkHelper.m_OnBeforeDisconnectDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// A null h is accepted: a helper is advised with its digit-detected slot unset.
			/// Because remove methods skip unset slots, no remove call matches that entry, and the
			/// list keeps it.
			/// </summary>
			public void add_OnDigitDetected(IKDPhoneEvents_OnDigitDetectedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnDigitDetectedDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// The teardown check counts helpers of every event, not only digit-detected ones. With
			/// two digit-detected handlers and nothing else, removing one sees cnt 2 and keeps the
			/// connection. Removing the second sees cnt 1 and releases it.
			/// </summary>
			public void remove_OnDigitDetected(IKDPhoneEvents_OnDigitDetectedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnDigitDetectedDelegate != null && (SinkHelper.m_OnDigitDetectedDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Monitor locks are reentrant, so a thread that already holds the lock on this
			/// provider can call this method without blocking itself. Other threads wait.
			/// </summary>
			public void add_OnFaxToneDetected(IKDPhoneEvents_OnFaxToneDetectedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnFaxToneDetectedDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Because the lock object is the provider instance, any outside code that locks the
			/// same object also blocks this method until it releases.
			/// </summary>
			public void remove_OnFaxToneDetected(IKDPhoneEvents_OnFaxToneDetectedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnFaxToneDetectedDelegate != null && (SinkHelper.m_OnFaxToneDetectedDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// After a full teardown by any remove method, the first add for any event reconnects.
			/// It gets a fresh connection point from the container stored at construction.
			/// </summary>
			public void add_OnCallerID(IKDPhoneEvents_OnCallerIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnCallerIDDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// The search is linear in the total number of helpers across all events, since every
			/// event shares one list.
			/// </summary>
			public void remove_OnCallerID(IKDPhoneEvents_OnCallerIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnCallerIDDelegate != null && (SinkHelper.m_OnCallerIDDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// The cookie assigned here is unique to this helper, so removing one hook-state
			/// handler never detaches another handler's sink, even when both handlers are equal
			/// delegates.
			/// </summary>
			public void add_OnHookState(IKDPhoneEvents_OnHookStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnHookStateDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Once a teardown has nulled the list, this and every other remove method returns
			/// without touching the connection point.
			/// </summary>
			public void remove_OnHookState(IKDPhoneEvents_OnHookStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnHookStateDelegate != null && (SinkHelper.m_OnHookStateDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same subscription flow. The handler's helper is advised before it is added to the
			/// list, so a failed Advise leaves no list entry to clean up.
			/// </summary>
			public void add_OnExtDevAuxChanged(IKDPhoneEvents_OnExtDevAuxChangedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnExtDevAuxChangedDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Matching uses Equals on the stored delegate. A new delegate instance wrapping the
			/// same method and target as the one added still matches and removes it.
			/// </summary>
			public void remove_OnExtDevAuxChanged(IKDPhoneEvents_OnExtDevAuxChangedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnExtDevAuxChangedDelegate != null && (SinkHelper.m_OnExtDevAuxChangedDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same pattern for the handset-changed event. Every successful call grows the shared
			/// list by exactly one helper.
			/// </summary>
			public void add_OnExtDevHandSetChanged(IKDPhoneEvents_OnExtDevHandSetChangedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnExtDevHandSetChangedDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// If the handler was never added, or was already removed, the loop runs to cnt without
			/// a match and the list and connection point are left unchanged.
			/// </summary>
			public void remove_OnExtDevHandSetChanged(IKDPhoneEvents_OnExtDevHandSetChangedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnExtDevHandSetChangedDelegate != null && (SinkHelper.m_OnExtDevHandSetChangedDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same lazy connect and per-handler advise for consult-call-state notifications.
			/// </summary>
			public void add_OnConsultCallState(IKDPhoneEvents_OnConsultCallStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnConsultCallStateDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Teardown here also discards any remaining list state belonging to other events, but
			/// only when this removal emptied the list, so no other event's helper is ever lost by
			/// it.
			/// </summary>
			public void remove_OnConsultCallState(IKDPhoneEvents_OnConsultCallStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnConsultCallStateDelegate != null && (SinkHelper.m_OnConsultCallStateDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Called-ID subscriptions follow the same order: connect if needed, advise, record
			/// cookie and handler, then list.
			/// </summary>
			public void add_OnCalledID(IKDPhoneEvents_OnCalledIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnCalledIDDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Only the first equal called-ID handler is unadvised. Later duplicates stay advised
			/// until further remove calls.
			/// </summary>
			public void remove_OnCalledID(IKDPhoneEvents_OnCalledIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnCalledIDDelegate != null && (SinkHelper.m_OnCalledIDDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for call-state notifications. The lock covers Init as well, so two threads
			/// adding first handlers at once cannot both run Init.
			/// </summary>
			public void add_OnCallState(IKDPhoneEvents_OnCallStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnCallStateDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// The check-then-remove sequence runs under the instance lock, so a concurrent add
			/// cannot slip in between the count read and the teardown.
			/// </summary>
			public void remove_OnCallState(IKDPhoneEvents_OnCallStateEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnCallStateDelegate != null && (SinkHelper.m_OnCallStateDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for call-info notifications.
			/// </summary>
			public void add_OnCallInfo(IKDPhoneEvents_OnCallInfoEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnCallInfoDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown as the other remove methods, keyed on the call-info slot.
			/// </summary>
			public void remove_OnCallInfo(IKDPhoneEvents_OnCallInfoEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnCallInfoDelegate != null && (SinkHelper.m_OnCallInfoDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for tone-detected notifications. The tone-detected slot is the only one
			/// set on the new helper.
			/// </summary>
			public void add_OnToneDetected(IKDPhoneEvents_OnToneDetectedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnToneDetectedDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Removing a tone-detected handler leaves helpers for fax-tone and digit events
			/// untouched, because each slot is checked separately.
			/// </summary>
			public void remove_OnToneDetected(IKDPhoneEvents_OnToneDetectedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnToneDetectedDelegate != null && (SinkHelper.m_OnToneDetectedDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for external-phone-changed notifications.
			/// </summary>
			public void add_OnExtPhoneChanged(IKDPhoneEvents_OnExtPhoneChangedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnExtPhoneChangedDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the external-phone-changed slot.
			/// </summary>
			public void remove_OnExtPhoneChanged(IKDPhoneEvents_OnExtPhoneChangedEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnExtPhoneChangedDelegate != null && (SinkHelper.m_OnExtPhoneChangedDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for redirection-ID notifications.
			/// </summary>
			public void add_OnRedirectionID(IKDPhoneEvents_OnRedirectionIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnRedirectionIDDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the redirection-ID slot. It is a distinct slot
			/// from the redirecting-ID one, so the two events never match each other's handlers.
			/// </summary>
			public void remove_OnRedirectionID(IKDPhoneEvents_OnRedirectionIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnRedirectionIDDelegate != null && (SinkHelper.m_OnRedirectionIDDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for redirecting-ID notifications.
			/// </summary>
			public void add_OnRedirectingID(IKDPhoneEvents_OnRedirectingIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnRedirectingIDDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the redirecting-ID slot.
			/// </summary>
			public void remove_OnRedirectingID(IKDPhoneEvents_OnRedirectingIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnRedirectingIDDelegate != null && (SinkHelper.m_OnRedirectingIDDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for connected-ID notifications.
			/// </summary>
			public void add_OnConnectedID(IKDPhoneEvents_OnConnectedIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnConnectedIDDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the connected-ID slot.
			/// </summary>
			public void remove_OnConnectedID(IKDPhoneEvents_OnConnectedIDEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnConnectedIDDelegate != null && (SinkHelper.m_OnConnectedIDDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for the TAPI event notification.
			/// </summary>
			public void add_OnTAPIEvent(IKDPhoneEvents_OnTAPIEventEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnTAPIEventDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the TAPI event slot.
			/// </summary>
			public void remove_OnTAPIEvent(IKDPhoneEvents_OnTAPIEventEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnTAPIEventDelegate != null && (SinkHelper.m_OnTAPIEventDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for control-event notifications.
			/// </summary>
			public void add_OnControlEvents(IKDPhoneEvents_OnControlEventsEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnControlEventsDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the control-events slot.
			/// </summary>
			public void remove_OnControlEvents(IKDPhoneEvents_OnControlEventsEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnControlEventsDelegate != null && (SinkHelper.m_OnControlEventsDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Same flow for custom call data notifications.
			/// </summary>
			public void add_OnCustomCallData(IKDPhoneEvents_OnCustomCallDataEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_ConnectionPoint == null)
					{
						Init();
					}
					IKDPhoneEvents_SinkHelper SinkHelper = new IKDPhoneEvents_SinkHelper();
					int dwCookie;
					m_ConnectionPoint.Advise(SinkHelper, out dwCookie);
					SinkHelper.m_dwCookie = dwCookie;
					SinkHelper.m_OnCustomCallDataDelegate = h;
					m_aEventSinkHelpers.Add(SinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}

			/// <summary>
			/// Same search and teardown, keyed on the custom call data slot.
			/// </summary>
			public void remove_OnCustomCallData(IKDPhoneEvents_OnCustomCallDataEventHandler h)
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (m_aEventSinkHelpers != null)
					{
						int cnt = m_aEventSinkHelpers.Count;
						for (int index = 0; cnt > index; ++index)
						{
							IKDPhoneEvents_SinkHelper SinkHelper = (IKDPhoneEvents_SinkHelper) m_aEventSinkHelpers[index];
							if (SinkHelper.m_OnCustomCallDataDelegate != null && (SinkHelper.m_OnCustomCallDataDelegate.Equals(h)))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);
								if (cnt <= 1)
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
			/// Takes no lock and does not read or clear the subscription fields itself. Its effect
			/// comes entirely from running finalization early.
			/// </summary>
			public void Dispose()
			{
				// Invoking Object.Finalize through reflection dispatches virtually, so whatever
				// Finalize override this instance's type has runs now, on the calling thread.
				typeof(System.Object).GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
				// Because finalization has just run explicitly, this keeps the garbage collector
				// from running it a second time later.
				GC.SuppressFinalize(this);

			}
		}
}	
