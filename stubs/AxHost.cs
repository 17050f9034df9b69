// Stand-in for the ActiveX host: under Mono, System.Windows.Forms.AxHost creates no COM object and
// throws when its window is made. This host does that part for AxRalnoLix: it creates the control
// object registered in this assembly under the class id, calls AttachInterfaces and CreateSink,
// and keeps OcxState. The control stays hidden, as it draws on the display's device context.
using System;
using System.ComponentModel;
using System.Reflection;
using System.Reflection.Emit;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.Remoting.Proxies;
using System.Windows.Forms;

namespace AxSyneVel
{
    public class AxHost : System.Windows.Forms.AxHost, ISupportInitialize
    {
        static readonly Action<Control, bool> controlSetVisibleCore = ControlMethod("SetVisibleCore");
        readonly Guid clsid;
        object ocx;

        protected AxHost(string clsid) : base(clsid)
        {
            this.clsid = new Guid(clsid);
            Visible = false;
        }

        /// <summary>Control's own SetVisibleCore, called past the AxHost override that throws.</summary>
        static Action<Control, bool> ControlMethod(string name)
        {
            MethodInfo method = typeof(Control).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance);
            DynamicMethod call = new DynamicMethod(name, null, new[] { typeof(Control), typeof(bool) }, typeof(Control), true);
            ILGenerator il = call.GetILGenerator();
            il.Emit(OpCodes.Ldarg_0);
            il.Emit(OpCodes.Ldarg_1);
            il.Emit(OpCodes.Call, method);
            il.Emit(OpCodes.Ret);
            return (Action<Control, bool>)call.CreateDelegate(typeof(Action<Control, bool>));
        }

        protected override void SetVisibleCore(bool value)
        {
            controlSetVisibleCore(this, value);
        }

        /// <summary>The hidden control has no mnemonics; Mono's AxHost throws here.</summary>
        protected override bool ProcessMnemonic(char charCode)
        {
            return false;
        }

        [Browsable(false)]
        public new State OcxState { get; set; }

        public new void BeginInit()
        {
        }

        /// <summary>Creates the control once the designer has set it up, as the real host does.</summary>
        public new void EndInit()
        {
            if (ocx != null) return;
            foreach (Type type in typeof(AxHost).Assembly.GetTypes())
            {
                if (!type.IsInterface && type.IsDefined(typeof(GuidAttribute), false) && type.GUID == clsid)
                {
                    ocx = Activator.CreateInstance(type);
                    if (ocx is RealProxy)
                        ocx = ((RealProxy)ocx).GetTransparentProxy();
                }
            }
            if (ocx == null) throw new COMException("Class not registered: " + clsid.ToString("B"));
            AttachInterfaces();
            CreateSink();
        }

        public new object GetOcx()
        {
            return ocx;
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

        /// <summary>Advises the sink on the source's connection point for the events interface.</summary>
        public new class ConnectionPointCookie
        {
            readonly IConnectionPoint connectionPoint;
            int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid iid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref iid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (cookie == 0) return;
                connectionPoint.Unadvise(cookie);
                cookie = 0;
            }
        }
    }
}
