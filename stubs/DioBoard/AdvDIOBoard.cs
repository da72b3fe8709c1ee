// STAND-IN for the digital I/O ActiveX control and the board behind it, neither of which can be had
// here. It simulates one board, device 0: two DI and two DO ports of eight channels. DO ports hold
// what is written. DI lines change by themselves (port 0 counts up every 100 ms, port 1 walks one bit
// along every 400 ms), and while EventEnabled is on the board raises the status-change,
// pattern-match and interrupt events whose conditions those changes meet.
namespace StandIn
{
    using System;
    using System.Collections;
    using System.Diagnostics;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using AdvDIOLib;

    [Guid("8141e3a6-dc17-4ef9-9b84-1339efcbad39")]
    public class AdvDIOBoard : IAdvDIO, IConnectionPoints, IDisposable
    {
        private const int PortCount = 2;
        private const int ChannelsPerPort = 8;
        private const int TickMilliseconds = 100;

        /// <summary>Which DI ports support pattern match, and which DI channels support interrupts.</summary>
        private static readonly int[] PatternMatchPorts = { 0 };
        private static readonly int[] InterruptChannels = { 0, 8 };

        private readonly EventSinks sinks = new EventSinks();
        private readonly Stopwatch clock = Stopwatch.StartNew();
        private readonly Timer poll = new Timer { Interval = TickMilliseconds / 2 };
        private readonly byte[] doPorts = new byte[PortCount];
        private readonly PortEvent[] statusChange = new PortEvent[PortCount];
        private readonly PortEvent[] patternMatch = new PortEvent[PortCount];
        private readonly PortEvent[] interrupt = new PortEvent[PortCount * ChannelsPerPort];
        private byte[] lastDi;
        private long lastTick;
        private bool eventEnabled;

        /// <summary>One event source's settings: a port's (or, for interrupts, a channel's).</summary>
        private class PortEvent
        {
            public int Mask = 0xFF;
            public int Pattern;
            public int Trigger = 1;
            public bool Enabled;
            public int ScanStart;
            public int ScanCount = 1;
            public bool Matched;
        }

        public AdvDIOBoard()
        {
            for (int port = 0; port < PortCount; port++)
            {
                statusChange[port] = new PortEvent { ScanStart = port };
                if (Array.IndexOf(PatternMatchPorts, port) >= 0)
                {
                    patternMatch[port] = new PortEvent { ScanStart = port };
                }
            }
            foreach (int channel in InterruptChannels)
            {
                interrupt[channel] = new PortEvent { ScanStart = channel / ChannelsPerPort };
            }
            poll.Tick += (s, e) => Poll();
        }

        public int DeviceNumber
        {
            get { return 0; }
            set { if (value != 0) { Fail(ErrorCode.InvalidDevice, "Device " + value + " is not installed."); } }
        }

        public string DeviceName => "Simulated DIO board (16 DI, 16 DO)";

        public int LastErrorCode { get; set; }

        public string LastErrorMessage { get; set; } = "";

        public int DiChannelCount => PortCount * ChannelsPerPort;

        public int DiPortCount => PortCount;

        public int DoChannelCount => PortCount * ChannelsPerPort;

        public int DoPortCount => PortCount;

        public bool EventEnabled
        {
            get { return eventEnabled; }
            set
            {
                eventEnabled = value;
                lastTick = Tick();
                lastDi = DiPorts(lastTick);
                poll.Enabled = value;
            }
        }

        public bool SelectDevice()
        {
            Clear();
            return true;
        }

        private long Tick() { return clock.ElapsedMilliseconds / TickMilliseconds; }

        /// <summary>The DI ports' values now: a deterministic function of the time since the board started.</summary>
        private byte[] DiPorts() { return DiPorts(Tick()); }

        private static byte[] DiPorts(long tick)
        {
            return new[] { (byte)(tick % 256), (byte)(1 << (int)(tick / 4 % 8)) };
        }

        /// <summary>Steps through every tick since the last poll, so no change of the DI lines goes unseen.</summary>
        private void Poll()
        {
            for (long now = Tick(); eventEnabled && lastTick < now; )
            {
                Step(DiPorts(++lastTick));
            }
        }

