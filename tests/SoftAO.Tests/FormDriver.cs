namespace SoftAO.Tests
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Reflection;
    using System.Windows.Forms;

    /// <summary>
    /// Drives a program's real form as a user would: finds its controls by name, clicks them, types
    /// into them (key by key where the program filters keys), and answers the message boxes it shows.
    /// </summary>
    internal static class FormDriver
    {
        public static T Find<T>(Form form, string name) where T : Control
        {
            Control[] found = form.Controls.Find(name, true);
            if (found.Length == 0)
            {
                throw new ArgumentException("No control named " + name);
            }
            return (T)found[0];
        }

        public static void Click(Form form, string name)
        {
            Find<Button>(form, name).PerformClick();
            Application.DoEvents();
        }

        public static void Type(Form form, string name, string text)
        {
            Find<Control>(form, name).Text = text;
        }

        public static string Read(Form form, string name)
        {
            return Find<Control>(form, name).Text;
        }

        /// <summary>Types key by key: each key goes through the box's KeyPress handlers and is added unless they refuse it.</summary>
        public static void TypeKeys(Form form, string name, string keys)
        {
            TextBox box = Find<TextBox>(form, name);
            MethodInfo onKeyPress = typeof(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic | BindingFlags.Instance);
            foreach (char key in keys)
            {
                var e = new KeyPressEventArgs(key);
                onKeyPress.Invoke(box, new object[] { e });
                if (!e.Handled)
                {
                    box.AppendText(key.ToString());
                }
            }
        }

        private static readonly List<string> shown = new List<string>();

        /// <summary>While the form is open, presses OK on every message box shown, as a user would, keeping its text.</summary>
        public static void AnswerMessageBoxes(Form form)
        {
            var timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToArray())
                {
                    FieldInfo text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    shown.Add(text != null ? (string)text.GetValue(box) : box.Text);
                    box.DialogResult = DialogResult.OK;
                }
            };
            form.Disposed += (s, e) => timer.Dispose();
            timer.Start();
        }

        /// <summary>Runs the action; returns the texts of the message boxes it showed.</summary>
        public static List<string> Answering(Action action)
        {
            shown.Clear();
            action();
            Application.DoEvents();
            return new List<string>(shown);
        }
    }
}
