// STAND-IN for the analog-input ActiveX control and the board behind it, neither of which can be had
// here. It simulates one board, device 0 (opened by SelectDevice without a dialog; -1 until then):
// 16 inputs of 12 bits, each with its own value range (gain code), signal connection (single-ended,
// or differential over the even/odd pair) and expansion-board channel. Every input carries a
// deterministic simulated signal, a slow sine whose offset, amplitude, frequency and phase follow
// from the channel and its expansion channel; readings are quantised over the channel's range.
// Bulk acquisition takes one conversion per pacer tick (DataSampleRate, or the simulated external
// clocks of 1 kHz and 100 Hz) over the scanned channels, starting as the trigger settings say (the
// digital trigger input carries a simulated 2 Hz square wave; an analog trigger waits for AI0..AI3
// to cross TraceTriggerValue; delay and about-mode times are in milliseconds). Asynchronous runs
// report through the events on the UI thread, paced by a WinForms timer. Raw data files are plain
// text: the rate and each scanned channel's range, then one scan of raw values per line.
namespace StandIn
{
    using System;
    using System.Collections;
    using System.Diagnostics;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Text;
    using System.Threading;
    using PrineBex;

    [Guid("81465C68-D232-4C7D-8124-D16EEED272D2")]
    public class AdvAIBoard : ISelnoviaAI, IConnectionPoints, IDisposable
    {
        private const int ChannelCount = 16;
        private const int Bits = 12;
        private const int RawMax = (1 << Bits) - 1;
        private const int ExpansionChannels = 16;
        private const double PacerClock = 10e6;
        private const int MinDivisor = 50;
        private static readonly double[] ExternalClock = { 0, 1000, 100 };
        private static readonly CultureInfo Invariant = CultureInfo.InvariantCulture;

        /// <summary>The board's ranges in volts; a range's index is its gain code.</summary>
        private static readonly double[][] Ranges =
        {
            new[] { -10.0, 10 }, new[] { -5.0, 5 }, new[] { -2.5, 2.5 }, new[] { -1.25, 1.25 }, new[] { -0.625, 0.625 },
            new[] { 0.0, 10 }, new[] { 0.0, 5 }, new[] { 0.0, 2.5 }, new[] { 0.0, 1.25 }
        };

        private readonly EventSinks sinks = new EventSinks();
        private readonly Stopwatch clock = Stopwatch.StartNew();
        private readonly System.Windows.Forms.Timer pacer = new System.Windows.Forms.Timer { Interval = 10 };
        private readonly Channel[] channels = Enumerable.Range(0, ChannelCount).Select(c => new Channel()).ToArray();
        private int deviceNumber = -1;
        private int channelNow;
        private int scanStart;
        private int scanCount = 4;
        private double sampleRate = 10000;
        private PacerSource pacerSource = PacerSource.Internal;
        private DataReturnType returnType = DataReturnType.DigitalValue;
        private TraceTriggerMode triggerMode = TraceTriggerMode.None;
        private TraceTriggerEdge triggerEdge = TraceTriggerEdge.Rising;
        private TraceTriggerSource triggerSource = TraceTriggerSource.Digital;
        private double triggerDelay;
        private double triggerValue;
        private double triggerAfter;
        private int rangeList;
        private int lastErrorCode;
        private string lastErrorMessage = "";
        private Run run;

        private class Channel
        {
            public int Gain = 1;
            public int Connection;
            public int Expansion;
        }

        /// <summary>One bulk acquisition: its scan, pacing, trigger timing and buffer.</summary>
        private class Run
        {
            public int Count;
            public int[] Channels;
            public double[] Low;
            public double[] High;
            public double Rate;
            public double Start;
            public long End;
            public double Called;
            public double TimeOut;
            public DataReturnType ReturnType;
            public string File;
            public short[] Buffer;
            public long Taken;
            public long Delivered;
        }

        public AdvAIBoard()
        {
            pacer.Tick += (s, e) => Tick();
        }