        private void Step(byte[] di)
        {
            byte[] before = lastDi;
            lastDi = di;
            for (int port = 0; port < PortCount; port++)
            {
                PortEvent status = statusChange[port];
                if (status.Enabled && ((before[port] ^ di[port]) & status.Mask) != 0)
                {
                    object data = Scan(di, status);
                    sinks.Raise<_IAdvDIOEvents>(s => s.OnDiStatusChange(port, ref data, status.ScanStart, status.ScanCount));
                }
                PortEvent pattern = patternMatch[port];
                if (pattern != null && pattern.Enabled)
                {
                    bool matched = (di[port] & pattern.Mask) == (pattern.Pattern & pattern.Mask);
                    if (matched && !pattern.Matched)
                    {
                        object data = Scan(di, pattern);
                        sinks.Raise<_IAdvDIOEvents>(s => s.OnDiPatternMatch(port, ref data, pattern.ScanStart, pattern.ScanCount));
                    }
                    pattern.Matched = matched;
                }
            }
            for (int channel = 0; channel < interrupt.Length; channel++)
            {
                PortEvent irq = interrupt[channel];
                if (irq == null || !irq.Enabled)
                {
                    continue;
                }
                int bit = 1 << (channel % ChannelsPerPort);
                bool was = (before[channel / ChannelsPerPort] & bit) != 0;
                bool now = (di[channel / ChannelsPerPort] & bit) != 0;
                bool rising = !was && now;
                bool falling = was && !now;
                // Trigger 1 is the rising edge (also taken for 0), 2 the falling edge, 3 both.
                if ((rising && irq.Trigger != 2) || (falling && irq.Trigger >= 2))
                {
                    int ch = channel;
                    object data = Scan(di, irq);
                    sinks.Raise<_IAdvDIOEvents>(s => s.OnDiInterrupt(ch, ref data, irq.ScanStart, irq.ScanCount));
                }
            }
        }

        private static byte[] Scan(byte[] di, PortEvent setting)
        {
            byte[] data = new byte[setting.ScanCount];
            Array.Copy(di, setting.ScanStart, data, 0, setting.ScanCount);
            return data;
        }

        private PortEvent Setting(PortEvent[] settings, int index)
        {
            if (index < 0 || index >= settings.Length || settings[index] == null)
            {
                Fail(ErrorCode.NotSupported, "The board does not support this event on " + index + ".");
                return null;
            }
            Clear();
            return settings[index];
        }

        private bool AssignScanRange(PortEvent setting, int scanStart, int scanCount)
        {
            if (setting == null)
            {
                return false;
            }
            if (scanStart < 0 || scanCount < 1 || scanStart + scanCount > PortCount)
            {
                return Fail(ErrorCode.InvalidPort, "Scan range " + scanStart + " + " + scanCount + " is beyond the DI ports.");
            }
            setting.ScanStart = scanStart;
            setting.ScanCount = scanCount;
            return true;
        }

        public bool GetDiStatusChangeSetting(int port, out int mask, out int enabled, out int scanStart, out int scanCount)
        {
            return Get(Setting(statusChange, port), out mask, out int pattern, out enabled, out scanStart, out scanCount);
        }

        public bool GetDiPatternMatchSetting(int port, out int mask, out int pattern, out int enabled, out int scanStart, out int scanCount)
        {
            return Get(Setting(patternMatch, port), out mask, out pattern, out enabled, out scanStart, out scanCount);
        }

        public bool GetDiInterruptSetting(int channel, out int enabled, out int trigger, out int scanStart, out int scanCount)
        {
            PortEvent setting = Setting(interrupt, channel);
            trigger = setting?.Trigger ?? 0;
            return Get(setting, out int mask, out int pattern, out enabled, out scanStart, out scanCount);
        }

        private static bool Get(PortEvent setting, out int mask, out int pattern, out int enabled, out int scanStart, out int scanCount)
        {
            mask = setting?.Mask ?? 0;
            pattern = setting?.Pattern ?? 0;
            enabled = setting != null && setting.Enabled ? 1 : 0;
            scanStart = setting?.ScanStart ?? 0;
            scanCount = setting?.ScanCount ?? 0;
            return setting != null;
        }

        public bool AssignDiStatusChangeDiScanRange(int port, int scanStart, int scanCount)
        {
            return AssignScanRange(Setting(statusChange, port), scanStart, scanCount);
        }

        public bool AssignDiPatternMatchDiScanRange(int port, int scanStart, int scanCount)
        {
            return AssignScanRange(Setting(patternMatch, port), scanStart, scanCount);
        }

        public bool AssignDiInterruptDiScanRange(int channel, int scanStart, int scanCount)
        {
            return AssignScanRange(Setting(interrupt, channel), scanStart, scanCount);
        }

        public void EnableDiStatusChange(int port, bool enabled)
        {
            Enable(Setting(statusChange, port), enabled);
        }

        public void EnableDiPatternMatch(int port, bool enabled)
        {
            Enable(Setting(patternMatch, port), enabled);
        }

        public void EnableDiInterrupt(int channel, bool enabled)
        {
            Enable(Setting(interrupt, channel), enabled);
        }

        private void Enable(PortEvent setting, bool enabled)
        {
            if (setting == null)
            {
                throw new COMException(LastErrorMessage);
            }
            setting.Enabled = enabled;
            setting.Matched = false;
        }

        public bool SetDiStatusChange(int port, int mask)
        {
            PortEvent setting = Setting(statusChange, port);
            if (setting != null)
            {
                setting.Mask = mask & 0xFF;
            }
            return setting != null;
        }

        public bool SetDiPatternMatch(int port, int pattern, int mask)
        {
            PortEvent setting = Setting(patternMatch, port);
            if (setting != null)
            {
                setting.Pattern = pattern & 0xFF;
                setting.Mask = mask & 0xFF;
                setting.Matched = false;
            }
            return setting != null;
        }

