/*
 * Connects a COM control's connection-point events to .NET delegates, with one sink helper per
 * subscribed handler. The constructor only stores the control as a UCOMIConnectionPointContainer.
 * The first add_ call for any event runs Init, which looks up the connection point for the event
 * interface and starts an empty helper list. Every add_ call then creates its own helper, advises
 * it to that connection point, and stores the returned cookie and the single delegate in it before
 * appending it to the shared list. The matching remove_ call unadvises the first helper holding an
 * equal delegate, and when the list's last helper goes it releases the connection point, so a
 * later add starts over through Init.
 */
using System;
using System.Runtime.InteropServices;
using System.Security.Permissions;

namespace AdvGraphLib
{
    using System.Runtime.InteropServices;
    using System.Collections;

    /// <summary>
    /// Event Provider for class: AdvIntensityGraph with source interface: _IAdvIntensityGraphEvents
    /// </summary>
    internal sealed partial class _IAdvIntensityGraphEvents_EventProvider
        : _IAdvIntensityGraphEvents_Event, IDisposable
    {
        /// <summary>
        /// The control, cast to its connection-point container. It is set once in the constructor
        /// and read again only by Init, to find the event interface's connection point.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per successful add_ call, across all fifteen event kinds, and each
        /// helper holds a single delegate and its cookie. It is null until the first add_ runs Init
        /// and again after the last helper is removed. Its count decides when the connection point
        /// is released.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point for the event interface, which also marks whether setup has run. Each
        /// add_ calls Init while it is null, and a remove_ that empties the helper list releases it
        /// and sets it back to null.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Initialize AdvIntensityGraphEvents_EventProvider and get IConnectionPointContainer for passed control
        /// </summary>
        public _IAdvIntensityGraphEvents_EventProvider(object ctrl)
        {
            // The cast is the only work done here: no connection point is looked up and nothing is
            // advised until a handler is added. A control that does not implement the container
            // interface makes this cast throw. A null control passes the cast and fails only when
            // the first add_ calls FindConnectionPoint on it.
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ctrl;
        }

        /// <summary>
        /// Internal method to set up the connection between the ConnectionPoint and source _IAdvIntensityGraphEvents.
        /// </summary>
        private void Init()
        {
            // Called only from the add_ methods, inside their lock, while m_ConnectionPoint is
            // null. It replaces the helper list with a new empty one, so it must not run while
            // helpers are still advised. Because remove_ clears the list and the connection point
            // together, the null check in each add_ keeps that order.
            UCOMIConnectionPoint tmpConnectionPoint = null;
            // Identifier of the event source interface, built from its fixed numeric parts.
            // FindConnectionPoint matches on this value.
            Guid tmpIID = new Guid(0x9c5f342a, 0x0480, 0x4ac5, 0x92, 0x04, 0xd8, 0xf2, 0xbe, 0x8d, 0x52, 0x50);
            // Asks the container for the connection point of that interface, and the result comes
            // back through the out parameter.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            m_ConnectionPoint = (UCOMIConnectionPoint)tmpConnectionPoint;
            // A new list is started here, so the first helper added after Init lands in an empty
            // list and the count-based release in remove_ sees only helpers advised on this
            // connection point.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Adds one MouseUp handler. Each call makes a separate helper and a separate Advise, even
        /// for a delegate that is already subscribed. Adding the same delegate twice therefore
        /// gives two helpers with two cookies and takes two remove_MouseUp calls to undo.
        /// </summary>
        public void add_MouseUp(_IAdvIntensityGraphEvents_MouseUpEventHandler h)
        {
            lock (this)
            {
                // The connection point is found only when the first handler of any event kind is
                // added, or the first one after the last handler was removed.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // The helper is advised before its delegate is stored. The returned cookie
                // identifies this one advise, and remove_ later passes it to Unadvise.
                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseUpDelegate = h;
                // The helper joins the list only after Advise returns, so if Advise throws, the
                // list gains no entry.
                m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// The helper list is null before the first add and after the last remove. Removing then, or
        /// a delegate that matches no helper, leaves everything unchanged.
        /// </summary>
        public void remove_MouseUp(_IAdvIntensityGraphEvents_MouseUpEventHandler h)
        {
            lock (this)
            {
                // The count is read once, before the loop, so it is the size before any removal.
                // This is why the release test below compares it with 1.
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                // Scans from the start and stops at the first match, so when a delegate was added
                // more than once, the earliest helper goes first.
                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Helpers made for other event kinds leave this field null and are skipped.
                    // Equals compares target and method, so a different delegate instance built
                    // for the same method and object still matches.
                    if (helper.m_MouseUpDelegate != null && helper.m_MouseUpDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // HelperCount is the size before RemoveAt. For example, with MouseUp,
                        // Click and KeyUp handlers it is 3, so removing one leaves the connection
                        // alive. With only this handler it is 1, the list is now empty, and the
                        // connection point is released.
                        if (HelperCount <= 1)
                        {
                            // Drops the runtime callable wrapper's reference to the connection
                            // point. Setting the field to null on the next line makes the next
                            // add_ call Init again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Cleared together with the connection point, so the two null checks
                            // stay in step.
                            m_aEventSinkHelpers = null;
                        }
                        // Stops after one removal. Without the break, the loop would keep indexing
                        // up to the old count after the list had shrunk.
                        break;
                    }
                }
            }
        }
        /// <summary>
        /// Follows the same sequence as add_MouseUp, but the helper carries only the MouseMove
        /// delegate. The list mixes all event kinds, so its count covers every subscription, not
        /// just this event's.
        /// </summary>
        public void add_MouseMove(_IAdvIntensityGraphEvents_MouseMoveEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                // Advise runs while the lock is held, so another add_ or remove_ on this instance
                // cannot run Init or release the connection point in the middle of it.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseMoveDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// A null or unmatched handler changes nothing: the loop passes every helper without
        /// finding an equal MouseMove delegate and never reaches the release step.
        /// </summary>
        public void remove_MouseMove(_IAdvIntensityGraphEvents_MouseMoveEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_MouseMoveDelegate != null && helper.m_MouseMoveDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Release happens only when the removed helper was the last of any kind.
                        // Removing the last MouseMove handler while a Click handler is still added
                        // keeps the connection point.
                        if (HelperCount <= 1)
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
        /// <summary>
        /// A null delegate is still advised and listed. Its helper can never be matched by
        /// remove_MouseDown, because the remove check skips helpers whose MouseDown field is null.
        /// </summary>
        public void add_MouseDown(_IAdvIntensityGraphEvents_MouseDownEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseDownDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MouseDown(_IAdvIntensityGraphEvents_MouseDownEventHandler h)
        {
            lock (this)
            {
                // A null list counts as zero helpers, so a remove before any add_ or after the
                // last remove skips the loop entirely.
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_MouseDownDelegate != null && helper.m_MouseDownDelegate.Equals(h))
                    {
                        // The helper leaves the list first, and then its advise is ended using the
                        // cookie stored when it was added.
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Key events use the same per-handler pattern. The helper's KeyUp field is its only
        /// delegate field that is set.
        /// </summary>
        public void add_KeyUp(_IAdvIntensityGraphEvents_KeyUpEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    // There is one connection point for all event kinds, so Init runs here only if
                    // no handler of any kind is currently added.
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyUpDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_KeyUp(_IAdvIntensityGraphEvents_KeyUpEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Only helpers created by add_KeyUp have this field set, so a KeyUp remove
                    // never removes a helper added for another event.
                    if (helper.m_KeyUpDelegate != null && helper.m_KeyUpDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// The helper for this KeyPress handler stays advised until remove_KeyPress is called with
        /// an equal delegate.
        /// </summary>
        public void add_KeyPress(_IAdvIntensityGraphEvents_KeyPressEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyPressDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_KeyPress(_IAdvIntensityGraphEvents_KeyPressEventHandler h)
        {
            lock (this)
            {
                // Computed fresh on each call, because an earlier remove may have set the list to
                // null.
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_KeyPressDelegate != null && helper.m_KeyPressDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Each KeyDown handler gets its own cookie, so removing one of two KeyDown handlers ends
        /// only that handler's advise.
        /// </summary>
        public void add_KeyDown(_IAdvIntensityGraphEvents_KeyDownEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_KeyDownDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_KeyDown(_IAdvIntensityGraphEvents_KeyDownEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_KeyDownDelegate != null && helper.m_KeyDownDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // For example, KeyDown added twice with the same delegate gives two
                        // helpers. The first remove sees HelperCount 2 and keeps the connection;
                        // the second sees 1 and releases it.
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one DblClick handler through a new helper. The lock covers setup, Advise and the
        /// list append, so the list never holds a helper without its cookie.
        /// </summary>
        public void add_DblClick(_IAdvIntensityGraphEvents_DblClickEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DblClickDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_DblClick(_IAdvIntensityGraphEvents_DblClickEventHandler h)
        {
            lock (this)
            {
                // The list and the connection point are either both set or both null in these
                // methods, so a non-zero count here means m_ConnectionPoint can be used below.
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_DblClickDelegate != null && helper.m_DblClickDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Click handlers are kept per helper like the others. Adding N Click handlers makes N
        /// helpers and N advises on the same connection point.
        /// </summary>
        public void add_Click(_IAdvIntensityGraphEvents_ClickEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ClickDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_Click(_IAdvIntensityGraphEvents_ClickEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Matching uses the Click field only. A KeyUp helper holding the same delegate
                    // object would not be removed by this call.
                    if (helper.m_ClickDelegate != null && helper.m_ClickDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one Error handler. The shared setup runs here if this is the first handler
        /// currently added.
        /// </summary>
        public void add_Error(_IAdvIntensityGraphEvents_ErrorEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ErrorDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_Error(_IAdvIntensityGraphEvents_ErrorEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_ErrorDelegate != null && helper.m_ErrorDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // After RemoveAt, a starting count of 1 means the list is empty, so
                        // nothing remains advised on this connection point and it is released.
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Map events follow the same path. The helper stores the delegate in its MapMouseMove
        /// field only.
        /// </summary>
        public void add_MapMouseMove(_IAdvIntensityGraphEvents_MapMouseMoveEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MapMouseMoveDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MapMouseMove(_IAdvIntensityGraphEvents_MapMouseMoveEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // A helper is removed only when its MapMouseMove field equals the given
                    // handler, and only one such helper per call.
                    if (helper.m_MapMouseMoveDelegate != null && helper.m_MapMouseMoveDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one MapMouseUp handler. If Init or Advise throws, the exception leaves the lock,
        /// and no helper is listed for this call.
        /// </summary>
        public void add_MapMouseUp(_IAdvIntensityGraphEvents_MapMouseUpEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MapMouseUpDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MapMouseUp(_IAdvIntensityGraphEvents_MapMouseUpEventHandler h)
        {
            lock (this)
            {
                // Zero when no handler is currently added, which makes this remove do nothing.
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_MapMouseUpDelegate != null && helper.m_MapMouseUpDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one MapMouseDown handler as its own helper and advise.
        /// </summary>
        public void add_MapMouseDown(_IAdvIntensityGraphEvents_MapMouseDownEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MapMouseDownDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MapMouseDown(_IAdvIntensityGraphEvents_MapMouseDownEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_MapMouseDownDelegate != null && helper.m_MapMouseDownDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Releasing is tied to the total helper count across every event, not to
                        // how many MapMouseDown handlers remain.
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one MapAreaMouseMove handler. The new helper is appended at the end of the list,
        /// after the helpers of all earlier adds.
        /// </summary>
        public void add_MapAreaMouseMove(_IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MapAreaMouseMoveDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MapAreaMouseMove(_IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Only helpers created by add_MapAreaMouseMove have this field set.
                    if (helper.m_MapAreaMouseMoveDelegate != null && helper.m_MapAreaMouseMoveDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one MapAreaMouseUp handler. The cookie saved on the helper is the only link between
        /// the list entry and the advise on the control.
        /// </summary>
        public void add_MapAreaMouseUp(_IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MapAreaMouseUpDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MapAreaMouseUp(_IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (helper.m_MapAreaMouseUpDelegate != null && helper.m_MapAreaMouseUpDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Same release rule as the other removes: release happens only when this
                        // call removes the single remaining helper.
                        if (HelperCount <= 1)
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
        /// <summary>
        /// Adds one MapAreaMouseDown handler, running Init first when no connection point is held.
        /// </summary>
        public void add_MapAreaMouseDown(_IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IAdvIntensityGraphEvents_SinkHelper helper = new _IAdvIntensityGraphEvents_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MapAreaMouseDownDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_MapAreaMouseDown(_IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler h)
        {
            lock (this)
            {
                int HelperCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int i = 0; HelperCount > i; i++)
                {
                    _IAdvIntensityGraphEvents_SinkHelper helper = (_IAdvIntensityGraphEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // With duplicates, each call removes only the earliest matching helper, so
                    // each add needs its own remove.
                    if (helper.m_MapAreaMouseDownDelegate != null && helper.m_MapAreaMouseDownDelegate.Equals(h))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (HelperCount <= 1)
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


        /// <summary>
        /// Runs Cleanup first, then GC.SuppressFinalize so the runtime does not call a finalizer
        /// for this object. If Cleanup throws, the second call is never reached.
        /// </summary>
        public void Dispose()
        {
            Cleanup();
            GC.SuppressFinalize(this);
        }
    }
}
