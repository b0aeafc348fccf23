// Stand-in for System.Windows.Forms.AxHost, whose Mono version cannot create an ActiveX control
// (no COM here). Each wrapper binds to it with a one-line AxHost class of its own namespace. It
// creates the control object as COM would, from the class of the application's assemblies whose
// [Guid] is the CLSID, at EndInit or handle creation; a control object that is a Control is shown
// inside the host. Events reach the wrapper through the object's IConnectionPointContainer.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveXHost
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        static Dictionary<Guid, Type> classes;
        readonly Guid clsid;
        object ocx;
        bool initializing;

        protected AxHost(string clsid) : this(clsid, 0)
        {
        }

        /// <summary>
        /// The flags argument is ignored in this stub, whereas System.Windows.Forms.AxHost uses it
        /// to change how the control is hosted.
        /// </summary>
        protected AxHost(string clsid, int flags)
        {
            this.clsid = new Guid(clsid);
        }

        /// <summary>
        /// In this stub OcxState only stores and returns a value. System.Windows.Forms.AxHost reads
        /// the control's persisted state on get and loads the given state into the control on set.
        /// </summary>
        [Browsable(false)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public void BeginInit()
        {
            initializing = true;
        }

        public void EndInit()
        {
            initializing = false;
            CreateOcx();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (!initializing)
                CreateOcx();
        }

        void CreateOcx()
        {
            if (ocx != null)
                return;
            Type type;
            if (!Classes().TryGetValue(clsid, out type))
                throw new COMException("Class not registered: {" + clsid + "}", unchecked((int)0x80040154));
            ocx = Activator.CreateInstance(type);
            var control = ocx as Control;
            if (control != null)
            {
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
            AttachInterfaces();
            CreateSink();
        }

        /// <summary>The classes of the application's own assemblies by their [Guid].</summary>
        static Dictionary<Guid, Type> Classes()
        {
            if (classes != null)
                return classes;
            foreach (string file in Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll"))
            {
                try
                {
                    Assembly.LoadFrom(file);
                }
                catch (BadImageFormatException)
                {
                }
            }
            classes = new Dictionary<Guid, Type>();
            foreach (Assembly assembly in AppDomain.CurrentDomain.GetAssemblies().Where(a => !a.GlobalAssemblyCache && !a.IsDynamic))
            {
                Type[] types;
                try
                {
                    types = assembly.GetTypes();
                }
                catch (ReflectionTypeLoadException e)
                {
                    types = e.Types.Where(t => t != null).ToArray();
                }
                foreach (Type t in types)
                    if (t.IsClass && !t.IsAbstract && !t.IsImport && t.IsDefined(typeof(GuidAttribute), false))
                        classes[t.GUID] = t;
            }
            return classes;
        }

        protected object GetOcx()
        {
            return ocx;
        }

        protected bool PropsValid()
        {
            return ocx != null;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ocx != null)
            {
                DetachSink();
                ocx = null;
            }
            base.Dispose(disposing);
        }

        /// <summary>The image as an OLE picture.</summary>
        protected static object GetIPictureDispFromPicture(Image image)
        {
            return image == null ? null : new Picture(image);
        }

        protected static Image GetPictureFromIPicture(object picture)
        {
            return (picture as stdole.IPictureDisp)?.Image;
        }

        class Picture : stdole.IPictureDisp
        {
            public Picture(Image image)
            {
                Image = image;
            }

            public Image Image { get; }
        }

        protected static Color GetColorFromOleColor(uint color)
        {
            return ColorTranslator.FromOle((int)color);
        }

        protected static uint GetOleColorFromColor(Color color)
        {
            return (uint)ColorTranslator.ToOle(color);
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet,
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base("The ActiveX control is not created yet: " + kind + " " + name)
            {
            }
        }

        /// <summary>Advises a sink on the source's connection point for an event interface.</summary>
        public class ConnectionPointCookie
        {
            IConnectionPoint point;
            readonly int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out point);
                point.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (point != null)
                    point.Unadvise(cookie);
                point = null;
            }
        }

        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
                Value = clsid;
            }

            public string Value { get; }
        }
    }
}

namespace stdole
{
    /// <summary>Stand-in for OLE's picture (stdole.IPictureDisp): here, the image itself.</summary>
    public interface IPictureDisp
    {
        Image Image { get; }
    }
}
