// STAND-IN for the analog output ActiveX control and the board behind it, neither of which can be
// had here. It simulates one board, device 0, found by SelectDevice: four 12-bit output channels,
// each giving voltage or current output with its own value range for each (chosen from the board's
// range list) and an internal or external voltage reference. Writing DataAnalog or DataDigital sets
// the current channel's output code, converted at the board's resolution by the channel's range;
// each channel holds its code until it is written again.
namespace StandIn
{
    using System;
    using System.Runtime.InteropServices;
    using MitaVan;

    [Guid("C3991D96-7267-4FD1-8028-76D1DAFFE5B1")]
    public class AdvAOBoard : ISelnoviaAO, IConnectionPoints
    {
        private const int ChannelCount = 4;
        private const int Bits = 12;
        private const int MaxCode = (1 << Bits) - 1;

        /// <summary>The value ranges the board offers, by DataPhysicsType: volts, then milliamperes.</summary>
        private static readonly double[][][] Ranges =
        {
            new[] { new[] { 0.0, 5.0 }, new[] { 0.0, 10.0 }, new[] { -5.0, 5.0 }, new[] { -10.0, 10.0 } },
            new[] { new[] { 0.0, 20.0 }, new[] { 4.0, 20.0 } }
        };

        private readonly EventSinks sinks = new EventSinks();
        private readonly Channel[] channels = new Channel[ChannelCount];
        private int deviceNumber = -1;
        private int channelNow;

        /// <summary>One output channel: its settings, a range per output type, and the code it holds.</summary>
        private class Channel
        {
            public int Physics = (int)DataPhysicsType.Voltage;
            public int Reference = (int)ReferenceSource.InternalReference;
            public double[][] Range = { Ranges[0][1], Ranges[1][1] };
            public int Code;

            public double Low => Range[Physics][0];

            public double High => Range[Physics][1];
        }

        public AdvAOBoard()
        {
            for (int i = 0; i < ChannelCount; i++)
            {
                channels[i] = new Channel();
            }
        }

        public int DeviceNumber => deviceNumber;

        public string DeviceName => "Simulated AO board (4 channels, 12-bit)";

        public string LastErrorMessage { get; private set; } = "";

        public int ChannelMaxNumber => ChannelCount;

        public int Resolution => Bits;

        public bool SelectDevice()
        {
            deviceNumber = 0;
            Clear();
            return true;
        }

        public int ChannelNow
        {
            get { return channelNow; }
            set
            {
                CheckChannel(value);
                channelNow = value;
            }
        }

        public int DataPhysics
        {
            get { return channels[channelNow].Physics; }
            set
            {
                Check(value == 0 || value == 1, ErrorCode.InvalidOutputType, "Output type " + value + " is not 0 (voltage) or 1 (current).");
                channels[channelNow].Physics = value;
            }
        }

        public int DataReferenceSource
        {
            get { return channels[channelNow].Reference; }
            set
            {
                Check(value == 0 || value == 1, ErrorCode.InvalidParameter, "Reference " + value + " is not 0 (internal) or 1 (external).");
                channels[channelNow].Reference = value;
            }
        }

        /// <summary>The current channel's output in the units of its range, converted from the code it holds.</summary>
        public double DataAnalog
        {
            get
            {
                Channel c = channels[channelNow];
                return c.Low + c.Code * (c.High - c.Low) / MaxCode;
            }
            set
            {
                Channel c = channels[channelNow];
                Check(value >= c.Low && value <= c.High, ErrorCode.InvalidAnalogValue, "Value " + value + " is outside the range " + c.Low + " ~ " + c.High + " of channel " + channelNow + ".");
                c.Code = (int)Math.Round((value - c.Low) / (c.High - c.Low) * MaxCode);
            }
        }

        public int DataDigital
        {
            get { return channels[channelNow].Code; }
            set
            {
                Check(value >= 0 && value <= MaxCode, ErrorCode.InvalidDigitalValue, "Code " + value + " is outside 0 ~ " + MaxCode + " of the " + Bits + "-bit output.");
                channels[channelNow].Code = value;
            }
        }

        public bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh)
        {
            CheckChannel(channel);
            boundaryLow = channels[channel].Low;
            boundaryHigh = channels[channel].High;
            return true;
        }

        /// <summary>Sets the range of the channel's present output type; it must be one the board offers for that type.</summary>
        public bool SetValueRange(int channel, double boundaryLow, double boundaryHigh)
        {
            CheckChannel(channel);
            Channel c = channels[channel];
            double[] range = Array.Find(Ranges[c.Physics], r => r[0] == boundaryLow && r[1] == boundaryHigh);
            Check(range != null, ErrorCode.InvalidValueRange, "The board has no " + (DataPhysicsType)c.Physics + " range " + boundaryLow + " ~ " + boundaryHigh + ".");
            c.Range[c.Physics] = range;
            return true;
        }

        private void CheckChannel(int channel)
        {
            Check(channel >= 0 && channel < ChannelCount, ErrorCode.InvalidAOChannel, "AO channel " + channel + " does not exist.");
        }

        /// <summary>A call or property put that is refused fails as COM reports it to the wrapper: with an exception.</summary>
        private void Check(bool ok, ErrorCode code, string message)
        {
            if (!ok)
            {
                LastErrorMessage = message;
                throw new COMException(message, unchecked((int)0x80040200) + (int)code);
            }
            Clear();
        }

        private void Clear()
        {
            LastErrorMessage = "";
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        public int GetDeviceListFirst(ref string pDeviceName) { throw new NotImplementedException(); }
        public int GetDeviceListNext(ref string pDeviceName) { throw new NotImplementedException(); }
        public bool TransferBulkDataFromMemory(int dataCount, object buffer, int timeout = 0, bool cyclic = false, bool synchronous = true) { throw new NotImplementedException(); }
        public bool TransferBulkDataFromFile(string dataFile, int timeout = 0, bool synchronous = false) { throw new NotImplementedException(); }
        public bool StopTransferBulkData() { throw new NotImplementedException(); }
        public bool ConvertAnalogValueToDigital(object dataAnalogArray, out object dataDigitalArray, int dataCount = 0) { throw new NotImplementedException(); }
        public bool ConvertAnalogFileToDigital(string dataAnalogFile, string dataDigitalFile, string characterChannelSpacing, string characterNewLine) { throw new NotImplementedException(); }
        public bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh) { throw new NotImplementedException(); }
        public bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh) { throw new NotImplementedException(); }
        public bool SynchronousExportData(object channelArray, object dataArray, int dataCount = 0) { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
