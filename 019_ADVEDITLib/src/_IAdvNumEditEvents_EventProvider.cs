/*
 * Connects a COM control's outgoing event interface to .NET delegates. Each add_ method looks up
 * the control's connection point on first use, registers a new sink helper with it, and keeps that
 * helper and its cookie in a list. Each remove_ method finds the first helper holding an equal
 * delegate, unregisters it by cookie and drops it. The connection point and the helper list are
 * created together in Init and torn down together when the last helper of any event is removed, so
 * a null connection point means no subscriptions are live. All add and remove calls lock this
 * instance, so the list, the connection point and their lazy setup only change under that one
 * lock.
 */
namespace ADVEDITLib
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Threading;

    internal sealed partial class _IAdvNumEditEvents_EventProvider : _IAdvNumEditEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and never cleared here; Init queries it every time the
        /// connection point must be looked up again, including after the last handler was removed.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one sink helper per successful add call, whatever the event. It is null before the
        /// first add and again after the last helper is removed, which is why the remove methods
        /// treat null as a count of zero.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null doubles as the "not set up" flag: every add method calls Init when it is null, and
        /// the remove methods set it back to null after releasing it.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the event interface and creates an empty helper list.
        /// Callers invoke it only while holding the lock and only when m_ConnectionPoint is null,
        /// so it never replaces a live connection point or list.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint pCP = null;
            Guid g;

            // The Guid(byte[]) constructor requires exactly 16 bytes; the resulting Guid is the
            // interface id passed to FindConnectionPoint.
            byte[] guidBytes = new byte[16];
            guidBytes[0] = 174;
            guidBytes[1] = 9;
            guidBytes[2] = 1;
            guidBytes[3] = 80;
            guidBytes[4] = 176;
            guidBytes[5] = 57;
            guidBytes[6] = 110;
            guidBytes[7] = 77;
            guidBytes[8] = 151;
            guidBytes[9] = 93;
            guidBytes[10] = 155;
            guidBytes[11] = 228;
            guidBytes[12] = 20;
            guidBytes[13] = 154;
            guidBytes[14] = 143;
            guidBytes[15] = 30;
            g = new Guid(guidBytes);

            // The id is passed by reference and the connection point comes back through the out
            // parameter. If the lookup throws, neither field changes, and the exception leaves
            // through the calling add method after its finally releases the lock.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            m_ConnectionPoint = (UCOMIConnectionPoint)pCP;
            // The list is created only here, so it is non-null exactly when a connection point has
            // been stored.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Subscribes one MouseMove handler. Every call Advises a new sink helper, so adding the
        /// same delegate twice creates two helpers with two cookies, and it then takes two remove
        /// calls to undo both.
        /// </summary>
        public void add_MouseMove(_IAdvNumEditEvents_MouseMoveEventHandler handler)
        {
            // Locking on this instance serializes every add and remove method, so two threads
            // cannot both see a null connection point and run Init twice, and the list is never
            // changed concurrently.
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                // Advise hands the helper to the connection point and returns the cookie that
                // Unadvise later needs. The cookie is kept on the helper because it is the only
                // record of which registration to cancel.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // This is the only delegate field this method sets on the helper, so the helper
                // serves this one handler of this one event.
                sinkHelper.m_MouseMoveDelegate = handler;
                // The helper is listed only after Advise returns; if Advise throws, the helper is
                // never added and the finally still releases the lock.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Undoes one add_MouseMove. It scans the helper list from the start and stops at the first
        /// helper whose MouseMove delegate equals the handler. A handler that was never added, or a
        /// call when no helpers exist, leaves everything unchanged.
        /// </summary>
        public void remove_MouseMove(_IAdvNumEditEvents_MouseMoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // count is read once, before the scan. A null list, meaning nothing is registered,
                // gives zero and skips the loop.
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate.Equals compares target and method, and for multicast delegates
                        // the whole invocation list. A new delegate built from the same method and
                        // target therefore still matches. The null check skips helpers that carry
                        // no MouseMove delegate.
                        if (sinkHelper.m_MouseMoveDelegate != null && ((Delegate)sinkHelper.m_MouseMoveDelegate).Equals((object)handler) == true)
                        {
                            // The helper leaves the list before Unadvise is called, so it is no
                            // longer listed even if Unadvise throws.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count still holds the size before RemoveAt, so count <= 1 means the
                            // helper just removed was the last one. With count 1 the list is now
                            // empty and everything is released. With count 3, two helpers remain
                            // and the connection point is kept.
                            if (count <= 1)
                            {
                                // Releasing the runtime wrapper and nulling both fields returns
                                // the provider to its starting state. The next add method then
                                // calls Init again and looks the connection point up anew through
                                // the container.
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        // index only advances past helpers that do not match. With count 3 and a
                        // match at index 2, helpers 0 and 1 are tested before the match ends the
                        // loop. With no match, index reaches 3 and the loop stops.
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same sequence as add_MouseMove, but the handler goes into the DblClick field. The shared
        /// list grows by one helper per call, whatever the event.
        /// </summary>
        public void add_DblClick(_IAdvNumEditEvents_DblClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_DblClickDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only the DblClick field is compared. The same delegate added through another event's add
        /// method is left in place by this call.
        /// </summary>
        public void remove_DblClick(_IAdvNumEditEvents_DblClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_DblClickDelegate != null && ((Delegate)sinkHelper.m_DblClickDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Teardown happens when the removed helper was the last of any kind,
                            // not merely the last DblClick helper, because all events share one
                            // list and one connection point.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The container is queried only on the first add after construction or after a full
        /// teardown. Later adds of any event reuse the cached connection point.
        /// </summary>
        public void add_Click(_IAdvNumEditEvents_ClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ClickDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// When several helpers hold equal Click delegates, only the earliest in the list is
        /// removed, and only its cookie is unadvised.
        /// </summary>
        public void remove_Click(_IAdvNumEditEvents_ClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_ClickDelegate != null && ((Delegate)sinkHelper.m_ClickDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: with one Click and one KeyUp helper, count is 2. Removing
                            // the Click handler leaves the KeyUp helper, so this branch is skipped
                            // and the connection point stays live.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Init is called inside the locked region. A second thread adding at the same time waits,
        /// and then finds the connection point already set.
        /// </summary>
        public void add_MouseUp(_IAdvNumEditEvents_MouseUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_MouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Each of the three exits from the loop uses break: a match that leaves helpers, a match
        /// that empties the list, or index reaching count with no match.
        /// </summary>
        public void remove_MouseUp(_IAdvNumEditEvents_MouseUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_MouseUpDelegate != null && ((Delegate)sinkHelper.m_MouseUpDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                // ReleaseComObject runs only after the final Unadvise, so no
                                // registration made through this provider remains on the released
                                // connection point.
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The connection point is non-null after the Init check, so Advise below always has a
        /// target unless Init threw.
        /// </summary>
        public void add_MouseDown(_IAdvNumEditEvents_MouseDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                // The initial 0 in dwCookie is overwritten by Advise through its out parameter.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_MouseDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// An empty but non-null list also gives count 0. This happens after Init succeeded but the
        /// following Advise threw, and here the loop is skipped.
        /// </summary>
        public void remove_MouseDown(_IAdvNumEditEvents_MouseDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // A match needs a non-null MouseDown delegate equal to the handler;
                        // helpers registered for other events are passed over.
                        if (sinkHelper.m_MouseDownDelegate != null && ((Delegate)sinkHelper.m_MouseDownDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a KeyUp subscription with the same lazy-setup, Advise and list steps as the other
        /// add methods, under the same lock.
        /// </summary>
        public void add_KeyUp(_IAdvNumEditEvents_KeyUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_KeyUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removing a KeyUp handler may tear down the connection point for every event if this was
        /// the only helper left in the list.
        /// </summary>
        public void remove_KeyUp(_IAdvNumEditEvents_KeyUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_KeyUpDelegate != null && ((Delegate)sinkHelper.m_KeyUpDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a KeyDown subscription: one new helper and one new cookie per call, even when an
        /// equal delegate is already registered.
        /// </summary>
        public void add_KeyDown(_IAdvNumEditEvents_KeyDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_KeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes at most one KeyDown registration per call. Repeated adds of the same handler
        /// need the same number of removes.
        /// </summary>
        public void remove_KeyDown(_IAdvNumEditEvents_KeyDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_KeyDownDelegate != null && ((Delegate)sinkHelper.m_KeyDownDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a KeyPress subscription. Init runs here only if no helper of any event is currently
        /// registered.
        /// </summary>
        public void add_KeyPress(_IAdvNumEditEvents_KeyPressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_KeyPressDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// A call with a handler that was never added finds no match, and leaves the list and the
        /// connection point untouched.
        /// </summary>
        public void remove_KeyPress(_IAdvNumEditEvents_KeyPressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_KeyPressDelegate != null && ((Delegate)sinkHelper.m_KeyPressDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds an IncDecButtonClicked subscription, storing its cookie on the helper so the
        /// matching remove can unadvise exactly that registration.
        /// </summary>
        public void add_IncDecButtonClicked(_IAdvNumEditEvents_IncDecButtonClickedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_IncDecButtonClickedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matching by delegate equality means the caller does not need to keep the original
        /// delegate instance to unsubscribe.
        /// </summary>
        public void remove_IncDecButtonClicked(_IAdvNumEditEvents_IncDecButtonClickedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_IncDecButtonClickedDelegate != null && ((Delegate)sinkHelper.m_IncDecButtonClickedDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds an Error subscription. An exception from Init or Advise propagates to the caller
        /// after the lock is released, and no helper is listed.
        /// </summary>
        public void add_Error(_IAdvNumEditEvents_ErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ErrorDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose Error delegate equals the handler; a null handler never
        /// matches, because of the null check on the stored delegate.
        /// </summary>
        public void remove_Error(_IAdvNumEditEvents_ErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_ErrorDelegate != null && ((Delegate)sinkHelper.m_ErrorDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a ValueChanging subscription through the same shared connection point used by every
        /// other event.
        /// </summary>
        public void add_ValueChanging(_IAdvNumEditEvents_ValueChangingEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ValueChangingDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one ValueChanging registration. When it was the final helper, both fields are
        /// reset, so a later add starts again from Init.
        /// </summary>
        public void remove_ValueChanging(_IAdvNumEditEvents_ValueChangingEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_ValueChangingDelegate != null && ((Delegate)sinkHelper.m_ValueChangingDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds a ValueChanged subscription; like every add method, it holds the lock for the whole
        /// lookup, Advise and list update.
        /// </summary>
        public void add_ValueChanged(_IAdvNumEditEvents_ValueChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvNumEditEvents_SinkHelper sinkHelper = new _IAdvNumEditEvents_SinkHelper();
                int dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ValueChangedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one ValueChanged registration, unadvising by the cookie stored at add time,
        /// before the release check.
        /// </summary>
        public void remove_ValueChanged(_IAdvNumEditEvents_ValueChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (0 < count)
                {
                    while (true)
                    {
                        _IAdvNumEditEvents_SinkHelper sinkHelper = (_IAdvNumEditEvents_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_ValueChangedDelegate != null && ((Delegate)sinkHelper.m_ValueChangedDelegate).Equals((object)handler) == true)
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject((object)m_ConnectionPoint);
                                m_ConnectionPoint = (UCOMIConnectionPoint)null;
                                m_aEventSinkHelpers = (ArrayList)null;
                                break;
                            }
                            break;
                        }
                        ++index;
                        if (index >= count)
                            break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Casts the container to the connection point container interface, so an object lacking
        /// that interface fails here, at construction, rather than on the first add. No connection
        /// point or list is created until an add method runs.
        /// </summary>
        public _IAdvNumEditEvents_EventProvider(object container)
        {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }

        /// <summary>
        /// Calls Cleanup directly, then suppresses finalization so the runtime does not queue this
        /// object for it afterwards.
        /// </summary>
        public void Dispose()
        {
            Cleanup();
            GC.SuppressFinalize(this);
        }
    }
}
