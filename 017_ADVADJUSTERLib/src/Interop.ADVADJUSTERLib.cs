/*
 * Bridges COM connection-point events from a knob and a slider control to .NET delegates. Each
 * add_ method lazily finds the connection point on the container given to the constructor, creates
 * a fresh sink helper, advises it, and stores the returned cookie together with the handler. Each
 * remove_ method scans the stored helpers for the first one holding an equal delegate for that
 * event and unadvises it by cookie. When that helper was the last one, it releases the connection
 * point and drops the list, so the next add starts over through Init. All add and remove calls on
 * one provider serialize on a monitor taken on the provider itself, and the two classes differ
 * only in the sink helper type and the interface identifier Init looks up.
 */
using System;
using System.Threading;
using System.Runtime.InteropServices;
namespace ADVADJUSTERLib
{
	internal sealed partial class _IAdvKnobEvents_EventProvider :
		ADVADJUSTERLib._IAdvKnobEvents_Event, IDisposable
	{

		/// <summary>
		/// Registers a handler by giving it a sink helper of its own. A new helper is advised on
		/// every call, so adding the same handler twice yields two helpers, two cookies and two
		/// invocations per event. The first add on a fresh provider, or the first one after the
		/// last handler was removed, goes through Init, which also creates the helper list.
		/// </summary>
		public void add_MouseUp(ADVADJUSTERLib._IAdvKnobEvents_MouseUpEventHandler handler)
		{
			// Taken on the provider instance so that Init, Advise and the list update form one
			// step relative to other add and remove calls on the same provider; the finally block
			// releases it even when Advise or Init throws.
			Monitor.Enter(this);
			try
			{
				// A null connection point means either that no handler was ever added or that a
				// remove released it after the last one; both cases need Init before Advise can be
				// called.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					// If Advise throws, the helper is never added to the list, so no orphaned
					// entry is left for a later remove to unadvise.
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				// The cookie is kept on the helper because Unadvise needs it later to detach
				// exactly this sink and no other.
				sinkHelper.m_dwCookie = pdwCookie;
				// Only this event's field is set on the helper; its other delegate fields stay
				// null, which is how the remove methods tell which event a helper serves.
				sinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Detaches one registration of the handler. The scan stops at the first helper whose
		/// MouseUp delegate equals it, so with duplicates each call removes one. A handler never
		/// added, or a call while the list is null, changes nothing.
		/// </summary>
		public void remove_MouseUp(ADVADJUSTERLib._IAdvKnobEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// A null list, before any add or after the last removal, gives a count of zero and
				// skips the loop, so Unadvise is never reached on a null connection point.
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					// Delegate equality compares target and method, so a new delegate built from
					// the same method and object matches the one originally added. The null check
					// skips helpers that were created for other events.
					if ((sinkHelper.m_MouseUpDelegate != null) && (sinkHelper.m_MouseUpDelegate.Equals(handler)))
					{
						// The loop breaks right after this RemoveAt, so the shifting of later
						// entries never disturbs the index being used.
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						// eventSinkCount was read before the removal, so one means the removed
						// helper was the only one for any event. Example: with a MouseUp and a
						// Click handler registered the count is two, so removing MouseUp keeps the
						// connection point alive for Click.
						if (eventSinkCount == 1)
						{
							// Releasing the connection point and nulling both fields returns the
							// provider to its unconnected state; the next add_ call runs Init
							// again and obtains a new connection point and list.
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_MouseUp, with the handler stored in the MouseMove field of a new
		/// helper.
		/// </summary>
		public void add_MouseMove(ADVADJUSTERLib._IAdvKnobEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Only helpers created by add_MouseMove have this field set, so registrations for other
		/// events are passed over even if they hold the same target and method.
		/// </summary>
		public void remove_MouseMove(ADVADJUSTERLib._IAdvKnobEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_MouseMoveDelegate != null) && (sinkHelper.m_MouseMoveDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_MouseUp, with the handler stored in the MouseDown field.
		/// </summary>
		public void add_MouseDown(ADVADJUSTERLib._IAdvKnobEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as remove_MouseUp, matching on the MouseDown field; the last-helper release
		/// applies regardless of which event the remaining helpers served.
		/// </summary>
		public void remove_MouseDown(ADVADJUSTERLib._IAdvKnobEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_MouseDownDelegate != null) && (sinkHelper.m_MouseDownDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_MouseUp, with the handler stored in the DblClick field.
		/// </summary>
		public void add_DblClick(ADVADJUSTERLib._IAdvKnobEvents_DblClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as remove_MouseUp, matching on the DblClick field.
		/// </summary>
		public void remove_DblClick(ADVADJUSTERLib._IAdvKnobEvents_DblClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_DblClickDelegate != null) && (sinkHelper.m_DblClickDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_MouseUp, with the handler stored in the Click field.
		/// </summary>
		public void add_Click(ADVADJUSTERLib._IAdvKnobEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as remove_MouseUp, matching on the Click field.
		/// </summary>
		public void remove_Click(ADVADJUSTERLib._IAdvKnobEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_ClickDelegate != null) && (sinkHelper.m_ClickDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_MouseUp, with the handler stored in the Error field.
		/// </summary>
		public void add_Error(ADVADJUSTERLib._IAdvKnobEvents_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_ErrorDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as remove_MouseUp, matching on the Error field.
		/// </summary>
		public void remove_Error(ADVADJUSTERLib._IAdvKnobEvents_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_ErrorDelegate != null) && (sinkHelper.m_ErrorDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_MouseUp, with the handler stored in the PointerValueChanged field.
		/// </summary>
		public void add_PointerValueChanged(ADVADJUSTERLib._IAdvKnobEvents_PointerValueChangedEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvKnobEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_PointerValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as remove_MouseUp, matching on the PointerValueChanged field.
		/// </summary>
		public void remove_PointerValueChanged(ADVADJUSTERLib._IAdvKnobEvents_PointerValueChangedEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvKnobEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvKnobEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_PointerValueChangedDelegate != null) && (sinkHelper.m_PointerValueChangedDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Looks up the connection point for the knob's event interface on the stored container and
		/// starts an empty helper list. It is called only from the add_ methods, while they hold
		/// the provider's monitor and only when m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			UCOMIConnectionPoint tempConnectionPoint = null;
			Guid tempGUID;
			// These sixteen bytes form the interface identifier passed to FindConnectionPoint; the
			// slider provider uses a different sequence.
			tempGUID = new Guid(new byte[] {
													   (byte)7,
													   (byte)71,
													   (byte)136,
													   (byte)120,
													   (byte)57,
													   (byte)179,
													   (byte)249,
													   (byte)77,
													   (byte)129,
													   (byte)230,
													   (byte)64,
													   (byte)89,
													   (byte)60,
													   (byte)32,
													   (byte)250,
													   (byte)246});
			// If this call throws, m_ConnectionPoint stays null and the list is not created, so
			// the next add_ call simply retries Init.
			m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
			m_ConnectionPoint = (UCOMIConnectionPoint)tempConnectionPoint;
			// The list is created here alongside the connection point, and the remove methods set
			// both back to null together.
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Only stores the container; no COM call is made until the first handler is added. The
		/// cast throws if the object does not implement the connection point container interface.
		/// </summary>
		public _IAdvKnobEvents_EventProvider(System.Object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		/// <summary>
		/// Supplied once by the constructor and used by every Init call to find the connection
		/// point again.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per successful add; null while no connection point is held.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Non-null only between a successful Init and the removal of the last helper.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;

		#region IDisposable Members

		/// <summary>
		/// Runs Cleanup and then suppresses finalization for this instance, so the garbage
		/// collector does not queue it for finalization after the explicit call.
		/// </summary>
		public void Dispose()
		{
			Cleanup();
			GC.SuppressFinalize(this);
		}

		#endregion
	}
}

namespace ADVADJUSTERLib
{
	internal sealed partial class _IAdvSliderEvents_EventProvider :
		ADVADJUSTERLib._IAdvSliderEvents_Event, IDisposable
	{

		/// <summary>
		/// Slider counterpart of the knob's add_MouseUp: identical steps, except that the helper is
		/// a slider sink helper and Init looks up the slider event interface.
		/// </summary>
		public void add_MouseUp(ADVADJUSTERLib._IAdvSliderEvents_MouseUpEventHandler handler)
		{
			// Locks this slider provider only, so knob and slider providers never block each
			// other.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					// The slider helper receives the container's callbacks; the cookie returned
					// here is the only handle Unadvise accepts later.
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Removes the first slider helper whose MouseUp delegate equals the handler; repeated
		/// registrations need repeated calls.
		/// </summary>
		public void remove_MouseUp(ADVADJUSTERLib._IAdvSliderEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_MouseUpDelegate != null) && (sinkHelper.m_MouseUpDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						// The count was taken before RemoveAt, so one means no helper of any event
						// remains and the connection point can be released.
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as the slider's add_MouseUp, storing the handler in the MouseMove field.
		/// </summary>
		public void add_MouseMove(ADVADJUSTERLib._IAdvSliderEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as the slider's remove_MouseUp, matching on the MouseMove field.
		/// </summary>
		public void remove_MouseMove(ADVADJUSTERLib._IAdvSliderEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_MouseMoveDelegate != null) && (sinkHelper.m_MouseMoveDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as the slider's add_MouseUp, storing the handler in the MouseDown field.
		/// </summary>
		public void add_MouseDown(ADVADJUSTERLib._IAdvSliderEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as the slider's remove_MouseUp, matching on the MouseDown field.
		/// </summary>
		public void remove_MouseDown(ADVADJUSTERLib._IAdvSliderEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_MouseDownDelegate != null) && (sinkHelper.m_MouseDownDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as the slider's add_MouseUp, storing the handler in the DblClick field.
		/// </summary>
		public void add_DblClick(ADVADJUSTERLib._IAdvSliderEvents_DblClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as the slider's remove_MouseUp, matching on the DblClick field.
		/// </summary>
		public void remove_DblClick(ADVADJUSTERLib._IAdvSliderEvents_DblClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_DblClickDelegate != null) && (sinkHelper.m_DblClickDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as the slider's add_MouseUp, storing the handler in the Click field.
		/// </summary>
		public void add_Click(ADVADJUSTERLib._IAdvSliderEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as the slider's remove_MouseUp, matching on the Click field.
		/// </summary>
		public void remove_Click(ADVADJUSTERLib._IAdvSliderEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_ClickDelegate != null) && (sinkHelper.m_ClickDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as the slider's add_MouseUp, storing the handler in the Error field.
		/// </summary>
		public void add_Error(ADVADJUSTERLib._IAdvSliderEvents_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_ErrorDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as the slider's remove_MouseUp, matching on the Error field.
		/// </summary>
		public void remove_Error(ADVADJUSTERLib._IAdvSliderEvents_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_ErrorDelegate != null) && (sinkHelper.m_ErrorDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as the slider's add_MouseUp, storing the handler in the PointerValueChanged
		/// field.
		/// </summary>
		public void add_PointerValueChanged(ADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = new ADVADJUSTERLib._IAdvSliderEvents_SinkHelper();
				int pdwCookie = 0;
				{
					m_ConnectionPoint.Advise(sinkHelper, out pdwCookie) ;
				}
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_PointerValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Same scan as the slider's remove_MouseUp, matching on the PointerValueChanged field; if
		/// no helper matches, the loop ends without touching the connection point.
		/// </summary>
		public void remove_PointerValueChanged(ADVADJUSTERLib._IAdvSliderEvents_PointerValueChangedEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				int eventSinkCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
				int eventSinkInstance = 0;
				while (eventSinkInstance < eventSinkCount)
				{
					ADVADJUSTERLib._IAdvSliderEvents_SinkHelper sinkHelper = (ADVADJUSTERLib._IAdvSliderEvents_SinkHelper)m_aEventSinkHelpers[eventSinkInstance];
					if ((sinkHelper.m_PointerValueChangedDelegate != null) && (sinkHelper.m_PointerValueChangedDelegate.Equals(handler)))
					{
						m_aEventSinkHelpers.RemoveAt(eventSinkInstance);
						m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
						if (eventSinkCount == 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
					eventSinkInstance += 1;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Slider counterpart of the knob's Init; it differs only in the interface identifier it
		/// requests from the container.
		/// </summary>
		private void Init()
		{
			UCOMIConnectionPoint tempConnectionPoint = null;
			Guid tempGUID;
			// These sixteen bytes form the slider event interface identifier and differ from the
			// knob's sequence.
			tempGUID = new Guid(new byte[] {
													   (byte)144,
													   (byte)105,
													   (byte)25,
													   (byte)61,
													   (byte)1,
													   (byte)116,
													   (byte)152,
													   (byte)76,
													   (byte)157,
													   (byte)187,
													   (byte)41,
													   (byte)245,
													   (byte)86,
													   (byte)171,
													   (byte)103,
													   (byte)224});
			// A throw here leaves m_ConnectionPoint null, so a later add_ call tries Init again.
			m_ConnectionPointContainer.FindConnectionPoint(ref tempGUID, out tempConnectionPoint);
			m_ConnectionPoint = (UCOMIConnectionPoint)tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Stores the container without contacting it; the cast fails at once if the object is not
		/// a connection point container.
		/// </summary>
		public _IAdvSliderEvents_EventProvider(System.Object container)
		{
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One slider helper per successful add; null whenever m_ConnectionPoint is null.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		#region IDisposable Members

		/// <summary>
		/// Runs Cleanup and then suppresses finalization, matching the knob provider's Dispose.
		/// </summary>
		public void Dispose()
		{
			Cleanup();
			GC.SuppressFinalize(this);
		}

		#endregion
	}
}
