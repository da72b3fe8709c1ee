// STAND-IN for the knob ActiveX control (ADVADJUSTERLib), which cannot be had here: a round knob
// whose pointer turns through 270 degrees, from Minimum at the lower left to Maximum at the lower
// right, drawn with its ticks and their values around it. Its range and first value are this
// stand-in's own (0 to 10, at 5), as the form's saved control state is not read. The user presses
// or drags on it to turn the pointer (see Adjuster.cs).
namespace StandIn
{
    using System;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ADVADJUSTERLib;

    [Guid("b60329af-8260-4180-862d-8dffe254bc30")]
    public class AdvKnobControl : Adjuster, IAdvKnob
    {
        private const double StartAngle = 225;
        private const double Sweep = 270;

        public AdvKnobControl() : base(0, 10, 5)
        {
        }

        public object Value { get { return pointer.Value; } set { pointer.Value = value; } }

        private PointF Centre => new PointF(Width / 2f, Height / 2f);

        private float Radius => Math.Max(4, Math.Min(Width, Height) / 2f - Font.Height * 2 - 4);

        /// <summary>The point at the given distance from the centre, where the value stands.</summary>
        private PointF At(double value, float distance)
        {
            double angle = (StartAngle - Sweep * scale.FractionOf(value)) * Math.PI / 180;
            return new PointF(Centre.X + distance * (float)Math.Cos(angle), Centre.Y - distance * (float)Math.Sin(angle));
        }

        protected override double FractionAt(Point point)
        {
            double angle = Math.Atan2(Centre.Y - point.Y, point.X - Centre.X) * 180 / Math.PI;
            if (angle < -90)
            {
                angle += 360;
            }
            return (StartAngle - angle) / Sweep;
        }

        protected override void RaisePointerValueChanged(ref object value)
        {
            object v = value;
            sinks.Raise<_IAdvKnobEvents>(s => s.PointerValueChanged(0, ref v));
            value = v;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            g.SmoothingMode = SmoothingMode.AntiAlias;
            Color ink = Enabled ? ForeColor : SystemColors.GrayText;
            float r = Radius;
            using (var pen = new Pen(ink))
            using (var brush = new SolidBrush(ink))
            using (var centred = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                foreach (var tick in scale.TickValues())
                {
                    g.DrawLine(pen, At(tick.Key, r + 2), At(tick.Key, r + (tick.Value ? 9 : 5)));
                    if (tick.Value)
                    {
                        PointF p = At(tick.Key, r + 10 + Font.Height);
                        g.DrawString(Label(tick.Key), Font, brush, p, centred);
                    }
                }
            }
            var face = new RectangleF(Centre.X - r, Centre.Y - r, 2 * r, 2 * r);
            g.FillEllipse(SystemBrushes.ControlLight, face);
            g.DrawEllipse(SystemPens.ControlDarkDark, face);
            using (var needle = new Pen(Enabled ? Color.Firebrick : SystemColors.ControlDark, 3))
            {
                g.DrawLine(needle, Centre, At(pointer.Number, r - 4));
            }
        }

        public void ExportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void ImportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void GetCaption(ref IAdvCaption pVal) { throw new NotImplementedException(); }
        public object get_MeterStyle() { throw new NotImplementedException(); }
        public void set_MeterStyle(int pVal) { throw new NotImplementedException(); }
        public void ReDraw() { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
