/*
 * Hosts an ActiveX control in Windows Forms and exposes its interface as managed members. AxHost
 * creates the control from the class id. AttachInterfaces casts the control to
 * PrineBex.ISelnoviaAI and stores it in ocx. Every property and method checks ocx and then
 * forwards the call without change. CreateSink connects an AxAdvAIEventMulticaster to the
 * control's event interface. When the control fires, the multicaster builds an argument object and
 * calls the host's internal Raise method. That method invokes the delegates the event accessors
 * keep. For the three array events, the multicaster then copies the handler's array changes back
 * to the control.
 */
namespace AxPrineBex
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the analog-input control with this class id; the id here must match
    /// the one passed to the base constructor.
    /// </summary>
    [AxHost.ClsidAttribute("{81465c68-d232-4c7d-8124-d16eeed272d2}"), DefaultEvent("OnTerminate"), DesignTimeVisible(true)]
    public class AxAdvAI : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; every member below checks it and throws
        /// InvalidActiveXStateException rather than calling through a null reference.
        /// </summary>
        private PrineBex.ISelnoviaAI ocx;
        /// <summary>
        /// Holds the sink object that CreateSink hands to the connection point, so the host keeps a
        /// managed reference to it for as long as the connection is open.
        /// </summary>
        private AxAdvAIEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle for the event connection made in CreateSink; DetachSink calls Disconnect on it.
        /// It stays null if making the connection threw.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// There is one delegate field per event. Each field is null while its event has no
        /// subscribers. The add and remove accessors below replace it with a combined or reduced
        /// delegate, and the Raise methods read it.
        /// </summary>
        private _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler onFirstHalfBulkDataReadyEvent;
        private _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler onSecondHalfBulkDataReadyEvent;
        private _ISelnoviaAIEvents_OnTerminateEventHandler onTerminateEvent;
        /// <summary>
        /// Overrun and time-out carry no data from the control, so they use the plain EventHandler,
        /// and the multicaster passes EventArgs.Empty.
        /// </summary>
        private EventHandler onOverrunEvent;
        private EventHandler onTimeOutEvent;

        /// <summary>
        /// Passes the class id to AxHost, which uses it to create the control. The wrapper holds no
        /// interface until AttachInterfaces runs.
        /// </summary>
        public AxAdvAI() :
                base("81465c68-d232-4c7d-8124-d16eeed272d2")
        {
        }

        /// <summary>
        /// Hidden keeps the Windows Forms designer from writing this value into generated code, so
        /// it has to be set from code once the control exists. Every property in this class carries
        /// the same setting.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceNumber
        {
            get
            {
                // The null check turns a call made before the control is attached, or after
                // attaching failed, into InvalidActiveXStateException. The exception names this
                // property and a get.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // There is no cached copy, so each read asks the control again.
                return this.ocx.DeviceNumber;
            }
            set
            {
                if ((this.ocx == null))
                {
                    // The setter reports PropertySet, so the exception message shows whether the
                    // failing access was a read or a write.
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceNumber = value;
            }
        }

        /// <summary>
        /// Read-only at this layer: there is no setter, so only the control changes the value.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DeviceName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceName;
            }
        }

        /// <summary>
        /// Read-only integer straight from the control; the wrapper does no scaling with it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Resolution
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resolution", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Resolution;
            }
        }

        /// <summary>
        /// Read-only. The wrapper does not compare ChannelNow, ChannelScanStart or any channel
        /// argument against it, so range checks are left to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelMaxNumber
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelMaxNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelMaxNumber;
            }
        }

        /// <summary>
        /// A plain forward in both directions. A value written here is read back from the control,
        /// not from a field in the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelNow
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelNow", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelNow;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelNow", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelNow = value;
            }
        }

        /// <summary>
        /// Read and write go straight to the control with the same null guard as the other
        /// properties.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelSignalConnection
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelSignalConnection", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelSignalConnection;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelSignalConnection", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelSignalConnection = value;
            }
        }

        /// <summary>
        /// Forwarded as is. The integer is not interpreted or validated here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelOfExpansionBoard
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelOfExpansionBoard", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelOfExpansionBoard;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelOfExpansionBoard", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelOfExpansionBoard = value;
            }
        }

        /// <summary>
        /// Returned as the control's string. The numeric bounds of a channel come through
        /// GetValueRange as doubles.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DataValueRange
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataValueRange", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataValueRange;
            }
        }

        /// <summary>
        /// Typed float here, while the sample rate and the trigger settings are double, so this
        /// reading carries single precision.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual float DataAnalog
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataAnalog", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataAnalog;
            }
        }

        /// <summary>
        /// Forwarded with ChannelScanCount to the control one value at a time. The wrapper does not
        /// check the two together, so a start plus count beyond the channel total is for the
        /// control to reject.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelScanStart
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelScanStart", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelScanStart;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelScanStart", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelScanStart = value;
            }
        }

        /// <summary>
        /// Forwarded unchanged. Zero or negative counts reach the control as given.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelScanCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelScanCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelScanCount;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelScanCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelScanCount = value;
            }
        }

        /// <summary>
        /// Double in both directions, passed without rounding or limits.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double DataSampleRate
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataSampleRate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSampleRate;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataSampleRate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataSampleRate = value;
            }
        }

        /// <summary>
        /// The value is an enum from the control's type library and passes through as it is, with
        /// no mapping in the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual PrineBex.PacerSource DataPacerSource
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataPacerSource", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataPacerSource;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataPacerSource", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataPacerSource = value;
            }
        }

        /// <summary>
        /// Read and write forward the control's enum unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual PrineBex.DataReturnType DataReturnType
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataReturnType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataReturnType;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataReturnType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataReturnType = value;
            }
        }

        /// <summary>
        /// The TraceTrigger properties are separate forwards. The wrapper enforces no order for
        /// writing them and keeps no copy of them.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual PrineBex.TraceTriggerMode TraceTriggerMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TraceTriggerMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TraceTriggerMode = value;
            }
        }

        /// <summary>
        /// Forwarded unchanged, with the same null guard.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual PrineBex.TraceTriggerEdge TraceTriggerEdge
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerEdge", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TraceTriggerEdge;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerEdge", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TraceTriggerEdge = value;
            }
        }

        /// <summary>
        /// Forwarded unchanged, with the same null guard.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual PrineBex.TraceTriggerSource TraceTriggerSource
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerSource", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TraceTriggerSource;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerSource", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TraceTriggerSource = value;
            }
        }

        /// <summary>
        /// Double in both directions, passed without range checks.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double TraceTriggerDelayTime
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerDelayTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TraceTriggerDelayTime;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerDelayTime", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TraceTriggerDelayTime = value;
            }
        }

        /// <summary>
        /// Double in both directions, passed without conversion.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double TraceTriggerValue
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerValue", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TraceTriggerValue;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerValue", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TraceTriggerValue = value;
            }
        }

        /// <summary>
        /// Double in both directions, passed without range checks.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double TraceTriggerAboutModeAfterTime
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerAboutModeAfterTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TraceTriggerAboutModeAfterTime;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TraceTriggerAboutModeAfterTime", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TraceTriggerAboutModeAfterTime = value;
            }
        }

        /// <summary>
        /// Browsable(false) hides this from the Properties window as well as from generated code,
        /// so it is read only from code at run time.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int LastErrorCode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorCode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastErrorCode;
            }
        }

        /// <summary>
        /// Also hidden from the Properties window. The text comes straight from the control.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string LastErrorMessage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorMessage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastErrorMessage;
            }
        }

        /// <summary>
        /// Returns the control's bool unchanged. The wrapper raises nothing of its own when the
        /// result is false.
        /// </summary>
        public virtual bool SelectDevice()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SelectDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectDevice();
        }

        /// <summary>
        /// The result comes back as object, so the caller must cast it to the type the control
        /// returns. The analog flag is passed on unchanged.
        /// </summary>
        public virtual object AcquireScanChannelData(bool analog)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AcquireScanChannelData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AcquireScanChannelData(analog);
        }

        /// <summary>
        /// The out buffer is assigned by forwarding it as out to the control. The int result and
        /// the buffer are both the control's own, and the wrapper adds no timeout handling of its
        /// own.
        /// </summary>
        public virtual int AcquireBulkDataToMemory(int dataCount, out object dataBuffer, int timeOut, bool cyclic, bool synchronous)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AcquireBulkDataToMemory", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AcquireBulkDataToMemory(dataCount, out dataBuffer, timeOut, cyclic, synchronous);
        }

        /// <summary>
        /// File name, count, timeout and the synchronous flag go to the control unchanged, and its
        /// int result comes back unchanged.
        /// </summary>
        public virtual int AcquireBulkDataToFile(int dataCount, string dataFileName, int timeOut, bool synchronous)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AcquireBulkDataToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AcquireBulkDataToFile(dataCount, dataFileName, timeOut, synchronous);
        }

        /// <summary>
        /// The timeout goes to the control unchanged, and its bool result is returned as is.
        /// </summary>
        public virtual bool StopAcquireBulkData(int timeOut)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("StopAcquireBulkData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.StopAcquireBulkData(timeOut);
        }

        /// <summary>
        /// Both arrays travel as object. The caller must supply the digital array in the form the
        /// control accepts and cast the analog result.
        /// </summary>
        public virtual bool ConvertDigitalValueToAnalog(object dataArrayDigital, out object dataArrayAnalog, int dataCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ConvertDigitalValueToAnalog", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ConvertDigitalValueToAnalog(dataArrayDigital, out dataArrayAnalog, dataCount);
        }

        /// <summary>
        /// All four strings are passed to the control unchanged. The wrapper does not check the
        /// paths or formats.
        /// </summary>
        public virtual bool ConvertDigitalFileToAnalog(string dataFileDigital, string dataFileAnalog, string formatItem, string formatLine)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ConvertDigitalFileToAnalog", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ConvertDigitalFileToAnalog(dataFileDigital, dataFileAnalog, formatItem, formatLine);
        }

        /// <summary>
        /// This and GetValueRangeListNext are separate calls to the control. The wrapper keeps no
        /// position, so any walk through the list is tracked by the control.
        /// </summary>
        public virtual bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetValueRangeListFirst", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRangeListFirst(out boundaryLow, out boundaryHigh, out gainCode);
        }

        /// <summary>
        /// Relies on the position left by the control after GetValueRangeListFirst or an earlier
        /// Next call. The three out values are whatever the control assigns.
        /// </summary>
        public virtual bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetValueRangeListNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRangeListNext(out boundaryLow, out boundaryHigh, out gainCode);
        }

        /// <summary>
        /// Same three out values as the list calls, but for one channel. The channel number is not
        /// checked here.
        /// </summary>
        public virtual bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetValueRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRange(channel, out boundaryLow, out boundaryHigh, out gainCode);
        }

        /// <summary>
        /// Sends both bounds to the control. The wrapper does not check that low is below high.
        /// </summary>
        public virtual bool SetValueRange(int channel, double boundaryLow, double boundaryHigh)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetValueRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetValueRange(channel, boundaryLow, boundaryHigh);
        }

        /// <summary>
        /// Synchronized locks on this instance during add and remove, so concurrent subscriptions
        /// do not overwrite each other's changes to the field.
        /// </summary>
        public event _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler OnFirstHalfBulkDataReady
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine with a null field returns value itself, so the first
                // subscription needs no special case.
                this.onFirstHalfBulkDataReadyEvent = ((_ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler)(System.Delegate.Combine(this.onFirstHalfBulkDataReadyEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Delegate.Remove returns null once the last handler is gone, which restores the
                // no-subscriber state the Raise method tests for. Removing a handler that was
                // never added leaves the field unchanged.
                this.onFirstHalfBulkDataReadyEvent = ((_ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler)(System.Delegate.Remove(this.onFirstHalfBulkDataReadyEvent, value)));
            }
        }

        /// <summary>
        /// Same locking and combine-remove pattern as OnFirstHalfBulkDataReady, on its own field.
        /// </summary>
        public event _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler OnSecondHalfBulkDataReady
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onSecondHalfBulkDataReadyEvent = ((_ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler)(System.Delegate.Combine(this.onSecondHalfBulkDataReadyEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onSecondHalfBulkDataReadyEvent = ((_ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler)(System.Delegate.Remove(this.onSecondHalfBulkDataReadyEvent, value)));
            }
        }

        /// <summary>
        /// OnTerminate is the DefaultEvent, so the designer creates a handler for it when the
        /// control is double-clicked.
        /// </summary>
        public event _ISelnoviaAIEvents_OnTerminateEventHandler OnTerminate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onTerminateEvent = ((_ISelnoviaAIEvents_OnTerminateEventHandler)(System.Delegate.Combine(this.onTerminateEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onTerminateEvent = ((_ISelnoviaAIEvents_OnTerminateEventHandler)(System.Delegate.Remove(this.onTerminateEvent, value)));
            }
        }

        /// <summary>
        /// Same pattern, with a plain EventHandler.
        /// </summary>
        public event EventHandler OnOverrun
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOverrunEvent = ((EventHandler)(System.Delegate.Combine(this.onOverrunEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOverrunEvent = ((EventHandler)(System.Delegate.Remove(this.onOverrunEvent, value)));
            }
        }

        /// <summary>
        /// Same pattern, with a plain EventHandler.
        /// </summary>
        public event EventHandler OnTimeOut
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onTimeOutEvent = ((EventHandler)(System.Delegate.Combine(this.onTimeOutEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onTimeOutEvent = ((EventHandler)(System.Delegate.Remove(this.onTimeOutEvent, value)));
            }
        }

        /// <summary>
        /// Creates the event multicaster and connects it to the control's event interface. Any
        /// failure is swallowed, so if the connection fails the control works but raises no events.
        /// </summary>
        protected override void CreateSink()
        {
            // Any exception from either step is swallowed. In that case cookie stays null, and
            // DetachSink later meets a null cookie.
            try
            {
                // The multicaster keeps this host as its parent, so events it receives are raised
                // on this instance.
                this.eventMulticaster = new AxAdvAIEventMulticaster(this);
                // Connects the sink to the control's event interface, which needs ocx to be set by
                // AttachInterfaces already.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(PrineBex._ISelnoviaAIEvents));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If the connection was never made, this call throws and the catch absorbs it, so
                // detaching does not fail outward.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If the object is not an ISelnoviaAI, the cast throws and the catch leaves ocx
                // null. Every member then throws InvalidActiveXStateException instead of reaching
                // the control.
                this.ocx = ((PrineBex.ISelnoviaAI)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can raise the event. With no subscribers the
        /// field is null and nothing runs.
        /// </summary>
        internal void RaiseOnFirstHalfBulkDataReady(object sender, _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent e)
        {
            if ((this.onFirstHalfBulkDataReadyEvent != null))
            {
                // Handlers run on the thread that delivered the control's call. An exception from
                // a handler propagates back to the caller, the multicaster.
                this.onFirstHalfBulkDataReadyEvent(sender, e);
            }
        }

        /// <summary>
        /// Same null test and invoke as the first-half event.
        /// </summary>
        internal void RaiseOnSecondHalfBulkDataReady(object sender, _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent e)
        {
            if ((this.onSecondHalfBulkDataReadyEvent != null))
            {
                this.onSecondHalfBulkDataReadyEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern; the multicaster reads the arrays back from e after this returns.
        /// </summary>
        internal void RaiseOnTerminate(object sender, _ISelnoviaAIEvents_OnTerminateEvent e)
        {
            if ((this.onTerminateEvent != null))
            {
                this.onTerminateEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern; the arguments are EventArgs.Empty from the multicaster.
        /// </summary>
        internal void RaiseOnOverrun(object sender, EventArgs e)
        {
            if ((this.onOverrunEvent != null))
            {
                this.onOverrunEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern; the arguments are EventArgs.Empty from the multicaster.
        /// </summary>
        internal void RaiseOnTimeOut(object sender, EventArgs e)
        {
            if ((this.onTimeOutEvent != null))
            {
                this.onTimeOutEvent(sender, e);
            }
        }
    }

    public class _ISelnoviaAIEvents_OnDeviceRemovedEvent
    {
        public int deviceNumber;

        public _ISelnoviaAIEvents_OnDeviceRemovedEvent(int deviceNumber)
        {
            this.deviceNumber = deviceNumber;
        }
    }

    /// <summary>
    /// Receives the control's event calls and forwards them to the parent's handlers, with the
    /// parent as sender; a handler's change to an array goes back to the control.
    /// </summary>
    public class AxAdvAIEventMulticaster : PrineBex._ISelnoviaAIEvents
    {
        /// <summary>
        /// The host whose Raise methods receive every forwarded call, and which is passed as sender
        /// in place of the multicaster.
        /// </summary>
        private AxAdvAI parent;

        /// <summary>
        /// Set once here and never changed, so each sink serves exactly one host.
        /// </summary>
        public AxAdvAIEventMulticaster(AxAdvAI parent)
        {
            this.parent = parent;
        }

        public virtual void OnFirstHalfBulkDataReady(ref object digitalArray, ref object analogArray, int dataCount)
        {
            // Wraps the control's arrays and count in an argument object, so that handlers see
            // them as fields they can replace.
            _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent e = new _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEvent(digitalArray, analogArray, dataCount);
            // Passes the host, not the multicaster, as sender, so handlers see the control they
            // subscribed to.
            this.parent.RaiseOnFirstHalfBulkDataReady(this.parent, e);
            // The array fields are copied back into the ref parameters after the handlers run. A
            // handler that replaced an array sends the new one to the control, and with no
            // handlers the originals go back unchanged.
            digitalArray = e.digitalArray;
            analogArray = e.analogArray;
        }

        public virtual void OnSecondHalfBulkDataReady(ref object digitalArray, ref object analogArray, int dataCount)
        {
            // Same wrapping as the first-half call, using the second-half argument type.
            _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent e = new _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEvent(digitalArray, analogArray, dataCount);
            this.parent.RaiseOnSecondHalfBulkDataReady(this.parent, e);
            // Copies the handlers' arrays back to the control the same way as the first-half call.
            digitalArray = e.digitalArray;
            analogArray = e.analogArray;
        }

        public virtual void OnTerminate(ref object digitalArray, ref object analogArray, int dataCount)
        {
            // The terminate call carries the same arrays and count as the half-buffer calls.
            _ISelnoviaAIEvents_OnTerminateEvent e = new _ISelnoviaAIEvents_OnTerminateEvent(digitalArray, analogArray, dataCount);
            this.parent.RaiseOnTerminate(this.parent, e);
            // Copies the handlers' arrays back to the control before the call returns.
            digitalArray = e.digitalArray;
            analogArray = e.analogArray;
        }

        public virtual void OnOverrun()
        {
            // The control passes nothing, so EventArgs.Empty stands for the arguments.
            this.parent.RaiseOnOverrun(this.parent, EventArgs.Empty);
        }

        public virtual void OnTimeOut()
        {
            // The control passes nothing, so EventArgs.Empty stands for the arguments.
            this.parent.RaiseOnTimeOut(this.parent, EventArgs.Empty);
        }

        /// <summary>
        /// The wrapper offers no partial-buffer or device-removed event, so these calls have no
        /// handler to reach.
        /// </summary>
        public virtual void OnPartialBulkDataReady(ref object digitalArray, int dataCount)
        {
        }

        public virtual void OnDeviceRemoved(int deviceNumber)
        {
        }
    }
}
