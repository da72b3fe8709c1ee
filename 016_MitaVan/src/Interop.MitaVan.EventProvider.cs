/*
 * Connects .NET event handlers to a COM connection point so that callbacks from a COM object reach
 * managed delegates. The constructor only stores the object as a connection point container. The
 * first add_ call runs Init, which looks up one connection point and creates the sink list. Every
 * add_ creates a new sink helper, advises it on that connection point, records the returned cookie
 * and one handler, and keeps the helper in the list. Each remove_ unadvises the first sink whose
 * delegate for that event equals the handler, and after the last sink it releases the connection
 * point and clears both fields, so a later add_ starts again from Init.
 */
namespace MitaVan {
    using System.Runtime.InteropServices;

    internal sealed partial class _IAdvAOEvents_EventProvider : _ISelnoviaAOEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Set by the constructor and read only by Init. The remove_ methods leave it set, so Init
        /// can run again after the last remove.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per successful add_, in add order. It is created together with
        /// m_ConnectionPoint in Init and cleared together with it in the remove_ methods.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// The add_ methods treat null here as not connected and call Init before advising.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs only from the add_ methods, inside their lock, while m_ConnectionPoint is null. It
        /// starts a new, empty sink list.
        /// </summary>
        private void Init() {
            UCOMIConnectionPoint tmpConnectionPoint = null;
            // These 16 bytes form the interface ID passed to FindConnectionPoint. The Guid(byte[])
            // constructor requires exactly 16 bytes.
            System.Guid tmpGuid = new System.Guid(new byte[] {
                    164,
                    83,
                    44,
                    20,
                    67,
                    71,
                    152,
                    67,
                    137,
                    232,
                    246,
                    46,
                    53,
                    224,
                    41,
                    160});
            // If this call throws, neither field is assigned, so the next add_ calls Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmpConnectionPoint);
            m_ConnectionPoint = ((UCOMIConnectionPoint)(tmpConnectionPoint));
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each call advises separately, so adding the same handler twice creates two sinks with
        /// two cookies, and it takes two removes to drop both.
        /// </summary>
        public void add_OnDeviceRemoved(_ISelnoviaAOEvents_OnDeviceRemovedEventHandler handler) {
            // Locking on the instance serializes every add_ and remove_ call, so Init, the list
            // and the connection point are never changed by two calls at once.
            lock(this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                // A new sink for each subscription gives it its own cookie. Only this event's
                // delegate field is set here.
                _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = new _ISelnoviaAOEvents_SinkHelper();
                int tmpCookie = 0;
                // Advise runs before the sink is stored, so if it throws the list is unchanged.
                // The cookie it returns is the key Unadvise needs later.
                m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnDeviceRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Before any add, or after the last remove, the sink list is null and nothing is
        /// removed.
        /// </summary>
        public void remove_OnDeviceRemoved(_ISelnoviaAOEvents_OnDeviceRemovedEventHandler handler) {
            lock(this) {
                // A null list counts as zero, so the loop is skipped and nothing happens.
                int tmpCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                // The scan runs in add order and stops at the first match, so only one sink is
                // removed per call.
                for (int i = 0; (i < tmpCount); i = (i + 1)) {
                    _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = ((_ISelnoviaAOEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                    // The null check skips sinks whose field for this event is unset and avoids
                    // calling Equals on null. Delegate.Equals matches on the same target and
                    // method.
                    if (((tmpSinkHelper.m_OnDeviceRemovedDelegate != null) 
                                && tmpSinkHelper.m_OnDeviceRemovedDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        // tmpCount is the count from before RemoveAt. With sinks for two handlers,
                        // removing one sees 2 and keeps the connection point for the other.
                        // Removing that one later sees 1 and falls through to the release.
                        if ((1 < tmpCount)) {
                            break;
                        }
                        // The last sink is gone, so the runtime callable wrapper for the
                        // connection point is released and both fields are cleared. The next add_
                        // then finds null and reconnects through Init.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_OnDeviceRemoved, but the handler goes into the sink's second-half bulk
        /// data delegate field.
        /// </summary>
        public void add_OnSecondHalfBulkDataTransferred(_ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler handler) {
            lock(this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = new _ISelnoviaAOEvents_SinkHelper();
                int tmpCookie = 0;
                m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnSecondHalfBulkDataTransferredDelegate = handler;
                m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Same pattern as remove_OnDeviceRemoved, matching on the second-half
        /// delegate.
        /// </summary>
        public void remove_OnSecondHalfBulkDataTransferred(_ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler handler) {
            lock(this) {
                int tmpCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                for (int i = 0; (i < tmpCount); i = (i + 1)) {
                    _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = ((_ISelnoviaAOEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                    // Only sinks created by add_OnSecondHalfBulkDataTransferred have this field
                    // set, so handlers for other events are never matched here.
                    if (((tmpSinkHelper.m_OnSecondHalfBulkDataTransferredDelegate != null) 
                                && tmpSinkHelper.m_OnSecondHalfBulkDataTransferredDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        // When other sinks remain, whatever their events, the shared connection
                        // point stays open.
                        if ((1 < tmpCount)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_OnDeviceRemoved, but the handler goes into the first-half bulk data
        /// delegate field.
        /// </summary>
        public void add_OnFirstHalfBulkDataTransferred(_ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler handler) {
            lock(this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = new _ISelnoviaAOEvents_SinkHelper();
                int tmpCookie = 0;
                m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnFirstHalfBulkDataTransferredDelegate = handler;
                m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Same pattern as remove_OnDeviceRemoved, matching on the first-half
        /// delegate.
        /// </summary>
        public void remove_OnFirstHalfBulkDataTransferred(_ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler handler) {
            lock(this) {
                int tmpCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                for (int i = 0; (i < tmpCount); i = (i + 1)) {
                    _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = ((_ISelnoviaAOEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                    // Matches only on the first-half field, so a delegate subscribed to the
                    // second-half event is not removed by this method, even if it is the same
                    // delegate.
                    if (((tmpSinkHelper.m_OnFirstHalfBulkDataTransferredDelegate != null) 
                                && tmpSinkHelper.m_OnFirstHalfBulkDataTransferredDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        // The count includes sinks of every event, because all of them share one
                        // list and one connection point.
                        if ((1 < tmpCount)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_OnDeviceRemoved, but the handler goes into the terminate delegate
        /// field.
        /// </summary>
        public void add_OnTerminate(_ISelnoviaAOEvents_OnTerminateEventHandler handler) {
            lock(this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = new _ISelnoviaAOEvents_SinkHelper();
                int tmpCookie = 0;
                m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnTerminateDelegate = handler;
                m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Same pattern as remove_OnDeviceRemoved, matching on the terminate
        /// delegate.
        /// </summary>
        public void remove_OnTerminate(_ISelnoviaAOEvents_OnTerminateEventHandler handler) {
            lock(this) {
                int tmpCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                for (int i = 0; (i < tmpCount); i = (i + 1)) {
                    _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = ((_ISelnoviaAOEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                    // The terminate field is checked for null first, because sinks added for other
                    // events leave it unset.
                    if (((tmpSinkHelper.m_OnTerminateDelegate != null) 
                                && tmpSinkHelper.m_OnTerminateDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        if ((1 < tmpCount)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// The handler type has a different prefix from the other events, but it is stored in the
        /// same sink helper class and advised on the same connection point.
        /// </summary>
        public void add_OnUnderRun(_IAdvAOEvents_OnUnderRunEventHandler handler) {
            lock(this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = new _ISelnoviaAOEvents_SinkHelper();
                int tmpCookie = 0;
                m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnUnderRunDelegate = handler;
                m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Same pattern as remove_OnDeviceRemoved, matching on the underrun
        /// delegate.
        /// </summary>
        public void remove_OnUnderRun(_IAdvAOEvents_OnUnderRunEventHandler handler) {
            lock(this) {
                int tmpCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                for (int i = 0; (i < tmpCount); i = (i + 1)) {
                    _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = ((_ISelnoviaAOEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                    // Matches on the underrun field, using the same first-match rule as the other
                    // remove_ methods.
                    if (((tmpSinkHelper.m_OnUnderRunDelegate != null) 
                                && tmpSinkHelper.m_OnUnderRunDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        if ((1 < tmpCount)) {
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Same steps as add_OnDeviceRemoved, but the handler goes into the timeout delegate field.
        /// </summary>
        public void add_OnTimeOut(_IAdvAOEvents_OnTimeOutEventHandler handler) {
            lock(this) {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = new _ISelnoviaAOEvents_SinkHelper();
                int tmpCookie = 0;
                m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_OnTimeOutDelegate = handler;
                m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Same pattern as remove_OnDeviceRemoved, matching on the timeout
        /// delegate.
        /// </summary>
        public void remove_OnTimeOut(_IAdvAOEvents_OnTimeOutEventHandler handler) {
            lock(this) {
                int tmpCount = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                for (int i = 0; (i < tmpCount); i = (i + 1)) {
                    _ISelnoviaAOEvents_SinkHelper tmpSinkHelper = ((_ISelnoviaAOEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                    // A timeout sink is removed only when its delegate equals the handler passed
                    // in. A handler that was never added leaves everything unchanged.
                    if (((tmpSinkHelper.m_OnTimeOutDelegate != null) 
                                && tmpSinkHelper.m_OnTimeOutDelegate.Equals(handler))) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        if ((1 < tmpCount)) {
                            // A count above one means other subscriptions still use the connection
                            // point, so it is kept.
                            break;
                        }
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Only stores the container; no COM call is made until the first add_. The cast throws
        /// when a non-null object does not support the container interface.
        /// </summary>
        public _IAdvAOEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((UCOMIConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs Cleanup, then asks the garbage collector not to finalize this object.
        /// </summary>
        public void Dispose() {
            this.Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }
}
