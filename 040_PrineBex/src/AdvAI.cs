/*
 * Binds the PrineBex acquisition control to .NET. Two coclass interfaces tie AdvAI and
 * AIFileHelper to their creatable classes. An event interface lists add_/remove_ pairs for the
 * control's seven events. AdvAIClass supplies the property accessors and those pairs as extern
 * members that the runtime routes to the COM object. An event provider's finalizer unadvises every
 * sink helper it still holds and then drops its connection point.
 */
namespace PrineBex
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The AdvAI coclass as an interface: the control's interface and its events.
    /// </summary>
    [ComImport, Guid("9CA1DFE7-00E6-4406-9333-A341698C522E"), CoClass(typeof(AdvAIClass))]
    public interface AdvAI : ISelnoviaAI, _ISelnoviaAIEvents_Event
    {
    }

    /// <summary>
    /// The AIFileHelper coclass as an interface.
    /// </summary>
    [ComImport, Guid("5ADA15C3-9227-486F-BDDD-0C35BEFBFD90"), CoClass(typeof(AIFileHelperClass))]
    public interface AIFileHelper : IAIFileHelper
    {
    }

    /// <summary>
    /// The control's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _ISelnoviaAIEvents_Event
    {
        /// <summary>
        /// These are declared as plain methods, not as C# events, so callers attach with
        /// add_OnDeviceRemoved(handler) rather than +=. The OnDeviceRemoved handler receives the
        /// device number as an int.
        /// </summary>
        void add_OnDeviceRemoved(_ISelnoviaAIEvents_OnDeviceRemovedEventHandler handler);
        void remove_OnDeviceRemoved(_ISelnoviaAIEvents_OnDeviceRemovedEventHandler handler);
        /// <summary>
        /// The handler's array arrives as an object holding a VARIANT, so it must be cast to the
        /// array type the control filled before its elements are read.
        /// </summary>
        void add_OnPartialBulkDataReady(_ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler handler);
        void remove_OnPartialBulkDataReady(_ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler handler);
        /// <summary>
        /// The OnTimeOut and OnOverrun handlers take no arguments, so the call itself is the whole
        /// notification.
        /// </summary>
        void add_OnTimeOut(_ISelnoviaAIEvents_OnTimeOutEventHandler handler);
        void remove_OnTimeOut(_ISelnoviaAIEvents_OnTimeOutEventHandler handler);
        void add_OnOverrun(_ISelnoviaAIEvents_OnOverrunEventHandler handler);
        void remove_OnOverrun(_ISelnoviaAIEvents_OnOverrunEventHandler handler);
        /// <summary>
        /// The first-half and second-half pairs are separate subscriptions. Attaching to only one
        /// leaves the other half's notifications without a handler from this caller.
        /// </summary>
        void add_OnFirstHalfBulkDataReady(_ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler handler);
        void remove_OnFirstHalfBulkDataReady(_ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler handler);
        void add_OnSecondHalfBulkDataReady(_ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler handler);
        void remove_OnSecondHalfBulkDataReady(_ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler handler);
        /// <summary>
        /// The OnTerminate handler gets a digital array, an analog array and a count, the same
        /// shape as the half-buffer handlers.
        /// </summary>
        void add_OnTerminate(_ISelnoviaAIEvents_OnTerminateEventHandler handler);
        void remove_OnTerminate(_ISelnoviaAIEvents_OnTerminateEventHandler handler);
    }

    public partial class AdvAIClass
    {
        // The control's properties and events, implemented by the control itself.
        public virtual extern int DeviceNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// This property is read-only because only a getter is declared, so an assignment does not
        /// compile. Its value crosses COM as a BSTR marshalled to string.
        /// </summary>
        public virtual extern string DeviceName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// extern with InternalCall means the accessor has no C# body. The runtime forwards each
        /// get or set to the underlying COM object.
        /// </summary>
        public virtual extern int Resolution { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern int ChannelMaxNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern int ChannelNow { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern int ChannelSignalConnection { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern int ChannelOfExpansionBoard { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern string DataValueRange { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// DataAnalog is a float, unlike the double-typed sample rate and trigger settings below.
        /// </summary>
        public virtual extern float DataAnalog { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern int ChannelScanStart { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern int ChannelScanCount { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern double DataSampleRate { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Internal is 0, ExternalClock0 is 1 and ExternalClock1 is 2. The enum's integer crosses
        /// COM unchanged, so a cast from an int outside 0 to 2 compiles and is passed as is.
        /// </summary>
        public virtual extern PacerSource DataPacerSource { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern DataReturnType DataReturnType { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// TraceTriggerMode runs None 0, Post 1, Delay 2 and About 3. By name,
        /// TraceTriggerDelayTime pairs with Delay and TraceTriggerAboutModeAfterTime pairs with
        /// About.
        /// </summary>
        public virtual extern TraceTriggerMode TraceTriggerMode { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// TraceTriggerEdge has Rising as 0 and Falling as 1.
        /// </summary>
        public virtual extern TraceTriggerEdge TraceTriggerEdge { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Digital is 0, then AI0 through AI3 are 1 to 4, so AIn is n + 1; for example, AI2 is 3.
        /// </summary>
        public virtual extern TraceTriggerSource TraceTriggerSource { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern double TraceTriggerDelayTime { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern double TraceTriggerValue { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        public virtual extern double TraceTriggerAboutModeAfterTime { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// This is a read-only pair with LastErrorMessage below.
        /// </summary>
        public virtual extern int LastErrorCode { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public virtual extern string LastErrorMessage { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// These externs implement _ISelnoviaAIEvents_Event one for one, in its order. That order
        /// is the reverse of the DispIds 7 down to 1 in the COM event interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnDeviceRemoved(_ISelnoviaAIEvents_OnDeviceRemovedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnDeviceRemoved(_ISelnoviaAIEvents_OnDeviceRemovedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnPartialBulkDataReady(_ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnPartialBulkDataReady(_ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnTimeOut(_ISelnoviaAIEvents_OnTimeOutEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnTimeOut(_ISelnoviaAIEvents_OnTimeOutEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnOverrun(_ISelnoviaAIEvents_OnOverrunEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnOverrun(_ISelnoviaAIEvents_OnOverrunEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnFirstHalfBulkDataReady(_ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnFirstHalfBulkDataReady(_ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnSecondHalfBulkDataReady(_ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnSecondHalfBulkDataReady(_ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_OnTerminate(_ISelnoviaAIEvents_OnTerminateEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_OnTerminate(_ISelnoviaAIEvents_OnTerminateEventHandler handler);
    }

    internal sealed partial class _IMiriToEvents_EventProvider
    {
        /// <summary>
        /// The finalization that Dispose runs (it invokes Finalize): unadvises every sink still connected.
        /// </summary>
        ~_IMiriToEvents_EventProvider()
        {
            // The finalizer runs on the runtime's finalizer thread, so Cleanup cannot rely on the
            // thread that subscribed.
            Cleanup();
        }

        /// <summary>
        /// Cleanup can run more than once: after the first pass, the null check below returns at
        /// once.
        /// </summary>
        private void Cleanup()
        {
            // Locking on the provider instance keeps any other code that locks the same instance
            // from interleaving with the unadvise loop.
            lock (this)
            {
                // A null connection point means it was never set or an earlier Cleanup already
                // cleared it, so there is nothing to unadvise.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                // m_aEventSinkHelpers must be non-null whenever m_ConnectionPoint is, because
                // foreach over null throws NullReferenceException.
                foreach (_IAdvAIEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    // Each helper's m_dwCookie is the token the connection point returned when
                    // that sink was advised, and Unadvise with it ends that one connection. If a
                    // call throws, the loop stops and the fields below stay set.
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                // Clearing both fields makes any later Cleanup return at the null check. It also
                // drops the provider's references to the connection point and to the helpers.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
