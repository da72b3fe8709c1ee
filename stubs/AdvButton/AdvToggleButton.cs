// STAND-IN for the two-state button ActiveX control, which cannot be had here. It is a plain
// WinForms control that draws its state as a lamp (lit when Value is true), toggles when clicked,
// and raises ValueChanged whenever its value changes, by a click or by code.
namespace StandIn
{
    using System;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ADVBUTTONLib;

    [Guid("CDFD77E7-8A7C-4B3F-9572-FF48A12A53D6")]
    public class AdvToggleButton : Control, IAdvButton, IButtonControl, IConnectionPoints
    {
        private readonly EventSinks sinks = new EventSinks();
        private bool value;

        public AdvToggleButton()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.ResizeRedraw, true);
        }

        public bool Value
        {
            get { return value; }
            set
            {
                if (this.value == value)
                {
                    return;
                }
                this.value = value;
                Invalidate();
                sinks.Raise<_IAdvButtonEvents>(s => s.ValueChanged(value));
            }
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            Value = !Value;
        }

        /// <summary>A click as the user gives it: only while the button can take one.</summary>
        public void PerformClick()
        {
            if (Enabled && Visible)
            {
                OnClick(EventArgs.Empty);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Rectangle lamp = new Rectangle(1, 1, Math.Max(1, Width - 3), Math.Max(1, Height - 3));
            using (Brush fill = new SolidBrush(value ? Color.Lime : Color.DarkGreen))
            {
                e.Graphics.FillRectangle(fill, lamp);
            }
            e.Graphics.DrawRectangle(Pens.Black, lamp);
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        public DialogResult DialogResult { get; set; }

        public void NotifyDefault(bool value) { }

        public void let_Font(stdole.IFontDisp ppFont) { throw new NotImplementedException(); }
        public void ImportStyle(string bstrFileName) { throw new NotImplementedException(); }
        public void ExportStyle(string bstrFileName) { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
        public void AdjustObjectPosition(string bstrName) { throw new NotImplementedException(); }
        public void ChangeObjectPosition(int nLeft, int nTop, int nRight, int nBottom, bool bMove) { throw new NotImplementedException(); }
    }
}
