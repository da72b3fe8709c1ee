// STAND-IN for the LED display ActiveX control, which cannot be had here. It is a plain WinForms
// control that holds the number it is given and draws it as lit digits on a dark panel.
namespace StandIn
{
    using System;
    using System.Drawing;
    using System.Globalization;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ADVEDITLib;

    [Guid("C4EE776F-83F8-4BEA-89DC-42FEBBDC41E4")]
    public class AdvLEDDisplay : Control, IAdvLED, IConnectionPoints
    {
        private readonly EventSinks sinks = new EventSinks();
        private double value;

        public AdvLEDDisplay()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.ResizeRedraw, true);
        }

        /// <summary>The number shown; whatever numeric VARIANT is given is held as a double.</summary>
        public object Value
        {
            get { return value; }
            set
            {
                this.value = Convert.ToDouble(value, CultureInfo.CurrentCulture);
                Invalidate();
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(Color.Black);
            using (Font digits = new Font(FontFamily.GenericMonospace, Math.Max(6f, Height * 0.45f), FontStyle.Bold, GraphicsUnit.Pixel))
            using (StringFormat right = new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center })
            {
                e.Graphics.DrawString(value.ToString("G6", CultureInfo.CurrentCulture), digits, Brushes.Lime, ClientRectangle, right);
            }
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        public bool ShowButton { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public AdvButtonPosition ButtonPosition { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public AdvButtonStyle ButtonStyle { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public AdvFrameStyle CtrlBorderStyle { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public AdvDispBorderStyle DispBorderStyle { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public uint ButtonColor { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public uint CtrlBackColor { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public uint LEDForeColor { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public uint LEDBackColor { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public object IncStep { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public object AccelIncStep { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public int AccelIncDelay { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public object Minimum { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public object Maximum { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public bool RangeChecking { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public object DiscreteBase { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public object DiscreteInterval { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public bool Discrete { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public bool Frame3D { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public AdvDispAppearance DispAppearance { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public string FormatString { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public uint LEDShadowColor { get { throw new NotImplementedException(); } set { throw new NotImplementedException(); } }
        public void SetMinMax(object min, object max) { throw new NotImplementedException(); }
        public void ImportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void ExportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void Redraw() { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
