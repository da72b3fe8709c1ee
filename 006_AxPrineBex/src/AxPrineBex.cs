/*
 * Defines argument classes and matching handler delegates for data-acquisition events: partial,
 * first-half and second-half bulk data ready, and termination. Each argument class holds untyped
 * array references and a count in public fields, which its constructor sets from its parameters
 * without checks or copying. Handlers receive the raising object plus one of these argument
 * objects.
 */
namespace AxPrineBex
{
    /// <summary>
    /// Unlike the other argument classes, the partial event carries only a digital array and no
    /// analog array.
    /// </summary>
    public class _ISelnoviaAIEvents_OnPartialBulkDataReadyEvent
    {
        /// <summary>
        /// Typed as object, so handlers must cast it to the concrete array type before reading.
        /// </summary>
        public object digitalArray;
        /// <summary>
        /// Stored as given; nothing here ties it to the length of either array.
        /// </summary>
        public int dataCount;

        public _ISelnoviaAIEvents_OnPartialBulkDataReadyEvent(object digitalArray, int dataCount)
        {
            this.digitalArray = digitalArray;
            this.dataCount = dataCount;
        }
    }

    /// <summary>
    /// Shares the same fields as the second-half and terminate classes, so only the class type
    /// tells these events apart.
    /// </summary>
    public class _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent
    {
        public object digitalArray;
        public object analogArray;
        public int dataCount;

        public _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent(object digitalArray, object analogArray, int dataCount)
        {
            this.digitalArray = digitalArray;
            this.analogArray = analogArray;
            this.dataCount = dataCount;
        }
    }

    public class _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent
    {
        public object digitalArray;
        public object analogArray;
        public int dataCount;

        public _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent(object digitalArray, object analogArray, int dataCount)
        {
            this.digitalArray = digitalArray;
            this.analogArray = analogArray;
            this.dataCount = dataCount;
        }
    }

    public class _ISelnoviaAIEvents_OnTerminateEvent
    {
        public object digitalArray;
        public object analogArray;
        public int dataCount;

        public _ISelnoviaAIEvents_OnTerminateEvent(object digitalArray, object analogArray, int dataCount)
        {
            this.digitalArray = digitalArray;
            this.analogArray = analogArray;
            this.dataCount = dataCount;
        }
    }

    public delegate void _ISelnoviaAIEvents_OnDeviceRemovedEventHandler(object sender, _ISelnoviaAIEvents_OnDeviceRemovedEvent e);

    public delegate void _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler(object sender, _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent e);

    public delegate void _ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler(object sender, _ISelnoviaAIEvents_OnPartialBulkDataReadyEvent e);

    public delegate void _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler(object sender, _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent e);

    public delegate void _ISelnoviaAIEvents_OnTerminateEventHandler(object sender, _ISelnoviaAIEvents_OnTerminateEvent e);
}
