/*
 * Connects .NET delegates to a COM object's outgoing event interface through the connection-point
 * protocol, with one sink per subscription. The constructor keeps the object's connection-point
 * container. The first add call runs Init, which looks up the connection point by a fixed
 * interface ID and creates the helper list. Each add wraps its delegate in a new sink helper,
 * registers it with Advise and stores the returned cookie; the matching remove drops the first
 * helper holding an equal delegate and calls Unadvise with its cookie. Removing the last helper
 * releases the connection point and nulls both fields, so the next add starts over with Init.
 */
namespace ADVBUTTONLib
{
    internal sealed partial class _IAdvButtonEvents_EventProvider : ADVBUTTONLib._IAdvButtonEvents_Event, System.IDisposable
    {

		/// <summary>
		/// Set only by the constructor; Init asks it for the connection point each time the
		/// provider goes from no subscribers to one.
		/// </summary>
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer  m_ConnectionPointContainer;
		/// <summary>
		/// One sink helper per successful add call, in subscription order; null before the first
		/// add and again after the last helper is removed, which every remove method treats as an
		/// empty list.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means not connected: every add checks it to decide whether Init must run, and
		/// removing the last helper releases it and sets it back to null.
		/// </summary>
		private System.Runtime.InteropServices.UCOMIConnectionPoint  m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for the interface ID below, then starts an empty helper
		/// list. The list is created only after the lookup, so if FindConnectionPoint throws, both
		/// fields stay null and the next add retries from the start. Callers already hold the
		/// instance lock.
		/// </summary>
		private void Init() 
		{
			System.Runtime.InteropServices.UCOMIConnectionPoint pCP = null;
			// Sixteen-byte form of the outgoing interface ID; the container returns the connection
			// point registered for exactly this interface.
			System.Guid tmp = new System.Guid(new byte[] { 0xDA, 0x4F, 0xD6, 0x48, 0xE, 0xD, 0x68, 0x4F, 0xBD, 0x4C, 0x31, 0xF3, 0xC9, 0x35, 0xC5, 0x82 });
			// The ID goes by ref to match the interop signature; the connection point comes back
			// through pCP.
			m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out pCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.UCOMIConnectionPoint)pCP;
			m_aEventSinkHelpers = new System.Collections.ArrayList();	
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_MouseDownEventHandler delegate to the list of subscribers to the MouseDown event.
        /// </summary>
		public void add_MouseDown(ADVBUTTONLib._IAdvButtonEvents_MouseDownEventHandler handler)
		{
			// Locks on this instance, the same lock every add and remove takes, so concurrent
			// subscriptions cannot interleave their changes to the list and connection point; the
			// finally block releases it even when Init or Advise throws.
			System.Threading.Monitor.Enter(this);
			try 
			{
				// First subscriber, or the first since everyone unsubscribed: connect before
				// advising.
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				// Each subscription gets its own helper, so there is one COM advise and one cookie
				// per delegate; subscribing the same delegate twice creates two helpers and two
				// cookies.
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				// Advise registers the helper as a sink and returns the cookie that Unadvise later
				// needs. The helper is added to the list only after Advise returns, so a failed
				// Advise leaves the list unchanged.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// Only the MouseDown slot is filled, which is how remove_MouseDown tells this
				// helper apart from helpers made for other events.
				helper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_MouseDownEventHandler delegate from the list of subscribers to the MouseDown event.
        /// </summary>
		public void remove_MouseDown(ADVBUTTONLib._IAdvButtonEvents_MouseDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				// A null list means nothing is subscribed; count is then 0, the loop never runs
				// and the call does nothing.
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				// Linear scan in subscription order; a handler that matches no helper leaves the
				// list and the connection as they were.
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					// Delegate equality compares the method and target, so a new delegate built
					// from the same method on the same object still matches the stored one.
					if (helper.m_MouseDownDelegate != null && helper.m_MouseDownDelegate.Equals(handler)) 
					{
						// count keeps the size from before this removal; that is safe because the
						// loop exits right after a removal.
						m_aEventSinkHelpers.RemoveAt(index);
						// The cookie saved by add_MouseDown identifies this one sink, so only this
						// helper stops receiving calls and the others stay advised.
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// count was read before RemoveAt, so 1 means the list is now empty.
						// Example: one MouseDown and one Click subscriber give count 2, so
						// removing the MouseDown handler keeps the connection; removing the Click
						// handler afterwards sees count 1 and releases it.
						if (count == 1) {
							// Releasing the connection point and nulling both fields returns the
							// provider to its unconnected state, so the next add of any event runs
							// Init again.
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					// Stops after one removal, so a delegate added twice needs two remove calls.
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_MouseUpEventHandler delegate to the list of subscribers to the MouseUp event.
        /// </summary>
		public void add_MouseUp(ADVBUTTONLib._IAdvButtonEvents_MouseUpEventHandler handler)
		{
			// Takes the instance lock so the helper list and connection point change together for
			// this subscription.
			System.Threading.Monitor.Enter(this);
			try 
			{
				// Init also creates the list, so Add below never meets a null list.
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				// The returned cookie is stored before the helper joins the list, so every listed
				// helper carries the cookie its remove method needs.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The MouseUp slot is the one remove_MouseUp compares against; the other event
				// slots of this helper are not assigned here.
				helper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_MouseUpEventHandler delegate from the list of subscribers to the MouseUp event.
        /// </summary>
		public void remove_MouseUp(ADVBUTTONLib._IAdvButtonEvents_MouseUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				// No subscription has been made yet, or all were removed; either way the method
				// returns without touching the connection point.
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					// Helpers created by other add methods are passed over, because their MouseUp
					// slot is not the one assigned and the null check rejects them.
					if (helper.m_MouseUpDelegate != null && helper.m_MouseUpDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Worked case: adding handler h to MouseUp twice gives count 2; the first
						// remove_MouseUp(h) removes index 0 and keeps the connection, the second
						// sees count 1 and releases it.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					// Only the first matching helper is removed per call, even if later ones hold
					// the same delegate.
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_MouseMoveEventHandler delegate to the list of subscribers to the MouseMove event.
        /// </summary>
		public void add_MouseMove(ADVBUTTONLib._IAdvButtonEvents_MouseMoveEventHandler handler)
		{
			// Lock first, then connect if needed, then advise, all as one step relative to other
			// threads.
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				// A helper is never shared between subscriptions, even when the same delegate is
				// subscribed to MouseMove more than once.
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				// Advise can raise MouseMove calls on the helper once it returns, before the
				// delegate slot is assigned on the next lines.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_MouseMoveEventHandler delegate from the list of subscribers to the MouseMove event.
        /// </summary>
		public void remove_MouseMove(ADVBUTTONLib._IAdvButtonEvents_MouseMoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				// Handles both the never-subscribed and the fully-unsubscribed state, since both
				// leave the list null.
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					// Only helpers made by add_MouseMove fill this slot.
					if (helper.m_MouseMoveDelegate != null && helper.m_MouseMoveDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Last helper gone: the connection point is released here rather than kept
						// for later subscribers.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_KeyPressEventHandler delegate to the list of subscribers to the KeyPress event.
        /// </summary>
		public void add_KeyPress(ADVBUTTONLib._IAdvButtonEvents_KeyPressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				// A null connection point is the only test for reconnecting; the list needs no
				// separate check because Init sets both and the last removal clears both.
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The KeyPress slot is what remove_KeyPress matches against.
				helper.m_KeyPressDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_KeyPressEventHandler delegate from the list of subscribers to the KeyPress event.
        /// </summary>
		public void remove_KeyPress(ADVBUTTONLib._IAdvButtonEvents_KeyPressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				// The first match, in subscription order, is the one unsubscribed.
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (helper.m_KeyPressDelegate != null && helper.m_KeyPressDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						// Unadvise runs after the helper has left the list, using the cookie
						// stored when it was advised.
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Releasing here also discards the helper list, so later removes with no
						// adds see a null list and return at once.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_KeyUpEventHandler delegate to the list of subscribers to the KeyUp event.
        /// </summary>
		public void add_KeyUp(ADVBUTTONLib._IAdvButtonEvents_KeyUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				// Reconnects lazily, including after the last subscriber of any event has been
				// removed.
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The KeyUp slot is the only one remove_KeyUp reads.
				helper.m_KeyUpDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_KeyUpEventHandler delegate from the list of subscribers to the KeyUp event.
        /// </summary>
		public void remove_KeyUp(ADVBUTTONLib._IAdvButtonEvents_KeyUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					// The null check keeps helpers for other events from being compared at all.
					if (helper.m_KeyUpDelegate != null && helper.m_KeyUpDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// One helper before removal means none now, so the provider disconnects.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_KeyDownEventHandler delegate to the list of subscribers to the KeyDown event.
        /// </summary>
		public void add_KeyDown(ADVBUTTONLib._IAdvButtonEvents_KeyDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				// Each Advise produces its own cookie, later passed to Unadvise by remove_KeyDown.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_KeyDownDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_KeyDownEventHandler delegate from the list of subscribers to the KeyDown event.
        /// </summary>
		public void remove_KeyDown(ADVBUTTONLib._IAdvButtonEvents_KeyDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					// Matches by delegate equality, not by helper identity, since callers hold
					// only the delegate.
					if (helper.m_KeyDownDelegate != null && helper.m_KeyDownDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					// At most one helper is removed per call.
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_DblClickEventHandler delegate to the list of subscribers to the DblClick event.
        /// </summary>
		public void add_DblClick(ADVBUTTONLib._IAdvButtonEvents_DblClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				// Subscribes the new helper at the COM source; from here it is reachable through
				// its cookie.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_DblClickEventHandler delegate from the list of subscribers to the DblClick event.
        /// </summary>
		public void remove_DblClick(ADVBUTTONLib._IAdvButtonEvents_DblClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					// Only DblClick subscriptions are candidates for removal here.
					if (helper.m_DblClickDelegate != null && helper.m_DblClickDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Returns the provider to its unconnected state, as after construction.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_ClickEventHandler delegate to the list of subscribers to the Click event.
        /// </summary>
		public void add_Click(ADVBUTTONLib._IAdvButtonEvents_ClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The Click slot ties this helper to remove_Click.
				helper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_ClickEventHandler delegate from the list of subscribers to the Click event.
        /// </summary>
		public void remove_Click(ADVBUTTONLib._IAdvButtonEvents_ClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (helper.m_ClickDelegate != null && helper.m_ClickDelegate.Equals(handler)) 
					{
						// Removed from the list first, then unadvised with its stored cookie.
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_ErrorEventHandler delegate to the list of subscribers to the Error event.
        /// </summary>
		public void add_Error(ADVBUTTONLib._IAdvButtonEvents_ErrorEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The Error slot ties this helper to remove_Error.
				helper.m_ErrorDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_ErrorEventHandler delegate from the list of subscribers to the Error event.
        /// </summary>
		public void remove_Error(ADVBUTTONLib._IAdvButtonEvents_ErrorEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (helper.m_ErrorDelegate != null && helper.m_ErrorDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Empties the provider completely so the next add reconnects through Init.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_ObjectPositionChangeEventHandler delegate to the list of subscribers to the ObjectPositionChange event.
        /// </summary>
		public void add_ObjectPositionChange(ADVBUTTONLib._IAdvButtonEvents_ObjectPositionChangeEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The ObjectPositionChange slot ties this helper to remove_ObjectPositionChange.
				helper.m_ObjectPositionChangeDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_ObjectPositionChangeEventHandler delegate from the list of subscribers to the ObjectPositionChange event.
        /// </summary>
		public void remove_ObjectPositionChange(ADVBUTTONLib._IAdvButtonEvents_ObjectPositionChangeEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (helper.m_ObjectPositionChangeDelegate != null && helper.m_ObjectPositionChangeDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Last ObjectPositionChange helper, and last helper of any event, removed:
						// release the connection point.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Adds a _IAdvButtonEvents_ValueChangedEventHandler delegate to the list of subscribers to the ValueChanged event.
        /// </summary>
		public void add_ValueChanged(ADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				if (m_ConnectionPoint == null) 
				{
					Init();
				}
				ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = new ADVBUTTONLib._IAdvButtonEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The ValueChanged slot ties this helper to remove_ValueChanged.
				helper.m_ValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Removes a _IAdvButtonEvents_ValueChangedEventHandler delegate from the list of subscribers to the ValueChanged event.
        /// </summary>
		public void remove_ValueChanged(ADVBUTTONLib._IAdvButtonEvents_ValueChangedEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try 
			{
				int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				bool bRemoved = false;
				for (int index = 0; index < count; index++)
				{
					ADVBUTTONLib._IAdvButtonEvents_SinkHelper helper = (ADVBUTTONLib._IAdvButtonEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (helper.m_ValueChangedDelegate != null && helper.m_ValueChangedDelegate.Equals(handler)) 
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// Same last-subscriber rule as the other remove methods: count 1 before
						// removal releases the connection point.
						if (count == 1) {
							System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						bRemoved = true;
					}
					if (bRemoved == true)
						break;
				}
			}
			finally 
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Keeps the event source as a connection-point container; the cast throws
		/// InvalidCastException if objRef does not implement that interface. No connection is made
		/// here; it waits for the first add call.
		/// </summary>
		public _IAdvButtonEvents_EventProvider(object objRef)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer)objRef;
		}

        /// <summary>
        /// Runs Cleanup, then SuppressFinalize tells the runtime not to call this object's
        /// finalizer, so a disposed provider is not finalized afterwards.
        /// </summary>
        public void Dispose()
        {
            Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }
}
