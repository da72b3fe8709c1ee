/*
 * Wraps an ActiveX digital I/O control as a Windows Forms control. AxHost creates the COM object,
 * and AttachInterfaces casts it to AdvDIOLib.IAdvDIO and stores it in the ocx field. Every
 * property and method then forwards to ocx, throwing InvalidActiveXStateException while ocx is
 * null. Several methods have a shorter overload that supplies a fixed default before forwarding: a
 * count of 1, a mask of -1, a trigger of 0 or enabled true. Events flow the other way: CreateSink
 * connects an AxAdvDIOEventMulticaster to the control's event connection point. The multicaster
 * wraps each callback's arguments in an event object and calls the matching Raise method, so
 * handlers on the public events receive the wrapper as sender.
 */
namespace AxAdvDIOLib
{
    using System;
    using System.ComponentModel;
    using System.ComponentModel.Design;
    using System.Drawing.Design;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;

    /// <summary>
    /// ClsidAttribute names the COM class that AxHost instantiates, and DefaultEvent makes
    /// OnDiInterrupt the event a designer wires up by default.
    /// </summary>
    [AxHost.ClsidAttribute("{8141e3a6-dc17-4ef9-9b84-1339efcbad39}"), DefaultEvent("OnDiInterrupt"), DesignTimeVisible(true)]
    public class AxAdvDIO : AxHost
    {
        /// <summary>
        /// Interface to the running COM control. It is null until AttachInterfaces succeeds, and
        /// every public property and method tests it before use.
        /// </summary>
        private AdvDIOLib.IAdvDIO ocx;
        /// <summary>
        /// Created in CreateSink; it receives the COM event callbacks and hands them to the Raise
        /// methods of this instance.
        /// </summary>
        private AxAdvDIOEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection made when the multicaster is advised to the control's _IAdvDIOEvents point.
        /// DetachSink disconnects through it, and it stays null if CreateSink failed before
        /// assigning it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegates for the three public events. Each is null while no handler is
        /// attached, which the Raise methods test before invoking.
        /// </summary>
        private _IAdvDIOEvents_OnDiPatternMatchEventHandler onDiPatternMatchEvent;
        private _IAdvDIOEvents_OnDiStatusChangeEventHandler onDiStatusChangeEvent;
        private _IAdvDIOEvents_OnDiInterruptEventHandler onDiInterruptEvent;

        /// <summary>
        /// Hands the class id to AxHost, which uses it to create the ActiveX instance behind this
        /// control.
        /// </summary>
        public AxAdvDIO() : 
                base("8141e3a6-dc17-4ef9-9b84-1339efcbad39")
        {
            // Registers AboutBox so that AxHost's about-box request is routed to the COM control.
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// Hidden from designer serialization, so the value is not written into form code and must
        /// be set at run time, once ocx exists.
        /// </summary>
        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceNumber
        {
            get
            {
                // ocx is null before AttachInterfaces has run, or if its cast failed. The call is
                // then reported as InvalidActiveXStateException carrying the member name and the
                // access kind; the same guard opens every member below.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceNumber;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceNumber = value;
            }
        }

        /// <summary>
        /// Read-only on the wrapper; only a getter forwards to ocx.
        /// </summary>
        [DispId(2), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        /// Browsable(false) hides this and LastErrorMessage from the property grid. The setter lets
        /// a caller overwrite the value stored in the control, for example to clear it before a
        /// call.
        /// </summary>
        [DispId(3), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorCode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorCode = value;
            }
        }

        [DispId(4), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorMessage", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorMessage = value;
            }
        }

        /// <summary>
        /// The four count properties are read-only pass-throughs. Each read asks the COM control
        /// again, since nothing is cached in this class.
        /// </summary>
        [DispId(5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DiChannelCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DiChannelCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DiChannelCount;
            }
        }

        [DispId(6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DiPortCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DiPortCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DiPortCount;
            }
        }

