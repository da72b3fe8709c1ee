/*
 * Declares the control's combined coclass interface and its .NET event interface, and gives the
 * event provider a finalizer that disconnects its sinks. Each entry in the provider's sink list
 * carries a cookie; Cleanup unadvises each cookie under the provider's lock, then drops both the
 * connection point and the list.
 */
namespace MitaVan
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface: the control's methods and properties together with its events.
    /// </summary>
    [ComImport]
    [Guid("8DE4DEAD-30E3-4593-B44C-7B4F961A3749")]
    [CoClass(typeof(SelnoviaAOClass))]
    public interface SelnoviaAO : ISelnoviaAO, _ISelnoviaAOEvents_Event
    {
    }

    /// <summary>
    /// The control's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _ISelnoviaAOEvents_Event
    {
        void add_OnDeviceRemoved(_ISelnoviaAOEvents_OnDeviceRemovedEventHandler handler);
        void remove_OnDeviceRemoved(_ISelnoviaAOEvents_OnDeviceRemovedEventHandler handler);
        void add_OnFirstHalfBulkDataTransferred(_ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler handler);
        void remove_OnFirstHalfBulkDataTransferred(_ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler handler);
        void add_OnSecondHalfBulkDataTransferred(_ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler handler);
        void remove_OnSecondHalfBulkDataTransferred(_ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler handler);
        void add_OnTerminate(_ISelnoviaAOEvents_OnTerminateEventHandler handler);
        void remove_OnTerminate(_ISelnoviaAOEvents_OnTerminateEventHandler handler);
        /// <summary>
        /// OnUnderRun and OnTimeOut take delegates of the _IAdvAOEvents family, not the
        /// _ISelnoviaAOEvents one, so handlers for them must match those delegate types.
        /// </summary>
        void add_OnUnderRun(_IAdvAOEvents_OnUnderRunEventHandler handler);
        void remove_OnUnderRun(_IAdvAOEvents_OnUnderRunEventHandler handler);
        void add_OnTimeOut(_IAdvAOEvents_OnTimeOutEventHandler handler);
        void remove_OnTimeOut(_IAdvAOEvents_OnTimeOutEventHandler handler);
    }

    internal sealed partial class _IAdvAOEvents_EventProvider
    {
        /// <summary>
        /// Runs on the finalizer thread when the provider is collected, so sinks are still
        /// disconnected even if callers never removed their handlers.
        /// </summary>
        ~_IAdvAOEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            lock (this)
            {
                // A null connection point means there is nothing to disconnect. Because this
                // method ends by setting it to null, a second call, such as the finalizer after an
                // earlier cleanup, returns here.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (_ISelnoviaAOEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
