// STAND-IN for System.Windows.Forms.AxHost, which cannot host anything here: there is no COM, and
// Mono's AxHost throws in CreateHandle and in ConnectionPointCookie. This base does AxHost's part
// without COM: it makes the stand-in control whose class carries the wrapper's CLSID as [Guid]
// (found in the StandIn.*.dll assemblies beside the program, as COM would find a registered
// control), attaches the wrapper to it, connects its event sink, and shows it when it is a Control.
namespace StandIn
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.IO;
    using System.Linq;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>What a stand-in control offers so that a wrapper's event sink can be connected to it.</summary>
    public interface IConnectionPoints
    {
        void Advise(object sink);
        void Unadvise(object sink);
    }

    /// <summary>The sinks connected to one stand-in control; Raise calls every sink of the event interface.</summary>
    public class EventSinks : IConnectionPoints
    {
        private readonly List<object> sinks = new List<object>();

        public void Advise(object sink) { sinks.Add(sink); }

        public void Unadvise(object sink) { sinks.Remove(sink); }

        public void Raise<T>(Action<T> call)
        {
            foreach (T sink in sinks.OfType<T>().ToArray())
            {
                call(sink);
            }
        }
    }

    public abstract class ActiveXHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object ocx;
        private AboutBoxDelegate aboutBoxDelegate;

        protected ActiveXHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid) { Value = clsid; }

            public string Value { get; }
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(name + " (" + kind + ") needs the control to be created first.")
            {
            }
        }

        protected delegate void AboutBoxDelegate();

        /// <summary>Connects a wrapper's event multicaster to the stand-in control; Disconnect undoes it.</summary>
        public class ConnectionPointCookie
        {
            private IConnectionPoints source;
            private readonly object sink;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                if (!eventInterface.IsInstanceOfType(sink) || !(source is IConnectionPoints))
                {
                    throw new ArgumentException("The control has no connection point for " + eventInterface.Name);
                }
                this.source = (IConnectionPoints)source;
                this.sink = sink;
                this.source.Advise(sink);
            }

            public void Disconnect()
            {
                if (source != null)
                {
                    source.Unadvise(sink);
                    source = null;
                }
            }
        }

        /// <summary>Kept, not read: the stand-ins start from their own defaults.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ContainerControl ContainingControl { get; set; }

        protected void SetAboutBoxDelegate(AboutBoxDelegate d) { aboutBoxDelegate = d; }

        /// <summary>Virtual as in AxHost, so a wrapper can pass Enabled on to its control.</summary>
        public new virtual bool Enabled { get { return base.Enabled; } set { base.Enabled = value; } }

        /// <summary>True once the control is created, so its properties can be read.</summary>
        protected bool PropsValid() { return ocx != null; }

        public object GetOcx() { return ocx; }

        protected virtual void AttachInterfaces() { }

        protected virtual void CreateSink() { }

        protected virtual void DetachSink() { }

        protected static Color GetColorFromOleColor(uint color)
        {
            return ColorTranslator.FromOle((int)color);
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            return (uint)ColorTranslator.ToOle(color);
        }

        void ISupportInitialize.BeginInit() { }

        void ISupportInitialize.EndInit() { CreateOcx(); }

        protected override void OnHandleCreated(EventArgs e)
        {
            CreateOcx();
            base.OnHandleCreated(e);
        }

        private void CreateOcx()
        {
            if (ocx != null)
            {
                return;
            }
            Type type = FindStandIn(clsid);
            if (type == null)
            {
                throw new COMException("Class not registered: {" + clsid + "}");
            }
            ocx = Activator.CreateInstance(type);
            AttachInterfaces();
            CreateSink();
            if (ocx is Control control)
            {
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
        }

        private static Type FindStandIn(Guid clsid)
        {
            var folders = new[] { AppDomain.CurrentDomain.BaseDirectory, Path.GetDirectoryName(typeof(ActiveXHost).Assembly.Location) };
            foreach (string file in folders.Distinct().SelectMany(f => Directory.GetFiles(f, "StandIn.*.dll")))
            {
                Assembly.LoadFrom(file);
            }
            return AppDomain.CurrentDomain.GetAssemblies()
                .Where(a => a.GetName().Name.StartsWith("StandIn.", StringComparison.Ordinal))
                .SelectMany(a => a.GetTypes())
                .FirstOrDefault(t => t.IsClass && !t.IsImport && t.IsDefined(typeof(GuidAttribute), false) && t.GUID == clsid);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ocx != null)
            {
                DetachSink();
                (ocx as IDisposable)?.Dispose();
                ocx = null;
            }
            base.Dispose(disposing);
        }
    }
}
