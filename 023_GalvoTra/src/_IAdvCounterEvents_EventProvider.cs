/*
 * Exposes a COM connection point's OnDataReady event as .NET delegate subscriptions. The
 * constructor only stores the container. The first add_OnDataReady calls Init to find the
 * connection point and create the helper list. Each add advises a new sink helper that holds the
 * delegate and its cookie. remove_OnDataReady unadvises the first matching helper, and removing
 * the last one releases the connection point so the next add calls Init again. Both methods lock
 * on this instance.
 */
namespace GalvoTra
{
    
    
    /// <summary>
    /// _IAdvCounterEvents_EventProvider class implements the _IAdvCounterEvents_Event interface
    /// </summary>
    internal sealed partial class _IAdvCounterEvents_EventProvider : GalvoTra._IAdvCounterEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Set from the constructor argument and queried only in Init.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One sink helper per add call. It is null before the first add and after the last helper
        /// is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// A null value is what tells add_OnDataReady that Init has to run.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
        
        private void Init()
        {
            System.Runtime.InteropServices.UCOMIConnectionPoint pFindedConnectionPoint = null;
            // The GUID built from these bytes names the source interface requested from the
            // container.
            System.Guid tmp_guid = new System.Guid(new byte[] {
                        169,
                        231,
                        82,
                        144,
                        247,
                        193,
                        167,
                        78,
                        148,
                        212,
                        181,
                        252,
                        14,
                        105,
                        0,
                        132});
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pFindedConnectionPoint);
            m_ConnectionPoint = ((System.Runtime.InteropServices.UCOMIConnectionPoint)(pFindedConnectionPoint));
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Event OnDataReady Delegate
        /// </summary>
        public void add_OnDataReady(GalvoTra._IAdvCounterEvents_OnDataReadyEventHandler pDelegate)
        {
            // Locking here and in remove_OnDataReady keeps the list and the connection point
            // changing together.
            lock (this)
            {
                if ((m_ConnectionPoint == null))
                {
                    Init();
                }
                GalvoTra._IAdvCounterEvents_SinkHelper tmp_EvSh = new GalvoTra._IAdvCounterEvents_SinkHelper();
                int tmp_Cookie = 0;
                // Advise returns a cookie, which is stored on the helper so remove_OnDataReady can
                // pass it to Unadvise.
                m_ConnectionPoint.Advise(tmp_EvSh, out tmp_Cookie);
                tmp_EvSh.m_dwCookie = tmp_Cookie;
                tmp_EvSh.m_OnDataReadyDelegate = pDelegate;
                // Adding the same delegate twice advises two separate helpers.
                m_aEventSinkHelpers.Add(tmp_EvSh);
            }
        }
        
        /// <summary>
        /// Remove Delegate
        /// </summary>
        public void remove_OnDataReady(GalvoTra._IAdvCounterEvents_OnDataReadyEventHandler pDelegate)
        {
            lock (this)
            {
                if ((m_aEventSinkHelpers == null))
                {
                    return;
                }
                int tmp_Count = m_aEventSinkHelpers.Count;
                int tmp_i = 0;
                for (
                ; (tmp_i < tmp_Count); 
                tmp_i = (tmp_i + 1))
                {
                    GalvoTra._IAdvCounterEvents_SinkHelper tmp_EvSh = ((GalvoTra._IAdvCounterEvents_SinkHelper)(m_aEventSinkHelpers[tmp_i]));
                    // Only the first equal delegate is removed per call, so a delegate added twice
                    // needs two removes.
                    if (((tmp_EvSh.m_OnDataReadyDelegate != null) 
                                && tmp_EvSh.m_OnDataReadyDelegate.Equals(pDelegate)))
                    {
                        // The loop breaks right after RemoveAt, so the shifted indexes and the
                        // stale tmp_Count are never used.
                        m_aEventSinkHelpers.RemoveAt(tmp_i);
                        m_ConnectionPoint.Unadvise(tmp_EvSh.m_dwCookie);
                        // tmp_Count is the count before removal. With 3 helpers, 2 remain and the
                        // connection point is kept.
                        if ((tmp_Count > 1))
                        {
                            break;
                        }
                        // This runs when the last helper is gone, and resetting both fields makes
                        // the next add run Init.
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                        m_ConnectionPoint = null;
                        m_aEventSinkHelpers = null;
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// Constructor
        /// </summary>
        public _IAdvCounterEvents_EventProvider(object pContainer)
        {
            {
                m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(pContainer));
            }
        }
        
        public void Dispose()
        {
            // Cleanup runs first, then SuppressFinalize stops the runtime from running a finalizer
            // for this object.
            Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }
}
