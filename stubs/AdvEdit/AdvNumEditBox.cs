// STAND-IN for the numeric edit ActiveX control, which cannot be had here. It is a WinForms text box
// holding one number: what the user types is taken as soon as it reads as a number, and each change
// of the value, typed or set by code, raises ValueChanged with the new and the previous value. On
// leaving the box, text that is no number gives way to the value held.
namespace StandIn
{
    using System;
    using System.Globalization;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ADVEDITLib;

    [Guid("2DB6A1F7-80C9-4858-B49D-40D1B8CD7732")]
    public class AdvNumEditBox : TextBox, IAdvNumEdit, IConnectionPoints
    {
        private readonly EventSinks sinks = new EventSinks();
        private double value;

        public AdvNumEditBox()
        {
            TextAlign = HorizontalAlignment.Right;
            Text = AsText(value);
        }

        public object Value
        {
            get { return value; }
            set
            {
                Take(Convert.ToDouble(value, CultureInfo.CurrentCulture));
                Text = AsText(this.value);
            }
        }

        private static string AsText(double number)
        {
            return number.ToString(CultureInfo.CurrentCulture);
        }

        private void Take(double number)
        {
            if (number == value)
            {
                return;
            }
            object now = number;
            object previous = value;
            value = number;
            sinks.Raise<_IAdvNumEditEvents>(s => s.ValueChanged(ref now, ref previous, false));
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (double.TryParse(Text, NumberStyles.Float, CultureInfo.CurrentCulture, out double typed))
            {
                Take(typed);
            }
        }

        protected override void OnLeave(EventArgs e)
        {
            Text = AsText(value);
            base.OnLeave(e);
        }

        public void Advise(object sink) { sinks.Advise(sink); }

        public void Unadvise(object sink) { sinks.Unadvise(sink); }

        public void let_TextFont(stdole.IFontDisp pVal) { throw new NotImplementedException(); }
        public void SetMinMax(object min, object max) { throw new NotImplementedException(); }
        public void ImportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void ExportStyle(string szFilePath) { throw new NotImplementedException(); }
        public void Redraw() { throw new NotImplementedException(); }
        public void AboutBox() { throw new NotImplementedException(); }
    }
}
