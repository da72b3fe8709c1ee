/*
 * Tests drive the program's main form through FormDriver and check what it shows or does against
 * the AxAdvAO control's own properties. Each test opens the form with Start, sets controls, and
 * clicks a button inside Answering to collect the message-box texts it caused. It then reads the
 * board back. Settings such as DataPhysics, DataReferenceSource and DataDigital are read after
 * setting ChannelNow, so each check applies to one channel. Where a test sets one channel, it also
 * checks that another channel still holds 0.
 */
namespace SoftAO.Tests
{
    using System;
    using System.Windows.Forms;
    using AxMitaVan;
    using Xunit;
    using static FormDriver;

    public class SoftAOTests
    {
        /// <summary>
        /// Message-box answering is hooked before Show so that a box shown while the form loads or
        /// a device is chosen is answered too. Passing select: false leaves no device chosen, which
        /// the no-device tests need.
        /// </summary>
        private static frmMain Start(bool select = true)
        {
            var form = new frmMain();
            AnswerMessageBoxes(form);
            form.Show();
            Application.DoEvents();
            if (select)
            {
                Click(form, "btnSelectDevice");
            }
            return form;
        }

        /// <summary>
        /// The board control named axAdvAO1 on the form; its properties are what the tests treat as
        /// the expected values.
        /// </summary>
        private static AxAdvAO Board(Form form)
        {
            return Find<AxAdvAO>(form, "axAdvAO1");
        }

        private static bool Checked(Form form, string name)
        {
            return Find<RadioButton>(form, name).Checked;
        }

        /// <summary>The board's range of a channel, and one step of its output code in the range's units.</summary>
        private static (double low, double high, double step) Range(Form form, int channel)
        {
            // The step is the span divided by the highest code, 2^Resolution - 1. For example,
            // range 0 to 10 at Resolution 12 gives a step of 10 / 4095, about 0.00244.
            Board(form).GetValueRange(channel, out double low, out double high);
            return (low, high, (high - low) / ((1 << Board(form).Resolution) - 1));
        }

        [Fact]
        public void SelectDeviceShowsNameChannelsRangeTypeAndReference()
        {
            using (var form = Start())
            {
                AxAdvAO board = Board(form);
                Assert.Equal(board.DeviceNumber + ":" + board.DeviceName, Read(form, "labDeviceName"));
                Assert.Equal(board.ChannelMaxNumber, Find<ComboBox>(form, "cmbCurrentChannel").Items.Count);
                Assert.Equal(board.ChannelMaxNumber, Find<ComboBox>(form, "cmbAOChannel").Items.Count);
                // The boxes must show the range of whichever channel the board currently has
                // selected.
                var range = Range(form, board.ChannelNow);
                Assert.Equal(range.low.ToString(), Read(form, "txtLowRange"));
                Assert.Equal(range.high.ToString(), Read(form, "txtHighRange"));
                Assert.Equal(board.DataPhysics == 0, Checked(form, "radVoltageType"));
                Assert.Equal(board.DataPhysics == 1, Checked(form, "radCurrentType"));
                Assert.Equal(board.DataReferenceSource == 0, Checked(form, "radInternal"));
                Assert.Equal(board.DataReferenceSource == 1, Checked(form, "radExternal"));
            }
        }

        [Fact]
        public void UpdateSetsTheChannelsRangeTypeAndReference()
        {
            using (var form = Start())
            {
                // Only channel 1 is changed, so channel 0 can be checked afterwards as untouched.
                Find<ComboBox>(form, "cmbCurrentChannel").SelectedIndex = 1;
                Find<RadioButton>(form, "radCurrentType").PerformClick();
                Find<RadioButton>(form, "radExternal").PerformClick();
                Type(form, "txtLowRange", "4");
                Type(form, "txtHighRange", "20");
                Assert.Equal(new[] { "Set Parameters OK!" }, Answering(() => Click(form, "btnUpdate")));
                AxAdvAO board = Board(form);
                // Channel 1 is read after selecting it; then channel 0 is expected to keep 0 for
                // both type and reference.
                board.ChannelNow = 1;
                Assert.Equal((4.0, 20.0), (Range(form, 1).low, Range(form, 1).high));
                Assert.Equal(1, board.DataPhysics);
                Assert.Equal(1, board.DataReferenceSource);
                board.ChannelNow = 0;
                Assert.Equal(0, board.DataPhysics);
                Assert.Equal(0, board.DataReferenceSource);
            }
        }

        [Fact]
        public void ChoosingAChannelShowsItsOwnSettings()
        {
            using (var form = Start())
            {
                var channels = Find<ComboBox>(form, "cmbCurrentChannel");
                // The external choice for channel 2 is made without pressing Update.
                channels.SelectedIndex = 2;
                Find<RadioButton>(form, "radExternal").PerformClick();
                var before = Range(form, 0);
                // Going back to channel 0 must show that channel's range and internal reference,
                // not what was clicked for channel 2.
                channels.SelectedIndex = 0;
                Assert.Equal(before.low.ToString(), Read(form, "txtLowRange"));
                Assert.Equal(before.high.ToString(), Read(form, "txtHighRange"));
                Assert.True(Checked(form, "radInternal"));
                // Returning to channel 2 must show its external choice again.
                channels.SelectedIndex = 2;
                Assert.True(Checked(form, "radExternal"));
                Assert.False(Checked(form, "radInternal"));
            }
        }

