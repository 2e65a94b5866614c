// Stand-in for System.Windows.Forms.AxHost, the ActiveX control host, which can't create or show a
// control without COM. It creates the managed control class whose Guid is the wrapper's CLSID, shows
// it as a child filling the wrapper, and connects the wrapper's event sink to the events of that class.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveXHost
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        private static readonly Dictionary<Guid, Type> classes = new Dictionary<Guid, Type>();
        private readonly object ocx;
        private AboutBoxDelegate aboutBox;

        protected AxHost(string clsid)
        {
            ocx = Activator.CreateInstance(FindClass(new Guid(clsid)));
            Control control = ocx as Control;
            if (control != null)
            {
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
            AttachInterfaces();
            CreateSink();
        }

        // The managed control class with this Guid, from the loaded assemblies and those the wrapper references.
        private Type FindClass(Guid clsid)
        {
            lock (classes)
            {
                Type found;
                if (classes.TryGetValue(clsid, out found)) return found;
                foreach (AssemblyName name in GetType().Assembly.GetReferencedAssemblies()) Assembly.Load(name);
                foreach (Assembly assembly in AppDomain.CurrentDomain.GetAssemblies())
                {
                    if (assembly.GlobalAssemblyCache || assembly.IsDynamic) continue;
                    Type[] types;
                    try { types = assembly.GetTypes(); }
                    catch (ReflectionTypeLoadException e) { types = e.Types; }
                    foreach (Type t in types)
                        if (t != null && t.IsClass && !t.IsAbstract && t.IsDefined(typeof(GuidAttribute), false) && t.GUID == clsid)
                            return classes[clsid] = t;
                }
            }
            throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
        }

        protected object GetOcx() { return ocx; }

        protected bool PropsValid() { return ocx != null; }

        protected virtual void AttachInterfaces() { }

        protected virtual void CreateSink() { }

        protected virtual void DetachSink() { }

        protected override void Dispose(bool disposing)
        {
            if (disposing) DetachSink();
            base.Dispose(disposing);
        }

        protected delegate void AboutBoxDelegate();

        protected void SetAboutBoxDelegate(AboutBoxDelegate d) { aboutBox = d; }

        public void ShowAboutBox() { if (aboutBox != null) aboutBox(); }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ContainerControl ContainingControl { get; set; }

        public new virtual bool Enabled
        {
            get { return base.Enabled; }
            set { base.Enabled = value; }
        }

        // The control class is created by the constructor, so initialization has nothing to wait for.
        public void BeginInit() { }

        public void EndInit() { }

        protected static Color GetColorFromOleColor(uint color) { return ColorTranslator.FromOle(unchecked((int)color)); }

        protected static uint GetOleColorFromColor(Color color) { return unchecked((uint)ColorTranslator.ToOle(color)); }

        protected static Font GetFontFromIFont(object font)
        {
            stdole.StdFont f = font as stdole.StdFont;
            if (f == null) return null;
            FontStyle style = (f.Bold ? FontStyle.Bold : 0) | (f.Italic ? FontStyle.Italic : 0)
                | (f.Underline ? FontStyle.Underline : 0) | (f.Strikethrough ? FontStyle.Strikeout : 0);
            return new Font(f.Name, (float)f.Size, style);
        }

        protected static object GetIFontFromFont(Font font)
        {
            if (font == null) return null;
            return new stdole.StdFont { Name = font.Name, Size = (decimal)font.SizeInPoints, Bold = font.Bold,
                Italic = font.Italic, Underline = font.Underline, Strikethrough = font.Strikeout };
        }

        protected static Image GetPictureFromIPicture(object picture)
        {
            stdole.StdPicture p = picture as stdole.StdPicture;
            return p == null ? null : p.Image;
        }

        protected static object GetIPictureFromPicture(Image image) { return image == null ? null : new stdole.StdPicture(image); }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            private readonly string value;
            public ClsidAttribute(string clsid) { value = clsid; }
            public string Value { get { return value; } }
        }

        public enum ActiveXInvokeKind { MethodInvoke, PropertyGet, PropertySet }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base("The control is not created, so " + kind + " of '" + name + "' can't be done.") { }
        }

        // Connects a sink to a control class's events: through IConnectionPointContainer when the class has it,
        // else each method of the events interface is added as handler of the class's event of the same name.
        public class ConnectionPointCookie
        {
            private readonly object source;
            private IConnectionPoint point;
            private int cookie;
            private readonly List<KeyValuePair<EventInfo, Delegate>> handlers = new List<KeyValuePair<EventInfo, Delegate>>();

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.source = source;
                IConnectionPointContainer container = source as IConnectionPointContainer;
                if (container != null)
                {
                    Guid iid = eventInterface.GUID;
                    container.FindConnectionPoint(ref iid, out point);
                    point.Advise(sink, out cookie);
                    return;
                }
                // When the source has no IConnectionPointContainer, this stub wires .NET events by
                // method name instead. The library's AxHost.ConnectionPointCookie throws an
                // InvalidCastException in that case.
                List<Type> types = new List<Type> { source.GetType() };
                types.AddRange(source.GetType().GetInterfaces());
                InterfaceMapping map = sink.GetType().GetInterfaceMap(eventInterface);
                for (int i = 0; i < map.InterfaceMethods.Length; i++)
                    foreach (Type t in types)
                    {
                        EventInfo e = t.GetEvent(map.InterfaceMethods[i].Name);
                        Delegate d = e == null ? null : Delegate.CreateDelegate(e.EventHandlerType, sink, map.TargetMethods[i], false);
                        if (d == null) continue;
                        e.AddEventHandler(source, d);
                        handlers.Add(new KeyValuePair<EventInfo, Delegate>(e, d));
                        break;
                    }
            }

            public void Disconnect()
            {
                if (point != null) point.Unadvise(cookie);
                point = null;
                foreach (KeyValuePair<EventInfo, Delegate> h in handlers) h.Key.RemoveEventHandler(source, h.Value);
                handlers.Clear();
            }
        }
    }
}