        public bool SetDiInterrupt(int channel, int trigger)
        {
            PortEvent setting = Setting(interrupt, channel);
            if (setting == null)
            {
                return false;
            }
            if (trigger < 0 || trigger > 3)
            {
                return Fail(ErrorCode.InvalidParameter, "Trigger mode " + trigger + " is not 1 (rising), 2 (falling) or 3 (both).");
            }
            setting.Trigger = trigger;
            return true;
        }

        public int ReadDoChannel(int channel)
        {
            CheckChannel(channel);
            return (doPorts[channel / ChannelsPerPort] >> (channel % ChannelsPerPort)) & 1;
        }

        public bool WriteDoChannel(int status, int channel)
        {
            if (channel < 0 || channel >= DoChannelCount)
            {
                return Fail(ErrorCode.InvalidChannel, "DO channel " + channel + " does not exist.");
            }
            if (status != 0 && status != 1)
            {
                return Fail(ErrorCode.InvalidParameter, "A DO channel takes 0 or 1, not " + status + ".");
            }
            int bit = 1 << (channel % ChannelsPerPort);
            int port = channel / ChannelsPerPort;
            doPorts[port] = (byte)(status == 1 ? doPorts[port] | bit : doPorts[port] & ~bit);
            Clear();
            return true;
        }

        public bool ReadDiPorts(out object pBuffer, int portStart, int portCount)
        {
            pBuffer = null;
            if (!CheckPorts(portStart, portCount))
            {
                return false;
            }
            byte[] data = new byte[portCount];
            Array.Copy(DiPorts(), portStart, data, 0, portCount);
            pBuffer = data;
            return true;
        }

        public bool ReadDoPorts(out object pBuffer, int portStart, int portCount)
        {
            pBuffer = null;
            if (!CheckPorts(portStart, portCount))
            {
                return false;
            }
            byte[] data = new byte[portCount];
            Array.Copy(doPorts, portStart, data, 0, portCount);
            pBuffer = data;
            return true;
        }

        public bool WriteDoPorts(ref object pBuffer, int portStart, int portCount)
        {
            if (!CheckPorts(portStart, portCount))
            {
                return false;
            }
            if (!(pBuffer is IList values) || values.Count < portCount)
            {
                return Fail(ErrorCode.InvalidParameter, "The buffer holds fewer than " + portCount + " port values.");
            }
            for (int i = 0; i < portCount; i++)
            {
                doPorts[portStart + i] = (byte)(Convert.ToInt32(values[i]) & 0xFF);
            }
            return true;
        }

        private bool CheckPorts(int portStart, int portCount)
        {
            if (portStart < 0 || portCount < 1 || portStart + portCount > PortCount)
            {
                return Fail(ErrorCode.InvalidPort, "Ports " + portStart + " + " + portCount + " are beyond the board's " + PortCount + " ports.");
            }
            Clear();
            return true;
        }

        private void CheckChannel(int channel)
        {
            if (channel < 0 || channel >= PortCount * ChannelsPerPort)
            {
                Fail(ErrorCode.InvalidChannel, "Channel " + channel + " does not exist.");
                throw new COMException(LastErrorMessage, LastErrorCode);
            }
            Clear();
        }

        private enum ErrorCode
        {
            None = 0,
            InvalidDevice = 1,
            InvalidPort = 2,
            InvalidChannel = 3,
            InvalidParameter = 4,
            NotSupported = 5
        }

        private bool Fail(ErrorCode code, string message)
        {
            LastErrorCode = (int)code;
            LastErrorMessage = message;
            return false;
        }

        private void Clear()
        {
            LastErrorCode = 0;
            LastErrorMessage = "";
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        public void Dispose() { poll.Dispose(); }

        /// <summary>
        /// Each member from here down throws NotImplementedException in this stub, where the real
        /// control carries the call out; ReadDiChannel, for one, returns the state of a DI line
        /// there instead of failing.
        /// </summary>
        public void AboutBox() { throw new NotImplementedException(); }
        public int GetDeviceListFirst(out string pDeviceName) { throw new NotImplementedException(); }
        public int GetDeviceListNext(out string pDeviceName) { throw new NotImplementedException(); }
        public void GetDiStatusPortInfo(int port, ref int pSupportChan, ref int pSupportMask) { throw new NotImplementedException(); }
        public void GetDiPatternPortInfo(int port, ref int pSupportChan, ref int pSupportMask) { throw new NotImplementedException(); }
        public int GetDiStatusChangePort() { throw new NotImplementedException(); }
        public int GetPatternMatchPortNumber() { throw new NotImplementedException(); }
        public void GetDioChannelDirection(ref object pSetting) { throw new NotImplementedException(); }
        public void GetDioPortType(ref object pSetting) { throw new NotImplementedException(); }
        public void GetDioPortCount(ref int val) { throw new NotImplementedException(); }
        public bool SetPortDirection(int port, int direction) { throw new NotImplementedException(); }
        public int GetPortDirection(int port) { throw new NotImplementedException(); }
        public int ReadDiChannel(int channel) { throw new NotImplementedException(); }
    }
}
