// Stand-in for System.Windows.Forms.AxHost, the host of an ActiveX control. Mono's AxHost cannot
// create a control off Windows (its CreateHandle throws NotSupportedException) and leaves GetOcx,
// PropsValid, the font helpers and ConnectionPointCookie unimplemented. This host creates the
// managed control registered under the wrapper's CLSID (the public, non-ComImport class whose
// [Guid] is that CLSID), shows it filling the host, and then runs the wrapper's AttachInterfaces
// and CreateSink, all in the constructor, so the wrapper is usable as soon as it exists.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveX
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        static readonly Dictionary<Guid, Type> registered = new Dictionary<Guid, Type>();
        readonly object ocx;
        AboutBoxDelegate aboutBoxDelegate;

        protected AxHost(string clsid) : this(clsid, 0)
        {
        }

        protected AxHost(string clsid, int flags)
        {
            ocx = Activator.CreateInstance(FindControlType(new Guid(clsid), GetType().Assembly));
            if (ocx is Control control)
            {
                // The control keeps its own font and colours instead of taking the host's, since
                // the wrappers read these back from the control.
                control.Font = control.Font;
                control.BackColor = control.BackColor;
                control.ForeColor = control.ForeColor;
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
            AttachInterfaces();
            CreateSink();
        }

        /// <summary>
        /// The public class with this CLSID as its [Guid] that is not a COM import: first among the
        /// assemblies the wrapper references (loading them), then among all loaded ones.
        /// </summary>
        static Type FindControlType(Guid clsid, Assembly wrapper)
        {
            lock (registered)
            {
                if (registered.TryGetValue(clsid, out Type found)) return found;
                var assemblies = new List<Assembly>();
                foreach (AssemblyName name in wrapper.GetReferencedAssemblies())
                {
                    try { assemblies.Add(Assembly.Load(name)); } catch (Exception) { }
                }
                assemblies.AddRange(AppDomain.CurrentDomain.GetAssemblies());
                foreach (Assembly assembly in assemblies)
                {
                    if (assembly.IsDynamic) continue;
                    Type[] types;
                    try { types = assembly.GetExportedTypes(); } catch (Exception) { continue; }
                    foreach (Type type in types)
                    {
                        if (type.IsClass && !type.IsAbstract && !type.IsImport
                            && type.IsDefined(typeof(GuidAttribute), false) && type.GUID == clsid)
                            return registered[clsid] = type;
                    }
                }
            }
            throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
        }

        /// <summary>The hosted control object.</summary>
        public object GetOcx() => ocx;

        /// <summary>Kept as the designer assigns it; the hosted control does not read it.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        /// <summary>Virtual here as on AxHost, so wrappers can forward it to the control.</summary>
        public new virtual bool Enabled
        {
            get => base.Enabled;
            set => base.Enabled = value;
        }

        protected bool PropsValid() => ocx != null;

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        /// <summary>As on AxHost, where it is protected too, so wrappers name this one.</summary>
        protected delegate void AboutBoxDelegate();

        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
            aboutBoxDelegate += d;
        }

        public void ShowAboutBox() => aboutBoxDelegate?.Invoke();

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        /// <summary>Focus given to the host goes on to the hosted control.</summary>
        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            if (ocx is Control control && control.CanFocus) control.Focus();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) DetachSink();
            base.Dispose(disposing);
        }

        protected static Font GetFontFromIFont(object font) => FontDisp.ToFont((stdole.IFontDisp)font);

        protected static object GetIFontFromFont(Font font) => font == null ? null : new FontDisp(font);

        protected static Color GetColorFromOleColor(uint color) => ColorTranslator.FromOle(unchecked((int)color));

        protected static uint GetOleColorFromColor(Color color) => unchecked((uint)ColorTranslator.ToOle(color));

        /// <summary>
        /// Connects an event sink to a control through the control's IConnectionPointContainer,
        /// for the connection point of the given event interface. Disconnect undoes it.
        /// </summary>
        public class ConnectionPointCookie
        {
            IConnectionPoint connectionPoint;
            readonly int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                if (!(source is IConnectionPointContainer container))
                    throw new InvalidCastException("The control has no connection points.");
                Guid iid = eventInterface.GUID;
                container.FindConnectionPoint(ref iid, out connectionPoint);
                if (connectionPoint == null)
                    throw new ArgumentException("The control has no connection point for " + eventInterface.Name + ".");
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (connectionPoint == null) return;
                connectionPoint.Unadvise(cookie);
                connectionPoint = null;
            }
        }
    }
}