        [Fact]
        public void UpdateRefusesNonNumericInputAndRangesTheBoardLacks()
        {
            using (var form = Start())
            {
                var before = Range(form, 0);
                // Both a letter-led text and a lone minus are refused with the same message.
                foreach (string text in new[] { "x1", "-" })
                {
                    Type(form, "txtLowRange", text);
                    Assert.Equal(new[] { "Pacer Rate error!" }, Answering(() => Click(form, "btnUpdate")));
                }
                // Range 0 to 7 parses as numbers but the board refuses it. The board's range must
                // stay the same, and the high box is expected to show the old high again.
                Type(form, "txtLowRange", "0");
                Type(form, "txtHighRange", "7");
                Assert.Equal(new[] { "Set Parameters Error!" }, Answering(() => Click(form, "btnUpdate")));
                Assert.Equal(before, Range(form, 0));
                Assert.Equal(before.high.ToString(), Read(form, "txtHighRange"));
            }
        }

        [Fact]
        public void SendAnalogValueDrivesTheChosenChannel()
        {
            using (var form = Start())
            {
                Find<ComboBox>(form, "cmbAOChannel").SelectedIndex = 1;
                var range = Range(form, 1);
                // A value a third of the way up the range, e.g. 3.333… for 0 to 10, so it falls
                // between codes.
                double sent = range.low + (range.high - range.low) / 3;
                Type(form, "txtAnalogValue", sent.ToString());
                Assert.Empty(Answering(() => Click(form, "btnAnalogSend")));
                AxAdvAO board = Board(form);
                Assert.Equal(1, board.ChannelNow);
                // The board holds a whole code, so its analog value may differ from the sent value
                // by up to half a step.
                Assert.InRange(board.DataAnalog, sent - range.step / 2, sent + range.step / 2);
                board.ChannelNow = 0;
                Assert.Equal(0, board.DataDigital);
            }
        }

        [Fact]
        public void SendAnalogRefusesNonNumericOutOfRangeAndNoDevice()
        {
            using (var form = Start(select: false))
            {
                Type(form, "txtAnalogValue", "1");
                Assert.Equal(new[] { "Select device first!" }, Answering(() => Click(form, "btnAnalogSend")));
                Click(form, "btnSelectDevice");
                // Empty text, exponent form, a trailing minus and a leading dot are all refused.
                foreach (string text in new[] { "", "1e1", "1-", ".5" })
                {
                    Type(form, "txtAnalogValue", text);
                    Assert.Equal(new[] { "check input value!" }, Answering(() => Click(form, "btnAnalogSend")));
                }
                var range = Range(form, 0);
                // One unit above the range's high end must fail, and channel 0's code stays 0.
                Type(form, "txtAnalogValue", (range.high + 1).ToString());
                Assert.Equal(new[] { "Analog out error!" }, Answering(() => Click(form, "btnAnalogSend")));
                Assert.Equal(0, Board(form).DataDigital);
            }
        }

        [Fact]
        public void SendDigitalHexSetsTheChosenChannelsCode()
        {
            using (var form = Start())
            {
                Find<ComboBox>(form, "cmbAOChannel").SelectedIndex = 3;
                // Keys go through the box's key filter; mixed case "a5F" is expected to arrive as
                // code 0xA5F, which is 2655.
                TypeKeys(form, "txtDigitalValue", "a5F");
                Assert.Empty(Answering(() => Click(form, "btnDigitalSend")));
                Board(form).ChannelNow = 3;
                Assert.Equal(Convert.ToInt32("a5F", 16), Board(form).DataDigital);
            }
        }

        [Fact]
        public void DigitalInputTakesOnlyAsManyHexDigitsAsTheResolutionHolds()
        {
            using (var form = Start())
            {
                // The letter g, the minus and the space are refused, leaving "12345f". The box
                // keeps only Resolution / 4 digits, e.g. three ("123") at Resolution 12.
                TypeKeys(form, "txtDigitalValue", "1g2-3 45f");
                string digits = "12345f".Substring(0, Board(form).Resolution / 4);
                Assert.Equal(digits, Read(form, "txtDigitalValue"));
            }
        }

        [Fact]
        public void SendDigitalRefusesEmptyValueAndNoDevice()
        {
            using (var form = Start(select: false))
            {
                // This message text differs in case from the analog send's no-device message, and
                // the test expects it exactly as written.
                Assert.Equal(new[] { "Select Device First!" }, Answering(() => Click(form, "btnDigitalSend")));
                Click(form, "btnSelectDevice");
                // With a device chosen, an empty digital box gives an error and leaves the current
                // channel's code at 0.
                Assert.Equal(new[] { "Digital out error!" }, Answering(() => Click(form, "btnDigitalSend")));
                Assert.Equal(0, Board(form).DataDigital);
            }
        }
    }
}