        private double Now => clock.Elapsed.TotalSeconds;

        public int DeviceNumber
        {
            get { return deviceNumber; }
            set
            {
                if (value != 0)
                {
                    throw Fail(AIErrorCode.InvalidParameter, "Device " + value + " is not installed.");
                }
                deviceNumber = 0;
                Clear();
            }
        }

        public string DeviceName => deviceNumber < 0 ? "" : "Simulated AI board (16 channels, 12 bits)";

        public int Resolution => deviceNumber < 0 ? 0 : Bits;

        public int ChannelMaxNumber => deviceNumber < 0 ? 0 : ChannelCount;

        public int LastErrorCode => lastErrorCode;

        public string LastErrorMessage => lastErrorMessage;

        public bool SelectDevice()
        {
            DeviceNumber = 0;
            return true;
        }

        public int ChannelNow
        {
            get { return channelNow; }
            set { channelNow = CheckChannel(value); Clear(); }
        }

        /// <summary>0 single-ended, 1 differential; differential joins a channel with its even/odd partner.</summary>
        public int ChannelSignalConnection
        {
            get { return channels[channelNow].Connection; }
            set
            {
                if (value != 0 && value != 1)
                {
                    throw Fail(AIErrorCode.InvalidSignalConnection, "Signal connection " + value + " is neither 0 (single-ended) nor 1 (differential).");
                }
                channels[channelNow & ~1].Connection = channels[channelNow | 1].Connection = value;
                Clear();
            }
        }

        public int ChannelOfExpansionBoard
        {
            get { return channels[channelNow].Expansion; }
            set
            {
                if (value < 0 || value >= ExpansionChannels)
                {
                    throw Fail(AIErrorCode.InvalidExpChannel, "Expansion channel " + value + " is not 0.." + (ExpansionChannels - 1) + ".");
                }
                channels[channelNow].Expansion = value;
                Clear();
            }
        }

        public string DataValueRange => RangeName(Ranges[channels[channelNow].Gain]);

        private static string RangeName(double[] range)
        {
            return Convert.ToString((float)range[0]) + "~" + Convert.ToString((float)range[1]) + "V";
        }

        /// <summary>The current channel's input now, in volts at the board's resolution.</summary>
        public float DataAnalog
        {
            get
            {
                RequireDevice();
                double[] range = Ranges[channels[channelNow].Gain];
                return ToVolts(range[0], range[1], ToRaw(Input(channelNow, Now), range[0], range[1]));
            }
        }

        public int ChannelScanStart
        {
            get { return scanStart; }
            set
            {
                if (value < 0 || value >= ChannelCount)
                {
                    throw Fail(AIErrorCode.InvalidScanStartChannel, "Scan start channel " + value + " is not 0.." + (ChannelCount - 1) + ".");
                }
                scanStart = value;
                Clear();
            }
        }

        public int ChannelScanCount
        {
            get { return scanCount; }
            set
            {
                if (value < 1 || value > ChannelCount)
                {
                    throw Fail(AIErrorCode.InvalidScanChannelCount, "Scan channel count " + value + " is not 1.." + ChannelCount + ".");
                }
                scanCount = value;
                Clear();
            }
        }

        /// <summary>Conversions per second: the pacer divides its clock down to the nearest rate it can make.</summary>
        public double DataSampleRate
        {
            get { return sampleRate; }
            set
            {
                if (!(value > 0 && value <= PacerClock / MinDivisor))
                {
                    throw Fail(AIErrorCode.InvalidDataSampleRate, "Sample rate " + value + " is not above 0 and at most " + PacerClock / MinDivisor + ".");
                }
                sampleRate = PacerClock / Math.Max(MinDivisor, Math.Round(PacerClock / value));
                Clear();
            }
        }

        public PacerSource DataPacerSource
        {
            get { return pacerSource; }
            set { pacerSource = Check(value); }
        }