        [DispId(7), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DoChannelCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DoChannelCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoChannelCount;
            }
        }

        [DispId(8), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DoPortCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DoPortCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoPortCount;
            }
        }

        /// <summary>
        /// Only forwarded. Nothing in this class reads the flag, so any effect it has on which
        /// callbacks arrive happens inside the COM control.
        /// </summary>
        [DispId(9), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EventEnabled
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EventEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EventEnabled;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EventEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EventEnabled = value;
            }
        }

        /// <summary>
        /// The add and remove accessors are Synchronized, so they lock on this instance, and two
        /// threads combining or removing handlers at once cannot overwrite each other's result.
        /// </summary>
        public event _IAdvDIOEvents_OnDiPatternMatchEventHandler OnDiPatternMatch
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onDiPatternMatchEvent = ((_IAdvDIOEvents_OnDiPatternMatchEventHandler)(System.Delegate.Combine(this.onDiPatternMatchEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onDiPatternMatchEvent = ((_IAdvDIOEvents_OnDiPatternMatchEventHandler)(System.Delegate.Remove(this.onDiPatternMatchEvent, value)));
            }
        }

        /// <summary>
        /// Same locking pattern as OnDiPatternMatch, backed by onDiStatusChangeEvent.
        /// </summary>
        public event _IAdvDIOEvents_OnDiStatusChangeEventHandler OnDiStatusChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onDiStatusChangeEvent = ((_IAdvDIOEvents_OnDiStatusChangeEventHandler)(System.Delegate.Combine(this.onDiStatusChangeEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onDiStatusChangeEvent = ((_IAdvDIOEvents_OnDiStatusChangeEventHandler)(System.Delegate.Remove(this.onDiStatusChangeEvent, value)));
            }
        }

        /// <summary>
        /// Same locking pattern, backed by onDiInterruptEvent; this is also the designer's default
        /// event.
        /// </summary>
        public event _IAdvDIOEvents_OnDiInterruptEventHandler OnDiInterrupt
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onDiInterruptEvent = ((_IAdvDIOEvents_OnDiInterruptEventHandler)(System.Delegate.Combine(this.onDiInterruptEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onDiInterruptEvent = ((_IAdvDIOEvents_OnDiInterruptEventHandler)(System.Delegate.Remove(this.onDiInterruptEvent, value)));
            }
        }

        /// <summary>
        /// Reached directly or through the delegate registered in the constructor; it shows
        /// whatever the COM control provides.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        public virtual void GetDiStatusPortInfo(int port, out int pSupportChan, out int pSupportMask)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiStatusPortInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The COM method takes these by ref, which needs assigned values, so both are zeroed
            // first; if the control leaves them untouched the caller receives 0.
            pSupportChan = 0;
            pSupportMask = 0;
            this.ocx.GetDiStatusPortInfo(port, ref pSupportChan, ref pSupportMask);
        }

        public virtual void GetDiPatternPortInfo(int port, out int pSupportChan, out int pSupportMask)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiPatternPortInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Zeroed for the same reason as in GetDiStatusPortInfo before the by-ref call.
            pSupportChan = 0;
            pSupportMask = 0;
            this.ocx.GetDiPatternPortInfo(port, ref pSupportChan, ref pSupportMask);
        }

        public virtual int GetDiStatusChangePort()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiStatusChangePort", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDiStatusChangePort();
        }

        public virtual int GetPatternMatchPortNumber()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetPatternMatchPortNumber", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetPatternMatchPortNumber();
        }

        public virtual void GetDioChannelDirection(out object pSetting)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDioChannelDirection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // pSetting starts as null and goes to the control by ref. The control fills it with a
            // marshalled object, which the caller must cast to whatever type the control returns.
            pSetting = null;
            this.ocx.GetDioChannelDirection(ref pSetting);
        }

        public virtual void GetDioPortType(out object pSetting)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDioPortType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Initialised to null for the by-ref call, as in GetDioChannelDirection.
            pSetting = null;
            this.ocx.GetDioPortType(ref pSetting);
        }

        public virtual void GetDioPortCount(out int val)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDioPortCount", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Zeroed so the out parameter is assigned before it is passed by ref.
            val = 0;
            this.ocx.GetDioPortCount(ref val);
        }

        /// <summary>
        /// Returns only the success flag: it calls the five-parameter GetDiStatusChangeSetting
        /// through reflection rather than directly.
        /// </summary>
        public virtual bool GetDiStatusChangeSetting(int port)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiStatusChangeSetting", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Index 0 carries port. Indexes 1 to 4 hold Type.Missing in the positions of mask,
            // enabled, scanStart and scanCount; whatever Invoke writes back into them is never
            // read.
            object[] paramsArray = new object[] {
                port,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing};
            System.Type classType = typeof(AdvDIOLib.IAdvDIO);
            // GetMethod finds the method by name on the interface type, and Invoke calls it on ocx
            // with the array as arguments; the boxed result is cast back to bool.
            System.Reflection.MethodInfo methInfo = classType.GetMethod("GetDiStatusChangeSetting");
            bool retVal = ((bool)(methInfo.Invoke(this.ocx, paramsArray)));
            return retVal;
        }

        /// <summary>
        /// Direct interface call that returns the flag together with all four outputs.
        /// </summary>
        public virtual bool GetDiStatusChangeSetting(int port, out int mask, out int enabled, out int scanStart, out int scanCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiStatusChangeSetting", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDiStatusChangeSetting(port, out mask, out enabled, out scanStart, out scanCount);
        }

        public virtual bool GetDiPatternMatchSetting(int port)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiPatternMatchSetting", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Six slots: port, then Type.Missing in the positions of mask, pattern, enabled,
            // scanStart and scanCount, matching the six-parameter overload below; only the bool
            // result is kept.
            object[] paramsArray = new object[] {
                port,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing};
            System.Type classType = typeof(AdvDIOLib.IAdvDIO);
            System.Reflection.MethodInfo methInfo = classType.GetMethod("GetDiPatternMatchSetting");
            bool retVal = ((bool)(methInfo.Invoke(this.ocx, paramsArray)));
            return retVal;
        }

        /// <summary>
        /// Direct call that returns the flag together with all five outputs.
        /// </summary>
        public virtual bool GetDiPatternMatchSetting(int port, out int mask, out int pattern, out int enabled, out int scanStart, out int scanCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiPatternMatchSetting", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDiPatternMatchSetting(port, out mask, out pattern, out enabled, out scanStart, out scanCount);
        }

        public virtual bool GetDiInterruptSetting(int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiInterruptSetting", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Five slots: channel, then Type.Missing in the positions of enabled, trigger,
            // scanStart and scanCount; the written-back values are discarded.
            object[] paramsArray = new object[] {
                channel,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing,
                System.Type.Missing};
            System.Type classType = typeof(AdvDIOLib.IAdvDIO);
            System.Reflection.MethodInfo methInfo = classType.GetMethod("GetDiInterruptSetting");
            bool retVal = ((bool)(methInfo.Invoke(this.ocx, paramsArray)));
            return retVal;
        }

        /// <summary>
        /// Direct call that returns the flag together with all four outputs.
        /// </summary>
        public virtual bool GetDiInterruptSetting(int channel, out int enabled, out int trigger, out int scanStart, out int scanCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDiInterruptSetting", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDiInterruptSetting(channel, out enabled, out trigger, out scanStart, out scanCount);
        }

        /// <summary>
        /// Forwards the channel number unchanged and returns the control's int result without
        /// interpreting it.
        /// </summary>
        public virtual int ReadDoChannel(int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadDoChannel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReadDoChannel(channel);
        }

        public virtual bool AssignDiStatusChangeDiScanRange(int port, int scanStart)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AssignDiStatusChangeDiScanRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The short overload fixes scanCount at 1, so AssignDiStatusChangeDiScanRange(2, 5) is
            // forwarded as (2, 5, 1).
            return this.ocx.AssignDiStatusChangeDiScanRange(port, scanStart, 1);
        }

        public virtual bool AssignDiStatusChangeDiScanRange(int port, int scanStart, int scanCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AssignDiStatusChangeDiScanRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AssignDiStatusChangeDiScanRange(port, scanStart, scanCount);
        }

        public virtual void EnableDiStatusChange(int port)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDiStatusChange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Always passes true; use the two-argument overload to turn it off.
            this.ocx.EnableDiStatusChange(port, true);
        }

        public virtual void EnableDiStatusChange(int port, bool enabled)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDiStatusChange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableDiStatusChange(port, enabled);
        }

        public virtual bool SetDiStatusChange(int port)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDiStatusChange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Passes mask -1, an int with all 32 bits set, so SetDiStatusChange(p) forwards
            // exactly as SetDiStatusChange(p, -1).
            return this.ocx.SetDiStatusChange(port, -1);
        }

        public virtual bool SetDiStatusChange(int port, int mask)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDiStatusChange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetDiStatusChange(port, mask);
        }

        public virtual bool AssignDiPatternMatchDiScanRange(int port, int scanStart)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AssignDiPatternMatchDiScanRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // scanCount defaults to 1, as in the status-change variant.
            return this.ocx.AssignDiPatternMatchDiScanRange(port, scanStart, 1);
        }

        public virtual bool AssignDiPatternMatchDiScanRange(int port, int scanStart, int scanCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AssignDiPatternMatchDiScanRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AssignDiPatternMatchDiScanRange(port, scanStart, scanCount);
        }

        public virtual void EnableDiPatternMatch(int port)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDiPatternMatch", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Always passes true; the two-argument overload can pass false.
            this.ocx.EnableDiPatternMatch(port, true);
        }

        public virtual void EnableDiPatternMatch(int port, bool enabled)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDiPatternMatch", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableDiPatternMatch(port, enabled);
        }

        public virtual bool SetDiPatternMatch(int port, int pattern)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDiPatternMatch", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Mask defaults to -1 with all bits set, so SetDiPatternMatch(0, 0x0F) is forwarded as
            // (0, 0x0F, -1).
            return this.ocx.SetDiPatternMatch(port, pattern, -1);
        }

        public virtual bool SetDiPatternMatch(int port, int pattern, int mask)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDiPatternMatch", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetDiPatternMatch(port, pattern, mask);
        }

        public virtual bool AssignDiInterruptDiScanRange(int channel, int scanStart)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AssignDiInterruptDiScanRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // scanCount defaults to 1, so (4, 0) is forwarded as (4, 0, 1).
            return this.ocx.AssignDiInterruptDiScanRange(channel, scanStart, 1);
        }

        public virtual bool AssignDiInterruptDiScanRange(int channel, int scanStart, int scanCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AssignDiInterruptDiScanRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AssignDiInterruptDiScanRange(channel, scanStart, scanCount);
        }

        public virtual void EnableDiInterrupt(int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDiInterrupt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Always passes true; the two-argument overload can pass false.
            this.ocx.EnableDiInterrupt(channel, true);
        }

        public virtual void EnableDiInterrupt(int channel, bool enabled)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnableDiInterrupt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnableDiInterrupt(channel, enabled);
        }

        public virtual bool SetDiInterrupt(int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDiInterrupt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Trigger defaults to 0, so SetDiInterrupt(3) is forwarded as (3, 0).
            return this.ocx.SetDiInterrupt(channel, 0);
        }

        public virtual bool SetDiInterrupt(int channel, int trigger)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetDiInterrupt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetDiInterrupt(channel, trigger);
        }

        /// <summary>
        /// direction is forwarded unchanged, with no range check here; any validation happens in
        /// the control, and its result is the returned bool.
        /// </summary>
        public virtual bool SetPortDirection(int port, int direction)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetPortDirection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetPortDirection(port, direction);
        }

        public virtual int GetPortDirection(int port)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetPortDirection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetPortDirection(port);
        }

        public virtual bool WriteDoPorts(ref object pBuffer, int portStart)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("WriteDoPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // portCount defaults to 1. Because pBuffer is ref, any value the control assigns back
            // is visible to the caller after the call.
            return this.ocx.WriteDoPorts(ref pBuffer, portStart, 1);
        }

        public virtual bool WriteDoPorts(ref object pBuffer, int portStart, int portCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("WriteDoPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteDoPorts(ref pBuffer, portStart, portCount);
        }

        /// <summary>
        /// The argument order is status first, then channel.
        /// </summary>
        public virtual bool WriteDoChannel(int status, int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("WriteDoChannel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteDoChannel(status, channel);
        }

        public virtual bool ReadDoPorts(out object pBuffer, int portStart)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadDoPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // pBuffer is out and filled by the control; this overload reads a single port starting
            // at portStart.
            return this.ocx.ReadDoPorts(out pBuffer, portStart, 1);
        }

        public virtual bool ReadDoPorts(out object pBuffer, int portStart, int portCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadDoPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReadDoPorts(out pBuffer, portStart, portCount);
        }

        public virtual bool ReadDiPorts(out object pBuffer, int portStart)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadDiPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Reads one input port into pBuffer; the three-argument overload reads portCount
            // ports.
            return this.ocx.ReadDiPorts(out pBuffer, portStart, 1);
        }

        public virtual bool ReadDiPorts(out object pBuffer, int portStart, int portCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadDiPorts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReadDiPorts(out pBuffer, portStart, portCount);
        }

        public virtual int ReadDiChannel(int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadDiChannel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReadDiChannel(channel);
        }

        /// <summary>
        /// GetDeviceListFirst and GetDeviceListNext both return the control's int result and pass
        /// the name out through pDeviceName. No enumeration state is kept in this class between the
        /// two calls.
        /// </summary>
        public virtual int GetDeviceListNext(out string pDeviceName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDeviceListNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDeviceListNext(out pDeviceName);
        }

        public virtual int GetDeviceListFirst(out string pDeviceName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDeviceListFirst", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDeviceListFirst(out pDeviceName);
        }

        /// <summary>
        /// Forwards to the control and returns its bool result; any device choice it makes is read
        /// back through DeviceNumber and DeviceName.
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
        /// AxHost calls this to connect events. It builds the multicaster, advises it to the
        /// control's _IAdvDIOEvents connection point and keeps the cookie. Any exception, including
        /// one caused by a null ocx, is swallowed; cookie then stays unset and no callbacks arrive.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxAdvDIOEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(AdvDIOLib._IAdvDIOEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Disconnects the advised sink. If CreateSink failed, cookie is null, and the exception
        /// from calling Disconnect on it is swallowed along with any other.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// GetOcx returns the underlying COM object, and the cast to IAdvDIO sets ocx. A failed
        /// cast is swallowed, so ocx stays null and later calls throw InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((AdvDIOLib.IAdvDIO)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Called by the multicaster. Handlers run on whichever thread delivered the COM callback,
        /// and the null test skips the call when no handler is attached.
        /// </summary>
        internal void RaiseOnOnDiPatternMatch(object sender, _IAdvDIOEvents_OnDiPatternMatchEvent e)
        {
            if ((this.onDiPatternMatchEvent != null))
            {
                this.onDiPatternMatchEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for status-change callbacks.
        /// </summary>
        internal void RaiseOnOnDiStatusChange(object sender, _IAdvDIOEvents_OnDiStatusChangeEvent e)
        {
            if ((this.onDiStatusChangeEvent != null))
            {
                this.onDiStatusChangeEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for interrupt callbacks.
        /// </summary>
        internal void RaiseOnOnDiInterrupt(object sender, _IAdvDIOEvents_OnDiInterruptEvent e)
        {
            if ((this.onDiInterruptEvent != null))
            {
                this.onDiInterruptEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Mutable holder for one pattern-match callback. The fields are public so handlers can read
    /// them and replace data, which the multicaster copies back to the control.
    /// </summary>
    public class _IAdvDIOEvents_OnDiPatternMatchEvent
    {
        public int port;
        public object data;
        public int scanStart;
        public int scanCount;

        public _IAdvDIOEvents_OnDiPatternMatchEvent(int port, object data, int scanStart, int scanCount)
        {
            this.port = port;
            this.data = data;
            this.scanStart = scanStart;
            this.scanCount = scanCount;
        }
    }

    /// <summary>
    /// Holder for one status-change callback, with the same fields and the same write-back of data
    /// as the pattern-match class.
    /// </summary>
    public class _IAdvDIOEvents_OnDiStatusChangeEvent
    {
        public int port;
        public object data;
        public int scanStart;
        public int scanCount;

        public _IAdvDIOEvents_OnDiStatusChangeEvent(int port, object data, int scanStart, int scanCount)
        {
            this.port = port;
            this.data = data;
            this.scanStart = scanStart;
            this.scanCount = scanCount;
        }
    }

    /// <summary>
    /// Holder for one interrupt callback. It carries a channel instead of a port; data is written
    /// back the same way.
    /// </summary>
    public class _IAdvDIOEvents_OnDiInterruptEvent
    {
        public int channel;
        public object data;
        public int scanStart;
        public int scanCount;

        public _IAdvDIOEvents_OnDiInterruptEvent(int channel, object data, int scanStart, int scanCount)
        {
            this.channel = channel;
            this.data = data;
            this.scanStart = scanStart;
            this.scanCount = scanCount;
        }
    }

    /// <summary>
    /// Implements the COM event interface. Each callback builds an event object, raises it on
    /// parent with parent as sender, then writes e.data back into the by-ref data argument.
    /// </summary>
    public class AxAdvDIOEventMulticaster : AdvDIOLib._IAdvDIOEvents
    {
        /// <summary>
        /// Set once by the constructor and not checked for null before the Raise calls.
        /// </summary>
        private AxAdvDIO parent;

        public AxAdvDIOEventMulticaster(AxAdvDIO parent)
        {
            this.parent = parent;
        }

        public virtual void OnDiPatternMatch(int port, ref object data, int scanStart, int scanCount)
        {
            _IAdvDIOEvents_OnDiPatternMatchEvent e = new _IAdvDIOEvents_OnDiPatternMatchEvent(port, data, scanStart, scanCount);
            this.parent.RaiseOnOnDiPatternMatch(this.parent, e);
            // Copies back whatever a handler left in e.data, so a replaced buffer returns to the
            // control through the ref parameter. With no handler attached it is the same object
            // that arrived.
            data = ((object)(e.data));
        }

        public virtual void OnDiStatusChange(int port, ref object data, int scanStart, int scanCount)
        {
            _IAdvDIOEvents_OnDiStatusChangeEvent e = new _IAdvDIOEvents_OnDiStatusChangeEvent(port, data, scanStart, scanCount);
            this.parent.RaiseOnOnDiStatusChange(this.parent, e);
            // Same write-back as the pattern-match callback.
            data = ((object)(e.data));
        }

        public virtual void OnDiInterrupt(int channel, ref object data, int scanStart, int scanCount)
        {
            _IAdvDIOEvents_OnDiInterruptEvent e = new _IAdvDIOEvents_OnDiInterruptEvent(channel, data, scanStart, scanCount);
            this.parent.RaiseOnOnDiInterrupt(this.parent, e);
            // Same write-back for interrupt data.
            data = ((object)(e.data));
        }

        /// <summary>
        /// The wrapper offers no device-removed event, so this call has no handler to reach.
        /// </summary>
        public virtual void OnDeviceRemoved(int deviceNumber)
        {
        }
    }
}
