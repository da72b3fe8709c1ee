// STAND-IN for the slider ActiveX control (ADVADJUSTERLib), which cannot be had here: a vertical
// slider whose pointer stands on a scale between Minimum and Maximum (0 to 10 until the program
// sets them), drawn with its caption above, its ticks and (while Labels.Left is on) their values
// on the left. The user presses or drags on it to move the pointer (see Adjuster.cs).
namespace StandIn
{
    using System;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ADVADJUSTERLib;

    [Guid("576492fc-eb92-4311-a0b4-0a47317f642c")]
    public class AdvSliderControl : Adjuster, IAdvSlider
    {
        private const int Pad = 8;
        private string caption = "";

        public AdvSliderControl() : base(0, 10, 0)
        {
        }

        public object Value { get { return pointer.Value; } set { pointer.Value = value; } }

        public object Minimum { get { return scale.Minimum; } set { scale.Minimum = value; } }

        public object Maximum { get { return scale.Maximum; } set { scale.Maximum = value; } }

        public string Caption { get { return caption; } set { caption = value ?? ""; Invalidate(); } }

        public IAdvAxis Axis => scale;

        public IAdvPointers Pointers => pointers;

        private int TrackTop => Font.Height + 4 + Pad;

        private int TrackBottom => Height - Pad;

        private int TrackX => scale.LabelsLeft ? Width * 3 / 5 : Width / 2;

        private int YOf(double value) => TrackBottom - (int)Math.Round(scale.FractionOf(value) * (TrackBottom - TrackTop));

        protected override double FractionAt(Point point) => TrackBottom == TrackTop ? 0 : (double)(TrackBottom - point.Y) / (TrackBottom - TrackTop);

        protected override void RaisePointerValueChanged(ref object value)
        {
            object v = value;
            sinks.Raise<_IAdvSliderEvents>(s => s.PointerValueChanged(0, ref v));
            value = v;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            Color ink = Enabled ? ForeColor : SystemColors.GrayText;
            using (var format = new StringFormat { Alignment = StringAlignment.Center })
            using (var brush = new SolidBrush(ink))
            {
                g.DrawString(caption, Font, brush, new RectangleF(0, 2, Width, Font.Height + 2), format);
            }
            int x = TrackX;
            using (var pen = new Pen(ink))
            using (var brush = new SolidBrush(ink))
            using (var right = new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center })
            {
                foreach (var tick in scale.TickValues())
                {
                    int y = YOf(tick.Key);
                    g.DrawLine(pen, x - 6 - (tick.Value ? 6 : 3), y, x - 6, y);
                    if (tick.Value && scale.LabelsLeft)
                    {
                        g.DrawString(Label(tick.Key), Font, brush, new RectangleF(0, y - Font.Height, x - 14, Font.Height * 2), right);
                    }
                }
            }
            var track = new Rectangle(x - 3, TrackTop, 6, TrackBottom - TrackTop);
            ControlPaint.DrawBorder3D(g, track, Border3DStyle.Sunken);
            int py = YOf(pointer.Number);
            using (var fill = new SolidBrush(Enabled ? Color.RoyalBlue : SystemColors.ControlDark))
            {
                g.FillRectangle(fill, x - 2, py, 4, TrackBottom - py);
            }
            var thumb = new Rectangle(x - 10, py - 4, 20, 8);
            if (pointer.ControlMode == AdvPointerControlMode.advIndicator)
            {
                // Display only: a plain arrow beside the track, nothing to grab.
                g.FillPolygon(Brushes.Firebrick, new[] { new Point(x + 4, py), new Point(x + 12, py - 5), new Point(x + 12, py + 5) });
            }
            else
            {
                ControlPaint.DrawButton(g, thumb, Enabled ? ButtonState.Normal : ButtonState.Inactive);
            }
        }

        public void GetCaption(ref IAdvCaption pVal) { throw new NotImplementedException(); }
        public void ExportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void ImportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void ReDraw() { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