        public DataReturnType DataReturnType
        {
            get { return returnType; }
            set
            {
                if (!Enum.IsDefined(typeof(DataReturnType), value))
                {
                    throw Fail(AIErrorCode.InvalidDataReturnType, "Data return type " + (int)value + " is not 0..3.");
                }
                returnType = value;
                Clear();
            }
        }

        public TraceTriggerMode TraceTriggerMode
        {
            get { return triggerMode; }
            set { triggerMode = Check(value); }
        }

        public TraceTriggerEdge TraceTriggerEdge
        {
            get { return triggerEdge; }
            set { triggerEdge = Check(value); }
        }

        public TraceTriggerSource TraceTriggerSource
        {
            get { return triggerSource; }
            set { triggerSource = Check(value); }
        }

        public double TraceTriggerDelayTime
        {
            get { return triggerDelay; }
            set { triggerDelay = CheckTime(value); }
        }

        public double TraceTriggerValue
        {
            get { return triggerValue; }
            set { triggerValue = value; Clear(); }
        }

        public double TraceTriggerAboutModeAfterTime
        {
            get { return triggerAfter; }
            set { triggerAfter = CheckTime(value); }
        }

        private T Check<T>(T value)
        {
            if (!Enum.IsDefined(typeof(T), value))
            {
                throw Fail(AIErrorCode.InvalidParameter, typeof(T).Name + " " + Convert.ToInt32(value) + " is not one the board has.");
            }
            Clear();
            return value;
        }

        private double CheckTime(double milliseconds)
        {
            if (!(milliseconds >= 0))
            {
                throw Fail(AIErrorCode.InvalidParameter, "A trigger time cannot be " + milliseconds + " ms.");
            }
            Clear();
            return milliseconds;
        }

        public bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            RequireDevice();
            rangeList = 0;
            return GetValueRangeListNext(out boundaryLow, out boundaryHigh, out gainCode);
        }

