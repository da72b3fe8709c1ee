// STAND-IN for the thermocouple ActiveX control and the board behind it, neither of which can be had
// here. It simulates one board, device 0, found by SelectDevice: eight input channels, each with a
// signal connection, a thermocouple type, a channel of the expansion board it reads through and a
// value range from the board's range list. The temperature each sensing point (channel and
// expansion channel) measures is a deterministic function of the time since the board started,
// slowly swinging around a level of its own; Temperature gives the current channel's reading in the
// chosen TemperatureScale.
namespace StandIn
{
    using System;
    using System.Diagnostics;
    using System.Runtime.InteropServices;
    using ValnoTix;

    [Guid("400ca68b-f90b-4c56-8939-b9b8afc1a370")]
    public class AdvThermoBoard : ISelnoviaThermo, IConnectionPoints
    {
        private const int ChannelCount = 8;
        private const int ExpansionChannels = 16;

        /// <summary>The input ranges the board offers, in volts, with their gain codes.</summary>
        private static readonly double[][] Ranges =
        {
            new[] { -5.0, 5.0, 0 }, new[] { -2.5, 2.5, 1 }, new[] { -1.25, 1.25, 2 }, new[] { -0.625, 0.625, 3 }
        };

        private readonly EventSinks sinks = new EventSinks();
        private readonly Stopwatch clock = Stopwatch.StartNew();
        private readonly Channel[] channels = new Channel[ChannelCount];
        private int deviceNumber = -1;
        private int channelNow;
        private TemperatureScale scale = TemperatureScale.Celsius;

        private class Channel
        {
            public int Signal;
            public ThermocoupleType Type = ThermocoupleType.TypeJ;
            public int Expansion;
            public double[] Range = Ranges[Ranges.Length - 1];
        }

        public AdvThermoBoard()
        {
            for (int i = 0; i < ChannelCount; i++)
            {
                channels[i] = new Channel();
            }
        }

        public int DeviceNumber
        {
            get { return deviceNumber; }
            // Setting the device number throws NotImplementedException in this stub; SelectDevice
            // is the only way to pick a device, and it always picks device 0.
            set { throw new NotImplementedException(); }
        }

        public string DeviceName => "Simulated thermocouple board (8 channels)";

        public int LastErrorCode { get; set; }

        public string LastErrorMessage { get; set; } = "";

        public int ChannelMaxNumber => ChannelCount;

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
                Check(value >= 0 && value < ChannelCount, ThermoErrorCode.InvalidThermoChannel, "Channel " + value + " does not exist.");
                channelNow = value;
            }
        }

        public int ChannelSignalConnection
        {
            get { return channels[channelNow].Signal; }
            set
            {
                Check(value == 0 || value == 1, ThermoErrorCode.InvalidParameter, "Signal connection " + value + " is not 0 (single-ended) or 1 (differential).");
                channels[channelNow].Signal = value;
            }
        }

        public ThermocoupleType ThermocoupleType
        {
            get { return channels[channelNow].Type; }
            set
            {
                Check(Enum.IsDefined(typeof(ThermocoupleType), value), ThermoErrorCode.InvalidThermocoupleType, "Thermocouple type " + (int)value + " does not exist.");
                channels[channelNow].Type = value;
            }
        }

        public int ChannelOfExpansionBoard
        {
            get { return channels[channelNow].Expansion; }
            set
            {
                Check(value >= 0 && value < ExpansionChannels, ThermoErrorCode.InvalidExpChannel, "The expansion board has no channel " + value + ".");
                channels[channelNow].Expansion = value;
            }
        }

        public TemperatureScale TemperatureScale
        {
            get { return scale; }
            set
            {
                Check(Enum.IsDefined(typeof(TemperatureScale), value), ThermoErrorCode.InvalidTemperatureScale, "Temperature scale " + (int)value + " does not exist.");
                scale = value;
            }
        }

        /// <summary>The current channel's sensing point, read now and given in the chosen scale.</summary>
        public double Temperature
        {
            get
            {
                Channel c = channels[channelNow];
                double seconds = clock.Elapsed.TotalSeconds;
                double celsius = 40 + 4 * channelNow + 0.5 * c.Expansion + 15 * Math.Sin(2 * Math.PI * seconds / 60 + channelNow + c.Expansion);
                switch (scale)
                {
                    case TemperatureScale.Fahrenheit: return celsius * 9 / 5 + 32;
                    case TemperatureScale.Kelvin: return celsius + 273.15;
                    case TemperatureScale.Rankine: return (celsius + 273.15) * 9 / 5;
                    default: return celsius;
                }
            }
        }

        public string DataValueRange
        {
            get { return channels[channelNow].Range[0] + " ~ " + channels[channelNow].Range[1] + " V"; }
            // Setting the range as text throws NotImplementedException in this stub; SetValueRange
            // is the only way to change a channel's range.
            set { throw new NotImplementedException(); }
        }

        public bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            boundaryLow = boundaryHigh = 0;
            gainCode = 0;
            if (channel < 0 || channel >= ChannelCount)
            {
                return Fail(ThermoErrorCode.InvalidThermoChannel, "Channel " + channel + " does not exist.");
            }
            double[] range = channels[channel].Range;
            boundaryLow = range[0];
            boundaryHigh = range[1];
            gainCode = (int)range[2];
            Clear();
            return true;
        }

        /// <summary>Sets a channel's input range; it must be one the board offers.</summary>
        public bool SetValueRange(int channel, double boundaryLow, double boundaryHigh)
        {
            if (channel < 0 || channel >= ChannelCount)
            {
                return Fail(ThermoErrorCode.InvalidThermoChannel, "Channel " + channel + " does not exist.");
            }
            double[] range = Array.Find(Ranges, r => r[0] == boundaryLow && r[1] == boundaryHigh);
            if (range == null)
            {
                return Fail(ThermoErrorCode.ThermoInvalidGain, "The board has no range " + boundaryLow + " ~ " + boundaryHigh + " V.");
            }
            channels[channel].Range = range;
            Clear();
            return true;
        }

        private bool Fail(ThermoErrorCode code, string message)
        {
            LastErrorCode = (int)code;
            LastErrorMessage = message;
            return false;
        }

        /// <summary>A property put that is refused fails as COM reports it to the wrapper: with an exception.</summary>
        private void Check(bool ok, ThermoErrorCode code, string message)
        {
            if (!ok)
            {
                Fail(code, message);
                throw new COMException(message, unchecked((int)0x80040200) + (int)code);
            }
            Clear();
        }

        private void Clear()
        {
            LastErrorCode = 0;
            LastErrorMessage = "";
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        /// <summary>
        /// Walking the device list and the range list, and reading the single-ended and
        /// differential channel counts, throw NotImplementedException in this stub, unlike the real
        /// control.
        /// </summary>
        public int GetDeviceListFirst(out string pDeviceName) { throw new NotImplementedException(); }
        public int GetDeviceListNext(out string pDeviceName) { throw new NotImplementedException(); }
        public bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh, out int gainCode) { throw new NotImplementedException(); }
        public bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh, out int gainCode) { throw new NotImplementedException(); }
        public void GetSingleDiffChanNum(out int SingleChanNum, out int DiffChanNum) { throw new NotImplementedException(); }
    }
}