        public bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            bool more = rangeList < Ranges.Length;
            gainCode = more ? rangeList++ : 0;
            boundaryLow = more ? Ranges[gainCode][0] : 0;
            boundaryHigh = more ? Ranges[gainCode][1] : 0;
            return more;
        }

        public bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            RequireDevice();
            gainCode = channels[CheckChannel(channel)].Gain;
            boundaryLow = Ranges[gainCode][0];
            boundaryHigh = Ranges[gainCode][1];
            Clear();
            return true;
        }

        public bool SetValueRange(int channel, double boundaryLow, double boundaryHigh)
        {
            RequireDevice();
            CheckChannel(channel);
            int gain = Array.FindIndex(Ranges, r => Math.Abs(r[0] - boundaryLow) < 1e-6 && Math.Abs(r[1] - boundaryHigh) < 1e-6);
            if (gain < 0)
            {
                throw Fail(AIErrorCode.AIInvalidGain, "The board has no range " + boundaryLow + " ~ " + boundaryHigh + " V.");
            }
            channels[channel].Gain = gain;
            Clear();
            return true;
        }

        /// <summary>One reading of each scanned channel, in volts or raw.</summary>
        public object AcquireScanChannelData(bool analog = true)
        {
            RequireDevice();
            int[] walk = ScanChannels();
            double now = Now;
            short[] raw = new short[walk.Length];
            float[] volts = new float[walk.Length];
            for (int i = 0; i < walk.Length; i++)
            {
                double[] range = Ranges[channels[walk[i]].Gain];
                raw[i] = (short)ToRaw(Input(walk[i], now + i / sampleRate), range[0], range[1]);
                volts[i] = ToVolts(range[0], range[1], raw[i]);
            }
            Clear();
            return analog ? (object)volts : raw;
        }

        public int AcquireBulkDataToMemory(int dataCount, out object dataBuffer, int timeOut = -1, bool cyclic = false, bool synchronous = false)
        {
            dataBuffer = null;
            if (synchronous && cyclic)
            {
                throw Fail(AIErrorCode.SyncCyclicFailed, "A synchronous acquisition cannot be cyclic.");
            }
            Run r = Prepare(dataCount, timeOut, cyclic, !synchronous);
            if (!synchronous)
            {
                dataBuffer = r.Buffer;
                Begin(r);
                return r.Count;
            }
            Wait(r, AIErrorCode.SyncMemoryTransferTimeOut);
            short[] data = Chronological(r, r.End, out long first);
            dataBuffer = r.ReturnType == DataReturnType.AnalogValue ? (object)Volts(r, data, first) : data;
            return data.Length;
        }

        public int AcquireBulkDataToFile(int dataCount, string dataFileName, int timeOut = -1, bool synchronous = false)
        {
            Run r = Prepare(dataCount, timeOut, false, false);
            r.File = dataFileName;
            WriteFile(r, new short[0], 0);
            if (!synchronous)
            {
                Begin(r);
                return r.Count;
            }
            Wait(r, AIErrorCode.SyncFileTransferTimeOut);
            short[] data = Chronological(r, r.End, out long first);
            WriteFile(r, data, first);
            return r.Count;
        }

        /// <summary>Ends a running acquisition with OnTerminate, handing on what it holds.</summary>
        public bool StopAcquireBulkData(int timeOut = 0)
        {
            if (run != null)
            {
                Finish(run, Available(run, Now));
            }
            Clear();
            return true;
        }

        /// <summary>Converts raw values of the scan (sample i is scan position i mod the count) by each channel's range.</summary>
        public bool ConvertDigitalValueToAnalog(object dataArrayDigital, out object dataArrayAnalog, int dataCount)
        {
            dataArrayAnalog = null;
            IList values = dataArrayDigital as IList;
            if (values == null || dataCount < 0 || dataCount > values.Count)
            {
                throw Fail(AIErrorCode.InvalidParameter, "The digital array does not hold " + dataCount + " values.");
            }
            int[] walk = ScanChannels();
            float[] volts = new float[dataCount];
            for (int i = 0; i < dataCount; i++)
            {
                double[] range = Ranges[channels[walk[i % walk.Length]].Gain];
                volts[i] = ToVolts(range[0], range[1], Convert.ToInt32(values[i]));
            }
            dataArrayAnalog = volts;
            Clear();
            return true;
        }

        /// <summary>Writes a raw data file's scans as volts: each value in formatItem (printf style), each scan ended by formatLine.</summary>
        public bool ConvertDigitalFileToAnalog(string dataFileDigital, string dataFileAnalog, string formatItem = "%9g", string formatLine = "\n")
        {
            string[] lines;
            try
            {
                lines = File.ReadAllLines(dataFileDigital);
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException || e is ArgumentException)
            {
                throw Fail(AIErrorCode.InvalidParameter, "Cannot read " + dataFileDigital + ": " + e.Message);
            }
            int data = Array.IndexOf(lines, "data");
            string[][] ranges = lines.Take(Math.Max(data, 0)).Select(l => l.Split(' ')).Where(f => f[0] == "channel").ToArray();
            if (data < 0 || ranges.Length == 0)
            {
                throw Fail(AIErrorCode.InvalidDataType, dataFileDigital + " is not a raw data file of this board.");
            }
            StringBuilder text = new StringBuilder();
            foreach (string line in lines.Skip(data + 1))
            {
                string[] raw = line.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                for (int i = 0; i < raw.Length; i++)
                {
                    double low = double.Parse(ranges[i][2], Invariant);
                    double high = double.Parse(ranges[i][3], Invariant);
                    text.Append(Printf(formatItem, low + int.Parse(raw[i], Invariant) * (high - low) / RawMax));
                }
                text.Append(formatLine);
            }
            Write(dataFileAnalog, text.ToString());
            Clear();
            return true;
        }

        private Run Prepare(int dataCount, int timeOut, bool cyclic, bool halves)
        {
            RequireDevice();
            if (run != null)
            {
                throw Fail(AIErrorCode.DriverError, "An acquisition is running: stop it first.");
            }
            if (dataCount <= 0)
            {
                throw Fail(AIErrorCode.InvalidParameter, "The data count must be above 0, not " + dataCount + ".");
            }
            int[] walk = ScanChannels();
            int block = halves ? 2 * walk.Length : walk.Length;
            Run r = new Run
            {
                Count = (int)((dataCount + block - 1L) / block * block),
                Channels = walk,
                Low = walk.Select(c => Ranges[channels[c].Gain][0]).ToArray(),
                High = walk.Select(c => Ranges[channels[c].Gain][1]).ToArray(),
                Rate = pacerSource == PacerSource.Internal ? sampleRate : ExternalClock[(int)pacerSource],
                Called = Now,
                TimeOut = timeOut > 0 ? timeOut / 1000.0 : 0,
                ReturnType = returnType
            };
            r.Buffer = new short[r.Count];
            r.Start = r.Called;
            r.End = cyclic ? long.MaxValue : r.Count;
            if (triggerMode == TraceTriggerMode.Post)
            {
                r.Start = TriggerTime(r.Called);
            }
            else if (triggerMode == TraceTriggerMode.Delay)
            {
                r.Start = TriggerTime(r.Called) + triggerDelay / 1000;
            }
            else if (triggerMode == TraceTriggerMode.About)
            {
                // The buffer is refilled until the set time after the trigger; it then holds the samples before and after it.
                double trigger = TriggerTime(r.Called);
                r.End = double.IsInfinity(trigger) ? long.MaxValue : (long)Math.Floor((trigger + triggerAfter / 1000 - r.Start) * r.Rate) + 1;
            }
            Clear();
            return r;
        }

        /// <summary>The board time of the first trigger edge after the given time; infinity when it never comes.</summary>
        private double TriggerTime(double after)
        {
            bool rising = triggerEdge == TraceTriggerEdge.Rising;
            if (triggerSource == TraceTriggerSource.Digital)
            {
                double edge = rising ? 0 : 0.25;
                return Math.Ceiling((after - edge) / 0.5) * 0.5 + edge;
            }
            Wave w = WaveOf((int)triggerSource - 1);
            double x = (triggerValue - w.Offset) / w.Amplitude;
            if (x <= -1 || x >= 1)
            {
                return double.PositiveInfinity;
            }
            double phase = rising ? Math.Asin(x) : Math.PI - Math.Asin(x);
            double cycles = Math.Ceiling((w.Omega * after + w.Phase - phase) / (2 * Math.PI));
            return (phase + 2 * Math.PI * cycles - w.Phase) / w.Omega;
        }

        /// <summary>Samples taken by the given board time.</summary>
        private static long Available(Run r, double time)
        {
            return time < r.Start ? 0 : (long)Math.Min(r.End, Math.Floor((time - r.Start) * r.Rate) + 1);
        }

        /// <summary>Takes the samples up to (not including) the given one into the buffer, which keeps the last Count.</summary>
        private void Fill(Run r, long upTo)
        {
            for (long k = Math.Max(r.Taken, upTo - r.Count); k < upTo; k++)
            {
                int position = (int)(k % r.Channels.Length);
                double volts = Input(r.Channels[position], r.Start + k / r.Rate);
                r.Buffer[k % r.Count] = (short)ToRaw(volts, r.Low[position], r.High[position]);
            }
            r.Taken = Math.Max(r.Taken, upTo);
        }

        /// <summary>The whole scans that the buffer holds of the samples before upTo, oldest first.</summary>
        private static short[] Chronological(Run r, long upTo, out long first)
        {
            int n = r.Channels.Length;
            first = (Math.Max(0, upTo - r.Count) + n - 1) / n * n;
            long last = upTo - upTo % n;
            short[] data = new short[Math.Max(0, last - first)];
            for (int i = 0; i < data.Length; i++)
            {
                data[i] = r.Buffer[(first + i) % r.Count];
            }
            return data;
        }

        private static float[] Volts(Run r, short[] raw, long first)
        {
            float[] volts = new float[raw.Length];
            for (int i = 0; i < raw.Length; i++)
            {
                int position = (int)((first + i) % r.Channels.Length);
                volts[i] = ToVolts(r.Low[position], r.High[position], raw[i]);
            }
            return volts;
        }

        /// <summary>A synchronous run: waits in real time until its last sample is taken.</summary>
        private void Wait(Run r, AIErrorCode timeOutCode)
        {
            double wait = (r.End == long.MaxValue ? double.PositiveInfinity : r.Start + (r.End - 1) / r.Rate) - Now;
            if (double.IsInfinity(wait) || (r.TimeOut > 0 && wait > r.TimeOut))
            {
                // A trigger that never comes is told at once, after the time-out if one is set.
                Thread.Sleep(TimeSpan.FromSeconds(r.TimeOut));
                throw Fail(timeOutCode, double.IsInfinity(wait) ? "Time-out: the trigger never came." : "Time-out: the acquisition needs " + wait.ToString("0.###") + " s.");
            }
            if (wait > 0)
            {
                Thread.Sleep(TimeSpan.FromSeconds(wait));
            }
            Fill(r, r.End);
        }

        private void Begin(Run r)
        {
            run = r;
            pacer.Start();
        }

        /// <summary>
        /// The pacer: takes what the board has sampled since the last tick, hands on each filled
        /// half buffer (an overrun when the buffer was refilled before a half was handed on), and
        /// ends the run when its last sample is in or its time-out passes with none taken.
        /// </summary>
        private void Tick()
        {
            Run r = run;
            if (r == null)
            {
                pacer.Stop();
                return;
            }
            double now = Now;
            long available = Available(r, now);
            if (available == 0)
            {
                if (r.TimeOut > 0 && now - r.Called >= r.TimeOut)
                {
                    run = null;
                    pacer.Stop();
                    sinks.Raise<_ISelnoviaAIEvents>(s => s.OnTimeOut());
                }
                return;
            }
            Fill(r, available);
            if (r.File == null)
            {
                int half = r.Count / 2;
                if (available - r.Delivered > r.Count)
                {
                    r.Delivered = available / half * half - half;
                    sinks.Raise<_ISelnoviaAIEvents>(s => s.OnOverrun());
                }
                while (run == r && r.Delivered + half <= available)
                {
                    long from = r.Delivered;
                    r.Delivered += half;
                    short[] raw = new short[half];
                    for (int i = 0; i < half; i++)
                    {
                        raw[i] = r.Buffer[(from + i) % r.Count];
                    }
                    object digital = Digital(r, raw);
                    object analog = Analog(r, raw, from);
                    if (from / half % 2 == 0)
                    {
                        sinks.Raise<_ISelnoviaAIEvents>(s => s.OnFirstHalfBulkDataReady(ref digital, ref analog, half));
                    }
                    else
                    {
                        sinks.Raise<_ISelnoviaAIEvents>(s => s.OnSecondHalfBulkDataReady(ref digital, ref analog, half));
                    }
                }
            }
            if (run == r && available >= r.End)
            {
                Finish(r, available);
            }
        }

        /// <summary>Ends a run: a file run writes its file; OnTerminate carries the buffer's data (memory) or the count written (file).</summary>
        private void Finish(Run r, long upTo)
        {
            run = null;
            pacer.Stop();
            Fill(r, upTo);
            short[] data = Chronological(r, upTo, out long first);
            object digital = null;
            object analog = null;
            if (r.File != null)
            {
                WriteFile(r, data, first);
            }
            else
            {
                digital = Digital(r, data);
                analog = Analog(r, data, first);
            }
            sinks.Raise<_ISelnoviaAIEvents>(s => s.OnTerminate(ref digital, ref analog, data.Length));
        }

        private static object Digital(Run r, short[] raw)
        {
            return r.ReturnType == DataReturnType.DigitalValue || r.ReturnType == DataReturnType.DigitalandAnalogValue ? raw : null;
        }

        private static object Analog(Run r, short[] raw, long first)
        {
            return r.ReturnType == DataReturnType.AnalogValue || r.ReturnType == DataReturnType.DigitalandAnalogValue ? Volts(r, raw, first) : null;
        }

        private void WriteFile(Run r, short[] data, long first)
        {
            StringBuilder text = new StringBuilder("# simulated AI board raw data\nrate " + r.Rate.ToString("R", Invariant) + "\n");
            for (int p = 0; p < r.Channels.Length; p++)
            {
                text.Append("channel " + r.Channels[p] + " " + r.Low[p].ToString("R", Invariant) + " " + r.High[p].ToString("R", Invariant) + "\n");
            }
            text.Append("data\n");
            for (int i = 0; i < data.Length; i++)
            {
                text.Append(data[i].ToString(Invariant)).Append((i + 1) % r.Channels.Length == 0 ? "\n" : " ");
            }
            Write(r.File, text.ToString());
        }

        private void Write(string path, string text)
        {
            try
            {
                File.WriteAllText(path, text);
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException || e is ArgumentException || e is NotSupportedException)
            {
                throw Fail(AIErrorCode.AICreateFileFailed, "Cannot write " + path + ": " + e.Message);
            }
        }

        /// <summary>The scanned channels in order: a differential pair takes one place, at its even channel.</summary>
        private int[] ScanChannels()
        {
            int[] walk = new int[scanCount];
            int channel = scanStart;
            for (int i = 0; i < scanCount; i++)
            {
                walk[i] = channel;
                channel = (channel + (channels[channel].Connection == 1 && channel % 2 == 0 ? 2 : 1)) % ChannelCount;
            }
            return walk;
        }

        private struct Wave
        {
            public double Offset;
            public double Amplitude;
            public double Omega;
            public double Phase;
        }

        /// <summary>The simulated signal on an input, as its channel and expansion channel make it.</summary>
        private Wave WaveOf(int channel)
        {
            int expansion = channels[channel].Expansion;
            return new Wave
            {
                Offset = 0.1 * (channel % 8) - 0.2,
                Amplitude = 1 + 0.25 * (channel % 8) + 0.05 * expansion,
                Omega = 2 * Math.PI * (0.5 + 0.1 * channel),
                Phase = 0.7 * channel + 0.3 * expansion
            };
        }

        /// <summary>The volts a channel reads at a board time: its own signal, or its pair's difference when differential.</summary>
        private double Input(int channel, double time)
        {
            if (channels[channel].Connection == 1)
            {
                int even = channel & ~1;
                return Signal(even, time) - Signal(even + 1, time);
            }
            return Signal(channel, time);
        }

        private double Signal(int channel, double time)
        {
            Wave w = WaveOf(channel);
            return w.Offset + w.Amplitude * Math.Sin(w.Omega * time + w.Phase);
        }

        private static int ToRaw(double volts, double low, double high)
        {
            return (int)Math.Max(0, Math.Min(RawMax, Math.Round((volts - low) / (high - low) * RawMax)));
        }

        private static float ToVolts(double low, double high, int raw)
        {
            return (float)(low + raw * (high - low) / RawMax);
        }

        /// <summary>Formats a value as C's printf does for one or more %d, %i, %f, %e or %g (any case, with flags, width and precision); %% gives %.</summary>
        private static string Printf(string format, double value)
        {
            StringBuilder s = new StringBuilder();
            for (int i = 0; i < format.Length; i++)
            {
                if (format[i] != '%' || i + 1 == format.Length)
                {
                    s.Append(format[i]);
                    continue;
                }
                int start = ++i;
                while (i < format.Length && "-+ #0".IndexOf(format[i]) >= 0)
                {
                    i++;
                }
                string flags = format.Substring(start, i - start);
                int width = Digits(format, ref i, 0);
                int precision = -1;
                if (i < format.Length && format[i] == '.')
                {
                    i++;
                    precision = Digits(format, ref i, 0);
                }
                while (i < format.Length && "hlLqjzt".IndexOf(format[i]) >= 0)
                {
                    i++;
                }
                if (i == format.Length)
                {
                    break;
                }
                char conversion = format[i];
                if (conversion == '%')
                {
                    s.Append('%');
                    continue;
                }
                string body = Number(char.ToLowerInvariant(conversion), flags, precision, Math.Abs(value));
                body = char.IsUpper(conversion) ? body.ToUpperInvariant() : body;
                string sign = value < 0 ? "-" : flags.Contains("+") ? "+" : flags.Contains(" ") ? " " : "";
                int pad = Math.Max(0, width - sign.Length - body.Length);
                if (flags.Contains("-"))
                {
                    s.Append(sign).Append(body).Append(' ', pad);
                }
                else if (flags.Contains("0"))
                {
                    s.Append(sign).Append('0', pad).Append(body);
                }
                else
                {
                    s.Append(' ', pad).Append(sign).Append(body);
                }
            }
            return s.ToString();
        }

        private static int Digits(string format, ref int i, int none)
        {
            int start = i;
            while (i < format.Length && char.IsDigit(format[i]))
            {
                i++;
            }
            return i > start ? int.Parse(format.Substring(start, i - start), Invariant) : none;
        }

        private static string Number(char conversion, string flags, int precision, double magnitude)
        {
            switch (conversion)
            {
                case 'd':
                case 'i':
                    return Math.Truncate(magnitude).ToString("0", Invariant);
                case 'f':
                    return magnitude.ToString("F" + (precision < 0 ? 6 : precision), Invariant);
                case 'e':
                    return Exponent(magnitude, precision < 0 ? 6 : precision);
                case 'g':
                    int p = precision < 0 ? 6 : Math.Max(precision, 1);
                    string e = Exponent(magnitude, p - 1);
                    int x = int.Parse(e.Substring(e.IndexOf('e') + 1), NumberStyles.AllowLeadingSign, Invariant);
                    string g = x < p && x >= -4 ? magnitude.ToString("F" + (p - 1 - x), Invariant) : e;
                    if (flags.Contains("#") || g.IndexOf('.') < 0)
                    {
                        return g;
                    }
                    int end = g.IndexOf('e') < 0 ? g.Length : g.IndexOf('e');
                    return g.Substring(0, end).TrimEnd('0').TrimEnd('.') + g.Substring(end);
                default:
                    return magnitude.ToString(Invariant);
            }
        }

        private static string Exponent(double magnitude, int precision)
        {
            return magnitude.ToString((precision == 0 ? "0" : "0." + new string('0', precision)) + "e+00", Invariant);
        }

        private void RequireDevice()
        {
            if (deviceNumber < 0)
            {
                throw Fail(AIErrorCode.NoDeviceOpened, "No device is opened: select a device first.");
            }
        }

        private int CheckChannel(int channel)
        {
            if (channel < 0 || channel >= ChannelCount)
            {
                throw Fail(AIErrorCode.AIInvalidChannel, "Channel " + channel + " is not 0.." + (ChannelCount - 1) + ".");
            }
            return channel;
        }

        /// <summary>Records the error as the control's last error and gives the COM error a caller sees.</summary>
        private COMException Fail(AIErrorCode code, string message)
        {
            lastErrorCode = (int)code;
            lastErrorMessage = message;
            return new COMException(message, unchecked((int)0x80040200) + (int)code);
        }

        private void Clear()
        {
            lastErrorCode = 0;
            lastErrorMessage = "";
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        public void Dispose()
        {
            run = null;
            pacer.Dispose();
        }

        public int GetDeviceListNext(out string pDeviceName) { throw new NotImplementedException(); }
        public int GetDeviceListFirst(out string pDeviceName) { throw new NotImplementedException(); }
        public void GetDeviceID(out int pVal) { throw new NotImplementedException(); }
        public IntPtr GetPtr() { throw new NotImplementedException(); }
    }
}
